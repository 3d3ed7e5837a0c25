' Converts one longitude into a seismic region, an area code and a sub-area code by checking it
' against a fixed table of longitude ranges written as a Select Case. The GLRegions flag picks one
' of two copies of that table. The copies share the same boundaries and seismic regions and differ
' only in how the two codes are written. Only the first matching case fills the single RegionCodes
' value, which is then returned. The function reads nothing but its two arguments and keeps no
' state, so calls need no particular order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees, within one latitude band, to a seismic region, a geographic
    ''' area code and a sub-area code. When GLRegions is False, both codes are the same three-digit
    ''' number. When GLRegions is True, the area code is that number times 10 and the sub-area code is
    ''' that number times 100 plus 1, so 632 becomes 6320 and 63201. The seismic region is the same
    ''' under both codings.
    ''' </summary>
    Private Function S010To005(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Fields are set only when a case matches. A longitude below -180 matches no case, and
        ' result comes back holding whatever values New RegionCodes gives it.
        Dim result As New RegionCodes

        ' Both branches hold 47 ranges with the same boundaries in the same order. Moving a
        ' boundary or adding a range in one branch needs the same change in the other, or the two
        ' codings would put the same longitude in different areas.
        If Not GLRegions Then

            ' Select Case tests the cases top to bottom and runs only the first whose range holds
            ' Lon. Each range includes both of its ends, and its upper end stops just below the
            ' next lower bound. A whole-degree boundary such as -176 therefore belongs to the
            ' range that starts there, not to the one that ends beside it.
            Select Case Lon
                ' Lon = -178.5 falls here and gives region 39 and area 632. Lon = -180 also lands
                ' here, because the range includes its lower end.
                Case -180D To -176.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                ' 632 comes back for this range's neighbours on both sides and again for 164 to
                ' 170.99999. An area code therefore cannot be turned back into a single longitude
                ' range.
                Case -176D To -168.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 624
                    result.SubAreaCode = 624
                Case -168D To -165.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -165D To -153.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 620
                    result.SubAreaCode = 620
                ' This is the widest single range, 33 degrees, from -153 to just below -120. Lon =
                ' -130.25 gives region 39 and area 632.
                Case -153D To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                ' The seismic region changes from 39 to 44 at -120. Regions come in runs of
                ' neighbouring ranges, and the area code can change inside a run while the region
                ' stays the same, as with 693 through 697 here.
                Case -120D To -107.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 693
                    result.SubAreaCode = 693
                Case -107D To -100.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 694
                    result.SubAreaCode = 694
                Case -100D To -96.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 695
                    result.SubAreaCode = 695
                Case -96D To -92.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 696
                    result.SubAreaCode = 696
                Case -92D To -89.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 697
                    result.SubAreaCode = 697
                ' 696 appears again after 697, so area codes within a region are not in longitude
                ' order. Lon = -87 gives 696, the same as Lon = -95.
                Case -89D To -86.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 696
                    result.SubAreaCode = 696
                ' Lon = -81 is not in this case. It is the lower end of the one-degree range -81
                ' To -80.00001, which gives 105.
                Case -86D To -81.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 104
                    result.SubAreaCode = 104
                Case -81D To -80.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 105
                    result.SubAreaCode = 105
                Case -80D To -76.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 107
                    result.SubAreaCode = 107
                Case -76D To -75.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 110
                    result.SubAreaCode = 110
                Case -75D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 103
                    result.SubAreaCode = 103
                Case -70D To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 113
                    result.SubAreaCode = 113
                ' Region 35 consists of this one range, from -62 to just below -45, with area 528.
                Case -62D To -45.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Region 32 runs from -45 to 8.99999 across four ranges, and area 409 appears in
                ' two of them that are not next to each other.
                Case -45D To -31.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -31D To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 406
                    result.SubAreaCode = 406
                Case -18D To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 407
                    result.SubAreaCode = 407
                ' This range crosses zero. Lon = 0 and Lon = 8.99999 both give region 32 and area
                ' 409, the same area as -45 to -31.00001.
                Case -9D To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                ' From here the bounds are positive, with lower ends on whole degrees and upper
                ' ends at .99999. Lon = 9 and Lon = 13.99999 both give 565.
                Case 9D To 13.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 565
                    result.SubAreaCode = 565
                Case 14D To 17.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 566
                    result.SubAreaCode = 566
                Case 18D To 29.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 567
                    result.SubAreaCode = 567
                ' Only values from 30 to 30.99999 give 568.
                Case 30D To 30.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 568
                    result.SubAreaCode = 568
                Case 31D To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 569
                    result.SubAreaCode = 569
                Case 35D To 40.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 570
                    result.SubAreaCode = 570
                Case 41D To 42.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 571
                    result.SubAreaCode = 571
                ' 425 covers 43 to 64.99999 and again 78 to 91.99999, with 421 and 422 between
                ' them, all under region 33.
                Case 43D To 64.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 65D To 69.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 421
                    result.SubAreaCode = 421
                Case 70D To 77.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 422
                    result.SubAreaCode = 422
                Case 78D To 91.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 92D To 97.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 273
                    result.SubAreaCode = 273
                Case 98D To 104.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 274
                    result.SubAreaCode = 274
                Case 105D To 108.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 275
                    result.SubAreaCode = 275
                ' Region 23 runs from 109 to 129.99999, and its areas in longitude order are 261,
                ' 265, 269, 267. Lon = 128 gives 267, not 269.
                Case 109D To 117.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 261
                    result.SubAreaCode = 261
                Case 118D To 123.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 265
                    result.SubAreaCode = 265
                Case 124D To 126.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 269
                    result.SubAreaCode = 269
                Case 127D To 129.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 267
                    result.SubAreaCode = 267
                ' Region 16 covers 130 to 148.99999 in three ranges. Lon = 140.5 gives 196, and
                ' Lon = 141 starts 198.
                Case 130D To 140.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 196
                    result.SubAreaCode = 196
                Case 141D To 144.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 198
                    result.SubAreaCode = 198
                Case 145D To 148.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 199
                    result.SubAreaCode = 199
                ' Region 15 covers 149 to 163.99999 in two ranges, with areas 190 and 191.
                Case 149D To 153.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 190
                    result.SubAreaCode = 190
                Case 154D To 163.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 191
                    result.SubAreaCode = 191
                ' Region 39 returns here after region 15. It is the same region as the ranges that
                ' start at -180, so region 39 covers both ends of the longitude scale.
                Case 164D To 170.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                ' This last case has no upper bound. Any Lon of 171 or more, including a value
                ' past 180 such as 185, gives region 39 and area 618.
                Case Is >= 171D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 618
                    result.SubAreaCode = 618
            End Select

        Else

            ' Each case below matches the case at the same position above, so a worked value
            ' carries over. Lon = -178.5 gives region 39, area 6320 and sub-area 63201.
            Select Case Lon
                ' Lon = -180 lands here as well, through the inclusive lower end, giving the same
                ' 6320 and 63201.
                Case -180D To -176.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -176D To -168.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6240
                    result.SubAreaCode = 62401
                Case -168D To -165.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -165D To -153.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6200
                    result.SubAreaCode = 62001
                ' Lon = -130.25 gives 6320 and 63201, the same pair returned for three other
                ' ranges in this branch.
                Case -153D To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -120D To -107.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6930
                    result.SubAreaCode = 69301
                Case -107D To -100.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6940
                    result.SubAreaCode = 69401
                Case -100D To -96.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6950
                    result.SubAreaCode = 69501
                Case -96D To -92.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6960
                    result.SubAreaCode = 69601
                Case -92D To -89.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6970
                    result.SubAreaCode = 69701
                Case -89D To -86.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6960
                    result.SubAreaCode = 69601
                Case -86D To -81.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1040
                    result.SubAreaCode = 10401
                ' Lon = -80.5 falls only in this one-degree range and gives region 8, area 1050
                ' and sub-area 10501.
                Case -81D To -80.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1050
                    result.SubAreaCode = 10501
                Case -80D To -76.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1070
                    result.SubAreaCode = 10701
                Case -76D To -75.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1100
                    result.SubAreaCode = 11001
                Case -75D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1030
                    result.SubAreaCode = 10301
                Case -70D To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1130
                    result.SubAreaCode = 11301
                Case -62D To -45.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -45D To -31.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -31D To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4060
                    result.SubAreaCode = 40601
                Case -18D To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4070
                    result.SubAreaCode = 40701
                ' Lon = 0 gives region 32, area 4090 and sub-area 40901, matching 409 in the other
                ' branch.
                Case -9D To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 9D To 13.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5650
                    result.SubAreaCode = 56501
                Case 14D To 17.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5660
                    result.SubAreaCode = 56601
                Case 18D To 29.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5670
                    result.SubAreaCode = 56701
                Case 30D To 30.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5680
                    result.SubAreaCode = 56801
                Case 31D To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5690
                    result.SubAreaCode = 56901
                Case 35D To 40.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5700
                    result.SubAreaCode = 57001
                Case 41D To 42.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5710
                    result.SubAreaCode = 57101
                Case 43D To 64.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 65D To 69.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4210
                    result.SubAreaCode = 42101
                Case 70D To 77.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4220
                    result.SubAreaCode = 42201
                ' Lon = 85 gives 4250 and 42501, the same pair as Lon = 50 in the range 43 To
                ' 64.99999.
                Case 78D To 91.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 92D To 97.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2730
                    result.SubAreaCode = 27301
                Case 98D To 104.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2740
                    result.SubAreaCode = 27401
                Case 105D To 108.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2750
                    result.SubAreaCode = 27501
                Case 109D To 117.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2610
                    result.SubAreaCode = 26101
                Case 118D To 123.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2650
                    result.SubAreaCode = 26501
                Case 124D To 126.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2690
                    result.SubAreaCode = 26901
                Case 127D To 129.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2670
                    result.SubAreaCode = 26701
                Case 130D To 140.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1960
                    result.SubAreaCode = 19601
                Case 141D To 144.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1980
                    result.SubAreaCode = 19801
                Case 145D To 148.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1990
                    result.SubAreaCode = 19901
                Case 149D To 153.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1900
                    result.SubAreaCode = 19001
                Case 154D To 163.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1910
                    result.SubAreaCode = 19101
                Case 164D To 170.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                ' Any Lon of 171 or more, such as 175, gives region 39, area 6180 and sub-area
                ' 61801.
                Case Is >= 171D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6180
                    result.SubAreaCode = 61801
            End Select
        End If

        ' result is created new on each call, so each caller gets its own value and nothing is
        ' carried into the next call.
        Return result
    End Function

End Class
