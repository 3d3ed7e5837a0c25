Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in
    ''' degrees. The latitude band is fixed by whichever caller picks this function, so only
    ''' longitude is examined here. GLRegions False gives the short codes and GLRegions True gives the detailed
    ''' ones. The seismic region is the same in both modes for every range.
    ''' </summary>
    Private Function N140To145(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Assigning to the function name sets the return value, so each call returns a fresh RegionCodes.
        ' A longitude below -180 matches no case and comes back with the fields as New RegionCodes leaves
        ' them.
        N140To145 = New RegionCodes

        ' Lon is cut down to five decimal places, rounding toward negative infinity, so that a
        ' value just below a whole degree stays in the range that ends before that degree.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' The two Select blocks must keep the same range boundaries and the same region numbers.
        ' Any change to one range has to be made in both branches, or the two modes will disagree
        ' for the same longitude.
        If Not GLRegions Then

            ' Ranges run from west to east and do not overlap, so at most one case matches. Each
            ' range begins at a whole degree, and that degree belongs to the range it begins.
            ' Negative ranges therefore end at -n.00001 and positive ones at n.99999. For example,
            ' -106 gives area 730, while -106.5 gives 63. Likewise 0 gives 754, not 751.
            Select Case Lon

                ' This range and the 150 to 158.99999 range both give region 39 and area 611, so a
                ' single zone spans the 180 degree meridian. Edit both together.
                Case -180 To -120.00001D

                    ' After rounding, -180 itself lands here, but -180.000001 becomes -180.00001,
                    ' which is below this case's lower bound and matches nothing. That value comes
                    ' back as the untouched New RegionCodes. In this block SubAreaCode always
                    ' equals GeoAreaCode, so both fields get the same short code.
                    N140To145.SeismicRegion = 39
                    N140To145.GeoAreaCode = 611
                    N140To145.SubAreaCode = 611

                ' Region 44 appears only in this range, in both blocks. A raw value such as
                ' -120.000005 does not reach this case: flooring turns it into -120.00001, which
                ' falls in the range above and gives region 39.
                Case -120 To -115.00001D

                    N140To145.SeismicRegion = 44
                    N140To145.GeoAreaCode = 693
                    N140To145.SubAreaCode = 693

                ' Region 5 covers seven consecutive cases, from -115 through -89.00001, with areas
                ' 63, 730, 65, 67, 68, 69 and 70. For example, -106.000001 floors to -106.00001
                ' and stays here with area 63 instead of moving up to 730.
                Case -115 To -106.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 63
                    N140To145.SubAreaCode = 63

                Case -106 To -104.00001D

                    ' Area 730 is only two degrees wide and sits between 63 and 65 without a
                    ' change of region. A longitude of -105 gives region 5 and area 730, and -104
                    ' moves on to area 65.
                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 730
                    N140To145.SubAreaCode = 730

                Case -104 To -98.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 65
                    N140To145.SubAreaCode = 65

                Case -98 To -95.00001D

                    ' -96.5 falls here and gives area 67. -95 itself already belongs to the next
                    ' case, because each range starts on its own whole degree.
                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 67
                    N140To145.SubAreaCode = 67

                Case -95 To -94.00001D

                    ' This case is one degree wide, so only values from -95 up to -94.00001 match.
                    ' For example, -94.5 gives area 68, and -94 gives 69.
                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 68
                    N140To145.SubAreaCode = 68

                Case -94 To -92.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 69
                    N140To145.SubAreaCode = 69

                Case -92 To -89.00001D

                    ' Region 5 ends at the end of this range. -89.00001 still gives region 5, and
                    ' -89 gives region 6.
                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 70
                    N140To145.SubAreaCode = 70

                Case -89 To -85.00001D

                    ' Region 6 spans only this case and the next, areas 72 and 75, from -89 up to
                    ' -83.00001.
                    N140To145.SeismicRegion = 6
                    N140To145.GeoAreaCode = 72
                    N140To145.SubAreaCode = 72

                Case -85 To -83.00001D

                    N140To145.SeismicRegion = 6
                    N140To145.GeoAreaCode = 75
                    N140To145.SubAreaCode = 75

                Case -83 To -63.00001D

                    ' Region 7 starts here and runs through -59.00001. This first part is twenty
                    ' degrees wide, so for example -70 and -64 both give area 94.
                    N140To145.SeismicRegion = 7
                    N140To145.GeoAreaCode = 94
                    N140To145.SubAreaCode = 94

                Case -63 To -59.00001D

                    N140To145.SeismicRegion = 7
                    N140To145.GeoAreaCode = 95
                    N140To145.SubAreaCode = 95

                ' Area 402 appears twice, with 403 between -48 and -43.00001. A change to 402 must
                ' also be made in the -43 to -18.00001 case.
                Case -59 To -48.00001D

                    ' Region 32 covers three cases from -59 to -18.00001. The short code 403 in
                    ' the middle splits the two stretches of 402. For example, -55 and -30 both
                    ' give area 402, and -45 gives 403.
                    N140To145.SeismicRegion = 32
                    N140To145.GeoAreaCode = 402
                    N140To145.SubAreaCode = 402

                Case -48 To -43.00001D

                    N140To145.SeismicRegion = 32
                    N140To145.GeoAreaCode = 403
                    N140To145.SubAreaCode = 403

                Case -43 To -18.00001D

                    ' This is the wider of the two 402 stretches, running twenty-five degrees from
                    ' -43 to -18.00001. Here -18.000001 floors to -18.00001 and still gives 402.
                    N140To145.SeismicRegion = 32
                    N140To145.GeoAreaCode = 402
                    N140To145.SubAreaCode = 402

                Case -18 To -12.00001D

                    ' Region 37 starts here and runs across the 0 meridian up to 47.99999, over
                    ' eight cases. Only the area code changes within it: 746, 745, 751, 754, 556,
                    ' 557, 558, 555.
                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 746
                    N140To145.SubAreaCode = 746

                Case -12 To -2.00001D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 745
                    N140To145.SubAreaCode = 745

                Case -2 To -0.00001D

                    ' Because rounding goes toward negative infinity, every negative input lands
                    ' at -0.00001 or below. For example, -0.0000001 becomes -0.00001 and gives
                    ' area 751. Only zero and positive values reach the next case.
                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 751
                    N140To145.SubAreaCode = 751

                Case 0 To 11.99999D

                    ' The upper edge works the same way on the positive side. 11.999999 floors to
                    ' 11.99999 and stays at area 754, while 12 moves on to 556.
                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 754
                    N140To145.SubAreaCode = 754

                Case 12 To 21.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 556
                    N140To145.SubAreaCode = 556

                Case 22 To 35.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 557
                    N140To145.SubAreaCode = 557

                Case 36 To 41.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 558
                    N140To145.SubAreaCode = 558

                Case 42 To 47.99999D

                    ' Region 37 ends with this case. 47.99999 still gives region 37, and 48 gives
                    ' region 29.
                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 555
                    N140To145.SubAreaCode = 555

                Case 48 To 50.99999D

                    ' Region 29 appears only in this three-degree case, in both blocks. For
                    ' example, 49.5 gives region 29 and area 351.
                    N140To145.SeismicRegion = 29
                    N140To145.GeoAreaCode = 351
                    N140To145.SubAreaCode = 351

                Case 51 To 52.99999D

                    N140To145.SeismicRegion = 33
                    N140To145.GeoAreaCode = 415
                    N140To145.SubAreaCode = 415

                Case 53 To 60.99999D

                    ' Region 33 runs from 51 through 72.99999 over three cases. Area 740 lies
                    ' between 415 and 417, so 55 gives 740 and 65 gives 417.
                    N140To145.SeismicRegion = 33
                    N140To145.GeoAreaCode = 740
                    N140To145.SubAreaCode = 740

                Case 61 To 72.99999D

                    N140To145.SeismicRegion = 33
                    N140To145.GeoAreaCode = 417
                    N140To145.SubAreaCode = 417

                Case 73 To 80.99999D

                    ' Region 26 covers 73 through 89.99999 in this case and the next, with areas
                    ' 314 and 319.
                    N140To145.SeismicRegion = 26
                    N140To145.GeoAreaCode = 314
                    N140To145.SubAreaCode = 314

                Case 81 To 89.99999D

                    N140To145.SeismicRegion = 26
                    N140To145.GeoAreaCode = 319
                    N140To145.SubAreaCode = 319

                Case 90 To 96.99999D

                    ' Region 46 appears only in this case. 96.99999 still gives region 46, and 97
                    ' gives region 25.
                    N140To145.SeismicRegion = 46
                    N140To145.GeoAreaCode = 703
                    N140To145.SubAreaCode = 703

                Case 97 To 98.99999D

                    ' Region 25 covers five cases from 97 through 116.99999, with areas 298, 733,
                    ' 734, 736 and 301. For example, 108 gives region 25 and area 736.
                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 298
                    N140To145.SubAreaCode = 298

                Case 99 To 104.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 733
                    N140To145.SubAreaCode = 733

                Case 105 To 106.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 734
                    N140To145.SubAreaCode = 734

                Case 107 To 109.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 736
                    N140To145.SubAreaCode = 736

                Case 110 To 116.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 301
                    N140To145.SubAreaCode = 301

                ' Area 248 is split by 249 and appears again for 125 to 127.99999.
                Case 117 To 118.99999D

                    ' Region 22 covers four cases from 117 through 130.99999. For example, 118 and
                    ' 126 both give area 248, and 120 gives 249.
                    N140To145.SeismicRegion = 22
                    N140To145.GeoAreaCode = 248
                    N140To145.SubAreaCode = 248

                Case 119 To 124.99999D

                    N140To145.SeismicRegion = 22
                    N140To145.GeoAreaCode = 249
                    N140To145.SubAreaCode = 249

                Case 125 To 127.99999D

                    N140To145.SeismicRegion = 22
                    N140To145.GeoAreaCode = 248
                    N140To145.SubAreaCode = 248

                Case 128 To 130.99999D

                    N140To145.SeismicRegion = 22
                    N140To145.GeoAreaCode = 260
                    N140To145.SubAreaCode = 260

                Case 131 To 136.99999D

                    ' Region 20 appears only in this six-degree case. For example, 133 gives
                    ' region 20 and area 241.
                    N140To145.SeismicRegion = 20
                    N140To145.GeoAreaCode = 241
                    N140To145.SubAreaCode = 241

                Case 137 To 140.99999D

                    ' Region 18 runs from 137 through 149.99999 over four cases, with areas 214,
                    ' 215, 216 and 215.
                    N140To145.SeismicRegion = 18
                    N140To145.GeoAreaCode = 214
                    N140To145.SubAreaCode = 214

                ' Area 215 is split by 216 and appears again for 147 to 149.99999.
                Case 141 To 143.99999D

                    N140To145.SeismicRegion = 18
                    N140To145.GeoAreaCode = 215
                    N140To145.SubAreaCode = 215

                Case 144 To 146.99999D

                    N140To145.SeismicRegion = 18
                    N140To145.GeoAreaCode = 216
                    N140To145.SubAreaCode = 216

                Case 147 To 149.99999D

                    N140To145.SeismicRegion = 18
                    N140To145.GeoAreaCode = 215
                    N140To145.SubAreaCode = 215

                Case 150 To 158.99999D

                    ' For example, 158.999999 floors to 158.99999 and gives area 611, while 159
                    ' moves to the open-ended case and gives 615. Both results have region 39.
                    N140To145.SeismicRegion = 39
                    N140To145.GeoAreaCode = 611
                    N140To145.SubAreaCode = 611

                ' This case has no upper bound, so a longitude above 180 also gets area 615
                ' instead of wrapping.
                Case Is >= 159

                    ' For example, 181 gives area 615, while -179 gives area 611, even though the
                    ' two describe the same meridian. Both come back with region 39.
                    N140To145.SeismicRegion = 39
                    N140To145.GeoAreaCode = 615
                    N140To145.SubAreaCode = 615

            End Select

        Else

            ' Detailed codes come from the short ones. GeoAreaCode is the short code times 10, and
            ' SubAreaCode is the short code times 100 plus 1. For example, 611 becomes 6110 and
            ' 61101, and 63 becomes 630 and 6301. Every case in this block follows that rule, so
            ' keep it when adding or changing a range.
            Select Case Lon

                ' The boundaries here must match the short-code block above exactly.
                Case -180 To -120.00001D

                    ' By the derivation rule, short code 611 becomes 6110 and 61101 here. For
                    ' example, -150 gives region 39, GeoAreaCode 6110 and SubAreaCode 61101.
                    ' Dividing GeoAreaCode by 10 gives the short code back.
                    N140To145.SeismicRegion = 39
                    N140To145.GeoAreaCode = 6110
                    N140To145.SubAreaCode = 61101

                Case -120 To -115.00001D

                    ' 693 times 10 gives 6930, and 693 times 100 plus 1 gives 69301. The region is
                    ' 44 here, just as in the short-code block.
                    N140To145.SeismicRegion = 44
                    N140To145.GeoAreaCode = 6930
                    N140To145.SubAreaCode = 69301

                Case -115 To -106.00001D

                    ' Two-digit short codes give shorter detailed codes, so 63 becomes 630 and
                    ' 6301, not four- and five-digit values. Code that expects a fixed number of
                    ' digits would misread these ranges.
                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 630
                    N140To145.SubAreaCode = 6301

                Case -106 To -104.00001D

                    N140To145.SeismicRegion = 5
                    ' For example, -105 gives 7300 and 73001 here, against 730 in the short-code
                    ' mode. This stays inside region 5 like the cases on either side.
                    N140To145.GeoAreaCode = 7300
                    N140To145.SubAreaCode = 73001

                Case -104 To -98.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 650
                    N140To145.SubAreaCode = 6501

                Case -98 To -95.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 670
                    N140To145.SubAreaCode = 6701

                Case -95 To -94.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 680
                    N140To145.SubAreaCode = 6801

                Case -94 To -92.00001D

                    N140To145.SeismicRegion = 5
                    ' For example, -93 gives GeoAreaCode 690 and SubAreaCode 6901, from short code
                    ' 69.
                    N140To145.GeoAreaCode = 690
                    N140To145.SubAreaCode = 6901

                Case -92 To -89.00001D

                    N140To145.SeismicRegion = 5
                    N140To145.GeoAreaCode = 700
                    N140To145.SubAreaCode = 7001

                Case -89 To -85.00001D

                    N140To145.SeismicRegion = 6
                    N140To145.GeoAreaCode = 720
                    N140To145.SubAreaCode = 7201

                Case -85 To -83.00001D

                    N140To145.SeismicRegion = 6
                    N140To145.GeoAreaCode = 750
                    N140To145.SubAreaCode = 7501

                Case -83 To -63.00001D

                    ' For example, -70 gives region 7, GeoAreaCode 940 and SubAreaCode 9401.
                    N140To145.SeismicRegion = 7
                    N140To145.GeoAreaCode = 940
                    N140To145.SubAreaCode = 9401

                Case -63 To -59.00001D

                    N140To145.SeismicRegion = 7
                    N140To145.GeoAreaCode = 950
                    N140To145.SubAreaCode = 9501

                Case -59 To -48.00001D

                    ' The two stretches of 402 must both give 4020 and 40201. If only one of them
                    ' changes, -55 and -30 would get different detailed codes while the short
                    ' block gives them the same code.
                    N140To145.SeismicRegion = 32
                    N140To145.GeoAreaCode = 4020
                    N140To145.SubAreaCode = 40201

                Case -48 To -43.00001D

                    N140To145.SeismicRegion = 32
                    N140To145.GeoAreaCode = 4030
                    N140To145.SubAreaCode = 40301

                Case -43 To -18.00001D

                    ' This case has the same values as the -59 case above. For example, -30 gives
                    ' region 32, GeoAreaCode 4020 and SubAreaCode 40201.
                    N140To145.SeismicRegion = 32
                    N140To145.GeoAreaCode = 4020
                    N140To145.SubAreaCode = 40201

                Case -18 To -12.00001D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 7460
                    N140To145.SubAreaCode = 74601

                Case -12 To -2.00001D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 7450
                    N140To145.SubAreaCode = 74501

                Case -2 To -0.00001D

                    ' Any negative value, however small, ends up here after flooring. For example,
                    ' -0.0000001 gives region 37, GeoAreaCode 7510 and SubAreaCode 75101.
                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 7510
                    N140To145.SubAreaCode = 75101

                Case 0 To 11.99999D

                    N140To145.SeismicRegion = 37
                    ' Zero itself and everything up to 11.99999 give 7540 and 75401, from short
                    ' code 754.
                    N140To145.GeoAreaCode = 7540
                    N140To145.SubAreaCode = 75401

                Case 12 To 21.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 5560
                    N140To145.SubAreaCode = 55601

                Case 22 To 35.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 5570
                    N140To145.SubAreaCode = 55701

                Case 36 To 41.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 5580
                    N140To145.SubAreaCode = 55801

                Case 42 To 47.99999D

                    N140To145.SeismicRegion = 37
                    N140To145.GeoAreaCode = 5550
                    N140To145.SubAreaCode = 55501

                Case 48 To 50.99999D

                    N140To145.SeismicRegion = 29
                    ' For example, 49.5 gives region 29, GeoAreaCode 3510 and SubAreaCode 35101,
                    ' the only case with region 29.
                    N140To145.GeoAreaCode = 3510
                    N140To145.SubAreaCode = 35101

                Case 51 To 52.99999D

                    N140To145.SeismicRegion = 33
                    N140To145.GeoAreaCode = 4150
                    N140To145.SubAreaCode = 41501

                Case 53 To 60.99999D

                    N140To145.SeismicRegion = 33
                    ' For example, 55 gives GeoAreaCode 7400 and SubAreaCode 74001 in region 33.
                    N140To145.GeoAreaCode = 7400
                    N140To145.SubAreaCode = 74001

                Case 61 To 72.99999D

                    N140To145.SeismicRegion = 33
                    N140To145.GeoAreaCode = 4170
                    N140To145.SubAreaCode = 41701

                Case 73 To 80.99999D

                    N140To145.SeismicRegion = 26
                    N140To145.GeoAreaCode = 3140
                    N140To145.SubAreaCode = 31401

                Case 81 To 89.99999D

                    N140To145.SeismicRegion = 26
                    N140To145.GeoAreaCode = 3190
                    N140To145.SubAreaCode = 31901

                Case 90 To 96.99999D

                    ' For example, 93 gives region 46, GeoAreaCode 7030 and SubAreaCode 70301.
                    N140To145.SeismicRegion = 46
                    N140To145.GeoAreaCode = 7030
                    N140To145.SubAreaCode = 70301

                Case 97 To 98.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 2980
                    N140To145.SubAreaCode = 29801

                Case 99 To 104.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 7330
                    N140To145.SubAreaCode = 73301

                Case 105 To 106.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 7340
                    N140To145.SubAreaCode = 73401

                Case 107 To 109.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 7360
                    N140To145.SubAreaCode = 73601

                Case 110 To 116.99999D

                    N140To145.SeismicRegion = 25
                    N140To145.GeoAreaCode = 3010
                    N140To145.SubAreaCode = 30101

                Case 117 To 118.99999D

                    N140To145.SeismicRegion = 22
                    ' This case and the 125 case must both give 2480 and 24801, matching the
                    ' repeated 248 in the short-code block.
                    N140To145.GeoAreaCode = 2480
                    N140To145.SubAreaCode = 24801

                Case 119 To 124.99999D

                    N140To145.SeismicRegion = 22
                    N140To145.GeoAreaCode = 2490
                    N140To145.SubAreaCode = 24901

                Case 125 To 127.99999D

                    N140To145.SeismicRegion = 22
                    N140To145.GeoAreaCode = 2480
                    N140To145.SubAreaCode = 24801

                Case 128 To 130.99999D

                    N140To145.SeismicRegion = 22
                    ' For example, 129 gives region 22, GeoAreaCode 2600 and SubAreaCode 26001.
                    N140To145.GeoAreaCode = 2600
                    N140To145.SubAreaCode = 26001

                Case 131 To 136.99999D

                    N140To145.SeismicRegion = 20
                    N140To145.GeoAreaCode = 2410
                    N140To145.SubAreaCode = 24101

                Case 137 To 140.99999D

                    N140To145.SeismicRegion = 18
                    ' For example, 138 gives region 18, GeoAreaCode 2140 and SubAreaCode 21401.
                    N140To145.GeoAreaCode = 2140
                    N140To145.SubAreaCode = 21401

                Case 141 To 143.99999D

                    N140To145.SeismicRegion = 18
                    N140To145.GeoAreaCode = 2150
                    N140To145.SubAreaCode = 21501

                Case 144 To 146.99999D

                    N140To145.SeismicRegion = 18
                    N140To145.GeoAreaCode = 2160
                    N140To145.SubAreaCode = 21601

                Case 147 To 149.99999D

                    N140To145.SeismicRegion = 18
                    ' This case has the same values as the 141 case, so 142 and 148 both give 2150
                    ' and 21501.
                    N140To145.GeoAreaCode = 2150
                    N140To145.SubAreaCode = 21501

                ' Like the first case, this gives region 39, area 6110, so the zone continues
                ' across the 180 degree meridian.
                Case 150 To 158.99999D

                    N140To145.SeismicRegion = 39
                    N140To145.GeoAreaCode = 6110
                    N140To145.SubAreaCode = 61101

                ' As in the short-code block, this has no upper bound and also covers values above
                ' 180.
                Case Is >= 159

                    ' Very large inputs never reach this case. Once Lon times 100000 goes past the
                    ' Decimal range, the rounding step throws OverflowException before the Select
                    ' runs. Within that range, 159 and above give 6150 and 61501.
                    N140To145.SeismicRegion = 39
                    N140To145.GeoAreaCode = 6150
                    N140To145.SubAreaCode = 61501
            End Select
        End If

    End Function

End Class
