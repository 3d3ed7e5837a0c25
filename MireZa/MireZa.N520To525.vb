Partial Public Class MireZa

    ''' <summary>
    ''' Places given geo coordinates in a Region of the world (from 520-525)
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    Private Function N520To525(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes

        ' Every branch below sets all three codes, so a Lon that matches no case returns temp
        ' exactly as New RegionCodes left it. That happens only for Lon below -180; Lon is floored to
        ' a whole degree before matching, so a value such as -172.000005 lands in the range
        ' that ends just below -172.
        Dim temp As New RegionCodes
        ' GLRegions selects the code scheme. In the standard branch GeoAreaCode and SubAreaCode
        ' always hold the same number. SeismicRegion is the same in both branches for every
        ' range, so a change to a range has to be made in both Select blocks to keep them in
        ' step.
        If GLRegions = False Then
            ' Math.Floor on the Decimal Lon returns a whole number, so only the integer start of
            ' each case decides the match; a floored value can never fall between, say, -172.00001
            ' and -172. For example, Lon 1.7 floors to 1 and matches -6 To 1.99999, giving 533,
            ' and Lon -0.5 floors to -1 and matches the same case.
            Select Case Math.Floor(Lon)
                ' Ranges run west to east, each from a whole degree up to 0.00001 below the
                ' next start. They never overlap, so the order of the cases does not change
                ' which one matches. A Lon with at most five decimal places from -180 upward
                ' always lands in exactly one case.
                Case -180 To -172.00001 '520
                    ' Flooring moves negative values down, not toward zero. Lon -172.4 floors to
                    ' -173 and lands here, while Lon -180 floors to -180 and lands here too. This
                    ' case therefore covers inputs from -180 up to, but not including, -172.
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 7
                    temp.SubAreaCode = 7
                ' Floored values -172 through -167 match here, so any Lon from -172 up to just
                ' below -166 gets area 9. Lon -166.2 floors to -167 and lands here rather than in
                ' area 16.
                Case -172 To -166.00001 '521
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 9
                    temp.SubAreaCode = 9
                ' Only the floored value -166 matches this case, so area 16 on the western side is
                ' one degree wide. Lon -165.5 floors to -166 and gets 16, but Lon -165 exactly
                ' floors to -165 and moves on to 17.
                Case -166 To -165.00001 '522
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 16
                    temp.SubAreaCode = 16
                ' Floored values -165 through -143 all give area 17, twenty-three whole degrees in
                ' one case.
                Case -165 To -142.00001 '523
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 17
                    temp.SubAreaCode = 17
                ' SeismicRegion changes from 1 to 2 at a floored -142. Lon -142.3 floors to -143,
                ' so it stays in region 1 with area 17.
                Case -142 To -135.00001 '524
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 21
                    temp.SubAreaCode = 21
                Case -135 To -129.00001 '539
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 22
                    temp.SubAreaCode = 22
                ' Area 23 takes floored values -129 through -119; a floored -118 belongs to the
                ' next case, which gives area 24 in the same region.
                Case -129 To -118.00001 '525
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 23
                    temp.SubAreaCode = 23
                Case -118 To -110.00001 '525
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 24
                    temp.SubAreaCode = 24
                ' From here SeismicRegion is 34 for six consecutive ranges, areas 438, 439, 441,
                ' 443, 445 and 446, ending just below -52.
                Case -110 To -102.00001 '526
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 438
                    temp.SubAreaCode = 438
                Case -102 To -95.00001 '527
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 439
                    temp.SubAreaCode = 439
                Case -95 To -80.00001 '528
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 441
                    temp.SubAreaCode = 441
                Case -80 To -66.00001 '529
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 443
                    temp.SubAreaCode = 443
                ' Area 445 covers floored -66 through -56. Lon -55.5 floors to -56, so it still
                ' gets 445, not 446.
                Case -66 To -55.00001 '530
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 445
                    temp.SubAreaCode = 445
                Case -55 To -52.00001 '533
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 446
                    temp.SubAreaCode = 446
                ' Region 32 starts at -52 and runs through floored -12 in four ranges, with areas
                ' 402, 738, 403 and 402 from west to east.
                Case -52 To -37.00001 '531
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402
                ' Area 738 takes the five floored values -37 through -33.
                Case -37 To -32.00001 '532
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 738
                    temp.SubAreaCode = 738
                Case -32 To -25.00001 '533
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 403
                    temp.SubAreaCode = 403
                ' Same codes as the -52 to -37 range. The 15 degrees between them are split
                ' into 738 and 403, so one area code covers two separate longitude spans.
                Case -25 To -11.00001 '531
                    ' Lon -25.5 floors to -26 and gets 403 from the case above. Only Lon from -25
                    ' upward reaches this second 402 range.
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402
                ' Region 36 begins at -11 and holds across six ranges up to floored 23: areas 532,
                ' 533, 534, 540, 543 and 548.
                Case -11 To -6.00001 '534
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 532
                    temp.SubAreaCode = 532
                ' Zero falls in this range, which spans both sides of the prime meridian.
                Case -6 To 1.99999 '535
                    ' Lon -6.5 floors to -7 and stays in 532. Lon -6 exactly is the first input
                    ' that gets 533.
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 533
                    temp.SubAreaCode = 533
                ' Only floored 2 and 3 match this case. Lon 4 exactly floors to 4 and gets 540
                ' instead.
                Case 2 To 3.99999 '536
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 534
                    temp.SubAreaCode = 534
                Case 4 To 6.99999 '537
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 540
                    temp.SubAreaCode = 540
                Case 7 To 13.99999 '534
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 543
                    temp.SubAreaCode = 543
                Case 14 To 23.99999 '539
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 548
                    temp.SubAreaCode = 548
                ' This is the widest standard range: thirty-one whole degrees, 24 through 54, all
                ' area 724 in region 49.
                Case 24 To 54.99999 '538
                    temp.SeismicRegion = 49
                    temp.GeoAreaCode = 724
                    temp.SubAreaCode = 724
                ' SeismicRegion goes 49, 29, 48, 28 across the next stretch, so region numbers do
                ' not rise or fall steadily with longitude.
                Case 55 To 60.99999 '540
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 335
                    temp.SubAreaCode = 335
                Case 61 To 64.99999 '542
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 336
                    temp.SubAreaCode = 336
                Case 65 To 74.99999 '543
                    temp.SeismicRegion = 48
                    temp.GeoAreaCode = 713
                    temp.SubAreaCode = 713
                ' Lon 78.9 floors to 78 and gets 329. Lon 79 exactly gets 326 from the next case.
                Case 75 To 78.99999 '543
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 329
                    temp.SubAreaCode = 329
                Case 79 To 96.99999 '544
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 326
                    temp.SubAreaCode = 326
                Case 97 To 100.99999 '545
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 333
                    temp.SubAreaCode = 333
                ' Repeats 326 from the 79 to 97 range, with 333 in between, so area 326 is not
                ' one contiguous span.
                Case 101 To 101.99999 '546
                    ' Only the floored value 101 matches, a one-degree strip that gives 326 again.
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 326
                    temp.SubAreaCode = 326
                Case 102 To 112.99999 '547
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 327
                    temp.SubAreaCode = 327
                Case 113 To 118.99999 '548
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 328
                    temp.SubAreaCode = 328
                ' Region 41 starts at 119 and holds through floored 151 across seven ranges, with
                ' area 657 used twice among them.
                Case 119 To 120.99999 '549
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 657
                    temp.SubAreaCode = 657
                Case 121 To 124.99999 '550
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 658
                    temp.SubAreaCode = 658
                ' Repeats 657 from the 119 to 121 range, with 658 in between.
                Case 125 To 126.99999 '551
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 657
                    temp.SubAreaCode = 657
                ' Area 656 takes the ten floored values 127 through 136.
                Case 127 To 136.99999 '552
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 656
                    temp.SubAreaCode = 656
                Case 137 To 140.99999 '553
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 661
                    temp.SubAreaCode = 661
                Case 141 To 143.99999 '554
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 662
                    temp.SubAreaCode = 662
                Case 144 To 151.99999 '555
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 663
                    temp.SubAreaCode = 663
                ' Region 19 covers floored 152 through 163 in four ranges, with areas 220, 217,
                ' 218 and 219.
                Case 152 To 155.99999 '556
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 220
                    temp.SubAreaCode = 220
                Case 156 To 157.99999 '557
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 217
                    temp.SubAreaCode = 217
                ' Only the floored value 158 reaches area 218. Lon 157.9 floors to 157 and gets
                ' 217.
                Case 158 To 158.99999 '558
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 218
                    temp.SubAreaCode = 218
                Case 159 To 163.99999 '559
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 219
                    temp.SubAreaCode = 219
                ' Area 16 also covers -166 to -165 on the other side of the antimeridian, and
                ' region 1 is used at both ends of the band.
                Case 164 To 169.99999 '560
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 16
                    temp.SubAreaCode = 16
                ' Lon 174.99999 floors to 174 and gets area 5. Lon 175 exactly moves to area 6.
                Case 170 To 174.99999 '561
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 5
                    temp.SubAreaCode = 5
                ' There is no upper bound, so 180 and any larger value land here with area 6,
                ' while -180 lands in the first case with area 7. The two spellings of the
                ' antimeridian therefore get different area codes.
                Case Is >= 175
                    ' Lon above 180 is not rejected. For example, 200 floors to 200 and gets
                    ' region 1, area 6.
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 6
                    temp.SubAreaCode = 6
            End Select
        Else
            ' Extended codes derive from the standard ones: GeoAreaCode is the standard code
            ' times 10, and SubAreaCode is that value times 10 plus 1, e.g. 438 -> 4380 ->
            ' 43801 and 7 -> 70 -> 701. Every case below keeps this rule, which is what ties
            ' each extended range to its standard one.
            Select Case Math.Floor(Lon)
                ' Lon -175 floors to -175 and lands here, giving 70 and 701. With GLRegions False
                ' the same input gives 7 and 7 with the same SeismicRegion.
                Case -180 To -172.00001 '520
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 70
                    temp.SubAreaCode = 701
                ' 9 times 10 gives 90, and 90 times 10 plus 1 gives 901.
                Case -172 To -166.00001 '521
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 90
                    temp.SubAreaCode = 901
                Case -166 To -165.00001 '522
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 160
                    temp.SubAreaCode = 1601
                Case -165 To -142.00001 '523
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 170
                    temp.SubAreaCode = 1701
                ' SeismicRegion switches to 2 at the same floored -142 as in the standard branch.
                Case -142 To -135.00001 '524
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 210
                    temp.SubAreaCode = 2101
                Case -135 To -129.00001 '539
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 220
                    temp.SubAreaCode = 2201
                Case -129 To -118.00001 '525
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 230
                    temp.SubAreaCode = 2301
                Case -118 To -110.00001 '525
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 240
                    temp.SubAreaCode = 2401
                ' 438 times 10 gives 4380, and 4380 times 10 plus 1 gives 43801. The five-digit
                ' SubAreaCode values begin at this range.
                Case -110 To -102.00001 '526
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4380
                    temp.SubAreaCode = 43801
                Case -102 To -95.00001 '527
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4390
                    temp.SubAreaCode = 43901
                Case -95 To -80.00001 '528
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4410
                    temp.SubAreaCode = 44101
                Case -80 To -66.00001 '529
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4430
                    temp.SubAreaCode = 44301
                ' 445 becomes 4450 and 44501. Lon -55.5 floors to -56 and lands here, matching the
                ' standard result.
                Case -66 To -55.00001 '530
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4450
                    temp.SubAreaCode = 44501
                Case -55 To -52.00001 '533
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4460
                    temp.SubAreaCode = 44601
                Case -52 To -37.00001 '531
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201
                Case -37 To -32.00001 '532
                    temp.SeismicRegion = 32
                    ' 738 becomes 7380 and 73801. Only this range gives that pair.
                    temp.GeoAreaCode = 7380
                    temp.SubAreaCode = 73801
                Case -32 To -25.00001 '533
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4030
                    temp.SubAreaCode = 40301
                ' Lon -20 floors to -20 and gets 4020 and 40201, the same pair as Lon -40 in the
                ' -52 to -37 case.
                Case -25 To -11.00001 '531
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201
                Case -11 To -6.00001 '534
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5320
                    temp.SubAreaCode = 53201
                Case -6 To 1.99999 '535
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5330
                    temp.SubAreaCode = 53301
                Case 2 To 3.99999 '536
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5340
                    temp.SubAreaCode = 53401
                Case 4 To 6.99999 '537
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5400
                    temp.SubAreaCode = 54001
                Case 7 To 13.99999 '534
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5430
                    temp.SubAreaCode = 54301
                Case 14 To 23.99999 '539
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5480
                    temp.SubAreaCode = 54801
                ' 724 becomes 7240 and 72401 across all thirty-one floored values, 24 through 54.
                Case 24 To 54.99999 '538
                    temp.SeismicRegion = 49
                    temp.GeoAreaCode = 7240
                    temp.SubAreaCode = 72401
                Case 55 To 60.99999 '540
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 3350
                    temp.SubAreaCode = 33501
                Case 61 To 64.99999 '542
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 3360
                    temp.SubAreaCode = 33601
                Case 65 To 74.99999 '543
                    temp.SeismicRegion = 48
                    temp.GeoAreaCode = 7130
                    temp.SubAreaCode = 71301
                Case 75 To 78.99999 '543
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3290
                    temp.SubAreaCode = 32901
                Case 79 To 96.99999 '544
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3260
                    temp.SubAreaCode = 32601
                Case 97 To 100.99999 '545
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3330
                    temp.SubAreaCode = 33301
                ' Lon 101.6 floors to 101 and gets 3260 and 32601, the same pair as the 79 to 96
                ' range.
                Case 101 To 101.99999 '546
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3260
                    temp.SubAreaCode = 32601
                Case 102 To 112.99999 '547
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3270
                    temp.SubAreaCode = 32701
                Case 113 To 118.99999 '548
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3280
                    temp.SubAreaCode = 32801
                Case 119 To 120.99999 '549
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6570
                    temp.SubAreaCode = 65701
                Case 121 To 124.99999 '550
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6580
                    temp.SubAreaCode = 65801
                ' Floored 125 and 126 give 6570 and 65701 again, with 6580 from the 121 to 124
                ' case between the two 657 ranges.
                Case 125 To 126.99999 '551
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6570
                    temp.SubAreaCode = 65701
                Case 127 To 136.99999 '552
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6560
                    temp.SubAreaCode = 65601
                Case 137 To 140.99999 '553
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6610
                    temp.SubAreaCode = 66101
                Case 141 To 143.99999 '554
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6620
                    temp.SubAreaCode = 66201
                Case 144 To 151.99999 '555
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6630
                    temp.SubAreaCode = 66301
                Case 152 To 155.99999 '556
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2200
                    temp.SubAreaCode = 22001
                Case 156 To 157.99999 '557
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2170
                    temp.SubAreaCode = 21701
                ' Only floored 158 gives 2180 and 21801, just as only 158 gives 218 in the
                ' standard branch.
                Case 158 To 158.99999 '558
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2180
                    temp.SubAreaCode = 21801
                Case 159 To 163.99999 '559
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2190
                    temp.SubAreaCode = 21901
                ' 16 becomes 160 and 1601, the same pair that floored -166 gets near the start of
                ' this Select.
                Case 164 To 169.99999 '560
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 160
                    temp.SubAreaCode = 1601
                Case 170 To 174.99999 '561
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 50
                    temp.SubAreaCode = 501
                ' Any floored value of 175 or more gives 60 and 601, so 180 and -180 get different
                ' pairs: 60 and 601 here, 70 and 701 in the first case.
                Case Is >= 175
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 60
                    temp.SubAreaCode = 601
            End Select
        End If
        ' temp is returned even when no case matched, so callers get no exception or flag for
        ' an out-of-range Lon and only see codes that were never set here.
        Return temp

    End Function
End Class
