' Maps a longitude in the 30 to 35 degree north strip to a seismic region number and to geographic
' area and sub-area codes, returned together in one RegionCodes object. The function truncates the
' longitude to five decimals and then runs it through one of two Select Case tables, chosen by
' GLRegions. Each table splits the globe into bands running from west to east, and the first band
' that holds the truncated value sets all three fields. Nothing is stored on the class between
' calls, so calls need no set order. Being Private, the function is reachable only from other
' members of the partial MireZa class.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area and sub-area codes for a point between 30 and 35
    ''' degrees north, found from the longitude alone. Lon is in degrees, with west negative. GLRegions
    ''' picks the scheme: False gives short codes, True gives long codes.
    ''' </summary>
    Private Function N030To035(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A fresh result is built on each call, so no values are shared between calls. A longitude
        ' that matches no case returns only what the RegionCodes constructor sets.
        N030To035 = New RegionCodes
        ' Both branches use the same longitude bands and the same seismic regions. Only the code
        ' values differ. A boundary moved in one branch must be moved in the other, or the two
        ' schemes will disagree for the same point.
        ' Lon is cut down to five decimals so that a value just below a boundary falls in the
        ' band west of it instead of between two bands.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' Short scheme: in every band SubAreaCode equals GeoAreaCode, so here the sub-area adds no
        ' detail beyond the area.
        If Not GLRegions Then
            ' Each band is written as From To Upper - 0.00001, a closed range that stops one step
            ' of the five-decimal grid below the start of the next band. Because Lon was truncated
            ' onto that grid, no value falls between two bands. For example, 8.999999 truncates to
            ' 8.99999 and matches the -18 band, while exactly 9 matches the 9 band. The bounds are
            ' Double expressions compared against the Decimal Lon.
            Select Case Lon
                ' Exactly -180 is included here. Any Lon below -180 matches no case in either
                ' branch, so the result keeps its constructor values; out-of-range longitudes are
                ' not wrapped around.
                Case -180 To -165 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 611
                    N030To035.SubAreaCode = 611
                ' Codes are not unique to one band. 620 covers this band and the -156 to -153
                ' band, with 622 set between them, and 611 also covers two separate bands. Any
                ' lookup from a code back to a longitude must allow for several bands.
                Case -165 To -161 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 620
                    N030To035.SubAreaCode = 620
                Case -161 To -156 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 622
                    N030To035.SubAreaCode = 622
                Case -156 To -153 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 620
                    N030To035.SubAreaCode = 620
                ' Floor rounds toward negative infinity, so -120.000004 becomes -120.00001 and
                ' lands in this band with 611, not in the -120 band.
                Case -153 To -120 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 611
                    N030To035.SubAreaCode = 611
                ' From -120 to -89 the seismic region stays 44 while the area code goes 693, 757,
                ' 693. Moving the -106 or -100 boundary therefore changes only the area code. For
                ' example, -100.5 falls in the -106 band and gets 757, while -95 gets 693.
                Case -120 To -106 - 0.00001
                    N030To035.SeismicRegion = 44
                    N030To035.GeoAreaCode = 693
                    N030To035.SubAreaCode = 693
                Case -106 To -100 - 0.00001
                    N030To035.SeismicRegion = 44
                    N030To035.GeoAreaCode = 757
                    N030To035.SubAreaCode = 757
                Case -100 To -89 - 0.00001
                    N030To035.SeismicRegion = 44
                    N030To035.GeoAreaCode = 693
                    N030To035.SubAreaCode = 693
                ' From -89 to -62 the seismic region changes with the bands (6, 6, 8, 8, 7, 8). A
                ' boundary moved here can change the seismic region as well as the area code.
                Case -89 To -83 - 0.00001
                    N030To035.SeismicRegion = 6
                    N030To035.GeoAreaCode = 76
                    N030To035.SubAreaCode = 76
                Case -83 To -78 - 0.00001
                    N030To035.SeismicRegion = 6
                    N030To035.GeoAreaCode = 83
                    N030To035.SubAreaCode = 83
                ' This band is only one degree wide, so any Lon from -78 through -77.00001 gets
                ' 102, and -77 itself already gets 103.
                Case -78 To -77 - 0.00001
                    N030To035.SeismicRegion = 8
                    N030To035.GeoAreaCode = 102
                    N030To035.SubAreaCode = 102
                Case -77 To -67 - 0.00001
                    N030To035.SeismicRegion = 8
                    N030To035.GeoAreaCode = 103
                    N030To035.SubAreaCode = 103
                Case -67 To -64 - 0.00001
                    N030To035.SeismicRegion = 7
                    N030To035.GeoAreaCode = 101
                    N030To035.SubAreaCode = 101
                Case -64 To -62 - 0.00001
                    N030To035.SeismicRegion = 8
                    N030To035.GeoAreaCode = 113
                    N030To035.SubAreaCode = 113
                ' Region 35 spans -62 to -50 with four distinct area codes. The last band, -52 to
                ' -50, returns to 528, the same code as the first.
                Case -62 To -60 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 528
                    N030To035.SubAreaCode = 528
                Case -60 To -58 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 529
                    N030To035.SubAreaCode = 529
                Case -58 To -54 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 530
                    N030To035.SubAreaCode = 530
                Case -54 To -52 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 531
                    N030To035.SubAreaCode = 531
                Case -52 To -50 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 528
                    N030To035.SubAreaCode = 528
                ' Region 32 covers -50 to -18. Code 402 appears on both sides of the 406 band from
                ' -35 to -26.
                Case -50 To -35 - 0.00001
                    N030To035.SeismicRegion = 32
                    N030To035.GeoAreaCode = 402
                    N030To035.SubAreaCode = 402
                Case -35 To -26 - 0.00001
                    N030To035.SeismicRegion = 32
                    N030To035.GeoAreaCode = 406
                    N030To035.SubAreaCode = 406
                Case -26 To -18 - 0.00001
                    N030To035.SeismicRegion = 32
                    N030To035.GeoAreaCode = 402
                    N030To035.SubAreaCode = 402
                ' The widest band in this region covers -18 up to 8.99999, so Lon = 0 gets 561 and
                ' seismic region 37.
                Case -18 To 9 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 561
                    N030To035.SubAreaCode = 561
                Case 9 To 15 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 562
                    N030To035.SubAreaCode = 562
                Case 15 To 17 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 564
                    N030To035.SubAreaCode = 564
                Case 17 To 19 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 566
                    N030To035.SubAreaCode = 566
                Case 19 To 31 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 567
                    N030To035.SubAreaCode = 567
                Case 31 To 34 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 568
                    N030To035.SubAreaCode = 568
                ' Region 37 continues east as far as 46.99999. The codes here rise with longitude,
                ' from 561 up to 571, with no repeats.
                Case 34 To 42 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 570
                    N030To035.SubAreaCode = 570
                Case 42 To 47 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 571
                    N030To035.SubAreaCode = 571
                ' Region 33 runs from 47 to 90. Code 420 recurs in three separate bands: 48 to 60,
                ' 68 to 70 and 80 to 90.
                Case 47 To 48 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 419
                    N030To035.SubAreaCode = 419
                Case 48 To 60 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 420
                    N030To035.SubAreaCode = 420
                Case 60 To 68 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 421
                    N030To035.SubAreaCode = 421
                Case 68 To 70 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 420
                    N030To035.SubAreaCode = 420
                Case 70 To 75 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 422
                    N030To035.SubAreaCode = 422
                Case 75 To 80 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 423
                    N030To035.SubAreaCode = 423
                Case 80 To 90 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 420
                    N030To035.SubAreaCode = 420
                ' Region 46 covers 90 to 104 in three bands with codes 705, 706 and 707, in order.
                Case 90 To 96 - 0.00001
                    N030To035.SeismicRegion = 46
                    N030To035.GeoAreaCode = 705
                    N030To035.SubAreaCode = 705
                Case 96 To 101 - 0.00001
                    N030To035.SeismicRegion = 46
                    N030To035.GeoAreaCode = 706
                    N030To035.SubAreaCode = 706
                Case 101 To 104 - 0.00001
                    N030To035.SeismicRegion = 46
                    N030To035.GeoAreaCode = 707
                    N030To035.SubAreaCode = 707
                ' From 104 to 142 the seismic region steps 25, 23, 17. Within region 23 the codes
                ' 261 to 264 rise in order with longitude.
                Case 104 To 113 - 0.00001
                    N030To035.SeismicRegion = 25
                    N030To035.GeoAreaCode = 301
                    N030To035.SubAreaCode = 301
                Case 113 To 118 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 261
                    N030To035.SubAreaCode = 261
                Case 118 To 125 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 262
                    N030To035.SubAreaCode = 262
                Case 125 To 128 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 263
                    N030To035.SubAreaCode = 263
                Case 128 To 131 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 264
                    N030To035.SubAreaCode = 264
                Case 131 To 142 - 0.00001
                    N030To035.SeismicRegion = 17
                    N030To035.GeoAreaCode = 209
                    N030To035.SubAreaCode = 209
                ' Seismic region 39 appears again here. It is the same number used at the western
                ' end from -180 to -120, so the region spans both sides of the 180 line.
                Case 142 To 165 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 614
                    N030To035.SubAreaCode = 614
                Case 165 To 171 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 615
                    N030To035.SubAreaCode = 615
                ' The eastern end is unbounded. Any Lon of 171 or more, including values past 180
                ' such as 200, returns 618. This differs from the western end, where values below
                ' -180 match nothing.
                Case Is >= 171
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 618
                    N030To035.SubAreaCode = 618
            End Select
        Else
            ' Long scheme: in every band the seismic region equals that of the short branch.
            ' GeoAreaCode is the short code times ten, and SubAreaCode is the short code times one
            ' hundred plus one. For example, 611 becomes 6110 and 61101. A band added here whose
            ' codes don't follow this pattern would break the match between the two schemes.
            Select Case Lon
                ' Bounds and the below -180 behaviour are the same as in the short branch, so Lon
                ' = -180.5 again returns only what the constructor set.
                Case -180 To -165 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6110
                    N030To035.SubAreaCode = 61101
                Case -165 To -161 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6200
                    N030To035.SubAreaCode = 62001
                Case -161 To -156 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6220
                    N030To035.SubAreaCode = 62201
                Case -156 To -153 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6200
                    N030To035.SubAreaCode = 62001
                Case -153 To -120 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6110
                    N030To035.SubAreaCode = 61101
                ' Region 44 again: -100.5 gives 7570 and 75701, and -95 gives 6930 and 69301,
                ' matching 757 and 693 in the short branch.
                Case -120 To -106 - 0.00001
                    N030To035.SeismicRegion = 44
                    N030To035.GeoAreaCode = 6930
                    N030To035.SubAreaCode = 69301
                Case -106 To -100 - 0.00001
                    N030To035.SeismicRegion = 44
                    N030To035.GeoAreaCode = 7570
                    N030To035.SubAreaCode = 75701
                Case -100 To -89 - 0.00001
                    N030To035.SeismicRegion = 44
                    N030To035.GeoAreaCode = 6930
                    N030To035.SubAreaCode = 69301
                ' Short codes under 100 follow the same rule, so 76 gives 760 and 7601. As a
                ' result, long codes vary in length, from three-digit area codes such as 760 up to
                ' five-digit sub-area codes such as 75701.
                Case -89 To -83 - 0.00001
                    N030To035.SeismicRegion = 6
                    N030To035.GeoAreaCode = 760
                    N030To035.SubAreaCode = 7601
                Case -83 To -78 - 0.00001
                    N030To035.SeismicRegion = 6
                    N030To035.GeoAreaCode = 830
                    N030To035.SubAreaCode = 8301
                Case -78 To -77 - 0.00001
                    N030To035.SeismicRegion = 8
                    N030To035.GeoAreaCode = 1020
                    N030To035.SubAreaCode = 10201
                Case -77 To -67 - 0.00001
                    N030To035.SeismicRegion = 8
                    N030To035.GeoAreaCode = 1030
                    N030To035.SubAreaCode = 10301
                Case -67 To -64 - 0.00001
                    N030To035.SeismicRegion = 7
                    N030To035.GeoAreaCode = 1010
                    N030To035.SubAreaCode = 10101
                Case -64 To -62 - 0.00001
                    N030To035.SeismicRegion = 8
                    N030To035.GeoAreaCode = 1130
                    N030To035.SubAreaCode = 11301
                ' 5280 and 52801 return for the -52 to -50 band too, mirroring the repeated 528 in
                ' the short branch.
                Case -62 To -60 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 5280
                    N030To035.SubAreaCode = 52801
                Case -60 To -58 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 5290
                    N030To035.SubAreaCode = 52901
                Case -58 To -54 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 5300
                    N030To035.SubAreaCode = 53001
                Case -54 To -52 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 5310
                    N030To035.SubAreaCode = 53101
                Case -52 To -50 - 0.00001
                    N030To035.SeismicRegion = 35
                    N030To035.GeoAreaCode = 5280
                    N030To035.SubAreaCode = 52801
                Case -50 To -35 - 0.00001
                    N030To035.SeismicRegion = 32
                    N030To035.GeoAreaCode = 4020
                    N030To035.SubAreaCode = 40201
                Case -35 To -26 - 0.00001
                    N030To035.SeismicRegion = 32
                    N030To035.GeoAreaCode = 4060
                    N030To035.SubAreaCode = 40601
                Case -26 To -18 - 0.00001
                    N030To035.SeismicRegion = 32
                    N030To035.GeoAreaCode = 4020
                    N030To035.SubAreaCode = 40201
                ' Lon = 0 lands here and gets 5610 and 56101.
                Case -18 To 9 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5610
                    N030To035.SubAreaCode = 56101
                Case 9 To 15 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5620
                    N030To035.SubAreaCode = 56201
                Case 15 To 17 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5640
                    N030To035.SubAreaCode = 56401
                Case 17 To 19 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5660
                    N030To035.SubAreaCode = 56601
                Case 19 To 31 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5670
                    N030To035.SubAreaCode = 56701
                Case 31 To 34 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5680
                    N030To035.SubAreaCode = 56801
                Case 34 To 42 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5700
                    N030To035.SubAreaCode = 57001
                Case 42 To 47 - 0.00001
                    N030To035.SeismicRegion = 37
                    N030To035.GeoAreaCode = 5710
                    N030To035.SubAreaCode = 57101
                Case 47 To 48 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4190
                    N030To035.SubAreaCode = 41901
                ' 4200 and 42001 recur in three separate bands, as 420 does in the short branch.
                Case 48 To 60 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4200
                    N030To035.SubAreaCode = 42001
                Case 60 To 68 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4210
                    N030To035.SubAreaCode = 42101
                Case 68 To 70 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4200
                    N030To035.SubAreaCode = 42001
                Case 70 To 75 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4220
                    N030To035.SubAreaCode = 42201
                Case 75 To 80 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4230
                    N030To035.SubAreaCode = 42301
                Case 80 To 90 - 0.00001
                    N030To035.SeismicRegion = 33
                    N030To035.GeoAreaCode = 4200
                    N030To035.SubAreaCode = 42001
                Case 90 To 96 - 0.00001
                    N030To035.SeismicRegion = 46
                    N030To035.GeoAreaCode = 7050
                    N030To035.SubAreaCode = 70501
                Case 96 To 101 - 0.00001
                    N030To035.SeismicRegion = 46
                    N030To035.GeoAreaCode = 7060
                    N030To035.SubAreaCode = 70601
                Case 101 To 104 - 0.00001
                    N030To035.SeismicRegion = 46
                    N030To035.GeoAreaCode = 7070
                    N030To035.SubAreaCode = 70701
                Case 104 To 113 - 0.00001
                    N030To035.SeismicRegion = 25
                    N030To035.GeoAreaCode = 3010
                    N030To035.SubAreaCode = 30101
                Case 113 To 118 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 2610
                    N030To035.SubAreaCode = 26101
                Case 118 To 125 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 2620
                    N030To035.SubAreaCode = 26201
                Case 125 To 128 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 2630
                    N030To035.SubAreaCode = 26301
                Case 128 To 131 - 0.00001
                    N030To035.SeismicRegion = 23
                    N030To035.GeoAreaCode = 2640
                    N030To035.SubAreaCode = 26401
                ' Region 17 keeps the same rule: 209 becomes 2090 and 20901.
                Case 131 To 142 - 0.00001
                    N030To035.SeismicRegion = 17
                    N030To035.GeoAreaCode = 2090
                    N030To035.SubAreaCode = 20901
                Case 142 To 165 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6140
                    N030To035.SubAreaCode = 61401
                Case 165 To 171 - 0.00001
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6150
                    N030To035.SubAreaCode = 61501
                ' As in the short branch, any Lon at or above 171 returns 6180 and 61801, with no
                ' upper limit.
                Case Is >= 171
                    N030To035.SeismicRegion = 39
                    N030To035.GeoAreaCode = 6180
                    N030To035.SubAreaCode = 61801
            End Select
        End If

    End Function

End Class
