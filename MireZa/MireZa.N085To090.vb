Partial Public Class MireZa
#Region "Members"

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region and area codes by checking fixed longitude
    ''' bands in ascending order. With GLRegions False, GeoAreaCode and SubAreaCode get the same short
    ''' code; with GLRegions True they get the detailed form. The bands never overlap, so reordering the
    ''' ElseIf arms changes nothing.
    ''' </summary>
    Private Function N085To090(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each arm sets V to Lon cut to five decimals, rounding toward negative infinity. The
        ' whole part comes from Math.Floor. The fraction, from 0 up to but not including 1, is
        ' scaled by 100000, floored and scaled back. Example: Lon = -165.000005 gives Math.Floor =
        ' -166 and fraction 0.999995, which scales to 99999.5, floors to 99999 and returns as
        ' 0.99999, so V = -165.00001. Uncut, that value would fall in the gap between -165.00001
        ' and -165 and match no arm.
        Dim V As Decimal
        ' RetV is the only result object. At most one arm below writes its three fields, because
        ' the If and ElseIf chain stops at the first true test.
        Dim RetV As New RegionCodes
        ' Both arms repeat the same band table with the same edges and region numbers. A change to
        ' an edge or a region in one arm must also be made in the other, or the two modes will
        ' give different regions for the same point.
        If GLRegions = False Then
            ' Lon is a Decimal and the edges are Decimal literals, so comparisons such as V <=
            ' -165.00001D are exact, with no binary floating-point rounding at the edges.
            V = Math.Floor(Lon) + Math.Floor((Lon - Math.Floor(Lon)) * 100000D) / 100000D
            ' Each band runs from a whole degree up to 0.00001 below the next whole degree. A
            ' whole-degree boundary therefore belongs to the band that starts there: -165 exactly
            ' gets 620, not 611. V is Lon cut down to five decimal places, so a value such as
            ' -165.000005 falls in the band below the edge. A value below -180 matches no arm,
            ' and RetV is returned without any field set here.
            If V >= -180 AndAlso V <= -165.00001D Then
                ' Example: Lon = -179.5 gives Math.Floor = -180 and fraction 0.5, so V = -179.5.
                ' It passes both tests and gets region 39 with 611.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 611
                RetV.SubAreaCode = 611
            ElseIf V >= -165 AndAlso V <= -153.00001D Then
                ' Example: Lon = -165 has fraction 0, so V = -165. It fails the arm above because
                ' -165 is above -165.00001, and gets 620 here.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 620
                RetV.SubAreaCode = 620
            ElseIf V >= -153 AndAlso V <= -120.00001D Then
                ' The 611 codes return after the 620 band, with the same region 39. Example: -130
                ' gives 611, as does -170.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 611
                RetV.SubAreaCode = 611
            ElseIf V >= -120 AndAlso V <= -106.00001D Then
                ' Example: Lon = -110.5 gives Math.Floor = -111 and fraction 0.5, so V = -110.5
                ' and the result is region 44 with 693.
                RetV.SeismicRegion = 44
                RetV.GeoAreaCode = 693
                RetV.SubAreaCode = 693
            ElseIf V >= -106 AndAlso V <= -100.00001D Then
                ' Example: Lon = -101.25 gives Math.Floor = -102 and fraction 0.75, scaled to
                ' 75000 and back. V = -101.25, and the result is region 5 with 730.
                RetV.SeismicRegion = 5
                RetV.GeoAreaCode = 730
                RetV.SubAreaCode = 730
            ElseIf V >= -100 AndAlso V <= -96.00001D Then
                ' Example: -100 exactly gives 63, because the arm above tops out at -100.00001.
                RetV.SeismicRegion = 5
                RetV.GeoAreaCode = 63
                RetV.SubAreaCode = 63
            ElseIf V >= -96 AndAlso V <= -92.00001D Then
                ' This arm gives the same region 44 and 693 as the -120 to -106.00001 band, so -94
                ' and -110 get equal results.
                RetV.SeismicRegion = 44
                RetV.GeoAreaCode = 693
                RetV.SubAreaCode = 693
            ElseIf V >= -92 AndAlso V <= -87.00001D Then
                ' This arm and the five after it, up to -77.00001, all give region 6, with codes
                ' 76, 77, 78, 80, 81 and 82.
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 76
                RetV.SubAreaCode = 76
            ElseIf V >= -87 AndAlso V <= -84.00001D Then
                ' Example: -85 gives 77.
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 77
                RetV.SubAreaCode = 77
            ElseIf V >= -84 AndAlso V <= -83.00001D Then
                ' This band and the next are one degree wide. Example: -83.5 gives 78, and -82.5
                ' gives 80.
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 78
                RetV.SubAreaCode = 78
            ElseIf V >= -83 AndAlso V <= -82.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 80
                RetV.SubAreaCode = 80
            ElseIf V >= -82 AndAlso V <= -78.00001D Then
                ' Example: Lon = -80.123456 gives Math.Floor = -81 and fraction 0.876544. That
                ' scales to 87654.4 and floors to 87654, so V = -80.12346 and the result is 81.
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 81
                RetV.SubAreaCode = 81
            ElseIf V >= -78 AndAlso V <= -77.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 82
                RetV.SubAreaCode = 82
            ElseIf V >= -77 AndAlso V <= -76.00001D Then
                ' Region 7 covers four bands up to -60.00001, with codes 96, 99, 101 and 97 out of
                ' numeric order.
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 96
                RetV.SubAreaCode = 96
            ElseIf V >= -76 AndAlso V <= -73.00001D Then
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 99
                RetV.SubAreaCode = 99
            ElseIf V >= -73 AndAlso V <= -61.00001D Then
                ' Twelve degrees wide. Example: -65 gives 101.
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 101
                RetV.SubAreaCode = 101
            ElseIf V >= -61 AndAlso V <= -60.00001D Then
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 97
                RetV.SubAreaCode = 97
            ElseIf V >= -60 AndAlso V <= -58.00001D Then
                ' Region 35 occurs only in this two-degree band. Example: -59 gives 529.
                RetV.SeismicRegion = 35
                RetV.GeoAreaCode = 529
                RetV.SubAreaCode = 529
            ElseIf V >= -58 AndAlso V <= -43.00001D Then
                RetV.SeismicRegion = 32
                RetV.GeoAreaCode = 402
                RetV.SubAreaCode = 402
            ElseIf V >= -43 AndAlso V <= -32.00001D Then
                ' Example: -40 gives 406, between the two bands that give 402.
                RetV.SeismicRegion = 32
                RetV.GeoAreaCode = 406
                RetV.SubAreaCode = 406
            ElseIf V >= -32 AndAlso V <= -18.00001D Then
                ' Example: -25 gives 402, the same as -50.
                RetV.SeismicRegion = 32
                RetV.GeoAreaCode = 402
                RetV.SubAreaCode = 402
            ElseIf V >= -18 AndAlso V <= -15.00001D Then
                ' Region 37 starts here and covers twelve consecutive bands, through 46.99999.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 561
                RetV.SubAreaCode = 561
            ElseIf V >= -15 AndAlso V <= -10.00001D Then
                ' Example: -12 gives 748, a higher code than the 747 band east of it.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 748
                RetV.SubAreaCode = 748
            ElseIf V >= -10 AndAlso V <= -8.00001D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 747
                RetV.SubAreaCode = 747
            ElseIf V >= -8 AndAlso V <= -3.00001D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 750
                RetV.SubAreaCode = 750
            ElseIf V >= -3 AndAlso V <= -0.00001D Then
                ' Example: Lon = -0.000001 gives Math.Floor = -1 and fraction 0.999999. That
                ' scales to 99999.9, floors to 99999 and returns as 0.99999, so V = -0.00001 and
                ' the result is 752, not 753.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 752
                RetV.SubAreaCode = 752
            ElseIf V >= 0 AndAlso V <= 2.99999D Then
                ' Example: Lon = 0.000009 has a fraction that scales to 0.9 and floors to 0, so V
                ' = 0 and the result is 753.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 753
                RetV.SubAreaCode = 753
            ElseIf V >= 3 AndAlso V <= 11.99999D Then
                ' Example: 7.5 gives 755.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 755
                RetV.SubAreaCode = 755
            ElseIf V >= 12 AndAlso V <= 18.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 556
                RetV.SubAreaCode = 556
            ElseIf V >= 19 AndAlso V <= 23.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 564
                RetV.SubAreaCode = 564
            ElseIf V >= 24 AndAlso V <= 33.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 557
                RetV.SubAreaCode = 557
            ElseIf V >= 34 AndAlso V <= 45.99999D Then
                ' Twelve degrees wide, the widest region-37 band. Example: 40 gives 558.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 558
                RetV.SubAreaCode = 558
            ElseIf V >= 46 AndAlso V <= 46.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 560
                RetV.SubAreaCode = 560
            ElseIf V >= 47 AndAlso V <= 50.99999D Then
                ' Region 33 covers five bands from 47 to 75.99999 and returns for 79 to 81.99999.
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 419
                RetV.SubAreaCode = 419
            ElseIf V >= 51 AndAlso V <= 53.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 420
                RetV.SubAreaCode = 420
            ElseIf V >= 54 AndAlso V <= 60.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 421
                RetV.SubAreaCode = 421
            ElseIf V >= 61 AndAlso V <= 70.99999D Then
                ' Example: 65 gives 417, below the 419 to 421 codes of the bands west of it.
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 417
                RetV.SubAreaCode = 417
            ElseIf V >= 71 AndAlso V <= 75.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 418
                RetV.SubAreaCode = 418
            ElseIf V >= 76 AndAlso V <= 78.99999D Then
                ' Region 26 sits between two region-33 bands. Example: 77 gives 314.
                RetV.SeismicRegion = 26
                RetV.GeoAreaCode = 314
                RetV.SubAreaCode = 314
            ElseIf V >= 79 AndAlso V <= 81.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 424
                RetV.SubAreaCode = 424
            ElseIf V >= 82 AndAlso V <= 89.99999D Then
                ' Example: 85 gives region 26 with 319.
                RetV.SeismicRegion = 26
                RetV.GeoAreaCode = 319
                RetV.SubAreaCode = 319
            ElseIf V >= 90 AndAlso V <= 97.99999D Then
                ' Region 46 covers three bands, from 90 to 103.99999. Example: 95 gives 704.
                RetV.SeismicRegion = 46
                RetV.GeoAreaCode = 704
                RetV.SubAreaCode = 704
            ElseIf V >= 98 AndAlso V <= 100.99999D Then
                RetV.SeismicRegion = 46
                RetV.GeoAreaCode = 707
                RetV.SubAreaCode = 707
            ElseIf V >= 101 AndAlso V <= 103.99999D Then
                RetV.SeismicRegion = 46
                RetV.GeoAreaCode = 708
                RetV.SubAreaCode = 708
            ElseIf V >= 104 AndAlso V <= 106.99999D Then
                RetV.SeismicRegion = 25
                RetV.GeoAreaCode = 736
                RetV.SubAreaCode = 736
            ElseIf V >= 107 AndAlso V <= 116.99999D Then
                RetV.SeismicRegion = 25
                RetV.GeoAreaCode = 301
                RetV.SubAreaCode = 301
            ElseIf V >= 117 AndAlso V <= 117.99999D Then
                ' One degree wide, like the 127 band. Example: 117.5 gives 252, and 118 gives 253.
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 252
                RetV.SubAreaCode = 252
            ElseIf V >= 118 AndAlso V <= 120.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 253
                RetV.SubAreaCode = 253
            ElseIf V >= 121 AndAlso V <= 126.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 259
                RetV.SubAreaCode = 259
            ElseIf V >= 127 AndAlso V <= 127.99999D Then
                ' One degree wide. Example: 127.5 gives 248, and 128 gives 260.
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 248
                RetV.SubAreaCode = 248
            ElseIf V >= 128 AndAlso V <= 130.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 260
                RetV.SubAreaCode = 260
            ElseIf V >= 131 AndAlso V <= 141.99999D Then
                ' Region 17 occurs only in this band. Example: 135.25 gives 209.
                RetV.SeismicRegion = 17
                RetV.GeoAreaCode = 209
                RetV.SubAreaCode = 209
            ElseIf V >= 142 AndAlso V <= 159.99999D Then
                ' Example: Lon = 159.999995 gives Math.Floor = 159 and fraction 0.999995, which
                ' becomes 0.99999. V = 159.99999, and the result is 614.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 614
                RetV.SubAreaCode = 614
            ElseIf V >= 160 Then
                ' This arm has no upper edge, and V is cut for every Lon, unlike N080To085, which
                ' cuts only below 160. The cut never takes a value of 160 or more below 160,
                ' because V is at least Math.Floor(Lon). Example: 250.7 gives 615.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 615
                RetV.SubAreaCode = 615
            End If
        Else
            ' This arm computes V with the same formula as the short arm, so both modes test the
            ' same value and differ only in the codes they write.
            V = Math.Floor(Lon) + Math.Floor((Lon - Math.Floor(Lon)) * 100000D) / 100000D
            ' In detailed mode, GeoAreaCode is the short code times ten, and SubAreaCode is that
            ' value times ten plus one. For example, 611 gives 6110 and 61101, and 402 gives 4020
            ' and 40201.
            If V >= -180 AndAlso V <= -165.00001D Then
                ' Example: -179.5 gives region 39 with 6110 and 61101.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 6110
                RetV.SubAreaCode = 61101
            ElseIf V >= -165 AndAlso V <= -153.00001D Then
                ' Example: -165 gives 6200 and 62001, the detailed forms of 620.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 6200
                RetV.SubAreaCode = 62001
            ElseIf V >= -153 AndAlso V <= -120.00001D Then
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 6110
                RetV.SubAreaCode = 61101
            ElseIf V >= -120 AndAlso V <= -106.00001D Then
                ' Example: -110.5 gives region 44 with 6930 and 69301.
                RetV.SeismicRegion = 44
                RetV.GeoAreaCode = 6930
                RetV.SubAreaCode = 69301
            ElseIf V >= -106 AndAlso V <= -100.00001D Then
                ' Example: -101.25 gives region 5 with 7300 and 73001.
                RetV.SeismicRegion = 5
                RetV.GeoAreaCode = 7300
                RetV.SubAreaCode = 73001
            ElseIf V >= -100 AndAlso V <= -96.00001D Then
                ' The same rule applies to two-digit short codes: 63 gives 630 and 6301. The
                ' detailed codes in these bands therefore have one digit fewer than in bands whose
                ' short code has three digits.
                RetV.SeismicRegion = 5
                RetV.GeoAreaCode = 630
                RetV.SubAreaCode = 6301
            ElseIf V >= -96 AndAlso V <= -92.00001D Then
                ' This arm writes the same three values as the -120 band, so -94 and -110 cannot
                ' be told apart from the result.
                RetV.SeismicRegion = 44
                RetV.GeoAreaCode = 6930
                RetV.SubAreaCode = 69301
            ElseIf V >= -92 AndAlso V <= -87.00001D Then
                ' Short code 76 gives 760 and 7601. The bands up to -60.00001 keep this width,
                ' except 101.
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 760
                RetV.SubAreaCode = 7601
            ElseIf V >= -87 AndAlso V <= -84.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 770
                RetV.SubAreaCode = 7701
            ElseIf V >= -84 AndAlso V <= -83.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 780
                RetV.SubAreaCode = 7801
            ElseIf V >= -83 AndAlso V <= -82.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 800
                RetV.SubAreaCode = 8001
            ElseIf V >= -82 AndAlso V <= -78.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 810
                RetV.SubAreaCode = 8101
            ElseIf V >= -78 AndAlso V <= -77.00001D Then
                RetV.SeismicRegion = 6
                RetV.GeoAreaCode = 820
                RetV.SubAreaCode = 8201
            ElseIf V >= -77 AndAlso V <= -76.00001D Then
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 960
                RetV.SubAreaCode = 9601
            ElseIf V >= -76 AndAlso V <= -73.00001D Then
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 990
                RetV.SubAreaCode = 9901
            ElseIf V >= -73 AndAlso V <= -61.00001D Then
                ' Short code 101 gives 1010 and 10101, a digit longer than the bands on either
                ' side.
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 1010
                RetV.SubAreaCode = 10101
            ElseIf V >= -61 AndAlso V <= -60.00001D Then
                RetV.SeismicRegion = 7
                RetV.GeoAreaCode = 970
                RetV.SubAreaCode = 9701
            ElseIf V >= -60 AndAlso V <= -58.00001D Then
                ' Example: -59 gives region 35 with 5290 and 52901.
                RetV.SeismicRegion = 35
                RetV.GeoAreaCode = 5290
                RetV.SubAreaCode = 52901
            ElseIf V >= -58 AndAlso V <= -43.00001D Then
                ' This arm gives 4020 and 40201, the same as the -32 to -18.00001 band.
                RetV.SeismicRegion = 32
                RetV.GeoAreaCode = 4020
                RetV.SubAreaCode = 40201
            ElseIf V >= -43 AndAlso V <= -32.00001D Then
                RetV.SeismicRegion = 32
                RetV.GeoAreaCode = 4060
                RetV.SubAreaCode = 40601
            ElseIf V >= -32 AndAlso V <= -18.00001D Then
                RetV.SeismicRegion = 32
                RetV.GeoAreaCode = 4020
                RetV.SubAreaCode = 40201
            ElseIf V >= -18 AndAlso V <= -15.00001D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 5610
                RetV.SubAreaCode = 56101
            ElseIf V >= -15 AndAlso V <= -10.00001D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 7480
                RetV.SubAreaCode = 74801
            ElseIf V >= -10 AndAlso V <= -8.00001D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 7470
                RetV.SubAreaCode = 74701
            ElseIf V >= -8 AndAlso V <= -3.00001D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 7500
                RetV.SubAreaCode = 75001
            ElseIf V >= -3 AndAlso V <= -0.00001D Then
                ' Example: Lon = -0.000001 becomes V = -0.00001 and gets 7520 and 75201.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 7520
                RetV.SubAreaCode = 75201
            ElseIf V >= 0 AndAlso V <= 2.99999D Then
                ' Example: Lon = 0 gives V = 0, with 7530 and 75301.
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 7530
                RetV.SubAreaCode = 75301
            ElseIf V >= 3 AndAlso V <= 11.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 7550
                RetV.SubAreaCode = 75501
            ElseIf V >= 12 AndAlso V <= 18.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 5560
                RetV.SubAreaCode = 55601
            ElseIf V >= 19 AndAlso V <= 23.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 5640
                RetV.SubAreaCode = 56401
            ElseIf V >= 24 AndAlso V <= 33.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 5570
                RetV.SubAreaCode = 55701
            ElseIf V >= 34 AndAlso V <= 45.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 5580
                RetV.SubAreaCode = 55801
            ElseIf V >= 46 AndAlso V <= 46.99999D Then
                RetV.SeismicRegion = 37
                RetV.GeoAreaCode = 5600
                RetV.SubAreaCode = 56001
            ElseIf V >= 47 AndAlso V <= 50.99999D Then
                ' Example: 48.2 gives region 33 with 4190 and 41901.
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 4190
                RetV.SubAreaCode = 41901
            ElseIf V >= 51 AndAlso V <= 53.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 4200
                RetV.SubAreaCode = 42001
            ElseIf V >= 54 AndAlso V <= 60.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 4210
                RetV.SubAreaCode = 42101
            ElseIf V >= 61 AndAlso V <= 70.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 4170
                RetV.SubAreaCode = 41701
            ElseIf V >= 71 AndAlso V <= 75.99999D Then
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 4180
                RetV.SubAreaCode = 41801
            ElseIf V >= 76 AndAlso V <= 78.99999D Then
                RetV.SeismicRegion = 26
                RetV.GeoAreaCode = 3140
                RetV.SubAreaCode = 31401
            ElseIf V >= 79 AndAlso V <= 81.99999D Then
                ' Example: 80 gives region 33 with 4240 and 42401.
                RetV.SeismicRegion = 33
                RetV.GeoAreaCode = 4240
                RetV.SubAreaCode = 42401
            ElseIf V >= 82 AndAlso V <= 89.99999D Then
                RetV.SeismicRegion = 26
                RetV.GeoAreaCode = 3190
                RetV.SubAreaCode = 31901
            ElseIf V >= 90 AndAlso V <= 97.99999D Then
                RetV.SeismicRegion = 46
                RetV.GeoAreaCode = 7040
                RetV.SubAreaCode = 70401
            ElseIf V >= 98 AndAlso V <= 100.99999D Then
                RetV.SeismicRegion = 46
                RetV.GeoAreaCode = 7070
                RetV.SubAreaCode = 70701
            ElseIf V >= 101 AndAlso V <= 103.99999D Then
                RetV.SeismicRegion = 46
                RetV.GeoAreaCode = 7080
                RetV.SubAreaCode = 70801
            ElseIf V >= 104 AndAlso V <= 106.99999D Then
                RetV.SeismicRegion = 25
                RetV.GeoAreaCode = 7360
                RetV.SubAreaCode = 73601
            ElseIf V >= 107 AndAlso V <= 116.99999D Then
                ' Example: 110 gives region 25 with 3010 and 30101.
                RetV.SeismicRegion = 25
                RetV.GeoAreaCode = 3010
                RetV.SubAreaCode = 30101
            ElseIf V >= 117 AndAlso V <= 117.99999D Then
                ' One degree wide. Example: 117.5 gives 2520 and 25201.
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 2520
                RetV.SubAreaCode = 25201
            ElseIf V >= 118 AndAlso V <= 120.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 2530
                RetV.SubAreaCode = 25301
            ElseIf V >= 121 AndAlso V <= 126.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 2590
                RetV.SubAreaCode = 25901
            ElseIf V >= 127 AndAlso V <= 127.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 2480
                RetV.SubAreaCode = 24801
            ElseIf V >= 128 AndAlso V <= 130.99999D Then
                RetV.SeismicRegion = 22
                RetV.GeoAreaCode = 2600
                RetV.SubAreaCode = 26001
            ElseIf V >= 131 AndAlso V <= 141.99999D Then
                ' Example: 135.25 gives region 17 with 2090 and 20901.
                RetV.SeismicRegion = 17
                RetV.GeoAreaCode = 2090
                RetV.SubAreaCode = 20901
            ElseIf V >= 142 AndAlso V <= 159.99999D Then
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 6140
                RetV.SubAreaCode = 61401
            ElseIf V >= 160 Then
                ' Example: Lon = 250.7 gives V = 250.7, past 180, and still lands here with 6150
                ' and 61501.
                RetV.SeismicRegion = 39
                RetV.GeoAreaCode = 6150
                RetV.SubAreaCode = 61501
            End If
        End If
        ' Every call builds its own RegionCodes, and no result is kept or shared between calls.
        Return RetV
    End Function

#End Region

End Class
