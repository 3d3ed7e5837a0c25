Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region and area codes for Lon. GLRegions changes only the form of the area
    ''' codes. The longitude ranges and the SeismicRegion values are the same in both branches.
    ''' </summary>
    Private Function S035To030(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no case matches, rs is returned as created, so the caller gets the fields as New RegionCodes
        ' left them rather than an error.
        Dim rs As New RegionCodes
        ' When GLRegions is False, GeoAreaCode and SubAreaCode always hold the same three-digit code.
        If GLRegions = False Then    'Start If_1
            ' The ranges run upward from -180 without overlapping. A Lon below -180 falls through
            ' every case and comes back unchanged. The D suffix makes each bound a Decimal, so it
            ' is compared with Lon, floored to five decimal places, in exact decimal arithmetic:
            ' -176 - 0.00001D is exactly -176.00001.
            Select Case Math.Floor(Lon * 100000D) / 100000D    'Start Select_1
                ' Each upper bound is the next range's start minus 0.00001, so a whole-degree
                ' longitude belongs to the range that begins there. For example, -176 gives 624,
                ' while -176.00001 still gives 632.
                Case -180 To -176 - 0.00001D
                    ' The first range includes -180 itself. Flooring rounds toward negative
                    ' infinity, so Lon = -176.000003 becomes -17600000.3, then -17600001, then
                    ' -176.00001 after division. It lands here with 632 rather than in the 624
                    ' range. Every tested value is a multiple of 0.00001, and each upper bound is
                    ' exactly 0.00001 below the next start, so no floored value from -180 upward
                    ' can fall between two ranges. Lon itself is never changed; only the floored
                    ' copy is tested.
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 632
                    rs.SubAreaCode = 632
                ' The 624 range takes -176 up to -168.00001, so Lon = -170.5 floors to itself and
                ' gives region 39 with 624 in both code fields.
                Case -176 To -168 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 624
                    rs.SubAreaCode = 624
                ' Code 632 comes back here after the 624 stretch, and again at -153 and 164. A
                ' code is therefore not unique to one range, and the separate cases must stay in
                ' place because other codes sit between them.
                Case -168 To -165 - 0.00001D
                    ' This three-degree stretch from -168 to -165.00001 repeats the values of the
                    ' first range, so a Lon of -166 returns the same field values as -178.
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 632
                    rs.SubAreaCode = 632
                ' In this block, code 620 is used only for this range, -165 to -153.00001.
                Case -165 To -153 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 620
                    rs.SubAreaCode = 620
                ' The widest 632 range runs 33 degrees, from -153 up to -120.00001. Lon =
                ' -120.000004 floors to -120.00001 and still lands here in region 39.
                Case -153 To -120 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 632
                    rs.SubAreaCode = 632
                ' SeismicRegion switches from 39 to 44 at exactly -120, so -120 itself gets 693.
                Case -120 To -109 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 693
                    rs.SubAreaCode = 693
                ' Code 694 covers -109 to -100.00001. Lon = -100.000001 floors to -100.00001 and
                ' stays here rather than moving to 698.
                Case -109 To -100 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 694
                    rs.SubAreaCode = 694
                ' Region 44 spans four ranges from -120 to -86.00001. Its codes do not rise with
                ' longitude, since 698 comes before 696.
                Case -100 To -96 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 698
                    rs.SubAreaCode = 698
                Case -96 To -86 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 696
                    rs.SubAreaCode = 696
                ' Region 8 starts at -86 and covers seven ranges up to -62.00001. Its first two
                ' codes, 108 and 109, differ from what S030To025 returns for the same longitudes.
                Case -86 To -82 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 108
                    rs.SubAreaCode = 108
                ' One-degree ranges follow the same edge rule as wide ones. Lon = -81.5 falls in
                ' -82 to -81.00001 and gets 109, while -81 exactly moves to the next range and
                ' gets 110.
                Case -82 To -81 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 109
                    rs.SubAreaCode = 109
                Case -81 To -80 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 110
                    rs.SubAreaCode = 110
                ' This one-degree 105 range splits 110 into two parts, so 110 appears on both
                ' sides of it.
                Case -80 To -79 - 0.00001D
                    ' For example, -80.5 gives 110, -79.5 gives 105, and -78.5 gives 110 again.
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 105
                    rs.SubAreaCode = 105
                ' This second 110 range is two degrees wide, -79 to -77.00001, so Lon = -78 gives
                ' 110 just as -80.5 does.
                Case -79 To -77 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 110
                    rs.SubAreaCode = 110
                ' Code 111 covers a seven-degree stretch, -77 to -70.00001, the last range before
                ' 113.
                Case -77 To -70 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 111
                    rs.SubAreaCode = 111
                Case -70 To -62 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 113
                    rs.SubAreaCode = 113
                ' Region 35 begins at -62 and has only this one range. Its upper edge is
                ' -37.00001, so -37 itself already belongs to region 32.
                Case -62 To -37 - 0.00001D
                    rs.SeismicRegion = 35
                    rs.GeoAreaCode = 528
                    rs.SubAreaCode = 528
                ' Region 32 begins at exactly -37 here, one degree east of where S030To025 starts
                ' it.
                Case -37 To -18 - 0.00001D
                    rs.SeismicRegion = 32
                    rs.GeoAreaCode = 409
                    rs.SubAreaCode = 409
                ' In this block, code 407 covers -18 to -9.00001, and there is no 406 range,
                ' unlike S030To025.
                Case -18 To -9 - 0.00001D
                    rs.SeismicRegion = 32
                    rs.GeoAreaCode = 407
                    rs.SubAreaCode = 407
                ' Code 409 also covers -37 to -18, with the 407 range between the two parts.
                Case -9 To 10 - 0.00001D
                    ' This range crosses zero and runs nineteen degrees, from -9 to 9.99999. Lon =
                    ' 0 and Lon = 9.999995, floored to 9.99999, both get 409. SeismicRegion moves
                    ' from 32 to 37 at exactly 10.
                    rs.SeismicRegion = 32
                    rs.GeoAreaCode = 409
                    rs.SubAreaCode = 409
                ' Region 37 starts at 10 and runs through eight ranges up to 44.99999, each with
                ' its own code.
                Case 10 To 12 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 565
                    rs.SubAreaCode = 565
                Case 12 To 16 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 566
                    rs.SubAreaCode = 566
                ' Code 567 holds the widest region 37 range, twelve degrees from 16 to 27.99999.
                Case 16 To 28 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 567
                    rs.SubAreaCode = 567
                Case 28 To 31 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 572
                    rs.SubAreaCode = 572
                Case 31 To 35 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 569
                    rs.SubAreaCode = 569
                ' Codes 573 and 570 come after 569 along longitude, so the code numbers do not
                ' rise with longitude, and the position of a range cannot be found from its code
                ' value.
                Case 35 To 38 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 573
                    rs.SubAreaCode = 573
                Case 38 To 41 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 570
                    rs.SubAreaCode = 570
                ' Code 574 ends at 44.99999, so SeismicRegion changes from 37 to 33 at exactly 45.
                Case 41 To 45 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 574
                    rs.SubAreaCode = 574
                ' Region 33 begins at 45 and covers four ranges up to 91.99999.
                Case 45 To 67 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 425
                    rs.SubAreaCode = 425
                ' Code 421 holds a single degree, 67 to 67.99999, so Lon = 67.5 gives 421 and 68
                ' gives 426.
                Case 67 To 68 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 421
                    rs.SubAreaCode = 421
                Case 68 To 78 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 426
                    rs.SubAreaCode = 426
                ' Code 425 also covers 45 to 67, with 421 and 426 lying between the two parts.
                Case 78 To 92 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 425
                    rs.SubAreaCode = 425
                ' Region 24 starts at 92. Its three codes, 273, 274 and 275, rise with longitude
                ' and end at 110.99999.
                Case 92 To 100 - 0.00001D
                    rs.SeismicRegion = 24
                    rs.GeoAreaCode = 273
                    rs.SubAreaCode = 273
                Case 100 To 107 - 0.00001D
                    rs.SeismicRegion = 24
                    rs.GeoAreaCode = 274
                    rs.SubAreaCode = 274
                Case 107 To 111 - 0.00001D
                    rs.SeismicRegion = 24
                    rs.GeoAreaCode = 275
                    rs.SubAreaCode = 275
                ' Region 23 begins at 111 and runs through five ranges up to 130.99999.
                Case 111 To 118 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 261
                    rs.SubAreaCode = 261
                Case 118 To 124 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 268
                    rs.SubAreaCode = 268
                Case 124 To 126 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 270
                    rs.SubAreaCode = 270
                ' Code 271 covers only 126 to 126.99999, between 270 and 272, so Lon = 126.5 gives
                ' 271 while 125.5 gives 270.
                Case 126 To 127 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 271
                    rs.SubAreaCode = 271
                Case 127 To 131 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 272
                    rs.SubAreaCode = 272
                ' Region 16 starts at 131 and has five ranges up to 149.99999. The one-degree 202
                ' range at 141 sits between 201 and 200.
                Case 131 To 136 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 196
                    rs.SubAreaCode = 196
                Case 136 To 141 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 201
                    rs.SubAreaCode = 201
                Case 141 To 142 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 202
                    rs.SubAreaCode = 202
                Case 142 To 146 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 200
                    rs.SubAreaCode = 200
                Case 146 To 150 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 203
                    rs.SubAreaCode = 203
                ' Region 15 holds two ranges, 150 to 163.99999, before region 39 returns at 164.
                Case 150 To 154 - 0.00001D
                    rs.SeismicRegion = 15
                    rs.GeoAreaCode = 190
                    rs.SubAreaCode = 190
                ' Code 191 covers ten degrees, 154 to 163.99999. Lon = 163.999999 floors to
                ' 163.99999 and stays here rather than moving to 632.
                Case 154 To 164 - 0.00001D
                    rs.SeismicRegion = 15
                    rs.GeoAreaCode = 191
                    rs.SubAreaCode = 191
                ' Near the east end the band returns to region 39 and code 632, the same as its
                ' west end.
                Case 164 To 171 - 0.00001D
                    ' Lon = 164 is the first value given 632 again, and 170.99999 is the last
                    ' before 618.
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 632
                    rs.SubAreaCode = 632
                ' This case is open-ended, so any Lon of 171 or more gets 618, including values
                ' beyond 180. Longitudes are not wrapped here.
                Case Is >= 171
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 618
                    rs.SubAreaCode = 618
            End Select    'End Select_1
        Else    'Else If_1
            ' The detailed codes follow a fixed pattern from the three-digit ones. GeoAreaCode is
            ' the code times 10, and SubAreaCode is that value times 10 plus 1, so 632 becomes
            ' 6320 and 63201. The ranges must match Select_1 exactly, so any boundary change has
            ' to be made in both blocks.
            Select Case Math.Floor(Lon * 100000D) / 100000D    'Start Select_2
                ' Select_2 keeps every range edge of Select_1 and the same SeismicRegion for each
                ' range. For example, Lon = -179 gives region 39 with 6320 and 63201 here, where
                ' Select_1 puts 632 in both fields. Every SubAreaCode in this block ends in 01.
                Case -180 To -176 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6320
                    rs.SubAreaCode = 63201
                Case -176 To -168 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6240
                    rs.SubAreaCode = 62401
                Case -168 To -165 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6320
                    rs.SubAreaCode = 63201
                Case -165 To -153 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6200
                    rs.SubAreaCode = 62001
                Case -153 To -120 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6320
                    rs.SubAreaCode = 63201
                Case -120 To -109 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 6930
                    rs.SubAreaCode = 69301
                Case -109 To -100 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 6940
                    rs.SubAreaCode = 69401
                Case -100 To -96 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 6980
                    rs.SubAreaCode = 69801
                ' Here 6960 follows 6980 along longitude, just as 696 follows 698 in Select_1.
                Case -96 To -86 - 0.00001D
                    rs.SeismicRegion = 44
                    rs.GeoAreaCode = 6960
                    rs.SubAreaCode = 69601
                Case -86 To -82 - 0.00001D
                    rs.SeismicRegion = 8
                    ' Region 8 here begins with 1080 and 1090, the detailed forms of 108 and 109.
                    rs.GeoAreaCode = 1080
                    rs.SubAreaCode = 10801
                Case -82 To -81 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 1090
                    rs.SubAreaCode = 10901
                Case -81 To -80 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 1100
                    rs.SubAreaCode = 11001
                ' Code 1050 splits 1100 in the same way that 105 splits 110 above, so 1100 and
                ' 11001 appear on both sides of this one-degree range.
                Case -80 To -79 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 1050
                    rs.SubAreaCode = 10501
                Case -79 To -77 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 1100
                    rs.SubAreaCode = 11001
                Case -77 To -70 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 1110
                    rs.SubAreaCode = 11101
                Case -70 To -62 - 0.00001D
                    rs.SeismicRegion = 8
                    rs.GeoAreaCode = 1130
                    rs.SubAreaCode = 11301
                Case -62 To -37 - 0.00001D
                    rs.SeismicRegion = 35
                    rs.GeoAreaCode = 5280
                    rs.SubAreaCode = 52801
                Case -37 To -18 - 0.00001D
                    rs.SeismicRegion = 32
                    rs.GeoAreaCode = 4090
                    rs.SubAreaCode = 40901
                Case -18 To -9 - 0.00001D
                    rs.SeismicRegion = 32
                    rs.GeoAreaCode = 4070
                    rs.SubAreaCode = 40701
                ' The zero-crossing range, -9 to 9.99999, gives 4090 and 40901, the same values as
                ' -37 to -18.00001.
                Case -9 To 10 - 0.00001D
                    rs.SeismicRegion = 32
                    rs.GeoAreaCode = 4090
                    rs.SubAreaCode = 40901
                Case 10 To 12 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5650
                    rs.SubAreaCode = 56501
                Case 12 To 16 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5660
                    rs.SubAreaCode = 56601
                Case 16 To 28 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5670
                    rs.SubAreaCode = 56701
                Case 28 To 31 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5720
                    rs.SubAreaCode = 57201
                Case 31 To 35 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5690
                    rs.SubAreaCode = 56901
                Case 35 To 38 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5730
                    rs.SubAreaCode = 57301
                Case 38 To 41 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5700
                    rs.SubAreaCode = 57001
                Case 41 To 45 - 0.00001D
                    rs.SeismicRegion = 37
                    rs.GeoAreaCode = 5740
                    rs.SubAreaCode = 57401
                Case 45 To 67 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 4250
                    rs.SubAreaCode = 42501
                Case 67 To 68 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 4210
                    rs.SubAreaCode = 42101
                ' 4260 and 42601 are the detailed forms of 426 for 68 to 77.99999, with 4250 on
                ' both sides.
                Case 68 To 78 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 4260
                    rs.SubAreaCode = 42601
                Case 78 To 92 - 0.00001D
                    rs.SeismicRegion = 33
                    rs.GeoAreaCode = 4250
                    rs.SubAreaCode = 42501
                Case 92 To 100 - 0.00001D
                    rs.SeismicRegion = 24
                    rs.GeoAreaCode = 2730
                    rs.SubAreaCode = 27301
                Case 100 To 107 - 0.00001D
                    rs.SeismicRegion = 24
                    rs.GeoAreaCode = 2740
                    rs.SubAreaCode = 27401
                Case 107 To 111 - 0.00001D
                    rs.SeismicRegion = 24
                    rs.GeoAreaCode = 2750
                    rs.SubAreaCode = 27501
                Case 111 To 118 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 2610
                    rs.SubAreaCode = 26101
                Case 118 To 124 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 2680
                    rs.SubAreaCode = 26801
                Case 124 To 126 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 2700
                    rs.SubAreaCode = 27001
                ' 2710 and 27101 match the one-degree 271 range, 126 to 126.99999.
                Case 126 To 127 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 2710
                    rs.SubAreaCode = 27101
                Case 127 To 131 - 0.00001D
                    rs.SeismicRegion = 23
                    rs.GeoAreaCode = 2720
                    rs.SubAreaCode = 27201
                Case 131 To 136 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 1960
                    rs.SubAreaCode = 19601
                Case 136 To 141 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 2010
                    rs.SubAreaCode = 20101
                ' 2020 and 20201 cover only 141 to 141.99999, as 202 does in Select_1.
                Case 141 To 142 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 2020
                    rs.SubAreaCode = 20201
                Case 142 To 146 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 2000
                    rs.SubAreaCode = 20001
                Case 146 To 150 - 0.00001D
                    rs.SeismicRegion = 16
                    rs.GeoAreaCode = 2030
                    rs.SubAreaCode = 20301
                Case 150 To 154 - 0.00001D
                    rs.SeismicRegion = 15
                    rs.GeoAreaCode = 1900
                    rs.SubAreaCode = 19001
                Case 154 To 164 - 0.00001D
                    rs.SeismicRegion = 15
                    rs.GeoAreaCode = 1910
                    rs.SubAreaCode = 19101
                ' This east-end range gives the same pair as the three 6320 ranges in the west, so
                ' GeoAreaCode alone cannot tell these longitudes apart.
                Case 164 To 171 - 0.00001D
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6320
                    rs.SubAreaCode = 63201
                ' This is the same open-ended upper case as in Select_1: 618 becomes 6180 and
                ' 61801, and values beyond 180 land here too.
                Case Is >= 171
                    ' Lon = 180 and Lon = 200 both get 6180 and 61801 here, because this case has
                    ' no upper bound.
                    rs.SeismicRegion = 39
                    rs.GeoAreaCode = 6180
                    rs.SubAreaCode = 61801
            End Select    'End Select_2
        End If    'End If_1
        ' Exactly one case runs for any floored value of -180 or more, because the ranges leave no
        ' gaps. Only a value below -180 reaches this point with no field set. A Lon so large that
        ' Lon * 100000D exceeds the Decimal range throws OverflowException in either Select
        ' expression before any case is tested.
        Return rs
    End Function
End Class
