' Two private lookup functions turn a decimal longitude into a RegionCodes value holding a seismic
' region, a geographic area code and a sub-area code, each for one fixed latitude band, since
' neither takes a latitude. Each function builds a fresh RegionCodes and picks one of two parallel
' Select Case tables by the GLRegions flag. It fills the three fields from the range that holds
' Lon and returns the object. The two functions share no state and can be called in any order.
' Their tables agree on most longitude ranges and codes but differ in several band edges and
' areas, so each table is kept whole.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to seismic region, geographic area and sub-area codes for one fixed
    ''' latitude band. With GLRegions False the codes are three digits and the area and sub-area codes are
    ''' equal. With GLRegions True the same bands give a four-digit area code (the three-digit code times
    ''' 10) and a five-digit sub-area code (that times 10 plus 1). For example, 692 becomes 6920 and
    ''' 69201.
    ''' </summary>
    Private Function S555To550(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is made on every call, so two calls never share a result. If Lon falls
        ' in no case, the fields stay as the constructor set them, and that object is returned as
        ' it is.
        Dim result As New RegionCodes

        ' GLRegions only chooses the code scheme. The seismic region for a given longitude is the
        ' same in both branches.
        If Not GLRegions Then
            ' Each case is an inclusive range, and the first range that holds Lon wins. The ranges
            ' do not overlap, so the result does not depend on their order. Each upper edge stops
            ' 0.00001 short of the next band's start, which leaves narrow gaps. For example, Lon =
            ' -170.000005 is above -170.00001 and below -170, so it matches nothing. Any value
            ' below -180 also matches nothing.
            Select Case Lon
                ' For example, Lon = -175 lies in -180 to -170.00001 and gives seismic region 43
                ' with area and sub-area 690. -180 itself is included.
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690
                Case -170 To -154.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -154 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                Case -127 To -113.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -113 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                ' From here through -8.00001 the areas run 143, 147, 149, 150, 151, 153 and 156.
                ' Only this first band uses seismic region 9, and the rest use 10.
                Case -83 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 143
                    result.SubAreaCode = 143
                Case -72 To -65.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 147
                    result.SubAreaCode = 147
                Case -65 To -59.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 149
                    result.SubAreaCode = 149
                Case -59 To -40.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 150
                    result.SubAreaCode = 150
                Case -40 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 151
                    result.SubAreaCode = 151
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 153
                    result.SubAreaCode = 153
                Case -22 To -8.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                Case -8 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                ' This band spans zero, so Lon = 0 and Lon = 5 both give area 412 in seismic
                ' region 32.
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 412
                    result.SubAreaCode = 412
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                ' Area 425 is returned for two separate ranges, 32 to 70.99999 and 83 to
                ' 113.99999, with the 436 band between them. Lon = 75 gives 436, while 50 and 100
                ' both give 425.
                Case 32 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 71 To 82.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 436
                    result.SubAreaCode = 436
                Case 83 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                ' Lon = 140 gives seismic region 45 and area 701, and this is the only band in
                ' this table with region 45.
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 701
                    result.SubAreaCode = 701
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 167
                    result.SubAreaCode = 167
                ' This last case has no upper limit. Any Lon of 164 or more, including values past
                ' 180 such as 200, gives area 168 instead of falling through.
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168
            End Select
        Else
            ' This lists the same bands as the GLRegions False branch and only the codes differ,
            ' following the times-10 and times-10-plus-1 pattern. A band edge changed in one
            ' branch has to be changed in the other as well.
            Select Case Lon
                ' Lon = -175 here gives seismic region 43, area 6900 and sub-area 69001, the
                ' scaled forms of the 690 that the other branch returns.
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001
                Case -170 To -154.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -154 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                Case -127 To -113.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -113 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                Case -83 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1430
                    result.SubAreaCode = 14301
                Case -72 To -65.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1470
                    result.SubAreaCode = 14701
                Case -65 To -59.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1490
                    result.SubAreaCode = 14901
                Case -59 To -40.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1500
                    result.SubAreaCode = 15001
                Case -40 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1510
                    result.SubAreaCode = 15101
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1530
                    result.SubAreaCode = 15301
                Case -22 To -8.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                Case -8 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4120
                    result.SubAreaCode = 41201
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001
                Case 32 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 71 To 82.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4360
                    result.SubAreaCode = 43601
                Case 83 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7010
                    result.SubAreaCode = 70101
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1670
                    result.SubAreaCode = 16701
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801
            End Select
        End If
        ' The object is returned whether or not a case matched. Nothing in the return marks that
        ' Lon fell in a gap or below -180.
        Return result
    End Function

    ''' <summary>
    ''' This does the same lookup as S555To550 for a different latitude band, with the same GLRegions code
    ''' scheme. Several band edges and areas differ, so the two tables cannot be merged. For
    ''' example, -110 gives area 692 in S555To550 but 684 here, because the split between 684 and
    ''' 692 is at -105 instead of -113.
    ''' </summary>
    Private Function S550To545(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in S555To550, a fresh RegionCodes is filled and returned, and a Lon in no range
        ' leaves it as constructed.
        Dim result As New RegionCodes
        If Not GLRegions Then
            ' The ranges work the same way, inclusive and first match, with the 0.00001 gap before
            ' each edge. Below -180 nothing matches, and 164 or more falls into the open last
            ' case.
            Select Case Lon
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690
                Case -170 To -154.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -154 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                ' Lon = -106 still gives 684 here, while -105 exactly moves to the 692 band below.
                Case -127 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -105 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                Case -83 To -74.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 143
                    result.SubAreaCode = 143
                ' This three-degree band gives area 144, which S555To550 never returns. Lon = -72
                ' gives 144 here but 147 there, because S555To550 starts its 147 band at -72 and
                ' this table starts it at -71.
                Case -74 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 144
                    result.SubAreaCode = 144
                Case -71 To -65.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 147
                    result.SubAreaCode = 147
                ' Lon = -60 gives 148 here. S555To550 splits the same stretch into 149 and 150 at
                ' -59, so it gives 149 for that value.
                Case -65 To -55.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 148
                    result.SubAreaCode = 148
                ' This band switches to seismic region 32 between two region-10 bands. Lon = -50
                ' gives region 32 and area 409, or 4090 and 40901 with GLRegions True, while
                ' S555To550 gives region 10 and area 150.
                Case -55 To -40.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -40 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 151
                    result.SubAreaCode = 151
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 153
                    result.SubAreaCode = 153
                ' The 156 band ends at -9.00001 here instead of -8.00001. So Lon = -8.5 gives 410
                ' here but 156 in S555To550.
                Case -22 To -9.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                Case -9 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 412
                    result.SubAreaCode = 412
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                ' The first 425 band stops at 62.99999 here, and 433 covers 63 to 75.99999 before
                ' 436 resumes at 76. Lon = 70 gives 433 here but 425 in S555To550.
                Case 32 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 433
                    result.SubAreaCode = 433
                Case 76 To 82.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 436
                    result.SubAreaCode = 436
                Case 83 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 701
                    result.SubAreaCode = 701
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 167
                    result.SubAreaCode = 167
                ' This case is open-ended like the matching case in S555To550, so Lon = 179.9 and
                ' Lon = 250 both give area 168.
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168
            End Select
        Else
            ' This mirrors the GLRegions False table above with scaled codes. Keep both branches' edges
            ' identical, because a mismatch would make the two code schemes give different bands
            ' for the same longitude.
            Select Case Lon
                ' The scaled codes are written out by hand, so a new area here needs both its
                ' times-10 and times-10-plus-1 forms entered. For example, Lon = -73 gives 1440
                ' and 14401.
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001
                Case -170 To -154.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -154 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                Case -127 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -105 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                Case -83 To -74.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1430
                    result.SubAreaCode = 14301
                Case -74 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1440
                    result.SubAreaCode = 14401
                Case -71 To -65.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1470
                    result.SubAreaCode = 14701
                Case -65 To -55.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1480
                    result.SubAreaCode = 14801
                ' Seismic region 32 stays unscaled here, as in every GLRegions True case. Only
                ' GeoAreaCode and SubAreaCode change.
                Case -55 To -40.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -40 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1510
                    result.SubAreaCode = 15101
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1530
                    result.SubAreaCode = 15301
                Case -22 To -9.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                Case -9 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4120
                    result.SubAreaCode = 41201
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001
                Case 32 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4330
                    result.SubAreaCode = 43301
                Case 76 To 82.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4360
                    result.SubAreaCode = 43601
                Case 83 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7010
                    result.SubAreaCode = 70101
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1670
                    result.SubAreaCode = 16701
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801
            End Select
        End If

        ' With GLRegions True and a matched case, SubAreaCode always equals GeoAreaCode times 10
        ' plus 1. For example, Lon = 63 gives 4330 and 43301.
        Return result
    End Function

End Class
