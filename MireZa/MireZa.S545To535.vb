' Looks up a seismic region number and two area codes for a longitude from two fixed tables, one
' per private function. Each function compares Lon against ascending longitude bands and fills in
' a new RegionCodes for the band that matches. The GLRegions flag picks between short three-digit
' codes and a longer form of the same codes, while the seismic region stays the same. The two
' functions share no state and neither calls the other, so which table applies is up to the
' caller. Each call depends only on its two arguments.
Partial Public Class MireZa
#Region "CDT11"

    'CDT11
    'Page: 1285
    'Page Index: 1
    'Date Published: January 06, 1994
    'Table Name: SEISMIC ZONE BY LATITUDE/LONGITUDE

    Private Function S545To540(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no case (for example below -180), R is returned as New RegionCodes built it,
        ' with none of the three codes set.
        Dim R As New RegionCodes
        ' With GLRegions False the short codes are returned: GeoAreaCode and SubAreaCode are the same
        ' three-digit number.
        If Not GLRegions Then
            ' Each Case A To B includes both of its ends, and Select Case runs only the first
            ' matching Case. The bands climb from -180 to 164 without overlapping, and each lower
            ' bound is a whole degree. For example, Lon = -160 falls in -170 To -154.00001, which
            ' gives region 39 and code 632.
            Select Case Lon
                Case -180 To -170.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 690
                    R.SubAreaCode = 690
                Case -170 To -154.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632
                Case -154 To -127.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 691
                    R.SubAreaCode = 691
                Case -127 To -105.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 684
                    R.SubAreaCode = 684
                Case -105 To -83.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 692
                    R.SubAreaCode = 692
                ' The -74 boundary is one of the places where this table differs from S540To535,
                ' which splits at -75 instead.
                Case -83 To -74.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 143
                    R.SubAreaCode = 143
                Case -74 To -71.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 144
                    R.SubAreaCode = 144
                Case -71 To -65.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 147
                    R.SubAreaCode = 147
                Case -65 To -55.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 148
                    R.SubAreaCode = 148
                Case -55 To -40.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 409
                    R.SubAreaCode = 409
                Case -40 To -31.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 151
                    R.SubAreaCode = 151
                Case -31 To -22.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 153
                    R.SubAreaCode = 153
                Case -22 To -9.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 156
                    R.SubAreaCode = 156
                Case -9 To -2.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 410
                    R.SubAreaCode = 410
                ' This band spans zero, so Lon = 0 gives region 32 and code 412. Every band from
                ' here on uses whole-degree-minus-0.00001 upper bounds instead of the negative
                ' form.
                Case -2 To 8.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 412
                    R.SubAreaCode = 412
                Case 9 To 19.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 413
                    R.SubAreaCode = 413
                Case 20 To 31.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 430
                    R.SubAreaCode = 430
                ' Code 425 is returned for two separate bands, 32 to just under 63 and 83 to just
                ' under 114, with 433 and 436 between them. A code therefore does not identify a
                ' single band, and turning a code back into a longitude range needs both bands.
                Case 32 To 62.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425
                Case 63 To 75.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 433
                    R.SubAreaCode = 433
                Case 76 To 82.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 436
                    R.SubAreaCode = 436
                Case 83 To 113.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425
                Case 114 To 134.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 437
                    R.SubAreaCode = 437
                Case 135 To 154.99999D
                    R.SeismicRegion = 45
                    R.GeoAreaCode = 701
                    R.SubAreaCode = 701
                Case 155 To 163.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 167
                    R.SubAreaCode = 167
                ' This band has no upper limit, so any Lon at or above 164, including values past
                ' 180 such as 200, gets region 11 and code 168.
                Case Is >= 164
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 168
                    R.SubAreaCode = 168
            End Select
        Else
            ' The long form follows a fixed rule from the short code: GeoAreaCode is the short
            ' code times 10, and SubAreaCode is the short code times 100 plus 1. For example, 632
            ' becomes 6320 and 63201, and 425 becomes 4250 and 42501. The band limits and seismic
            ' regions repeat the short branch exactly. Changing a band in one branch without the
            ' other would make the flag change the region as well as the codes.
            Select Case Lon
                Case -180 To -170.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6900
                    R.SubAreaCode = 69001
                Case -170 To -154.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201
                Case -154 To -127.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6910
                    R.SubAreaCode = 69101
                Case -127 To -105.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6840
                    R.SubAreaCode = 68401
                Case -105 To -83.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6920
                    R.SubAreaCode = 69201
                Case -83 To -74.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1430
                    R.SubAreaCode = 14301
                Case -74 To -71.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1440
                    R.SubAreaCode = 14401
                Case -71 To -65.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1470
                    R.SubAreaCode = 14701
                Case -65 To -55.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1480
                    R.SubAreaCode = 14801
                Case -55 To -40.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4090
                    R.SubAreaCode = 40901
                Case -40 To -31.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1510
                    R.SubAreaCode = 15101
                Case -31 To -22.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1530
                    R.SubAreaCode = 15301
                Case -22 To -9.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1560
                    R.SubAreaCode = 15601
                Case -9 To -2.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4100
                    R.SubAreaCode = 41001
                Case -2 To 8.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4120
                    R.SubAreaCode = 41201
                Case 9 To 19.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4130
                    R.SubAreaCode = 41301
                Case 20 To 31.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4300
                    R.SubAreaCode = 43001
                Case 32 To 62.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501
                Case 63 To 75.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4330
                    R.SubAreaCode = 43301
                Case 76 To 82.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4360
                    R.SubAreaCode = 43601
                Case 83 To 113.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501
                Case 114 To 134.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4370
                    R.SubAreaCode = 43701
                Case 135 To 154.99999D
                    R.SeismicRegion = 45
                    R.GeoAreaCode = 7010
                    R.SubAreaCode = 70101
                Case 155 To 163.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1670
                    R.SubAreaCode = 16701
                Case Is >= 164
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1680
                    R.SubAreaCode = 16801
            End Select
        End If

        ' Select Case stops after one matching Case, so all three fields come from the same band,
        ' or none are set.
        Return R
    End Function

#End Region

#Region "CDT11"

    'CDT11
    'Page: 1286
    'Page Index: 2
    'Date Published: January 06, 1994
    'Table Name: SEISMIC ZONE BY LATITUDE/LONGITUDE

    Private Function S540To535(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no case (for example below -180), R is returned as New RegionCodes built it.
        Dim R As New RegionCodes
        ' With GLRegions False, GeoAreaCode and SubAreaCode are the same three-digit short code.
        If Not GLRegions Then
            ' The layout matches S545To540 except in a few places. The boundary at -154 moves to
            ' -147, and -74 moves to -75. The western bands near -31 to -9 are replaced by -31 to
            ' -29 (152), -29 to -10 (156) and -10 to -2 (410). East of 76, the bands split at 80,
            ' 96, 114 and 120. For example, Lon = -150 gives 632 here but 691 in S545To540.
            Select Case Lon
                Case -180 To -170.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 690
                    R.SubAreaCode = 690
                ' This band runs to just under -147, so it takes over -154 to -147, which
                ' S545To540 assigns to 691.
                Case -170 To -147.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632
                Case -147 To -127.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 691
                    R.SubAreaCode = 691
                Case -127 To -105.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 684
                    R.SubAreaCode = 684
                Case -105 To -83.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 692
                    R.SubAreaCode = 692
                Case -83 To -75.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 143
                    R.SubAreaCode = 143
                Case -75 To -71.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 144
                    R.SubAreaCode = 144
                Case -71 To -65.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 147
                    R.SubAreaCode = 147
                Case -65 To -55.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 148
                    R.SubAreaCode = 148
                Case -55 To -40.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 409
                    R.SubAreaCode = 409
                Case -40 To -31.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 151
                    R.SubAreaCode = 151
                ' This two-degree band is the only one in either table that returns 152. Lon = -30
                ' gives 152 here, while S545To540 places -30 in its 153 band.
                Case -31 To -29.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 152
                    R.SubAreaCode = 152
                ' This band starts at -29 and stops at -10, so Lon = -9.5 falls through to the
                ' next band (410), not 156.
                Case -29 To -10.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 156
                    R.SubAreaCode = 156
                Case -10 To -2.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 410
                    R.SubAreaCode = 410
                Case -2 To 8.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 412
                    R.SubAreaCode = 412
                Case 9 To 19.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 413
                    R.SubAreaCode = 413
                Case 20 To 31.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 430
                    R.SubAreaCode = 430
                Case 32 To 62.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425
                Case 63 To 75.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 433
                    R.SubAreaCode = 433
                ' The 436 band is narrower here and ends just under 80, not just under 83.
                Case 76 To 79.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 436
                    R.SubAreaCode = 436
                ' Code 425 appears again, as in the first table. Here it covers 32 to just under
                ' 63 and 80 to just under 96, so Lon = 85 gives 425 while Lon = 100 gives 435.
                Case 80 To 95.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425
                Case 96 To 113.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 435
                    R.SubAreaCode = 435
                ' The short code 742 appears only in this table. Lon = 117 gives 742 here, while
                ' S545To540 returns 437 for the same value.
                Case 114 To 119.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 742
                    R.SubAreaCode = 742
                Case 120 To 134.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 437
                    R.SubAreaCode = 437
                Case 135 To 154.99999D
                    R.SeismicRegion = 45
                    R.GeoAreaCode = 701
                    R.SubAreaCode = 701
                Case 155 To 163.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 167
                    R.SubAreaCode = 167
                ' As in the first table, this band has no upper limit, so values above 180 still
                ' return region 11 and code 168.
                Case Is >= 164
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 168
                    R.SubAreaCode = 168
            End Select
        Else
            ' The long codes follow the same times-10 and times-100-plus-1 rule as in S545To540.
            ' For example, 742 becomes 7420 and 74201, and 152 becomes 1520 and 15201. Band limits
            ' must stay identical to the short branch above so the seismic region does not depend
            ' on GLRegions.
            Select Case Lon
                Case -180 To -170.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6900
                    R.SubAreaCode = 69001
                Case -170 To -147.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201
                Case -147 To -127.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6910
                    R.SubAreaCode = 69101
                Case -127 To -105.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6840
                    R.SubAreaCode = 68401
                Case -105 To -83.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6920
                    R.SubAreaCode = 69201
                Case -83 To -75.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1430
                    R.SubAreaCode = 14301
                Case -75 To -71.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1440
                    R.SubAreaCode = 14401
                Case -71 To -65.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1470
                    R.SubAreaCode = 14701
                Case -65 To -55.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1480
                    R.SubAreaCode = 14801
                Case -55 To -40.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4090
                    R.SubAreaCode = 40901
                Case -40 To -31.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1510
                    R.SubAreaCode = 15101
                ' Within the long branch this is the only band producing 1520 and 15201. That
                ' follows the short branch's unique 152 band.
                Case -31 To -29.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1520
                    R.SubAreaCode = 15201
                Case -29 To -10.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1560
                    R.SubAreaCode = 15601
                Case -10 To -2.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4100
                    R.SubAreaCode = 41001
                Case -2 To 8.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4120
                    R.SubAreaCode = 41201
                Case 9 To 19.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4130
                    R.SubAreaCode = 41301
                Case 20 To 31.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4300
                    R.SubAreaCode = 43001
                Case 32 To 62.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501
                Case 63 To 75.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4330
                    R.SubAreaCode = 43301
                Case 76 To 79.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4360
                    R.SubAreaCode = 43601
                Case 80 To 95.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501
                Case 96 To 113.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4350
                    R.SubAreaCode = 43501
                ' Lon = 117 with GLRegions True gives region 33, GeoAreaCode 7420 and SubAreaCode
                ' 74201.
                Case 114 To 119.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 7420
                    R.SubAreaCode = 74201
                Case 120 To 134.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4370
                    R.SubAreaCode = 43701
                Case 135 To 154.99999D
                    R.SeismicRegion = 45
                    R.GeoAreaCode = 7010
                    R.SubAreaCode = 70101
                Case 155 To 163.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1670
                    R.SubAreaCode = 16701
                Case Is >= 164
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1680
                    R.SubAreaCode = 16801
            End Select
        End If

        ' At most one Case ran, so the returned fields all describe a single band.
        Return R
    End Function

#End Region

End Class
