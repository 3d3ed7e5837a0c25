Partial Public Class MireZa
#Region "Longitude"
#Region "Longitude 080 to 085"
    'Sect. 3.4.2.1
    Private Function N080To085(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Maps Lon to one set of region codes. When GLRegions is False the short codes are returned;
        ' when it is True the extended codes are returned. The result is created before any test
        ' so that a Lon matching no case still comes back as this instance, holding whatever New
        ' RegionCodes gives it.
        N080To085 = New RegionCodes
        ' The cases leave a gap of 0.00001 below each whole degree, such as between 2.99999 and 3,
        ' so an uncut Lon like 2.999995 would match no case. Cutting it to five decimals moves it
        ' to 2.99999, into the case below 3. The guard applies the cut only where such gaps exist.
        ' Below -180 nothing matches either way, and from 160 upward the open-ended last case
        ' needs no cut. Because of the guard, Lon * 100000D is only computed for values under
        ' 18,000,000 in size, far from the Decimal limits.
        If Lon >= -180 AndAlso Lon < 160 Then Lon = Math.Floor(Lon * 100000D) / 100000D
        ' In the short form SubAreaCode always equals GeoAreaCode. Both branches carry the same
        ' breakpoints and the same SeismicRegion values in the same order. A change to a range in
        ' one branch needs the matching change in the other.
        If GLRegions = False Then
            ' Cases are tried top to bottom and the first match wins. Each case starts at a whole
            ' degree and stops 0.00001 short of the next, so a whole degree always falls to the
            ' case east of it. For example, Lon = -165 gives 620, while Lon = -165.00001 gives
            ' 611. Lon is Decimal and the bounds carry the D suffix, so the edges are compared
            ' exactly, with no binary rounding. A Lon with more than five decimals is first cut to
            ' five, rounding toward negative infinity, so -165.000005 is read as -165.00001 and
            ' falls in the case west of the whole degree.
            Select Case Lon
                ' -180 is the lowest bound, so a Lon below -180 matches nothing in this branch.
                Case -180 To -165.00001D
                    ' Example: Lon = -172.5 has no more than five decimals, so the cut leaves it
                    ' as is. It lies between -180 and -165.00001 and gets region 39 with 611 in
                    ' both code fields.
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 611
                    N080To085.SubAreaCode = 611
                ' This range splits area 611, which resumes at -153. The two 611 ranges cannot be
                ' joined into one case across it.
                Case -165 To -153.00001D
                    ' Example: Lon = -160.75 fails the first case, whose top is -165.00001, and
                    ' matches here with region 39 and 620. The cases on either side also give
                    ' region 39, so only the area code marks this band.
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 620
                    N080To085.SubAreaCode = 620
                ' Example: Lon = -153 opens this case and gives 611 again, while -153.00001 still
                ' gives 620.
                Case -153 To -120.00001D
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 611
                    N080To085.SubAreaCode = 611
                ' Area 693 appears again at -96 to -92, after the two region-5 ranges. A given
                ' code can therefore map back to more than one Lon range.
                Case -120 To -106.00001D
                    N080To085.SeismicRegion = 44
                    N080To085.GeoAreaCode = 693
                    N080To085.SubAreaCode = 693
                ' Region 5 covers this case and the next, from -106 up to -96.00001, with two
                ' different area codes. Example: -103.5 gives 730.
                Case -106 To -100.00001D
                    N080To085.SeismicRegion = 5
                    N080To085.GeoAreaCode = 730
                    N080To085.SubAreaCode = 730
                ' Example: Lon = -100 fails the case above, whose top is -100.00001, and gives 63
                ' here. -99.99999 also gives 63.
                Case -100 To -96.00001D
                    N080To085.SeismicRegion = 5
                    N080To085.GeoAreaCode = 63
                    N080To085.SubAreaCode = 63
                ' Example: -94.2 gives region 44 and 693, the same result as -110.
                Case -96 To -92.00001D
                    N080To085.SeismicRegion = 44
                    N080To085.GeoAreaCode = 693
                    N080To085.SubAreaCode = 693
                ' This case and the five after it, up to -77.00001, all give region 6, with area
                ' codes 76, 77, 78, 80, 81 and 82 in Lon order. Example: -90 gives 76.
                Case -92 To -87.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 76
                    N080To085.SubAreaCode = 76
                Case -87 To -84.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 77
                    N080To085.SubAreaCode = 77
                ' This case and the next are each one degree wide. Example: -83.5 gives 78, while
                ' -83 and -82.5 both give 80.
                Case -84 To -83.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 78
                    N080To085.SubAreaCode = 78
                Case -83 To -82.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 80
                    N080To085.SubAreaCode = 80
                ' The cut moves negatives away from zero. -80.123456 times 100000 is -8012345.6,
                ' whose floor is -8012346, so Lon becomes -80.12346 and gives 81 here.
                Case -82 To -78.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 81
                    N080To085.SubAreaCode = 81
                Case -78 To -77.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 82
                    N080To085.SubAreaCode = 82
                ' Region 7 starts here and covers four cases up to -60.00001, with codes 96, 99,
                ' 101 and 97, so area codes do not rise with Lon. Example: -76.5 gives 96.
                Case -77 To -76.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 96
                    N080To085.SubAreaCode = 96
                ' Example: -74.5 gives 99, and so does the highest value in this case, -73.00001.
                Case -76 To -73.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 99
                    N080To085.SubAreaCode = 99
                ' This twelve-degree case is the widest in region 7. Example: -65 gives 101.
                Case -73 To -61.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 101
                    N080To085.SubAreaCode = 101
                Case -61 To -60.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 97
                    N080To085.SubAreaCode = 97
                ' Region 35 occurs only in this two-degree case. Example: -59 gives 529.
                Case -60 To -58.00001D
                    N080To085.SeismicRegion = 35
                    N080To085.GeoAreaCode = 529
                    N080To085.SubAreaCode = 529
                ' Area 402 resumes at -32 after the 406 range, so the two 402 cases stay separate.
                Case -58 To -43.00001D
                    N080To085.SeismicRegion = 32
                    N080To085.GeoAreaCode = 402
                    N080To085.SubAreaCode = 402
                ' Example: Lon = -40 gives 406, between the two region-32 ranges that give 402.
                Case -43 To -32.00001D
                    N080To085.SeismicRegion = 32
                    N080To085.GeoAreaCode = 406
                    N080To085.SubAreaCode = 406
                ' Example: -25 gives region 32 with 402, the same as -50.
                Case -32 To -18.00001D
                    N080To085.SeismicRegion = 32
                    N080To085.GeoAreaCode = 402
                    N080To085.SubAreaCode = 402
                ' Region 37 starts here and lasts for twelve consecutive cases, through the one
                ' ending at 46.99999, crossing zero on the way. Example: -16 gives 561.
                Case -18 To -15.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 561
                    N080To085.SubAreaCode = 561
                Case -15 To -10.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 748
                    N080To085.SubAreaCode = 748
                Case -10 To -8.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 747
                    N080To085.SubAreaCode = 747
                ' Example: -5.5 gives 750.
                Case -8 To -3.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 750
                    N080To085.SubAreaCode = 750
                ' Example: Lon = -0.000001 is cut to -0.00001, because the floor of -0.1 is -1. It
                ' stays in this case with 752 rather than moving to 753 at zero.
                Case -3 To -0.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 752
                    N080To085.SubAreaCode = 752
                ' Zero opens this case rather than closing the one above. This matches the
                ' whole-degree rule used on the negative side.
                Case 0 To 2.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 753
                    N080To085.SubAreaCode = 753
                ' On the positive side each top bound is the next whole degree less 0.00001, the
                ' same spacing as on the negative side. After the cut, every value from -180
                ' upward therefore matches exactly one case. Example: 7.5 gives 755.
                Case 3 To 11.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 755
                    N080To085.SubAreaCode = 755
                Case 12 To 18.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 556
                    N080To085.SubAreaCode = 556
                Case 19 To 23.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 564
                    N080To085.SubAreaCode = 564
                ' Example: 30 gives 557.
                Case 24 To 33.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 557
                    N080To085.SubAreaCode = 557
                ' At twelve degrees wide, this case ties with the -73 case in region 7 as the
                ' widest in the table. Example: 40 gives 558.
                Case 34 To 45.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 558
                    N080To085.SubAreaCode = 558
                ' This case is one degree wide. Example: 46.5 gives 560, and 47 gives 419.
                Case 46 To 46.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 560
                    N080To085.SubAreaCode = 560
                ' Region 33 starts here and covers five cases up to 75.99999, with codes 419, 420,
                ' 421, 417 and 418. It then returns for the 424 case. Example: 52 gives 420.
                Case 47 To 50.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 419
                    N080To085.SubAreaCode = 419
                Case 51 To 53.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 420
                    N080To085.SubAreaCode = 420
                Case 54 To 60.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 421
                    N080To085.SubAreaCode = 421
                ' Example: 65 gives 417, a lower code than the 419 to 421 cases west of it.
                Case 61 To 70.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 417
                    N080To085.SubAreaCode = 417
                Case 71 To 75.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 418
                    N080To085.SubAreaCode = 418
                ' SeismicRegion does not follow Lon in order: region 26 sits between two region-33
                ' ranges, and region 39 appears at both ends of the table.
                Case 76 To 78.99999D
                    N080To085.SeismicRegion = 26
                    N080To085.GeoAreaCode = 314
                    N080To085.SubAreaCode = 314
                ' Example: Lon = 80 gives region 33 and 424, between two region-26 cases.
                Case 79 To 81.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 424
                    N080To085.SubAreaCode = 424
                ' Example: 85 gives region 26 with 319.
                Case 82 To 89.99999D
                    N080To085.SeismicRegion = 26
                    N080To085.GeoAreaCode = 319
                    N080To085.SubAreaCode = 319
                ' Region 46 covers this case and the next two, from 90 up to 103.99999. Example:
                ' 95 gives 704.
                Case 90 To 97.99999D
                    N080To085.SeismicRegion = 46
                    N080To085.GeoAreaCode = 704
                    N080To085.SubAreaCode = 704
                Case 98 To 100.99999D
                    N080To085.SeismicRegion = 46
                    N080To085.GeoAreaCode = 707
                    N080To085.SubAreaCode = 707
                Case 101 To 103.99999D
                    N080To085.SeismicRegion = 46
                    N080To085.GeoAreaCode = 708
                    N080To085.SubAreaCode = 708
                ' Region 25 covers this case and the next, from 104 up to 116.99999. Example: 110
                ' gives 301.
                Case 104 To 106.99999D
                    N080To085.SeismicRegion = 25
                    N080To085.GeoAreaCode = 736
                    N080To085.SubAreaCode = 736
                Case 107 To 116.99999D
                    N080To085.SeismicRegion = 25
                    N080To085.GeoAreaCode = 301
                    N080To085.SubAreaCode = 301
                ' Region 22 covers this case and the next four, from 117 up to 130.99999. This one
                ' and the 127 case are each one degree wide. Example: 117.5 gives 252.
                Case 117 To 117.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 252
                    N080To085.SubAreaCode = 252
                Case 118 To 120.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 253
                    N080To085.SubAreaCode = 253
                Case 121 To 126.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 259
                    N080To085.SubAreaCode = 259
                ' One degree wide. Example: 127.5 gives 248, while 128 gives 260.
                Case 127 To 127.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 248
                    N080To085.SubAreaCode = 248
                Case 128 To 130.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 260
                    N080To085.SubAreaCode = 260
                ' Region 17 occurs only in this case. Example: 135.25 gives 209.
                Case 131 To 141.99999D
                    N080To085.SeismicRegion = 17
                    N080To085.GeoAreaCode = 209
                    N080To085.SubAreaCode = 209
                ' Example: Lon = 159.999995 is below 160, so it is cut to 159.99999 and stays in
                ' this case with 614. Uncut, it would sit above 159.99999 and below 160 and match
                ' nothing.
                Case 142 To 159.99999D
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 614
                    N080To085.SubAreaCode = 614
                ' The last case has no upper bound. Any Lon from 160 upward, including values past
                ' 180, gets region 39 and area 615. No wrap-around to -180 is done.
                Case Is >= 160
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 615
                    N080To085.SubAreaCode = 615
            End Select
        Else
            ' In the extended form, GeoAreaCode is the short code times 10 and SubAreaCode is that
            ' value times 10 plus 1. For example, 611 becomes 6110 and 61101, and 76 becomes 760
            ' and 7601. SeismicRegion is the same as in the short form.
            Select Case Lon
                ' Each range below repeats the bounds of the matching short-form case, with the
                ' same first-match and whole-degree rules.
                Case -180 To -165.00001D
                    ' Example: Lon = -170 gives region 39 with 6110 and 61101, the extended forms
                    ' of the short-form 611.
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 6110
                    N080To085.SubAreaCode = 61101
                ' Same bounds as the short-form 620 case. Example: -160 gives 6200 and 62001.
                Case -165 To -153.00001D
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 6200
                    N080To085.SubAreaCode = 62001
                Case -153 To -120.00001D
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 6110
                    N080To085.SubAreaCode = 61101
                Case -120 To -106.00001D
                    N080To085.SeismicRegion = 44
                    N080To085.GeoAreaCode = 6930
                    N080To085.SubAreaCode = 69301
                ' Example: -103.5 gives region 5 with 7300 and 73001.
                Case -106 To -100.00001D
                    N080To085.SeismicRegion = 5
                    N080To085.GeoAreaCode = 7300
                    N080To085.SubAreaCode = 73001
                ' The two-digit short code 63 gives 630 and 6301 under the times 10 and times 10
                ' plus 1 rule. These are a digit shorter than the codes around them, so extended
                ' codes cannot be told apart by width.
                Case -100 To -96.00001D
                    N080To085.SeismicRegion = 5
                    N080To085.GeoAreaCode = 630
                    N080To085.SubAreaCode = 6301
                ' This case gives the same three values as the -120 case, so an equal result can
                ' come from two separate bands.
                Case -96 To -92.00001D
                    N080To085.SeismicRegion = 44
                    N080To085.GeoAreaCode = 6930
                    N080To085.SubAreaCode = 69301
                ' From here to the case ending at -60.00001, most short codes have two digits,
                ' which gives a three-digit GeoAreaCode and a four-digit SubAreaCode. The 101 case
                ' is the exception. Example: -90 gives 760 and 7601.
                Case -92 To -87.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 760
                    N080To085.SubAreaCode = 7601
                Case -87 To -84.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 770
                    N080To085.SubAreaCode = 7701
                ' The -84 and -83 cases are one degree each. Example: -83.5 gives 780 and 7801.
                Case -84 To -83.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 780
                    N080To085.SubAreaCode = 7801
                Case -83 To -82.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 800
                    N080To085.SubAreaCode = 8001
                Case -82 To -78.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 810
                    N080To085.SubAreaCode = 8101
                ' Example: -77.5 gives region 6 with 820 and 8201, while -77 moves to region 7.
                Case -78 To -77.00001D
                    N080To085.SeismicRegion = 6
                    N080To085.GeoAreaCode = 820
                    N080To085.SubAreaCode = 8201
                Case -77 To -76.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 960
                    N080To085.SubAreaCode = 9601
                Case -76 To -73.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 990
                    N080To085.SubAreaCode = 9901
                ' Short code 101 gives 1010 and 10101, a digit longer than the cases on either
                ' side. Example: -65 gives these values.
                Case -73 To -61.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 1010
                    N080To085.SubAreaCode = 10101
                Case -61 To -60.00001D
                    N080To085.SeismicRegion = 7
                    N080To085.GeoAreaCode = 970
                    N080To085.SubAreaCode = 9701
                ' Example: -59 gives region 35 with 5290 and 52901.
                Case -60 To -58.00001D
                    N080To085.SeismicRegion = 35
                    N080To085.GeoAreaCode = 5290
                    N080To085.SubAreaCode = 52901
                Case -58 To -43.00001D
                    N080To085.SeismicRegion = 32
                    N080To085.GeoAreaCode = 4020
                    N080To085.SubAreaCode = 40201
                ' Example: -40 gives 4060 and 40601, while the cases on either side give 4020 and
                ' 40201.
                Case -43 To -32.00001D
                    N080To085.SeismicRegion = 32
                    N080To085.GeoAreaCode = 4060
                    N080To085.SubAreaCode = 40601
                Case -32 To -18.00001D
                    N080To085.SeismicRegion = 32
                    N080To085.GeoAreaCode = 4020
                    N080To085.SubAreaCode = 40201
                Case -18 To -15.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 5610
                    N080To085.SubAreaCode = 56101
                Case -15 To -10.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 7480
                    N080To085.SubAreaCode = 74801
                Case -10 To -8.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 7470
                    N080To085.SubAreaCode = 74701
                Case -8 To -3.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 7500
                    N080To085.SubAreaCode = 75001
                ' Example: -0.000001 is cut to -0.00001 and gives 7520 and 75201 here, not the
                ' 7530 of the next case.
                Case -3 To -0.00001D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 7520
                    N080To085.SubAreaCode = 75201
                ' Example: Lon = 0 opens this case with 7530 and 75301.
                Case 0 To 2.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 7530
                    N080To085.SubAreaCode = 75301
                Case 3 To 11.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 7550
                    N080To085.SubAreaCode = 75501
                Case 12 To 18.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 5560
                    N080To085.SubAreaCode = 55601
                Case 19 To 23.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 5640
                    N080To085.SubAreaCode = 56401
                Case 24 To 33.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 5570
                    N080To085.SubAreaCode = 55701
                Case 34 To 45.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 5580
                    N080To085.SubAreaCode = 55801
                Case 46 To 46.99999D
                    N080To085.SeismicRegion = 37
                    N080To085.GeoAreaCode = 5600
                    N080To085.SubAreaCode = 56001
                ' Example: 48.2 gives region 33 with 4190 and 41901.
                Case 47 To 50.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 4190
                    N080To085.SubAreaCode = 41901
                Case 51 To 53.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 4200
                    N080To085.SubAreaCode = 42001
                Case 54 To 60.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 4210
                    N080To085.SubAreaCode = 42101
                Case 61 To 70.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 4170
                    N080To085.SubAreaCode = 41701
                Case 71 To 75.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 4180
                    N080To085.SubAreaCode = 41801
                ' Example: 77 gives region 26 with 3140 and 31401.
                Case 76 To 78.99999D
                    N080To085.SeismicRegion = 26
                    N080To085.GeoAreaCode = 3140
                    N080To085.SubAreaCode = 31401
                Case 79 To 81.99999D
                    N080To085.SeismicRegion = 33
                    N080To085.GeoAreaCode = 4240
                    N080To085.SubAreaCode = 42401
                Case 82 To 89.99999D
                    N080To085.SeismicRegion = 26
                    N080To085.GeoAreaCode = 3190
                    N080To085.SubAreaCode = 31901
                ' Example: 95 gives region 46 with 7040 and 70401.
                Case 90 To 97.99999D
                    N080To085.SeismicRegion = 46
                    N080To085.GeoAreaCode = 7040
                    N080To085.SubAreaCode = 70401
                Case 98 To 100.99999D
                    N080To085.SeismicRegion = 46
                    N080To085.GeoAreaCode = 7070
                    N080To085.SubAreaCode = 70701
                Case 101 To 103.99999D
                    N080To085.SeismicRegion = 46
                    N080To085.GeoAreaCode = 7080
                    N080To085.SubAreaCode = 70801
                Case 104 To 106.99999D
                    N080To085.SeismicRegion = 25
                    N080To085.GeoAreaCode = 7360
                    N080To085.SubAreaCode = 73601
                ' Example: 110 gives region 25 with 3010 and 30101.
                Case 107 To 116.99999D
                    N080To085.SeismicRegion = 25
                    N080To085.GeoAreaCode = 3010
                    N080To085.SubAreaCode = 30101
                ' One degree wide, like the short-form case. Example: 117.5 gives 2520 and 25201,
                ' while 118 gives 2530.
                Case 117 To 117.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 2520
                    N080To085.SubAreaCode = 25201
                Case 118 To 120.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 2530
                    N080To085.SubAreaCode = 25301
                Case 121 To 126.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 2590
                    N080To085.SubAreaCode = 25901
                Case 127 To 127.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 2480
                    N080To085.SubAreaCode = 24801
                Case 128 To 130.99999D
                    N080To085.SeismicRegion = 22
                    N080To085.GeoAreaCode = 2600
                    N080To085.SubAreaCode = 26001
                ' Example: 135.25 gives region 17 with 2090 and 20901.
                Case 131 To 141.99999D
                    N080To085.SeismicRegion = 17
                    N080To085.GeoAreaCode = 2090
                    N080To085.SubAreaCode = 20901
                ' Example: 159.999995 is cut to 159.99999 and gives 6140 and 61401.
                Case 142 To 159.99999D
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 6140
                    N080To085.SubAreaCode = 61401
                ' As in the short form, any Lon from 160 upward, including values past 180, lands
                ' here with no upper limit.
                Case Is >= 160
                    ' The earlier guard leaves a Lon of 160 or more uncut, and this open-ended
                    ' test needs no cut. Example: 200 gives 6150 and 61501, the same as 170.
                    N080To085.SeismicRegion = 39
                    N080To085.GeoAreaCode = 6150
                    N080To085.SubAreaCode = 61501
            End Select
        End If
    End Function
#End Region

#End Region
End Class
