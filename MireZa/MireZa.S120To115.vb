' Looks up a longitude in a fixed table of ranges and returns the seismic region, geographic area
' and sub-area numbers for it in one RegionCodes object. A Boolean picks between two code schemes.
' Both schemes use identical longitude ranges and region numbers, and differ only in how the area
' and sub-area numbers are written. The function reads no fields and keeps nothing between calls,
' so its result depends only on the two arguments and calls may come in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to seismic region, area and sub-area codes for this band. When
    ''' GLRegions is False it returns the standard codes, and when True the extended codes. Both branches
    ''' use the same longitude bounds and the same SeismicRegion values, so any change to a bound or
    ''' region must be made in both Select blocks.
    ''' </summary>
    Private Function S120To115(ByVal Lon As Decimal, GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is created on every call, so each caller gets its own object. Whatever
        ' New puts in its fields is exactly what an unmatched longitude gets back.
        Dim RESULT As New RegionCodes

        ' Not GLRegions selects the standard scheme. In this scheme every case writes the same
        ' number to GeoAreaCode and SubAreaCode, so the sub-area adds no detail beyond the area
        ' here.
        If Not GLRegions Then

            ' Select Case tests the cases from top to bottom and stops at the first match. The
            ' ranges do not overlap, so only one case can apply. A new range inserted above an
            ' existing one that overlaps it would hide it. Decimal keeps bounds such as 12.99999
            ' exact, so five-decimal inputs compare precisely: 12.99999 lands in region 32 and 13
            ' lands in region 37.
            Select Case Lon

                ' Each Case range is inclusive at both ends. The upper bound sits 0.00001 below
                ' the next integer boundary, so a Decimal with more than five decimal places can
                ' fall between two cases. For example, -176.000005 matches nothing. Values below
                ' -180 also match nothing. In every unmatched case the method returns the RegionCodes
                ' exactly as New created it.
                Case -180 To -176.00001D
                    ' This westernmost range and the final Is >= 173 case give identical codes,
                    ' 13/180/180. As a result, -178 and 175 produce the same RegionCodes even
                    ' though they sit on opposite sides of the ±180 meridian.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 180
                ' Region 12 appears in only this one range, -176 to just under -165. Any longitude
                ' in it, for example -170, yields 12/169/169.
                Case -176 To -165.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 169
                    result.SubAreaCode = 169
                Case -165 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 626
                    result.SubAreaCode = 626
                Case -157 To -148.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 620
                    result.SubAreaCode = 620
                ' Area 632 is used twice, here for -148 to -144 and again for -134 to -120, with
                ' area 630 between them. Codes in this table are therefore not unique per range,
                ' and a code cannot be mapped back to one longitude range.
                Case -148 To -144.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -144 To -134.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 630
                    result.SubAreaCode = 630
                Case -134 To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                ' Region 44 covers four adjacent ranges from -120 to just under -82. Each has its
                ' own area number, and the numbers rise west to east: 693, 694, 698, 699.
                Case -120 To -117.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 693
                    result.SubAreaCode = 693
                Case -117 To -104.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 694
                    result.SubAreaCode = 694
                Case -104 To -92.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 698
                    result.SubAreaCode = 698
                Case -92 To -82.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 699
                    result.SubAreaCode = 699
                ' Region 8 covers seven adjacent ranges from -82 to just under -62. Their areas
                ' run 114, 115, 116, 112, 118, 119, 113, not in numeric order, so an area for a
                ' longitude cannot be guessed from its neighbours. For example, -70.5 gives 112,
                ' while -69 gives 118.
                Case -82 To -78.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 114
                    result.SubAreaCode = 114
                Case -78 To -77.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 115
                    result.SubAreaCode = 115
                Case -77 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 116
                    result.SubAreaCode = 116
                Case -71 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 112
                    result.SubAreaCode = 112
                Case -70 To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 118
                    result.SubAreaCode = 118
                Case -68 To -65.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 119
                    result.SubAreaCode = 119
                Case -65 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 113
                    result.SubAreaCode = 113
                Case -62 To -36.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Area 409 occurs twice within region 32, for -36 to -18 and for -9 to 12.99999,
                ' with area 408 between them. So -20 and 0 both give 32/409/409, but -10 gives
                ' 32/408/408.
                Case -36 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -18 To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 408
                    result.SubAreaCode = 408
                Case -9 To 12.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 13 To 23.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 575
                    result.SubAreaCode = 575
                ' Area 576 is used for the one-degree range 24 to 24.99999 and again for 29 to
                ' 32.99999, with 567 between them. So 24.5 and 30 give 576, while 26 gives 567.
                Case 24 To 24.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 576
                    result.SubAreaCode = 576
                Case 25 To 28.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 567
                    result.SubAreaCode = 567
                Case 29 To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 576
                    result.SubAreaCode = 576
                Case 33 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 577
                    result.SubAreaCode = 577
                Case 35 To 36.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 573
                    result.SubAreaCode = 573
                Case 37 To 40.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 41 To 47.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 574
                    result.SubAreaCode = 574
                Case 48 To 50.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 583
                    result.SubAreaCode = 583
                ' Area 425 brackets area 429 in region 33. The range 65 to 70.99999 gives 429, and
                ' both sides of it, for example 60 and 80, give 425.
                Case 51 To 64.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 65 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 71 To 97.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                ' Worked example: 100.5 fails every earlier case and falls in 98 To 104.99999, so
                ' the standard result is region 24 with 273 for both area and sub-area.
                Case 98 To 104.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 273
                    result.SubAreaCode = 273
                Case 105 To 113.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 282
                    result.SubAreaCode = 282
                Case 114 To 115.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 284
                    result.SubAreaCode = 284
                Case 116 To 118.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 291
                    result.SubAreaCode = 291
                Case 119 To 120.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 292
                    result.SubAreaCode = 292
                Case 121 To 124.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 293
                    result.SubAreaCode = 293
                Case 125 To 129.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 290
                    result.SubAreaCode = 290
                Case 130 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 591
                    result.SubAreaCode = 591
                ' Region 16 interrupts region 38 for 138 to 140.99999. Region 38 applies on both
                ' sides of it, from 130 and from 141. Region numbers therefore do not follow
                ' longitude order either.
                Case 138 To 140.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 208
                    result.SubAreaCode = 208
                Case 141 To 143.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                Case 144 To 150.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 595
                    result.SubAreaCode = 595
                Case 151 To 155.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 194
                    result.SubAreaCode = 194
                Case 156 To 158.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 195
                    result.SubAreaCode = 195
                Case 159 To 163.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 193
                    result.SubAreaCode = 193
                ' Area 183 in region 14 is used for 164 to 164.99999 and again for 168 to
                ' 172.99999, with 184 between them for 165 to 167.99999.
                Case 164 To 164.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 183
                    result.SubAreaCode = 183
                Case 165 To 167.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 184
                    result.SubAreaCode = 184
                Case 168 To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 183
                    result.SubAreaCode = 183
                ' Is >= 173 has no upper limit, so any value above 180 also gets 13/180/180. At
                ' the west end it is different: values below -180 match no case.
                Case Is >= 173
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 180
            End Select

        Else

            ' The extended scheme follows the same ranges and region numbers. Each code is derived
            ' from the standard code the same way: GeoAreaCode is the standard area times 10, and
            ' SubAreaCode is the standard area times 100 plus 1. For example, standard 273 becomes
            ' 2730 and 27301. Both tables can be checked against each other with this pattern
            ' after any edit.
            Select Case Lon

                ' This branch has the same inclusive bounds and the same five-decimal gaps as the
                ' standard branch. Unmatched inputs, such as values below -180 or values between a
                ' .00001 bound and the next integer, return the RegionCodes unchanged from New.
                Case -180 To -176.00001D
                    ' As in the standard branch, this first range and the final Is >= 173 case
                    ' give identical codes, here 13/1800/18001.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1800
                    result.SubAreaCode = 18001
                Case -176 To -165.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1690
                    result.SubAreaCode = 16901
                Case -165 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6260
                    result.SubAreaCode = 62601
                Case -157 To -148.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6200
                    result.SubAreaCode = 62001
                Case -148 To -144.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -144 To -134.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6300
                    result.SubAreaCode = 63001
                ' 6320/63201 repeats the codes of the -148 to -144 range, just as 632 does in the
                ' standard table.
                Case -134 To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -120 To -117.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6930
                    result.SubAreaCode = 69301
                Case -117 To -104.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6940
                    result.SubAreaCode = 69401
                Case -104 To -92.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6980
                    result.SubAreaCode = 69801
                Case -92 To -82.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6990
                    result.SubAreaCode = 69901
                ' Region 8 keeps the same unordered area sequence as the standard table, each
                ' multiplied by 10 and followed by a sub-area ending in 01. For example, -79 gives
                ' 1140 and 11401.
                Case -82 To -78.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1140
                    result.SubAreaCode = 11401
                Case -78 To -77.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1150
                    result.SubAreaCode = 11501
                Case -77 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1160
                    result.SubAreaCode = 11601
                Case -71 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1120
                    result.SubAreaCode = 11201
                Case -70 To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1180
                    result.SubAreaCode = 11801
                Case -68 To -65.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1190
                    result.SubAreaCode = 11901
                Case -65 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1130
                    result.SubAreaCode = 11301
                Case -62 To -36.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -36 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -18 To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4080
                    result.SubAreaCode = 40801
                ' 4090/40901 repeats the codes of -36 to -18, with 4080/40801 between them. For
                ' example, -5 gives 32/4090/40901.
                Case -9 To 12.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 13 To 23.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5750
                    result.SubAreaCode = 57501
                Case 24 To 24.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5760
                    result.SubAreaCode = 57601
                Case 25 To 28.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5670
                    result.SubAreaCode = 56701
                Case 29 To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5760
                    result.SubAreaCode = 57601
                Case 33 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5770
                    result.SubAreaCode = 57701
                Case 35 To 36.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5730
                    result.SubAreaCode = 57301
                Case 37 To 40.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 41 To 47.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5740
                    result.SubAreaCode = 57401
                Case 48 To 50.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5830
                    result.SubAreaCode = 58301
                Case 51 To 64.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 65 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 71 To 97.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                ' Worked example: for 100.5 the extended result is region 24, area 2730 and
                ' sub-area 27301. These are the standard 273 times 10, and 273 times 100 plus 1.
                Case 98 To 104.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2730
                    result.SubAreaCode = 27301
                Case 105 To 113.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2820
                    result.SubAreaCode = 28201
                Case 114 To 115.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2840
                    result.SubAreaCode = 28401
                Case 116 To 118.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2910
                    result.SubAreaCode = 29101
                Case 119 To 120.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2920
                    result.SubAreaCode = 29201
                Case 121 To 124.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2930
                    result.SubAreaCode = 29301
                Case 125 To 129.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2900
                    result.SubAreaCode = 29001
                Case 130 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5910
                    result.SubAreaCode = 59101
                ' Region 16 again breaks region 38 for 138 to 140.99999, here with 2080/20801.
                Case 138 To 140.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 2080
                    result.SubAreaCode = 20801
                Case 141 To 143.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                Case 144 To 150.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5950
                    result.SubAreaCode = 59501
                Case 151 To 155.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1940
                    result.SubAreaCode = 19401
                Case 156 To 158.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1950
                    result.SubAreaCode = 19501
                Case 159 To 163.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1930
                    result.SubAreaCode = 19301
                Case 164 To 164.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1830
                    result.SubAreaCode = 18301
                Case 165 To 167.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1840
                    result.SubAreaCode = 18401
                Case 168 To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1830
                    result.SubAreaCode = 18301
                ' Any value from 173 upward, including values above 180, gets 13/1800/18001, the
                ' same codes as the first case of this branch.
                Case Is >= 173
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1800
                    result.SubAreaCode = 18001
            End Select

        End If

        ' A value is always returned, even when no case matched. Callers cannot tell a miss from a
        ' hit except by checking the fields against the values New RegionCodes gives them.
        Return result

    End Function

End Class
