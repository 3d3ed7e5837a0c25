' Maps a longitude to a set of region codes for the band labelled North 75 to North 80, and
' returns one RegionCodes object holding a seismic region number, a geographic area code and a
' sub-area code. The function never receives a latitude, so the caller decides that a point
' belongs in this band and passes only its longitude. Two parallel Select Case tables do the
' mapping: one yields short codes where the area and sub-area values are equal, and the other
' yields longer codes derived from those same short codes. The function is Private, so only other
' parts of the partial MireZa class can call it.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class MireZa

#Region "DESC: North 75 to North 80"
    '#---------------------------------------------------------------------------
    '# DESC: North 75 to North 80
    '#---------------------------------------------------------------------------
    Private Function N075To080(ByVal Lon As Decimal, _
                               ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is created on every call and only its three code properties are
        ' assigned below, so a longitude that matches no Case, such as one below -180, is returned
        ' with whatever values the RegionCodes constructor leaves in place.
        Dim rsrv As New RegionCodes

        ' GLRegions picks the code scheme, while SeismicRegion is identical in both branches for
        ' every band. With False, GeoAreaCode and SubAreaCode get the same short value; with True,
        ' GeoAreaCode is that short value times ten and SubAreaCode is the new GeoAreaCode times
        ' ten plus one, so short code 420 becomes 4200 and 42001.
        If (GLRegions = False) Then
            ' Each Case X To Y range includes both ends and Select Case takes the first Case that
            ' matches; because the bands end just below the next whole degree, a whole-number
            ' longitude such as -100 fails the -106 band, whose top is -100.00001, and lands in
            ' the -100 band, giving region 5 and code 63.
            Select Case Lon
                ' The westernmost band begins at -180, and no Case in this table has a lower bound
                ' below it.
                Case -180 To -165.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611
                Case -165 To -153.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 620
                    rsrv.SubAreaCode = 620
                ' Area codes are not unique to one band: 611 is returned here and again for -180
                ' to -165, with 620 between them, so changing an area means finding every band
                ' that carries its code in both tables.
                Case -153 To -120.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611
                Case -120 To -106.00001
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 693
                    rsrv.SubAreaCode = 693
                Case -106 To -100.00001
                    rsrv.SeismicRegion = 5
                    rsrv.GeoAreaCode = 730
                    rsrv.SubAreaCode = 730
                Case -100 To -97.00001
                    rsrv.SeismicRegion = 5
                    rsrv.GeoAreaCode = 63
                    rsrv.SubAreaCode = 63
                ' Code 693 from the -120 to -106 band reappears here after the two region 5 bands,
                ' so the region number goes 44, 5, 44 as longitude rises from -120 to -91.
                Case -97 To -91.00001
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 693
                    rsrv.SubAreaCode = 693
                Case -91 To -86.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 76
                    rsrv.SubAreaCode = 76
                Case -86 To -83.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 77
                    rsrv.SubAreaCode = 77
                ' From -83 to -78 the codes alternate in one- and two-degree steps, 83, 81, 83,
                ' 81, then 82, all under region 6; for example Lon -79.5 falls in the -80 band and
                ' gets 83.
                Case -83 To -82.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 83
                    rsrv.SubAreaCode = 83
                Case -82 To -80.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 81
                    rsrv.SubAreaCode = 81
                Case -80 To -79.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 83
                    rsrv.SubAreaCode = 83
                Case -79 To -78.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 81
                    rsrv.SubAreaCode = 81
                Case -78 To -77.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 82
                    rsrv.SubAreaCode = 82
                Case -77 To -72.00001
                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 99
                    rsrv.SubAreaCode = 99
                Case -72 To -61.00001
                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 101
                    rsrv.SubAreaCode = 101
                Case -61 To -57.00001
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 529
                    rsrv.SubAreaCode = 529
                Case -57 To -40.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402
                Case -40 To -32.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 406
                    rsrv.SubAreaCode = 406
                ' Code 402 is shared with the -57 to -40 band, with 406 between the two.
                Case -32 To -18.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402
                Case -18 To -15.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 561
                    rsrv.SubAreaCode = 561
                Case -15 To -11.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 748
                    rsrv.SubAreaCode = 748
                Case -11 To -8.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 749
                    rsrv.SubAreaCode = 749
                Case -8 To -3.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 750
                    rsrv.SubAreaCode = 750
                ' This band straddles zero, so Lon 0 gets region 37 and code 752; the next band
                ' starts at 1.
                Case -3 To 0.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 752
                    rsrv.SubAreaCode = 752
                Case 1 To 2.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 753
                    rsrv.SubAreaCode = 753
                Case 3 To 11.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 755
                    rsrv.SubAreaCode = 755
                Case 12 To 14.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 562
                    rsrv.SubAreaCode = 562
                Case 15 To 24.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 564
                    rsrv.SubAreaCode = 564
                Case 25 To 33.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 557
                    rsrv.SubAreaCode = 557
                Case 34 To 46.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 558
                    rsrv.SubAreaCode = 558
                ' Region 37 covers every band from -18 up to 46.99999; at 47 the region changes to
                ' 33 and stays there through 82.99999.
                Case 47 To 49.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 419
                    rsrv.SubAreaCode = 419
                Case 50 To 54.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 420
                    rsrv.SubAreaCode = 420
                Case 55 To 62.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 421
                    rsrv.SubAreaCode = 421
                ' Code 420 repeats from the 50 to 54.99999 band, with 421 between them.
                Case 63 To 69.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 420
                    rsrv.SubAreaCode = 420
                Case 70 To 74.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 422
                    rsrv.SubAreaCode = 422
                Case 75 To 78.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 423
                    rsrv.SubAreaCode = 423
                Case 79 To 82.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 424
                    rsrv.SubAreaCode = 424
                Case 83 To 89.99999
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 319
                    rsrv.SubAreaCode = 319
                Case 90 To 97.99999
                    rsrv.SeismicRegion = 46
                    rsrv.GeoAreaCode = 704
                    rsrv.SubAreaCode = 704
                Case 98 To 100.99999
                    rsrv.SeismicRegion = 46
                    rsrv.GeoAreaCode = 707
                    rsrv.SubAreaCode = 707
                Case 101 To 103.99999
                    rsrv.SeismicRegion = 46
                    rsrv.GeoAreaCode = 708
                    rsrv.SubAreaCode = 708
                Case 104 To 115.99999
                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 301
                    rsrv.SubAreaCode = 301
                Case 116 To 117.99999
                    rsrv.SeismicRegion = 23
                    rsrv.GeoAreaCode = 261
                    rsrv.SubAreaCode = 261
                Case 118 To 120.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 253
                    rsrv.SubAreaCode = 253
                Case 121 To 126.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 259
                    rsrv.SubAreaCode = 259
                ' This band is a single degree wide, so Lon 127.5 gets code 248 while 126.9 and
                ' 128 fall into the neighbouring bands with codes 259 and 260.
                Case 127 To 127.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 248
                    rsrv.SubAreaCode = 248
                Case 128 To 130.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 260
                    rsrv.SubAreaCode = 260
                Case 131 To 141.99999
                    rsrv.SeismicRegion = 17
                    rsrv.GeoAreaCode = 209
                    rsrv.SubAreaCode = 209
                ' At 142 the region returns to 39, the same region as the three westernmost bands,
                ' though with codes 614 and 615 instead of 611 and 620.
                Case 142 To 161.99999
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 614
                    rsrv.SubAreaCode = 614
                ' Is >= 162 has no upper bound, so every longitude from 162 upward, including any
                ' above 180, gets region 39 and code 615.
                Case Is >= 162
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 615
                    rsrv.SubAreaCode = 615
            End Select
        Else
            ' This table repeats the first band for band with the same boundaries and seismic
            ' regions, so a change to a boundary or region in one table has to be made in the
            ' other as well, or the two schemes will disagree for the same longitude.
            Select Case Lon
                ' Worked example: Lon -170 with GLRegions True matches here and gets 6110 and
                ' 61101, which are 611 times ten and 6110 times ten plus one, matching the short
                ' code 611 this longitude gets when GLRegions is False.
                Case -180 To -165.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101
                Case -165 To -153.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6200
                    rsrv.SubAreaCode = 62001
                Case -153 To -120.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101
                Case -120 To -106.00001
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6930
                    rsrv.SubAreaCode = 69301
                Case -106 To -100.00001
                    rsrv.SeismicRegion = 5
                    rsrv.GeoAreaCode = 7300
                    rsrv.SubAreaCode = 73001
                ' Two-digit short codes follow the same scaling, so 63 becomes 630 and 6301 here,
                ' giving three- and four-digit values where three-digit short codes give four- and
                ' five-digit ones.
                Case -100 To -97.00001
                    rsrv.SeismicRegion = 5
                    rsrv.GeoAreaCode = 630
                    rsrv.SubAreaCode = 6301
                Case -97 To -91.00001
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6930
                    rsrv.SubAreaCode = 69301
                Case -91 To -86.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 760
                    rsrv.SubAreaCode = 7601
                Case -86 To -83.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 770
                    rsrv.SubAreaCode = 7701
                Case -83 To -82.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 830
                    rsrv.SubAreaCode = 8301
                Case -82 To -80.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 810
                    rsrv.SubAreaCode = 8101
                Case -80 To -79.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 830
                    rsrv.SubAreaCode = 8301
                Case -79 To -78.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 810
                    rsrv.SubAreaCode = 8101
                Case -78 To -77.00001
                    rsrv.SeismicRegion = 6
                    rsrv.GeoAreaCode = 820
                    rsrv.SubAreaCode = 8201
                Case -77 To -72.00001
                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 990
                    rsrv.SubAreaCode = 9901
                ' Short code 101 scales the same way, to 1010 and 10101.
                Case -72 To -61.00001
                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 1010
                    rsrv.SubAreaCode = 10101
                Case -61 To -57.00001
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 5290
                    rsrv.SubAreaCode = 52901
                Case -57 To -40.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201
                Case -40 To -32.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4060
                    rsrv.SubAreaCode = 40601
                Case -32 To -18.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201
                Case -18 To -15.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5610
                    rsrv.SubAreaCode = 56101
                Case -15 To -11.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7480
                    rsrv.SubAreaCode = 74801
                Case -11 To -8.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7490
                    rsrv.SubAreaCode = 74901
                Case -8 To -3.00001
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7500
                    rsrv.SubAreaCode = 75001
                Case -3 To 0.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7520
                    rsrv.SubAreaCode = 75201
                Case 1 To 2.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7530
                    rsrv.SubAreaCode = 75301
                Case 3 To 11.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7550
                    rsrv.SubAreaCode = 75501
                Case 12 To 14.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5620
                    rsrv.SubAreaCode = 56201
                Case 15 To 24.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5640
                    rsrv.SubAreaCode = 56401
                Case 25 To 33.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5570
                    rsrv.SubAreaCode = 55701
                Case 34 To 46.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5580
                    rsrv.SubAreaCode = 55801
                Case 47 To 49.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4190
                    rsrv.SubAreaCode = 41901
                Case 50 To 54.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4200
                    rsrv.SubAreaCode = 42001
                Case 55 To 62.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4210
                    rsrv.SubAreaCode = 42101
                Case 63 To 69.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4200
                    rsrv.SubAreaCode = 42001
                Case 70 To 74.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4220
                    rsrv.SubAreaCode = 42201
                Case 75 To 78.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4230
                    rsrv.SubAreaCode = 42301
                Case 79 To 82.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4240
                    rsrv.SubAreaCode = 42401
                ' Lon 85 lands here and gets region 26 with 3190 and 31901, against 319 for both
                ' codes when GLRegions is False.
                Case 83 To 89.99999
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3190
                    rsrv.SubAreaCode = 31901
                Case 90 To 97.99999
                    rsrv.SeismicRegion = 46
                    rsrv.GeoAreaCode = 7040
                    rsrv.SubAreaCode = 70401
                Case 98 To 100.99999
                    rsrv.SeismicRegion = 46
                    rsrv.GeoAreaCode = 7070
                    rsrv.SubAreaCode = 70701
                Case 101 To 103.99999
                    rsrv.SeismicRegion = 46
                    rsrv.GeoAreaCode = 7080
                    rsrv.SubAreaCode = 70801
                Case 104 To 115.99999
                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 3010
                    rsrv.SubAreaCode = 30101
                Case 116 To 117.99999
                    rsrv.SeismicRegion = 23
                    rsrv.GeoAreaCode = 2610
                    rsrv.SubAreaCode = 26101
                Case 118 To 120.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 2530
                    rsrv.SubAreaCode = 25301
                Case 121 To 126.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 2590
                    rsrv.SubAreaCode = 25901
                Case 127 To 127.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 2480
                    rsrv.SubAreaCode = 24801
                Case 128 To 130.99999
                    rsrv.SeismicRegion = 22
                    rsrv.GeoAreaCode = 2600
                    rsrv.SubAreaCode = 26001
                Case 131 To 141.99999
                    rsrv.SeismicRegion = 17
                    rsrv.GeoAreaCode = 2090
                    rsrv.SubAreaCode = 20901
                Case 142 To 161.99999
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6140
                    rsrv.SubAreaCode = 61401
                ' As in the first table, this open-ended Case gives 6150 and 61501 to every
                ' longitude from 162 upward.
                Case Is >= 162
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6150
                    rsrv.SubAreaCode = 61501
            End Select
        End If

        ' The returned object is the one created at the start of this call, so each call hands
        ' back its own instance rather than a shared one.
        Return rsrv
    End Function

#End Region

End Class
