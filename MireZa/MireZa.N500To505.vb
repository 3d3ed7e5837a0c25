Imports MireZa.BaseValues

Partial Public Class MireZa

    ''' <summary>
    ''' Both branches split longitude at the same boundaries and give the same SeismicRegion for
    ''' each strip; only the area and sub-area codes differ, so a boundary moved in one table has to
    ''' be moved in the other. Ranges are inclusive at both ends and never overlap, so the order of
    ''' the Case lines does not change the result.
    ''' </summary>
    Private Function N500To505(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes 'Validation for RSTN 10.7.1.12/10.7.2.14
        ' RetVal is created once and shared by both branches. Every Case sets all three of its
        ' fields, so a match never leaves one of them at its constructed value.
        Dim RetVal As New RegionCodes
        ' With GLRegions False the standard codes are returned, and GeoAreaCode always equals
        ' SubAreaCode.
        If (GLRegions = False) Then
            ' Math.Floor on a Decimal yields a whole Decimal, so each value tested below is an
            ' integer degree. Each strip therefore runs from its lower bound through the whole
            ' degree just under the next bound. For example, -0.2 floors to -1 and gets region 36,
            ' area 533, while 174.9 floors to 174 and gets area 16 rather than 6.
            Select Case Math.Floor(Lon)
                ' Each lower bound is inclusive and each upper bound stops 0.00001 short of the
                ' next whole degree, so a whole-degree longitude such as -172 belongs to the strip
                ' east of it. Lon is floored before matching, so a value inside that last 0.00001,
                ' such as -172.000005 or 0.999995, falls in the strip below the boundary. Anything
                ' below -180 matches no Case, and RetVal then comes back as
                ' New RegionCodes made it, with none of the three fields set here.
                Case -180D To -172.00001D
                    ' SeismicRegion 1 is shared by the three westernmost strips here and by the
                    ' two strips from 164 upward, so region 1 is split across the 180th meridian
                    ' in this table.
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 7
                    RetVal.SubAreaCode = 7
                ' For example, -170.4 floors to -171, which lies between -172 and -165.00001, so
                ' the result is region 1 with area 16 in both code fields.
                Case -172D To -165.00001D
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 16
                    RetVal.SubAreaCode = 16
                ' This strip is 23 whole degrees wide, -165 through -143 after flooring; -150.5
                ' floors to -151 and gets area 17.
                Case -165D To -142.00001D
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 17
                    RetVal.SubAreaCode = 17
                ' -142.3 floors to -143 and stays in region 1, area 17, while -141.8 floors to
                ' -142 and gets region 2, area 21, so the region change happens exactly at -142.
                Case -142D To -132.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 21
                    RetVal.SubAreaCode = 21
                Case -132D To -125.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 25
                    RetVal.SubAreaCode = 25
                ' Area 23 lies east of area 25, so area codes do not rise with longitude. The Case
                ' lines follow longitude order, not code order.
                Case -125D To -115.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 23
                    RetVal.SubAreaCode = 23
                Case -115D To -110.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 24
                    RetVal.SubAreaCode = 24
                ' The change from region 2 to region 34 is at -110. -110.5 floors to -111 and
                ' gives region 2, area 24, while -109.5 floors to -110 and gives region 34, area
                ' 438.
                Case -110D To -102.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 438
                    RetVal.SubAreaCode = 438
                Case -102D To -95.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 439
                    RetVal.SubAreaCode = 439
                ' This is the widest region 34 strip, 16 whole degrees from -95 through -80 after
                ' flooring.
                Case -95D To -79.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 441
                    RetVal.SubAreaCode = 441
                Case -79D To -67.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 447
                    RetVal.SubAreaCode = 447
                Case -67D To -58.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 449
                    RetVal.SubAreaCode = 449
                Case -58D To -55.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 455
                    RetVal.SubAreaCode = 455
                ' Area 446 sits east of areas 455 and 449, another place where codes break
                ' longitude order. -52.5 floors to -53 and lands here, in region 34.
                Case -55D To -52.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 446
                    RetVal.SubAreaCode = 446
                ' Region 32 starts here; -51.5 floors to -52 and gives area 402. Region 32 covers
                ' three strips up to -6.00001, with area 403 between two area 402 strips.
                Case -52D To -33.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 402
                    RetVal.SubAreaCode = 402
                Case -33D To -24.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 403
                    RetVal.SubAreaCode = 403
                ' Same codes as the -52 strip: area 402 resumes after the 403 strip that runs from
                ' -33 to just under -24.
                Case -24D To -6.00001D
                    ' At the east edge, -6.5 floors to -7 and still gets area 402, while -5.5
                    ' floors to -6 and moves to region 36, area 533.
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 402
                    RetVal.SubAreaCode = 402
                ' This strip spans the 0 meridian, so small longitudes of either sign land here.
                ' For example, -0.5 and 0.5 both give region 36, area 533.
                Case -6D To 0.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 533
                    RetVal.SubAreaCode = 533
                ' 1.5 floors to 1 and gets area 538, while 0.7 floors to 0 and stays in area 533.
                Case 1D To 2.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 538
                    RetVal.SubAreaCode = 538
                Case 3D To 5.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 541
                    RetVal.SubAreaCode = 541
                Case 6D To 12.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 543
                    RetVal.SubAreaCode = 543
                Case 13D To 15.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 547
                    RetVal.SubAreaCode = 547
                ' 23.5 floors to 23 and gets area 548 in region 36, while 24.2 floors to 24 and
                ' moves to region 49.
                Case 16D To 23.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 548
                    RetVal.SubAreaCode = 548
                Case 24D To 48.99999D
                    ' Region 49 appears only in this strip of the table, covering 25 whole
                    ' degrees, 24 through 48 after flooring.
                    RetVal.SeismicRegion = 49
                    RetVal.GeoAreaCode = 724
                    RetVal.SubAreaCode = 724
                Case 49D To 64.99999D
                    ' Region 29 appears only in this strip. 48.7 floors to 48 and stays in area
                    ' 724, while 49.0 gives area 336.
                    RetVal.SeismicRegion = 29
                    RetVal.GeoAreaCode = 336
                    RetVal.SubAreaCode = 336
                Case 65D To 74.99999D
                    ' Region 48 likewise appears only in this strip, 65 through 74 after flooring.
                    RetVal.SeismicRegion = 48
                    RetVal.GeoAreaCode = 713
                    RetVal.SubAreaCode = 713
                Case 75D To 83.99999D
                    ' Region 28 starts here and runs through eight strips up to 117.99999. From
                    ' west to east their area codes are 329, 326, 333, 334, 333, 327, 333 and 328.
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 329
                    RetVal.SubAreaCode = 329
                Case 84D To 88.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 326
                    RetVal.SubAreaCode = 326
                Case 89D To 98.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 333
                    RetVal.SubAreaCode = 333
                Case 99D To 101.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 334
                    RetVal.SubAreaCode = 334
                ' Area 333 resumes here and again from 113. The 334 and 327 strips sit between
                ' these pieces.
                Case 102D To 108.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 333
                    RetVal.SubAreaCode = 333
                Case 109D To 112.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 327
                    RetVal.SubAreaCode = 327
                Case 113D To 116.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 333
                    RetVal.SubAreaCode = 333
                ' Since Lon is floored, this case matches just the single value 117, which covers
                ' every longitude from 117 up to but not including 118.
                Case 117D To 117.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 328
                    RetVal.SubAreaCode = 328
                Case 118D To 119.99999D
                    ' Region 41 starts at 118 and covers seven strips up to 149.99999. 117.6
                    ' floors to 117 and stays in region 28, while 118.3 floors to 118 and gets
                    ' region 41, area 657.
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 657
                    RetVal.SubAreaCode = 657
                Case 120D To 125.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 658
                    RetVal.SubAreaCode = 658
                ' Same codes as the 118 strip: area 657 resumes after the 658 strip.
                Case 126D To 127.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 657
                    RetVal.SubAreaCode = 657
                Case 128D To 136.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 656
                    RetVal.SubAreaCode = 656
                Case 137D To 140.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 661
                    RetVal.SubAreaCode = 661
                Case 141D To 144.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 662
                    RetVal.SubAreaCode = 662
                Case 145D To 149.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 663
                    RetVal.SubAreaCode = 663
                Case 150D To 152.99999D
                    ' Region 19 covers three strips from 150 to 163.99999. 149.5 floors to 149 and
                    ' gets region 41, area 663, while 150.5 floors to 150 and gets area 220.
                    RetVal.SeismicRegion = 19
                    RetVal.GeoAreaCode = 220
                    RetVal.SubAreaCode = 220
                Case 153D To 157.99999D
                    RetVal.SeismicRegion = 19
                    RetVal.GeoAreaCode = 221
                    RetVal.SubAreaCode = 221
                Case 158D To 163.99999D
                    RetVal.SeismicRegion = 19
                    RetVal.GeoAreaCode = 222
                    RetVal.SubAreaCode = 222
                ' Same codes as the -172 to -165 strip (area 16), on the other side of the 180th
                ' meridian.
                Case 164D To 174.99999D
                    ' 163.9 floors to 163 and gets region 19, area 222, while 164.1 floors to 164
                    ' and gets region 1, area 16.
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 16
                    RetVal.SubAreaCode = 16
                ' The upper end is Decimal.MaxValue, so every value from 175 up, including values
                ' past 180, lands here. The -180 end has no matching catch-all.
                Case 175D To Decimal.MaxValue
                    ' For example, 179.9 floors to 179 and 200 floors to 200; both match this case
                    ' and get area 6.
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 6
                    RetVal.SubAreaCode = 6
            End Select
        Else

            ' The finer codes derive from the standard ones. GeoAreaCode is the standard code
            ' times 10, and SubAreaCode is the standard code times 100 plus 1. For example, 438
            ' gives 4380 and 43801, and 7 gives 70 and 701. SeismicRegion is the same as in the
            ' standard branch for every strip.
            Select Case Lon
                ' This Select tests Lon as passed, without Math.Floor, so a fraction is compared
                ' straight against the bounds. For example, -172.5 lies between -180 and
                ' -172.00001 and matches here, giving region 1 with codes 70 and 701.
                Case -180D To -172.00001D
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 70
                    RetVal.SubAreaCode = 701
                ' Same range and region as the standard strip for area 16. -170.4 lies inside it
                ' unrounded and gets 160 and 1601.
                Case -172D To -165.00001D
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 160
                    RetVal.SubAreaCode = 1601
                Case -165D To -142.00001D
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 170
                    RetVal.SubAreaCode = 1701
                Case -142D To -132.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 210
                    RetVal.SubAreaCode = 2101
                Case -132D To -125.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 250
                    RetVal.SubAreaCode = 2501
                Case -125D To -115.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 230
                    RetVal.SubAreaCode = 2301
                ' -110.5 lies between -115 and -110.00001, giving region 2 with 240 and 2401;
                ' -109.5 falls to the next case instead.
                Case -115D To -110.00001D
                    RetVal.SeismicRegion = 2
                    RetVal.GeoAreaCode = 240
                    RetVal.SubAreaCode = 2401
                Case -110D To -102.00001D
                    ' The region 34 strips start here; -109.5 gives 4380 and 43801.
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4380
                    RetVal.SubAreaCode = 43801
                Case -102D To -95.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4390
                    RetVal.SubAreaCode = 43901
                Case -95D To -79.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4410
                    RetVal.SubAreaCode = 44101
                Case -79D To -67.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4470
                    RetVal.SubAreaCode = 44701
                Case -67D To -58.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4490
                    RetVal.SubAreaCode = 44901
                Case -58D To -55.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4550
                    RetVal.SubAreaCode = 45501
                Case -55D To -52.00001D
                    RetVal.SeismicRegion = 34
                    RetVal.GeoAreaCode = 4460
                    RetVal.SubAreaCode = 44601
                ' This case and the -24 case both return 4020 and 40201, mirroring the two area
                ' 402 strips of the standard table. An edit to one should be made to the other and
                ' to both standard cases.
                Case -52D To -33.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4020
                    RetVal.SubAreaCode = 40201
                Case -33D To -24.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4030
                    RetVal.SubAreaCode = 40301
                Case -24D To -6.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4020
                    RetVal.SubAreaCode = 40201
                ' -0.5 and 0.5 both lie inside -6 to 0.99999 without rounding, so both give region
                ' 36 with 5330 and 53301.
                Case -6D To 0.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 5330
                    RetVal.SubAreaCode = 53301
                Case 1D To 2.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 5380
                    RetVal.SubAreaCode = 53801
                Case 3D To 5.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 5410
                    RetVal.SubAreaCode = 54101
                Case 6D To 12.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 5430
                    RetVal.SubAreaCode = 54301
                Case 13D To 15.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 5470
                    RetVal.SubAreaCode = 54701
                Case 16D To 23.99999D
                    RetVal.SeismicRegion = 36
                    RetVal.GeoAreaCode = 5480
                    RetVal.SubAreaCode = 54801
                Case 24D To 48.99999D
                    ' 24.5 lies in 24 to 48.99999 and gives region 49 with 7240 and 72401, while
                    ' 23.5 matches the previous case with 5480 and 54801.
                    RetVal.SeismicRegion = 49
                    RetVal.GeoAreaCode = 7240
                    RetVal.SubAreaCode = 72401
                Case 49D To 64.99999D
                    RetVal.SeismicRegion = 29
                    RetVal.GeoAreaCode = 3360
                    RetVal.SubAreaCode = 33601
                Case 65D To 74.99999D
                    RetVal.SeismicRegion = 48
                    RetVal.GeoAreaCode = 7130
                    RetVal.SubAreaCode = 71301
                Case 75D To 83.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3290
                    RetVal.SubAreaCode = 32901
                Case 84D To 88.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3260
                    RetVal.SubAreaCode = 32601
                Case 89D To 98.99999D
                    ' Three cases return 3330 and 33301: the 89, 102 and 113 strips. This follows
                    ' the same pattern as area 333 in the standard table.
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3330
                    RetVal.SubAreaCode = 33301
                Case 99D To 101.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3340
                    RetVal.SubAreaCode = 33401
                Case 102D To 108.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3330
                    RetVal.SubAreaCode = 33301
                Case 109D To 112.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3270
                    RetVal.SubAreaCode = 32701
                Case 113D To 116.99999D
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3330
                    RetVal.SubAreaCode = 33301
                Case 117D To 117.99999D
                    ' 117.5 lies inside this one-degree range and gives region 28 with 3280 and
                    ' 32801; 118.0 moves to region 41.
                    RetVal.SeismicRegion = 28
                    RetVal.GeoAreaCode = 3280
                    RetVal.SubAreaCode = 32801
                Case 118D To 119.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6570
                    RetVal.SubAreaCode = 65701
                Case 120D To 125.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6580
                    RetVal.SubAreaCode = 65801
                Case 126D To 127.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6570
                    RetVal.SubAreaCode = 65701
                Case 128D To 136.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6560
                    RetVal.SubAreaCode = 65601
                Case 137D To 140.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6610
                    RetVal.SubAreaCode = 66101
                Case 141D To 144.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6620
                    RetVal.SubAreaCode = 66201
                Case 145D To 149.99999D
                    RetVal.SeismicRegion = 41
                    RetVal.GeoAreaCode = 6630
                    RetVal.SubAreaCode = 66301
                Case 150D To 152.99999D
                    ' 150.5 gives region 19 with 2200 and 22001, while 149.5 matches the previous
                    ' case with 6630 and 66301.
                    RetVal.SeismicRegion = 19
                    RetVal.GeoAreaCode = 2200
                    RetVal.SubAreaCode = 22001
                Case 153D To 157.99999D
                    RetVal.SeismicRegion = 19
                    RetVal.GeoAreaCode = 2210
                    RetVal.SubAreaCode = 22101
                Case 158D To 163.99999D
                    RetVal.SeismicRegion = 19
                    RetVal.GeoAreaCode = 2220
                    RetVal.SubAreaCode = 22201
                Case 164D To 174.99999D
                    ' Same codes as the -172 to -165.00001 case here, 160 and 1601, so area 160
                    ' also spans the 180th meridian in this table.
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 160
                    RetVal.SubAreaCode = 1601
                ' Catch-all for 175 and above, matching the standard branch; -180 is still the
                ' lowest value matched.
                Case 175D To Decimal.MaxValue
                    ' 180.5 is above 175 and gets region 1 with 60 and 601.
                    RetVal.SeismicRegion = 1
                    RetVal.GeoAreaCode = 60
                    RetVal.SubAreaCode = 601
            End Select
        End If
        ' Both branches end here, so the returned RetVal holds what its one matching Case wrote,
        ' or only the constructor's values when no Case matched.
        Return RetVal
    End Function

End Class
