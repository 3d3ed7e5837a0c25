Partial Public Class MireZa
    ''' <summary>
    ''' Latitude is not an argument, so nothing here checks that the point lies in this band. When
    ''' GLRegions is False, the result uses three-digit codes with GeoAreaCode equal to SubAreaCode. When
    ''' GLRegions is True, it uses the longer form.
    ''' </summary>
    Private Function N000To005(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no case matches, for example when Lon is below -180, this is returned as constructed.
        ' Its fields then hold whatever the RegionCodes constructor sets.
        Dim result As New RegionCodes

        ' Both branches must keep the same ranges and the same SeismicRegion for each range; only
        ' the codes differ. If a range is changed in one branch and not the other, the short and
        ' long forms disagree for the same longitude.
        If GLRegions = False Then
            ' Case a To b in Visual Basic includes both of its bounds, and Select Case runs only
            ' the first case that matches. These ranges do not overlap, so the order of the cases
            ' affects reading, not results. A Lon with more than five decimal places that lies
            ' inside one of the 0.00001 steps, such as -165.000005, matches no case and leaves
            ' result as constructed.
            Select Case Lon
                ' Ranges run in ascending order, and each one ends 0.00001 below where the next
                ' one starts. This covers Lon given to five decimal places: -165.00001 is the last
                ' value mapped to 611, and -165 is the first mapped to 620. Decimal compares these
                ' bounds exactly, with no binary rounding.
                Case -180D To -165.00001D
                    ' Worked example: Lon = -170 satisfies -180 <= -170 <= -165.00001, so this
                    ' case sets region 39 and sets both codes to 611. Lon = -180 itself also lands
                    ' here, because the lower bound is inclusive.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' Lon = -160 falls here. Region 39 stays the same as in the two neighbouring
                ' ranges, and only the area codes change at -165 and -153.
                Case -165D To -153.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 620
                    result.SubAreaCode = 620
                ' These are the same codes as the -180 range. The 620 range between them splits
                ' area 611 into two separate stretches of longitude.
                Case -153D To -120.00001D
                    ' Lon = -130 maps here and gets the same three values as Lon = -170. A caller
                    ' therefore cannot tell from the result which of the two 611 stretches the
                    ' point came from.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' Region 44 starts at -120 and covers every range up to -86.00001. The area codes
                ' inside it do not ascend with longitude: 757 lies between 693 and 695.
                Case -120D To -106.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 693
                    result.SubAreaCode = 693
                Case -106D To -100.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 757
                    result.SubAreaCode = 757
                ' Lon = -100 maps here because the lower bound is inclusive, while -100.00001
                ' still belongs to the 757 range above.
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
                ' Area 696 appears again here, on the other side of the 697 range.
                Case -89D To -86.00001D
                    ' Lon = -87.5 maps here and gets the same values as Lon = -94 in the first 696
                    ' range.
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 696
                    result.SubAreaCode = 696
                ' Region 8 begins at -86 and runs through -62.00001 across five ranges.
                Case -86D To -81.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 104
                    result.SubAreaCode = 104
                ' Code 105 spans only two degrees, from -81 up to -79.00001.
                Case -81D To -79.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 105
                    result.SubAreaCode = 105
                Case -79D To -75.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 106
                    result.SubAreaCode = 106
                ' Code 103 follows 106 here, so neither the codes nor their order can be worked
                ' out from longitude. Each value must be read from its own case.
                Case -75D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 103
                    result.SubAreaCode = 103
                Case -70D To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 113
                    result.SubAreaCode = 113
                ' Region 35 has only this one range in this function, from -62 to -49.00001.
                Case -62D To -49.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Region 32 covers three consecutive ranges, from -49 up to -9.00001.
                Case -49D To -32.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -32D To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 406
                    result.SubAreaCode = 406
                Case -18D To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 407
                    result.SubAreaCode = 407
                ' From here on, ranges start at whole degrees and end at .99999. For example,
                ' 8.99999 maps to 561 and 9 maps to 565.
                Case -9D To 8.99999D
                    ' This range crosses zero, so Lon = 0 and Lon = -5 both map to region 37 and
                    ' code 561. Its upper bound 8.99999 is still one 0.00001 step below the next
                    ' start, the same gap as the negative ranges use.
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 561
                    result.SubAreaCode = 561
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
                ' This range spans a single degree, so only Lon from 30 up to 30.99999 maps to
                ' 568.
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
                Case 41D To 43.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 571
                    result.SubAreaCode = 571
                ' Region 33 starts at 44 and covers four ranges up to 91.99999, including both
                ' parts of area 420.
                Case 44D To 64.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 420
                Case 65D To 69.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 421
                    result.SubAreaCode = 421
                Case 70D To 77.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 422
                    result.SubAreaCode = 422
                ' Area 420 appears again here, with the 421 and 422 ranges lying between its two
                ' parts.
                Case 78D To 91.99999D
                    ' Lon = 85 maps here and returns the same values as Lon = 50 in the 44 to
                    ' 64.99999 range.
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 420
                ' Region 46 covers 92 to 104.99999 in three ranges.
                Case 92D To 96.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 705
                    result.SubAreaCode = 705
                Case 97D To 103.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 706
                    result.SubAreaCode = 706
                ' Like the 568 range, this one spans a single degree: Lon from 104 up to 104.99999
                ' gives 707, and Lon = 105 moves to region 25.
                Case 104D To 104.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 707
                    result.SubAreaCode = 707
                ' Region 25 has only this one range in this function.
                Case 105D To 107.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 301
                    result.SubAreaCode = 301
                ' Region 23 takes the four ranges from 108 to 129.99999.
                Case 108D To 118.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 261
                    result.SubAreaCode = 261
                Case 119D To 124.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 265
                    result.SubAreaCode = 265
                Case 125D To 126.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 266
                    result.SubAreaCode = 266
                Case 127D To 129.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 267
                    result.SubAreaCode = 267
                ' Region 16 covers 130 to 144.99999 in two ranges.
                Case 130D To 140.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 196
                    result.SubAreaCode = 196
                Case 141D To 144.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 198
                    result.SubAreaCode = 198
                Case 145D To 164.99999D
                    ' Region 39 returns here at 145. It is the same region as the ranges from -180
                    ' to -120.00001, so SeismicRegion alone does not show which end of the
                    ' longitude scale a point lies at.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 614
                    result.SubAreaCode = 614
                ' This case has no upper bound, so 180 and any larger Lon also map to 618.
                Case Is >= 165D
                    ' Lon = 170 and Lon = 179.5 both map here, while Lon = 164.99999 still maps to
                    ' 614.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 618
                    result.SubAreaCode = 618
            End Select
        Else
            ' In the long form, GeoAreaCode is the short code times 10 and SubAreaCode is the
            ' short code times 100 plus 1. For example, 611 becomes 6110 and 61101, and 705
            ' becomes 7050 and 70501. Every case in this branch follows that pattern.
            Select Case Lon
                ' Worked example for the long form: Lon = -170 matches this case and gets region
                ' 39, GeoAreaCode 611 × 10 = 6110 and SubAreaCode 611 × 100 + 1 = 61101.
                Case -180D To -165.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                Case -165D To -153.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6200
                    result.SubAreaCode = 62001
                ' As in the short form, this second 611 stretch returns the same long codes as the
                ' first one.
                Case -153D To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                Case -120D To -106.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6930
                    result.SubAreaCode = 69301
                ' 757 × 10 = 7570 and 757 × 100 + 1 = 75701, matching the short-form case for -106
                ' to -100.00001.
                Case -106D To -100.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 7570
                    result.SubAreaCode = 75701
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
                ' This second 696 stretch repeats 6960 and 69601, just as the short form repeats
                ' 696.
                Case -89D To -86.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6960
                    result.SubAreaCode = 69601
                Case -86D To -81.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1040
                    result.SubAreaCode = 10401
                Case -81D To -79.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1050
                    result.SubAreaCode = 10501
                Case -79D To -75.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1060
                    result.SubAreaCode = 10601
                Case -75D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1030
                    result.SubAreaCode = 10301
                ' 113 becomes 1130 and 11301. Every short code in this function has three digits,
                ' so every long GeoAreaCode here has four digits and every long SubAreaCode has
                ' five.
                Case -70D To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1130
                    result.SubAreaCode = 11301
                Case -62D To -49.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -49D To -32.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -32D To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4060
                    result.SubAreaCode = 40601
                Case -18D To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4070
                    result.SubAreaCode = 40701
                ' Lon = 0 maps here in the long form to 5610 and 56101, with the same region 37 as
                ' the short form.
                Case -9D To 8.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5610
                    result.SubAreaCode = 56101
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
                Case 41D To 43.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5710
                    result.SubAreaCode = 57101
                ' 4200 and 42001 appear again in the case for 78 to 91.99999, mirroring the
                ' two-part 420 area of the short form.
                Case 44D To 64.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4200
                    result.SubAreaCode = 42001
                Case 65D To 69.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4210
                    result.SubAreaCode = 42101
                Case 70D To 77.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4220
                    result.SubAreaCode = 42201
                Case 78D To 91.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4200
                    result.SubAreaCode = 42001
                Case 92D To 96.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7050
                    result.SubAreaCode = 70501
                Case 97D To 103.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7060
                    result.SubAreaCode = 70601
                ' This is a single-degree range: only Lon from 104 to 104.99999 gets 7070 and
                ' 70701.
                Case 104D To 104.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7070
                    result.SubAreaCode = 70701
                Case 105D To 107.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 3010
                    result.SubAreaCode = 30101
                Case 108D To 118.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2610
                    result.SubAreaCode = 26101
                Case 119D To 124.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2650
                    result.SubAreaCode = 26501
                Case 125D To 126.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2660
                    result.SubAreaCode = 26601
                Case 127D To 129.99999D
                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2670
                    result.SubAreaCode = 26701
                ' Lon from 130 to 140.99999 gives 196 × 10 = 1960 and 196 × 100 + 1 = 19601.
                Case 130D To 140.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1960
                    result.SubAreaCode = 19601
                Case 141D To 144.99999D
                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1980
                    result.SubAreaCode = 19801
                ' Region 39 returns at 145 here too, with 6140 and 61401 taken from short code
                ' 614.
                Case 145D To 164.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6140
                    result.SubAreaCode = 61401
                ' This case is open-ended like the short form, so Lon of 180 or more gets 6180 and
                ' 61801.
                Case Is >= 165D
                    ' Lon = 170 gets 618 × 10 = 6180 and 618 × 100 + 1 = 61801.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6180
                    result.SubAreaCode = 61801
            End Select
        End If

        ' A new instance is built on every call, so results from separate calls never share an
        ' object.
        Return result

    End Function

End Class
