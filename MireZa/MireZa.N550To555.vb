' Turns a longitude inside one band into a RegionCodes result by walking a fixed table of
' longitude ranges, each giving a seismic region plus a geographic area code and a sub-area code.
' The function reads only its two arguments, keeps no state between calls and builds a new result
' each time, so callers can use it in any order. The Boolean picks one of two parallel tables
' whose ranges and seismic regions match row for row. In every row of the extended table, the area
' code is the standard one times 10 and the sub-area code is the standard one times 100 plus 1.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to the seismic region and area codes for this band. GLRegions False
    ''' selects the standard scheme and True the extended one. Both Select blocks use the same
    ''' longitude boundaries and the same seismic regions, so a boundary moved in one block must be
    ''' moved in the other.
    ''' </summary>
    Private Function N550To555(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' rv is created before the branch. Any Lon that no Case matches, such as one below -180,
        ' comes back with whatever values the RegionCodes constructor leaves in place.
        Dim rv As New RegionCodes
        ' Only False takes the standard table; True falls through to the Else branch.
        If GLRegions = False Then
            ' Select Case tests the cases from top to bottom and takes the first range that
            ' contains Lon. The ranges ascend without overlapping, and each ends 0.00001 below
            ' where the next begins. A whole-degree value such as -169 therefore belongs to the
            ' range that starts there, not the one ending just below it. The D suffix makes each
            ' bound a Decimal literal, so it is compared exactly against the Decimal argument.
            Select Case Lon
                ' The first and last cases give the same codes, so the table wraps across 180
                ' degrees. Lon -175 gives region 1 with codes 3/3, and so does 175 through Case Is
                ' >= 170.
                Case -180 To -169.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 3
                    rv.SubAreaCode = 3
                Case -169 To -165.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 9
                    rv.SubAreaCode = 9
                Case -165 To -163.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 10
                    rv.SubAreaCode = 10
                ' Worked example: Lon -160.5 misses the three ranges above and falls in -163 to
                ' -157.00001, giving seismic region 1 with area and sub-area 12.
                Case -163 To -157.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 12
                    rv.SubAreaCode = 12
                ' Area codes do not rise with longitude: 17 comes here and 15 comes next. A code
                ' can only be found by looking it up in this table, not by a formula on Lon.
                Case -157 To -151.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 17
                    rv.SubAreaCode = 17
                Case -151 To -142.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 15
                    rv.SubAreaCode = 15
                Case -142 To -135.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 20
                    rv.SubAreaCode = 20
                Case -135 To -130.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 19
                    rv.SubAreaCode = 19
                Case -130 To -120.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 23
                    rv.SubAreaCode = 23
                Case -120 To -110.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 24
                    rv.SubAreaCode = 24
                ' At -110 the seismic region switches from 2 to 34. Regions are not ordered by
                ' longitude either (34, then 32, then 36, and later 49, 29, 28), so a region
                ' boundary can't be found by comparing region numbers.
                Case -110 To -102.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 438
                    rv.SubAreaCode = 438
                Case -102 To -91.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 439
                    rv.SubAreaCode = 439
                Case -91 To -86.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 441
                    rv.SubAreaCode = 441
                Case -86 To -78.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 440
                    rv.SubAreaCode = 440
                Case -78 To -64.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 443
                    rv.SubAreaCode = 443
                Case -64 To -59.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 445
                    rv.SubAreaCode = 445
                Case -59 To -52.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 446
                    rv.SubAreaCode = 446
                ' Code 402 is used for two separate spans, -52 to -37.00001 and -32 to -9.00001,
                ' with 738 in between. Changing the 402 codes means editing both rows here and
                ' both matching rows in the extended table.
                Case -52 To -37.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 402
                    rv.SubAreaCode = 402
                Case -37 To -32.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 738
                    rv.SubAreaCode = 738
                Case -32 To -9.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 402
                    rv.SubAreaCode = 402
                Case -9 To -1.00001D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 533
                    rv.SubAreaCode = 533
                ' This range straddles zero, so Lon 0 and Lon -0.5 both give seismic region 36
                ' with codes 534.
                Case -1 To 7.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 534
                    rv.SubAreaCode = 534
                Case 8 To 12.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 542
                    rv.SubAreaCode = 542
                Case 13 To 14.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 536
                    rv.SubAreaCode = 536
                Case 15 To 20.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 537
                    rv.SubAreaCode = 537
                ' This is the widest single span, 34 degrees. Any Lon from 21 up to 54.99999 gives
                ' region 49 with codes 724.
                Case 21 To 54.99999D
                    rv.SeismicRegion = 49
                    rv.GeoAreaCode = 724
                    rv.SubAreaCode = 724
                Case 55 To 62.99999D
                    rv.SeismicRegion = 29
                    rv.GeoAreaCode = 335
                    rv.SubAreaCode = 335
                Case 63 To 101.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 326
                    rv.SubAreaCode = 326
                Case 102 To 112.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 327
                    rv.SubAreaCode = 327
                Case 113 To 119.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 328
                    rv.SubAreaCode = 328
                Case 120 To 138.99999D
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 656
                    rv.SubAreaCode = 656
                Case 139 To 154.99999D
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 663
                    rv.SubAreaCode = 663
                Case 155 To 160.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 217
                    rv.SubAreaCode = 217
                Case 161 To 162.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 218
                    rv.SubAreaCode = 218
                ' This range is only one degree wide: Lon 163.5 gives region 19 with codes 219,
                ' while 164 moves on to the next row.
                Case 163 To 163.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 219
                    rv.SubAreaCode = 219
                Case 164 To 169.99999D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 4
                    rv.SubAreaCode = 4
                ' This case has no upper limit, so 180 and any value above it get region 1 with
                ' codes 3/3, the same as the -180 row.
                Case Is >= 170
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 3
                    rv.SubAreaCode = 3
            End Select
        Else
            ' The ranges and seismic regions here must stay identical to the standard block above.
            ' Each row's codes follow the standard row by area × 10 and sub-area × 100 + 1.
            Select Case Lon
                ' Worked example: Lon -175 gives region 1 with area 30 and sub-area 301, where the
                ' standard table gives 3 and 3.
                Case -180 To -169.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 30
                    rv.SubAreaCode = 301
                Case -169 To -165.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 90
                    rv.SubAreaCode = 901
                Case -165 To -163.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 100
                    rv.SubAreaCode = 1001
                Case -163 To -157.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 120
                    rv.SubAreaCode = 1201
                Case -157 To -151.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 170
                    rv.SubAreaCode = 1701
                Case -151 To -142.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 150
                    rv.SubAreaCode = 1501
                Case -142 To -135.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 200
                    rv.SubAreaCode = 2001
                Case -135 To -130.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 190
                    rv.SubAreaCode = 1901
                Case -130 To -120.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 230
                    rv.SubAreaCode = 2301
                Case -120 To -110.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 240
                    rv.SubAreaCode = 2401
                ' Applying the scaling to standard code 438 gives 4380 and 43801. From this row
                ' on, sub-area codes have five digits.
                Case -110 To -102.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4380
                    rv.SubAreaCode = 43801
                Case -102 To -91.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4390
                    rv.SubAreaCode = 43901
                Case -91 To -86.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4410
                    rv.SubAreaCode = 44101
                Case -86 To -78.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4400
                    rv.SubAreaCode = 44001
                Case -78 To -64.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4430
                    rv.SubAreaCode = 44301
                Case -64 To -59.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4450
                    rv.SubAreaCode = 44501
                Case -59 To -52.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4460
                    rv.SubAreaCode = 44601
                ' This code pair 4020/40201 also appears in the -32 to -9.00001 row, matching the
                ' repeated 402 in the standard table.
                Case -52 To -37.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4020
                    rv.SubAreaCode = 40201
                Case -37 To -32.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 7380
                    rv.SubAreaCode = 73801
                Case -32 To -9.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4020
                    rv.SubAreaCode = 40201
                Case -9 To -1.00001D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5330
                    rv.SubAreaCode = 53301
                Case -1 To 7.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5340
                    rv.SubAreaCode = 53401
                Case 8 To 12.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5420
                    rv.SubAreaCode = 54201
                Case 13 To 14.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5360
                    rv.SubAreaCode = 53601
                Case 15 To 20.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5370
                    rv.SubAreaCode = 53701
                ' Worked example: Lon 30 lands in 21 to 54.99999 and gives region 49, area 7240
                ' and sub-area 72401, which is 724 × 10 and 724 × 100 + 1.
                Case 21 To 54.99999D
                    rv.SeismicRegion = 49
                    rv.GeoAreaCode = 7240
                    rv.SubAreaCode = 72401
                Case 55 To 62.99999D
                    rv.SeismicRegion = 29
                    rv.GeoAreaCode = 3350
                    rv.SubAreaCode = 33501
                Case 63 To 101.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3260
                    rv.SubAreaCode = 32601
                Case 102 To 112.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3270
                    rv.SubAreaCode = 32701
                Case 113 To 119.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3280
                    rv.SubAreaCode = 32801
                Case 120 To 138.99999D
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6560
                    rv.SubAreaCode = 65601
                Case 139 To 154.99999D
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6630
                    rv.SubAreaCode = 66301
                Case 155 To 160.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 2170
                    rv.SubAreaCode = 21701
                Case 161 To 162.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 2180
                    rv.SubAreaCode = 21801
                Case 163 To 163.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 2190
                    rv.SubAreaCode = 21901
                Case 164 To 169.99999D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 40
                    rv.SubAreaCode = 401
                ' Like the open-ended case in the standard block, this returns the same codes as
                ' the first row (30/301), so the table wraps across 180 degrees.
                Case Is >= 170
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 30
                    rv.SubAreaCode = 301
            End Select
        End If

        ' Each call returns the rv it created, so callers can change the result without touching
        ' any other call's result.
        Return rv
    End Function
End Class
