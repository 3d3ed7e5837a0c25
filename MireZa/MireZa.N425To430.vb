Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to its zone codes for one latitude band. With GLRegions False it returns the
    ''' standard codes, and with GLRegions True the extended ones. Both Select blocks must keep identical
    ''' ranges in the same order so that the two numberings describe the same zones.
    ''' </summary>
    Private Function N425To430(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' This is returned unchanged when no Case matches, for example when Lon is below -180. The
        ' caller then gets fields this method never set.
        Dim to30 As New RegionCodes
        ' Only the value False picks the standard table, and True falls through to the Else block.
        ' The two Select blocks share nothing at run time, so every range bound is written twice
        ' and an edit to one block has to be copied by hand into the other.
        If GLRegions = False Then
            ' In the standard numbering SubAreaCode always equals GeoAreaCode, and the region is
            ' shared by neighbouring rows.
            Select Case Lon
                ' Each range stops 0.00001 short of where the next one starts, so a whole-degree
                ' boundary belongs to the zone east of it. Lon = -132 gives region 3, area 30, not
                ' 39/611. Decimal compares these bounds exactly, so no binary rounding shifts a
                ' value across an edge.
                Case -180 To -132.00001D
                    ' Select Case takes the first Case that matches, but no two ranges in this
                    ' list overlap, so a given Lon reaches at most one assignment line. The lower
                    ' bound -180 is inclusive: Lon = -180 gives region 39 and area 611, the same
                    ' result as Lon = 170 through the last Case.
                    to30.SeismicRegion = 39 : to30.GeoAreaCode = 611 : to30.SubAreaCode = 611
                Case -132 To -125.00001D
                    ' Region 3 covers the four areas 30 through 33, from -132 to -114.00001. Lon =
                    ' -128.5 falls in -132 To -125.00001 and gives region 3, area 30.
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 30 : to30.SubAreaCode = 30
                Case -125 To -124.00001D
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 31 : to30.SubAreaCode = 31
                Case -124 To -117.00001D
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 32 : to30.SubAreaCode = 32
                Case -117 To -114.00001D
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 33 : to30.SubAreaCode = 33
                Case -114 To -111.00001D
                    ' From -114 the region switches to 34. It runs through -66.00001 over eleven
                    ' rows, with areas numbered 457 to 477 and gaps between them. Lon = -112
                    ' returns region 34, area 457.
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 457 : to30.SubAreaCode = 457
                Case -111 To -104.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 460 : to30.SubAreaCode = 460
                Case -104 To -97.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 463 : to30.SubAreaCode = 463
                Case -97 To -91.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 465 : to30.SubAreaCode = 465
                Case -91 To -88.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 466 : to30.SubAreaCode = 466
                Case -88 To -87.00001D
                    ' This row is only one degree wide. Lon = -87.5 maps to 467, while Lon = -87
                    ' already belongs to 468 on the next row.
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 467 : to30.SubAreaCode = 467
                Case -87 To -83.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 468 : to30.SubAreaCode = 468
                Case -83 To -80.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 470 : to30.SubAreaCode = 470
                Case -80 To -73.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 472 : to30.SubAreaCode = 472
                Case -73 To -70.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 476 : to30.SubAreaCode = 476
                Case -70 To -66.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 477 : to30.SubAreaCode = 477
                ' Area 402 appears here and again at -20 to -10, with 404 between them. Keep these
                ' as separate Cases, because one merged range would swallow 404.
                Case -66 To -35.00001D
                    to30.SeismicRegion = 32 : to30.GeoAreaCode = 402 : to30.SubAreaCode = 402
                Case -35 To -20.00001D
                    to30.SeismicRegion = 32 : to30.GeoAreaCode = 404 : to30.SubAreaCode = 404
                Case -20 To -10.00001D
                    to30.SeismicRegion = 32 : to30.GeoAreaCode = 402 : to30.SubAreaCode = 402
                Case -10 To -2.00001D
                    ' Region 31 starts at -10 and continues through 21.99999 over seven rows. Lon
                    ' = 0 falls in -2 To 3.99999, so longitude zero gives region 31, area 378.
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 377 : to30.SubAreaCode = 377
                Case -2 To 3.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 378 : to30.SubAreaCode = 378
                Case 4 To 7.99999D
                    ' Area codes do not rise along the band: 387 sits between 378 and 380. The
                    ' next row's code therefore cannot be worked out from this one, and each row
                    ' has to be read as written.
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 387 : to30.SubAreaCode = 387
                Case 8 To 9.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 380 : to30.SubAreaCode = 380
                Case 10 To 14.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 381 : to30.SubAreaCode = 381
                Case 15 To 17.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 382 : to30.SubAreaCode = 382
                Case 18 To 21.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 383 : to30.SubAreaCode = 383
                Case 22 To 27.99999D
                    ' Lon = 25 gives region 30, area 359. Region 30 holds the three rows from 22
                    ' to 44.99999.
                    to30.SeismicRegion = 30 : to30.GeoAreaCode = 359 : to30.SubAreaCode = 359
                Case 28 To 40.99999D
                    to30.SeismicRegion = 30 : to30.GeoAreaCode = 360 : to30.SubAreaCode = 360
                Case 41 To 44.99999D
                    to30.SeismicRegion = 30 : to30.GeoAreaCode = 362 : to30.SubAreaCode = 362
                Case 45 To 47.99999D
                    ' Region 29 spans 45 to 64.99999. Lon = 53.2 lands in 52 To 55.99999 and gives
                    ' area 336, which is lower than the 337 and 338 to the west of it.
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 337 : to30.SubAreaCode = 337
                Case 48 To 51.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 338 : to30.SubAreaCode = 338
                Case 52 To 55.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 336 : to30.SubAreaCode = 336
                ' Area 339 also appears on both sides of the one-degree strip from 58 to 58.99999,
                ' which belongs to 340. Merging the two 339 rows would hide 340.
                Case 56 To 57.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 339 : to30.SubAreaCode = 339
                Case 58 To 58.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 340 : to30.SubAreaCode = 340
                Case 59 To 64.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 339 : to30.SubAreaCode = 339
                Case 65 To 70.99999D
                    ' Region 48 covers 65 to 74.99999 with areas 713 and 716. It sits between
                    ' region 29 to the west and region 28 to the east.
                    to30.SeismicRegion = 48 : to30.GeoAreaCode = 713 : to30.SubAreaCode = 713
                Case 71 To 74.99999D
                    to30.SeismicRegion = 48 : to30.GeoAreaCode = 716 : to30.SubAreaCode = 716
                Case 75 To 79.99999D
                    to30.SeismicRegion = 28 : to30.GeoAreaCode = 330 : to30.SubAreaCode = 330
                Case 80 To 80.99999D
                    ' Region 27 interrupts region 28 here for a single degree. Lon = 80.5 gives
                    ' 27/320, while Lon = 79.5 and Lon = 81 both give region 28. Regions 27 and 28
                    ' alternate again at 96 and at 100, so a region, like an area, need not be one
                    ' contiguous range.
                    to30.SeismicRegion = 27 : to30.GeoAreaCode = 320 : to30.SubAreaCode = 320
                Case 81 To 95.99999D
                    to30.SeismicRegion = 28 : to30.GeoAreaCode = 332 : to30.SubAreaCode = 332
                Case 96 To 96.99999D
                    ' Lon = 96.5 gives region 27, area 322, and Lon = 98 gives 27/323. Region 27
                    ' then gives way to region 28 at 100.
                    to30.SeismicRegion = 27 : to30.GeoAreaCode = 322 : to30.SubAreaCode = 322
                Case 97 To 99.99999D
                    to30.SeismicRegion = 27 : to30.GeoAreaCode = 323 : to30.SubAreaCode = 323
                Case 100 To 110.99999D
                    to30.SeismicRegion = 28 : to30.GeoAreaCode = 334 : to30.SubAreaCode = 334
                Case 111 To 128.99999D
                    ' Region 41 takes five rows from 111 to 135.99999, with areas 658, 659, 657,
                    ' 661 and 660 in that order. Lon = 120 gives 41/658.
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 658 : to30.SubAreaCode = 658
                Case 129 To 129.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 659 : to30.SubAreaCode = 659
                Case 130 To 131.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 657 : to30.SubAreaCode = 657
                Case 132 To 134.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 661 : to30.SubAreaCode = 661
                Case 135 To 135.99999D
                    ' Area 660 covers only 135 to 135.99999, and Lon = 136 already returns region
                    ' 19.
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 660 : to30.SubAreaCode = 660
                Case 136 To 138.99999D
                    ' Region 19 holds the last three bounded rows, 136 to 149.99999, with areas
                    ' 223 to 225. Lon = 149.99999 still returns 225, and Lon = 150 moves to the
                    ' open Case below.
                    to30.SeismicRegion = 19 : to30.GeoAreaCode = 223 : to30.SubAreaCode = 223
                Case 139 To 145.99999D
                    to30.SeismicRegion = 19 : to30.GeoAreaCode = 224 : to30.SubAreaCode = 224
                Case 146 To 149.99999D
                    to30.SeismicRegion = 19 : to30.GeoAreaCode = 225 : to30.SubAreaCode = 225
                ' This Case has no upper limit, so any Lon of 150 or more lands here, including
                ' values past 180. Together with the first Case, zone 39/611 sits at both ends of
                ' the band, running east from 150 across 180 to -132.
                Case Is >= 150
                    ' Lon = 180 returns 39/611 here, the same result as Lon = -180 in the first
                    ' Case, so both ways of writing the antimeridian agree.
                    to30.SeismicRegion = 39 : to30.GeoAreaCode = 611 : to30.SubAreaCode = 611
            End Select
        Else
            ' In the extended numbering GeoAreaCode is the standard code times 10, and SubAreaCode
            ' is the standard code times 100 plus 1. For example, 611 becomes 6110 and 61101, and
            ' 30 becomes 300 and 3001. SeismicRegion is the same as in the standard block.
            Select Case Lon
                ' This Case list repeats the standard one bound for bound, so only the three
                ' assigned numbers differ. Lon = -150 picks this row and returns region 39 with
                ' 6110 and 61101, where the standard block gives 39/611/611.
                Case -180 To -132.00001D
                    to30.SeismicRegion = 39 : to30.GeoAreaCode = 6110 : to30.SubAreaCode = 61101
                Case -132 To -125.00001D
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 300 : to30.SubAreaCode = 3001
                Case -125 To -124.00001D
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 310 : to30.SubAreaCode = 3101
                Case -124 To -117.00001D
                    ' An extended GeoAreaCode can equal a standard one from elsewhere in the band.
                    ' This 320 comes from standard area 32, yet standard area 320 sits at Lon 80.
                    ' The SubAreaCode tells them apart, 3201 here against 320 there, so a caller
                    ' has to know which GLRegions value produced a result.
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 320 : to30.SubAreaCode = 3201
                Case -117 To -114.00001D
                    to30.SeismicRegion = 3 : to30.GeoAreaCode = 330 : to30.SubAreaCode = 3301
                Case -114 To -111.00001D
                    ' Each row in this block can be checked against its standard twin. Here 457
                    ' times 10 is 4570, and 457 times 100 plus 1 is 45701.
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4570 : to30.SubAreaCode = 45701
                Case -111 To -104.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4600 : to30.SubAreaCode = 46001
                Case -104 To -97.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4630 : to30.SubAreaCode = 46301
                Case -97 To -91.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4650 : to30.SubAreaCode = 46501
                Case -91 To -88.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4660 : to30.SubAreaCode = 46601
                Case -88 To -87.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4670 : to30.SubAreaCode = 46701
                Case -87 To -83.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4680 : to30.SubAreaCode = 46801
                Case -83 To -80.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4700 : to30.SubAreaCode = 47001
                Case -80 To -73.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4720 : to30.SubAreaCode = 47201
                Case -73 To -70.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4760 : to30.SubAreaCode = 47601
                Case -70 To -66.00001D
                    to30.SeismicRegion = 34 : to30.GeoAreaCode = 4770 : to30.SubAreaCode = 47701
                Case -66 To -35.00001D
                    ' Like the standard block, this repeats 4020/40201 for -20 to -10, on the
                    ' other side of 4040.
                    to30.SeismicRegion = 32 : to30.GeoAreaCode = 4020 : to30.SubAreaCode = 40201
                Case -35 To -20.00001D
                    to30.SeismicRegion = 32 : to30.GeoAreaCode = 4040 : to30.SubAreaCode = 40401
                Case -20 To -10.00001D
                    to30.SeismicRegion = 32 : to30.GeoAreaCode = 4020 : to30.SubAreaCode = 40201
                Case -10 To -2.00001D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3770 : to30.SubAreaCode = 37701
                Case -2 To 3.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3780 : to30.SubAreaCode = 37801
                Case 4 To 7.99999D
                    ' Because these codes come from the standard ones, the extended list keeps
                    ' their order. 3870 lies between 3780 and 3800, just as 387 lies between 378
                    ' and 380.
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3870 : to30.SubAreaCode = 38701
                Case 8 To 9.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3800 : to30.SubAreaCode = 38001
                Case 10 To 14.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3810 : to30.SubAreaCode = 38101
                Case 15 To 17.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3820 : to30.SubAreaCode = 38201
                Case 18 To 21.99999D
                    to30.SeismicRegion = 31 : to30.GeoAreaCode = 3830 : to30.SubAreaCode = 38301
                Case 22 To 27.99999D
                    to30.SeismicRegion = 30 : to30.GeoAreaCode = 3590 : to30.SubAreaCode = 35901
                Case 28 To 40.99999D
                    to30.SeismicRegion = 30 : to30.GeoAreaCode = 3600 : to30.SubAreaCode = 36001
                Case 41 To 44.99999D
                    to30.SeismicRegion = 30 : to30.GeoAreaCode = 3620 : to30.SubAreaCode = 36201
                Case 45 To 47.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 3370 : to30.SubAreaCode = 33701
                Case 48 To 51.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 3380 : to30.SubAreaCode = 33801
                Case 52 To 55.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 3360 : to30.SubAreaCode = 33601
                Case 56 To 57.99999D
                    ' 3390/33901 repeats for 59 to 64.99999, around 3400 at 58.
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 3390 : to30.SubAreaCode = 33901
                Case 58 To 58.99999D
                    ' Lon = 58.5 gives 29/3400/34001, and Lon = 57.99999 gives 3390/33901 from the
                    ' row above.
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 3400 : to30.SubAreaCode = 34001
                Case 59 To 64.99999D
                    to30.SeismicRegion = 29 : to30.GeoAreaCode = 3390 : to30.SubAreaCode = 33901
                Case 65 To 70.99999D
                    to30.SeismicRegion = 48 : to30.GeoAreaCode = 7130 : to30.SubAreaCode = 71301
                Case 71 To 74.99999D
                    to30.SeismicRegion = 48 : to30.GeoAreaCode = 7160 : to30.SubAreaCode = 71601
                Case 75 To 79.99999D
                    to30.SeismicRegion = 28 : to30.GeoAreaCode = 3300 : to30.SubAreaCode = 33001
                Case 80 To 80.99999D
                    ' At Lon 80 the extended result is region 27 with 3200 and 32001, so the
                    ' one-degree break in region 28 is kept here as well.
                    to30.SeismicRegion = 27 : to30.GeoAreaCode = 3200 : to30.SubAreaCode = 32001
                Case 81 To 95.99999D
                    to30.SeismicRegion = 28 : to30.GeoAreaCode = 3320 : to30.SubAreaCode = 33201
                Case 96 To 96.99999D
                    to30.SeismicRegion = 27 : to30.GeoAreaCode = 3220 : to30.SubAreaCode = 32201
                Case 97 To 99.99999D
                    to30.SeismicRegion = 27 : to30.GeoAreaCode = 3230 : to30.SubAreaCode = 32301
                Case 100 To 110.99999D
                    to30.SeismicRegion = 28 : to30.GeoAreaCode = 3340 : to30.SubAreaCode = 33401
                Case 111 To 128.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 6580 : to30.SubAreaCode = 65801
                Case 129 To 129.99999D
                    ' Lon = 129 and Lon = 129.4 both return 41/6590/65901, because each bounded
                    ' range includes its lower whole degree.
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 6590 : to30.SubAreaCode = 65901
                Case 130 To 131.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 6570 : to30.SubAreaCode = 65701
                Case 132 To 134.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 6610 : to30.SubAreaCode = 66101
                Case 135 To 135.99999D
                    to30.SeismicRegion = 41 : to30.GeoAreaCode = 6600 : to30.SubAreaCode = 66001
                Case 136 To 138.99999D
                    to30.SeismicRegion = 19 : to30.GeoAreaCode = 2230 : to30.SubAreaCode = 22301
                Case 139 To 145.99999D
                    to30.SeismicRegion = 19 : to30.GeoAreaCode = 2240 : to30.SubAreaCode = 22401
                Case 146 To 149.99999D
                    ' Lon = 149.99999 is the last value this row accepts, and Lon = 150 goes to
                    ' the open Case for 6110.
                    to30.SeismicRegion = 19 : to30.GeoAreaCode = 2250 : to30.SubAreaCode = 22501
                ' The same open upper bound as the standard block: this row and the first one both
                ' give 6110/61101.
                Case Is >= 150
                    ' Lon is compared exactly as given, so Lon = 190 lands here and is not
                    ' converted to -170 first. Both inputs still give 6110/61101, because the
                    ' first Case holds -170.
                    to30.SeismicRegion = 39 : to30.GeoAreaCode = 6110 : to30.SubAreaCode = 61101
            End Select
        End If
        ' Every Case line writes all three fields together, so when a Case matched, SeismicRegion,
        ' GeoAreaCode and SubAreaCode all come from the same row of the same block.
        Return to30
    End Function
End Class
