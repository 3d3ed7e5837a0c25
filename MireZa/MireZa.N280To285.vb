Partial Public Class MireZa
#Region "Seismic Region Utility Functions"

    '*====================================================================================================
    '*
    '* 4.0.67.10
    '* 30 NOV 22
    '* MireZa_Support.vb
    '* UTL_SeismicRegion
    '*
    '*====================================================================================================

    Private Function N280To285(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every path returns this one instance. When no case matches, its fields stay as New RegionCodes
        ' leaves them. That happens for Lon below -180, and for a value that falls between two
        ' bands as described below.
        Dim tSeismicRegionValues As New RegionCodes

        ' With GLRegions False the short code set is used, in which the area code and the sub-area code
        ' are always equal. With GLRegions True the detailed set is used. Both branches use the same
        ' band edges and the same seismic regions, so an edge moved in one branch must be moved in
        ' the other.
        If Not GLRegions Then
            ' Each band runs from a whole degree up to 0.00001 below the next whole degree, so a
            ' whole-degree boundary belongs to the band east of it. For example, -160 gives 611
            ' and -160.00001 gives 612. The bands only meet for Lon values held to five decimal
            ' places. A value such as -160.000005 lies between two bands and matches no case. The
            ' ranges don't overlap, so the order of the cases does not change the result.
            Select Case Lon
                ' This band and the open band at 177 and above give the same codes, 39 and 612.
                ' The area therefore continues across the 180 degree meridian.
                Case -180 To -160.00001D
                    ' A Lon such as -170.25 lands here and sets region 39 with 612 in both code
                    ' fields. A Lon of 179 gives the same result through the open case at the end
                    ' of this Select.
                    tSeismicRegionValues.SeismicRegion = 39
                    tSeismicRegionValues.GeoAreaCode = 612
                    tSeismicRegionValues.SubAreaCode = 612
                ' Code 611 also comes back for 145 up to 177, at the other end of the table, next
                ' to the 612 band.
                Case -160 To -121.00001D
                    ' For example, -140 gives region 39 and 611. With the band above, region 39
                    ' covers -180 up to -121.00001 and again 145 upward, so it is the only region
                    ' returned at both ends of the table.
                    tSeismicRegionValues.SeismicRegion = 39
                    tSeismicRegionValues.GeoAreaCode = 611
                    tSeismicRegionValues.SubAreaCode = 611
                Case -121 To -115.00001D
                    ' Region 4 starts here and runs through four bands, from -121 up to
                    ' -109.00001. Its codes 47, 48, 49 and 50 rise by one per band going east, so
                    ' -118 gives 47.
                    tSeismicRegionValues.SeismicRegion = 4
                    tSeismicRegionValues.GeoAreaCode = 47
                    tSeismicRegionValues.SubAreaCode = 47
                Case -115 To -113.00001D
                    ' This band is two degrees wide, so -114 gives 48. Exactly -113 already
                    ' belongs to the next band and gives 49.
                    tSeismicRegionValues.SeismicRegion = 4
                    tSeismicRegionValues.GeoAreaCode = 48
                    tSeismicRegionValues.SubAreaCode = 48
                Case -113 To -111.00001D
                    ' Worked case: -112.5 is at least -113 and no more than -111.00001, so it
                    ' returns region 4 with 49 in both code fields.
                    tSeismicRegionValues.SeismicRegion = 4
                    tSeismicRegionValues.GeoAreaCode = 49
                    tSeismicRegionValues.SubAreaCode = 49
                Case -111 To -109.00001D
                    ' This is the last region 4 band. Exactly -109 skips it and gives region 34
                    ' with 521, because a whole-degree edge belongs to the band east of it.
                    tSeismicRegionValues.SeismicRegion = 4
                    tSeismicRegionValues.GeoAreaCode = 50
                    tSeismicRegionValues.SubAreaCode = 50
                Case -109 To -104.00001D
                    ' Region 34 covers eight bands from -109 up to -69.00001. Going east, their
                    ' codes are 521, 522, 518, 519, 520, 526, 514 and 513.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 521
                    tSeismicRegionValues.SubAreaCode = 521
                Case -104 To -101.00001D
                    ' For example, -102.3 lies between -104 and -101.00001 and gives 522.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 522
                    tSeismicRegionValues.SubAreaCode = 522
                ' This band is only one degree wide. Area numbers do not run in longitude order,
                ' so 518 sits between 522 and 519.
                Case -101 To -100.00001D
                    ' Only a Lon from -101 up to -100.00001 reaches 518. For example, -100.5 gives
                    ' 518, while exactly -100 gives 519.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 518
                    tSeismicRegionValues.SubAreaCode = 518
                Case -100 To -98.00001D
                    ' This band is two degrees wide, so -99.2 gives 519.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 519
                    tSeismicRegionValues.SubAreaCode = 519
                Case -98 To -95.00001D
                    ' -96 gives 520, while exactly -95 belongs to the 526 band below.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 520
                    tSeismicRegionValues.SubAreaCode = 520
                Case -95 To -83.00001D
                    ' At twelve degrees, from -95 up to -83.00001, this is the widest region 34
                    ' band. For example, -90 gives 526.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 526
                    tSeismicRegionValues.SubAreaCode = 526
                Case -83 To -80.00001D
                    ' -81.5 gives 514.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 514
                    tSeismicRegionValues.SubAreaCode = 514
                Case -80 To -69.00001D
                    ' This eleven-degree band closes region 34. Exactly -69 moves on to region 32
                    ' and area 402.
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 513
                    tSeismicRegionValues.SubAreaCode = 513
                ' Area 402 appears twice, from -69 to -47 and again from -39 to -22, with 403
                ' between them. If 402 changes, both rows must change together.
                Case -69 To -47.00001D
                    ' Region 32 spans -69 up to -22.00001 in three bands. For example, -50 gives
                    ' 402.
                    tSeismicRegionValues.SeismicRegion = 32
                    tSeismicRegionValues.GeoAreaCode = 402
                    tSeismicRegionValues.SubAreaCode = 402
                Case -47 To -39.00001D
                    ' Only -47 up to -39.00001 yields 403. So -40 gives 403, and exactly -39 gives
                    ' 402 again.
                    tSeismicRegionValues.SeismicRegion = 32
                    tSeismicRegionValues.GeoAreaCode = 403
                    tSeismicRegionValues.SubAreaCode = 403
                Case -39 To -22.00001D
                    ' -30 gives 402, the same as -50 in the western 402 band.
                    tSeismicRegionValues.SeismicRegion = 32
                    tSeismicRegionValues.GeoAreaCode = 402
                    tSeismicRegionValues.SubAreaCode = 402
                Case -22 To -13.00001D
                    ' Region 31 runs from -22 up to 9.99999 across three bands, whose codes 394,
                    ' 395 and 396 rise going east. For example, -15 gives 394.
                    tSeismicRegionValues.SeismicRegion = 31
                    tSeismicRegionValues.GeoAreaCode = 394
                    tSeismicRegionValues.SubAreaCode = 394
                Case -13 To -7.00001D
                    ' -10 gives 395. Exactly -7 falls into the next band and gives 396.
                    tSeismicRegionValues.SeismicRegion = 31
                    tSeismicRegionValues.GeoAreaCode = 395
                    tSeismicRegionValues.SubAreaCode = 395
                ' This band crosses zero, so 0 and small negative values such as -0.5 fall here.
                Case -7 To 9.99999D
                    ' At sixteen degrees this is the widest region 31 band. A value of 9.999995 is
                    ' above 9.99999 and below 10, so it matches nothing.
                    tSeismicRegionValues.SeismicRegion = 31
                    tSeismicRegionValues.GeoAreaCode = 396
                    tSeismicRegionValues.SubAreaCode = 396
                Case 10 To 24.99999D
                    ' Region 37 covers 10 up to 43.99999 in three bands with codes 552, 553 and
                    ' 555. For example, 15 gives 552.
                    tSeismicRegionValues.SeismicRegion = 37
                    tSeismicRegionValues.GeoAreaCode = 552
                    tSeismicRegionValues.SubAreaCode = 552
                Case 25 To 34.99999D
                    ' This band is ten degrees wide, from 25 up to 34.99999, so 30 and 34.5 both
                    ' give 553.
                    tSeismicRegionValues.SeismicRegion = 37
                    tSeismicRegionValues.GeoAreaCode = 553
                    tSeismicRegionValues.SubAreaCode = 553
                Case 35 To 43.99999D
                    ' 40 gives 555. Exactly 44 moves on to region 29.
                    tSeismicRegionValues.SeismicRegion = 37
                    tSeismicRegionValues.GeoAreaCode = 555
                    tSeismicRegionValues.SubAreaCode = 555
                Case 44 To 48.99999D
                    ' Region 29 covers 44 up to 64.99999, with codes 351 through 354 in
                    ' west-to-east order. For example, 46 gives 351.
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 351
                    tSeismicRegionValues.SubAreaCode = 351
                Case 49 To 50.99999D
                    ' 50 gives 352.
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 352
                    tSeismicRegionValues.SubAreaCode = 352
                Case 51 To 61.99999D
                    ' This band is eleven degrees wide, so 55 gives 353.
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 353
                    tSeismicRegionValues.SubAreaCode = 353
                Case 62 To 64.99999D
                    ' 63 gives 354. Exactly 65 starts region 47.
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 354
                    tSeismicRegionValues.SubAreaCode = 354
                Case 65 To 70.99999D
                    ' Region 47 has two bands, 65 up to 70.99999 and 71 up to 72.99999. For
                    ' example, 68 gives 710.
                    tSeismicRegionValues.SeismicRegion = 47
                    tSeismicRegionValues.GeoAreaCode = 710
                    tSeismicRegionValues.SubAreaCode = 710
                Case 71 To 72.99999D
                    ' 72 gives 712. Exactly 73 starts region 26 with 308.
                    tSeismicRegionValues.SeismicRegion = 47
                    tSeismicRegionValues.GeoAreaCode = 712
                    tSeismicRegionValues.SubAreaCode = 712
                Case 73 To 79.99999D
                    ' Region 26 returns 308, 309, 310, 306 and 313 from 73 up to 97.99999, then
                    ' comes back after the region 25 band at 98. For example, 75 gives 308.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 308
                    tSeismicRegionValues.SubAreaCode = 308
                Case 80 To 81.99999D
                    ' 81 gives 309.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 309
                    tSeismicRegionValues.SubAreaCode = 309
                Case 82 To 85.99999D
                    ' 84 gives 310.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 310
                    tSeismicRegionValues.SubAreaCode = 310
                Case 86 To 91.99999D
                    ' This band returns 306, which is lower than the 308 to 310 of the bands west
                    ' of it. For example, 90 gives 306.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 306
                    tSeismicRegionValues.SubAreaCode = 306
                Case 92 To 97.99999D
                    ' 95 gives 313, anywhere from 92 up to 97.99999.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 313
                    tSeismicRegionValues.SubAreaCode = 313
                ' A single-degree band with seismic region 25 sits between bands of region 26. For
                ' example, 98.5 gives region 25 and 99.5 gives region 26.
                Case 98 To 98.99999D
                    ' Region 25 is returned only for 98 up to 98.99999, in both code sets.
                    tSeismicRegionValues.SeismicRegion = 25
                    tSeismicRegionValues.GeoAreaCode = 297
                    tSeismicRegionValues.SubAreaCode = 297
                Case 99 To 99.99999D
                    ' This band is one degree wide, so 99.5 gives region 26 and 318.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 318
                    tSeismicRegionValues.SubAreaCode = 318
                ' Codes 307 and 664 alternate here. Code 307 covers 100 to 106 and 108 to 109, and
                ' code 664 covers 106 to 108 and 109 to 122. Moving one edge means checking the
                ' neighbouring rows as well.
                Case 100 To 105.99999D
                    ' 103 gives region 26 and 307.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 307
                    tSeismicRegionValues.SubAreaCode = 307
                Case 106 To 107.99999D
                    ' Code 664 always comes with region 41 and code 307 with region 26, so each
                    ' switch between them changes the region too. For example, 107 gives region
                    ' 41.
                    tSeismicRegionValues.SeismicRegion = 41
                    tSeismicRegionValues.GeoAreaCode = 664
                    tSeismicRegionValues.SubAreaCode = 664
                Case 108 To 108.99999D
                    ' 108.4 gives region 26 and 307, between two region 41 bands.
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 307
                    tSeismicRegionValues.SubAreaCode = 307
                Case 109 To 121.99999D
                    ' This band is thirteen degrees wide, so 115 gives region 41 and 664.
                    tSeismicRegionValues.SeismicRegion = 41
                    tSeismicRegionValues.GeoAreaCode = 664
                    tSeismicRegionValues.SubAreaCode = 664
                Case 122 To 125.99999D
                    ' Region 41 continues with 666 from 122 up to 125.99999. For example, 124
                    ' gives 666.
                    tSeismicRegionValues.SeismicRegion = 41
                    tSeismicRegionValues.GeoAreaCode = 666
                    tSeismicRegionValues.SubAreaCode = 666
                Case 126 To 127.99999D
                    ' Region 20 covers 126 up to 136.99999 with codes 234, 238, 239 and 240. For
                    ' example, 127 gives 234.
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 234
                    tSeismicRegionValues.SubAreaCode = 234
                Case 128 To 130.99999D
                    ' 129 gives 238.
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 238
                    tSeismicRegionValues.SubAreaCode = 238
                Case 131 To 131.99999D
                    ' 131.5 gives 239.
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 239
                    tSeismicRegionValues.SubAreaCode = 239
                Case 132 To 136.99999D
                    ' 135 gives 240.
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 240
                    tSeismicRegionValues.SubAreaCode = 240
                Case 137 To 144.99999D
                    ' Region 18 is returned only for 137 up to 144.99999, in both code sets. For
                    ' example, 140 gives 212.
                    tSeismicRegionValues.SeismicRegion = 18
                    tSeismicRegionValues.GeoAreaCode = 212
                    tSeismicRegionValues.SubAreaCode = 212
                Case 145 To 176.99999D
                    tSeismicRegionValues.SeismicRegion = 39
                    ' 150 gives region 39 and 611. A value of 176.999995 lies between this band
                    ' and the open case below, so it matches nothing.
                    tSeismicRegionValues.GeoAreaCode = 611
                    tSeismicRegionValues.SubAreaCode = 611
                ' This case has no upper limit, so 180 and any larger value also map here.
                Case Is >= 177
                    ' 177 itself is the lowest value caught here, and 177.5 gives region 39 and
                    ' 612.
                    tSeismicRegionValues.SeismicRegion = 39
                    tSeismicRegionValues.GeoAreaCode = 612
                    tSeismicRegionValues.SubAreaCode = 612
            End Select
        Else
            ' The detailed codes follow from the short ones. The area code is the short code times
            ' ten, and the sub-area code is that value times ten plus one. For example, short code
            ' 612 becomes area 6120 and sub-area 61201, and short code 47 becomes 470 and 4701.
            ' Seismic regions are the same as in the short set.
            Select Case Lon
                ' This band and the open band at 177 and above both give 6120 and 61201, matching
                ' the short set.
                Case -180 To -160.00001D
                    ' -175 gives region 39, area 6120 and sub-area 61201.
                    tSeismicRegionValues.SeismicRegion = 39
                    tSeismicRegionValues.GeoAreaCode = 6120
                    tSeismicRegionValues.SubAreaCode = 61201
                Case -160 To -121.00001D
                    tSeismicRegionValues.SeismicRegion = 39
                    ' 611 becomes 6110 and 61101 under the detailed rule, so -140 returns those.
                    tSeismicRegionValues.GeoAreaCode = 6110
                    tSeismicRegionValues.SubAreaCode = 61101
                Case -121 To -115.00001D
                    tSeismicRegionValues.SeismicRegion = 4
                    ' Region 4 gives area codes 470, 480, 490 and 500, with sub-areas 4701 through
                    ' 5001. These are one digit shorter than the codes of every other region here.
                    tSeismicRegionValues.GeoAreaCode = 470
                    tSeismicRegionValues.SubAreaCode = 4701
                Case -115 To -113.00001D
                    tSeismicRegionValues.SeismicRegion = 4
                    ' -114 gives 480 and 4801.
                    tSeismicRegionValues.GeoAreaCode = 480
                    tSeismicRegionValues.SubAreaCode = 4801
                Case -113 To -111.00001D
                    tSeismicRegionValues.SeismicRegion = 4
                    ' -112.5 gives 490 and 4901.
                    tSeismicRegionValues.GeoAreaCode = 490
                    tSeismicRegionValues.SubAreaCode = 4901
                Case -111 To -109.00001D
                    tSeismicRegionValues.SeismicRegion = 4
                    ' -110 gives 500 and 5001.
                    tSeismicRegionValues.GeoAreaCode = 500
                    tSeismicRegionValues.SubAreaCode = 5001
                Case -109 To -104.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    ' Region 34 begins here. -107 gives 5210 and 52101.
                    tSeismicRegionValues.GeoAreaCode = 5210
                    tSeismicRegionValues.SubAreaCode = 52101
                Case -104 To -101.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 5220
                    tSeismicRegionValues.SubAreaCode = 52201
                Case -101 To -100.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    ' -100.5 gives 5180 and 51801, as in the one-degree short-set band.
                    tSeismicRegionValues.GeoAreaCode = 5180
                    tSeismicRegionValues.SubAreaCode = 51801
                Case -100 To -98.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 5190
                    tSeismicRegionValues.SubAreaCode = 51901
                Case -98 To -95.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 5200
                    tSeismicRegionValues.SubAreaCode = 52001
                Case -95 To -83.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    ' -90 gives 5260 and 52601.
                    tSeismicRegionValues.GeoAreaCode = 5260
                    tSeismicRegionValues.SubAreaCode = 52601
                Case -83 To -80.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    tSeismicRegionValues.GeoAreaCode = 5140
                    tSeismicRegionValues.SubAreaCode = 51401
                Case -80 To -69.00001D
                    tSeismicRegionValues.SeismicRegion = 34
                    ' -75 gives 5130 and 51301. Exactly -69 moves on to region 32.
                    tSeismicRegionValues.GeoAreaCode = 5130
                    tSeismicRegionValues.SubAreaCode = 51301
                ' Area 4020 is split around 4030 in the same way as 402 around 403 in the short
                ' set.
                Case -69 To -47.00001D
                    tSeismicRegionValues.SeismicRegion = 32
                    ' -50 gives 4020 and 40201, and -30 gives the same codes through the band
                    ' further down.
                    tSeismicRegionValues.GeoAreaCode = 4020
                    tSeismicRegionValues.SubAreaCode = 40201
                Case -47 To -39.00001D
                    tSeismicRegionValues.SeismicRegion = 32
                    ' -40 gives 4030 and 40301.
                    tSeismicRegionValues.GeoAreaCode = 4030
                    tSeismicRegionValues.SubAreaCode = 40301
                Case -39 To -22.00001D
                    tSeismicRegionValues.SeismicRegion = 32
                    tSeismicRegionValues.GeoAreaCode = 4020
                    tSeismicRegionValues.SubAreaCode = 40201
                Case -22 To -13.00001D
                    tSeismicRegionValues.SeismicRegion = 31
                    ' -15 gives 3940 and 39401.
                    tSeismicRegionValues.GeoAreaCode = 3940
                    tSeismicRegionValues.SubAreaCode = 39401
                Case -13 To -7.00001D
                    tSeismicRegionValues.SeismicRegion = 31
                    ' -10 gives 3950 and 39501.
                    tSeismicRegionValues.GeoAreaCode = 3950
                    tSeismicRegionValues.SubAreaCode = 39501
                Case -7 To 9.99999D
                    tSeismicRegionValues.SeismicRegion = 31
                    ' 0 gives region 31 with 3960 and 39601. As in the short set, 9.999995 matches
                    ' nothing.
                    tSeismicRegionValues.GeoAreaCode = 3960
                    tSeismicRegionValues.SubAreaCode = 39601
                Case 10 To 24.99999D
                    tSeismicRegionValues.SeismicRegion = 37
                    ' 15 gives 5520 and 55201.
                    tSeismicRegionValues.GeoAreaCode = 5520
                    tSeismicRegionValues.SubAreaCode = 55201
                Case 25 To 34.99999D
                    tSeismicRegionValues.SeismicRegion = 37
                    tSeismicRegionValues.GeoAreaCode = 5530
                    tSeismicRegionValues.SubAreaCode = 55301
                Case 35 To 43.99999D
                    tSeismicRegionValues.SeismicRegion = 37
                    tSeismicRegionValues.GeoAreaCode = 5550
                    ' 40 gives 5550 and 55501.
                    tSeismicRegionValues.SubAreaCode = 55501
                Case 44 To 48.99999D
                    tSeismicRegionValues.SeismicRegion = 29
                    ' 46 gives 3510 and 35101.
                    tSeismicRegionValues.GeoAreaCode = 3510
                    tSeismicRegionValues.SubAreaCode = 35101
                Case 49 To 50.99999D
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 3520
                    tSeismicRegionValues.SubAreaCode = 35201
                Case 51 To 61.99999D
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 3530
                    tSeismicRegionValues.SubAreaCode = 35301
                Case 62 To 64.99999D
                    tSeismicRegionValues.SeismicRegion = 29
                    tSeismicRegionValues.GeoAreaCode = 3540
                    tSeismicRegionValues.SubAreaCode = 35401
                Case 65 To 70.99999D
                    tSeismicRegionValues.SeismicRegion = 47
                    ' 68 gives 7100 and 71001.
                    tSeismicRegionValues.GeoAreaCode = 7100
                    tSeismicRegionValues.SubAreaCode = 71001
                Case 71 To 72.99999D
                    tSeismicRegionValues.SeismicRegion = 47
                    tSeismicRegionValues.GeoAreaCode = 7120
                    tSeismicRegionValues.SubAreaCode = 71201
                Case 73 To 79.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    ' 75 gives 3080 and 30801.
                    tSeismicRegionValues.GeoAreaCode = 3080
                    tSeismicRegionValues.SubAreaCode = 30801
                Case 80 To 81.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 3090
                    tSeismicRegionValues.SubAreaCode = 30901
                Case 82 To 85.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 3100
                    tSeismicRegionValues.SubAreaCode = 31001
                Case 86 To 91.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    ' 306 becomes 3060 and 30601, so 90 returns those.
                    tSeismicRegionValues.GeoAreaCode = 3060
                    tSeismicRegionValues.SubAreaCode = 30601
                Case 92 To 97.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    tSeismicRegionValues.GeoAreaCode = 3130
                    tSeismicRegionValues.SubAreaCode = 31301
                Case 98 To 98.99999D
                    tSeismicRegionValues.SeismicRegion = 25
                    ' 98.5 gives region 25 with 2970 and 29701.
                    tSeismicRegionValues.GeoAreaCode = 2970
                    tSeismicRegionValues.SubAreaCode = 29701
                Case 99 To 99.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    ' 99.5 gives 3180 and 31801.
                    tSeismicRegionValues.GeoAreaCode = 3180
                    tSeismicRegionValues.SubAreaCode = 31801
                Case 100 To 105.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    ' 103 gives region 26 with 3070 and 30701.
                    tSeismicRegionValues.GeoAreaCode = 3070
                    tSeismicRegionValues.SubAreaCode = 30701
                ' The same 3070 and 6640 alternation as in the short set, with edges at 106, 108
                ' and 109.
                Case 106 To 107.99999D
                    tSeismicRegionValues.SeismicRegion = 41
                    ' 107 gives region 41 with 6640 and 66401.
                    tSeismicRegionValues.GeoAreaCode = 6640
                    tSeismicRegionValues.SubAreaCode = 66401
                Case 108 To 108.99999D
                    tSeismicRegionValues.SeismicRegion = 26
                    ' 108.4 gives region 26 with 3070 and 30701.
                    tSeismicRegionValues.GeoAreaCode = 3070
                    tSeismicRegionValues.SubAreaCode = 30701
                Case 109 To 121.99999D
                    tSeismicRegionValues.SeismicRegion = 41
                    tSeismicRegionValues.GeoAreaCode = 6640
                    tSeismicRegionValues.SubAreaCode = 66401
                Case 122 To 125.99999D
                    tSeismicRegionValues.SeismicRegion = 41
                    ' 124 gives region 41 with 6660 and 66601.
                    tSeismicRegionValues.GeoAreaCode = 6660
                    tSeismicRegionValues.SubAreaCode = 66601
                Case 126 To 127.99999D
                    tSeismicRegionValues.SeismicRegion = 20
                    ' 127 gives region 20 with 2340 and 23401.
                    tSeismicRegionValues.GeoAreaCode = 2340
                    tSeismicRegionValues.SubAreaCode = 23401
                Case 128 To 130.99999D
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 2380
                    tSeismicRegionValues.SubAreaCode = 23801
                Case 131 To 131.99999D
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 2390
                    tSeismicRegionValues.SubAreaCode = 23901
                Case 132 To 136.99999D
                    tSeismicRegionValues.SeismicRegion = 20
                    tSeismicRegionValues.GeoAreaCode = 2400
                    tSeismicRegionValues.SubAreaCode = 24001
                Case 137 To 144.99999D
                    tSeismicRegionValues.SeismicRegion = 18
                    ' 140 gives region 18 with 2120 and 21201.
                    tSeismicRegionValues.GeoAreaCode = 2120
                    tSeismicRegionValues.SubAreaCode = 21201
                Case 145 To 176.99999D
                    tSeismicRegionValues.SeismicRegion = 39
                    ' 150 gives 6110 and 61101, the same codes as -140 in the second band of this
                    ' branch.
                    tSeismicRegionValues.GeoAreaCode = 6110
                    tSeismicRegionValues.SubAreaCode = 61101
                ' Same as above, this case has no upper limit, so 180 and any larger value map
                ' here.
                Case Is >= 177
                    ' 177.5 gives 6120 and 61201, the same as -175 in the first band of this
                    ' branch.
                    tSeismicRegionValues.SeismicRegion = 39
                    tSeismicRegionValues.GeoAreaCode = 6120
                    tSeismicRegionValues.SubAreaCode = 61201
            End Select
        End If

        ' An unmatched Lon raises no error. The caller sees only the fields as they were created
        ' and must tell a miss apart from a real code by their values.
        Return tSeismicRegionValues
    End Function

#End Region

End Class
