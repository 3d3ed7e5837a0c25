Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to region codes for one latitude band. The caller chooses the
    ''' band, and only Lon is examined here. GLRegions False gives the basic codes and any other value
    ''' gives the extended codes. Both tables use the same longitude bands in the same order. A band
    ''' edited in one table must be edited the same way in the other, or the two modes will disagree
    ''' for the same point.
    ''' </summary>
    Private Function N450To455(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Lon below -180 matches no case in either table, so the caller gets this object as New
        ' RegionCodes constructed it.
        Dim RSRVReturn As New RegionCodes

        ' Round Lon down to five decimals so that every value falls inside one of the bands below.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' In the basic table, GeoAreaCode and SubAreaCode are set to the same number in every
        ' case.
        If GLRegions = False Then

            ' Each band runs from a whole degree up to 0.00001 short of the next band's start. A
            ' boundary value such as -165 therefore falls in the band to its east. The ranges do
            ' not overlap, so the first match is the only match.
            Select Case Lon
                ' The lower bound is inclusive, so -180 itself lands here. The floor step pushes
                ' in-between values west: -165.000005 becomes -165.00001 and stays in this band
                ' rather than the next. N445To450 gives the whole stretch from -180 to -132 one
                ' band with region 39 and code 611. Here the same stretch is split into three
                ' bands across regions 1 and 2.
                Case -180 To -165.00001
                    RSRVReturn.SeismicRegion = 1
                    RSRVReturn.GeoAreaCode = 16
                    RSRVReturn.SubAreaCode = 16
                ' This band keeps region 1 from the first band but switches to code 17. Region 1
                ' therefore covers -180 to -142.00001 in two codes, plus the open-ended band from
                ' 164 up.
                Case -165 To -142.00001
                    RSRVReturn.SeismicRegion = 1
                    RSRVReturn.GeoAreaCode = 17
                    RSRVReturn.SubAreaCode = 17
                ' Region 2 appears twice in this table, here with code 21 and again at -124 to
                ' -119 with code 28. Region 3 bands sit on both sides of that second band, so a
                ' region number does not mark one contiguous range either.
                Case -142 To -132.00001
                    RSRVReturn.SeismicRegion = 2
                    RSRVReturn.GeoAreaCode = 21
                    RSRVReturn.SubAreaCode = 21
                Case -132 To -125.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 30
                    RSRVReturn.SubAreaCode = 30
                Case -125 To -124.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 31
                    RSRVReturn.SubAreaCode = 31
                ' This band takes the degrees from -124 to -119 out of region 3. In N445To450 the
                ' span from -124 to -117 is a single region 3 band with code 32. Here code 32
                ' starts only at -119, so a point at -120 gets 3/32 there but 2/28 here.
                Case -124 To -119.00001
                    RSRVReturn.SeismicRegion = 2
                    RSRVReturn.GeoAreaCode = 28
                    RSRVReturn.SubAreaCode = 28
                Case -119 To -117.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 32
                    RSRVReturn.SubAreaCode = 32
                Case -117 To -114.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 33
                    RSRVReturn.SubAreaCode = 33
                ' One ten-degree band with code 456 covers a span that N445To450 splits into four
                ' bands, codes 457 to 460. Code 456 does not occur in that method.
                Case -114 To -104.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 456
                    RSRVReturn.SubAreaCode = 456

                Case -104 To -97.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 462
                    RSRVReturn.SubAreaCode = 462

                ' Codes 464, 466, 468 and 470 match N445To450, but their edges sit at -93, -88,
                ' -83 and -74 instead of -92, -87, -82 and -76. For example, -92.5 gets 466 here
                ' but 464 there, so the bounds cannot be copied between the two methods.
                Case -97 To -93.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 464
                    RSRVReturn.SubAreaCode = 464

                Case -93 To -88.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 466
                    RSRVReturn.SubAreaCode = 466

                Case -88 To -83.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 468
                    RSRVReturn.SubAreaCode = 468

                Case -83 To -74.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 470
                    RSRVReturn.SubAreaCode = 470

                ' Code 447 covers -74 to -71 in one band. N445To450 splits roughly this span into
                ' 472 and 474 and has no 447.
                Case -74 To -71.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 447
                    RSRVReturn.SubAreaCode = 447

                Case -71 To -67.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 475
                    RSRVReturn.SubAreaCode = 475

                ' This band is two degrees wide with code 451, and 452 follows at -65. In
                ' N445To450, 452 starts at -67 and 451 does not occur, so a point at -66 gets 451
                ' here and 452 there.
                Case -67 To -65.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 451
                    RSRVReturn.SubAreaCode = 451

                Case -65 To -59.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 452
                    RSRVReturn.SubAreaCode = 452

                ' Code 402 is used for two bands that are not next to each other, -59 to -35 and
                ' -22 to -5. Code 403 lies between them. A code therefore does not identify one
                ' contiguous longitude range.
                Case -59 To -35.00001
                    RSRVReturn.SeismicRegion = 32
                    RSRVReturn.GeoAreaCode = 402
                    RSRVReturn.SubAreaCode = 402
                Case -35 To -22.00001
                    RSRVReturn.SeismicRegion = 32
                    RSRVReturn.GeoAreaCode = 403
                    RSRVReturn.SubAreaCode = 403
                Case -22 To -5.00001
                    RSRVReturn.SeismicRegion = 32
                    RSRVReturn.GeoAreaCode = 402
                    RSRVReturn.SubAreaCode = 402
                Case -5 To -2.00001
                    RSRVReturn.SeismicRegion = 36
                    RSRVReturn.GeoAreaCode = 539
                    RSRVReturn.SubAreaCode = 539
                ' This band crosses zero, so 0 and every longitude up to 6.99999 get code 538
                ' along with the negative values from -2. From here on the upper bounds are
                ' written as whole degree plus .99999 instead of minus .00001, which leaves the
                ' same 0.00001 step to the next band.
                Case -2 To 6.99999
                    RSRVReturn.SeismicRegion = 36
                    RSRVReturn.GeoAreaCode = 538
                    RSRVReturn.SubAreaCode = 538

                ' After the floor step, 13.999995 becomes 13.99999 and stays here, while 14 starts
                ' the next band. A value between the two bounds therefore cannot fall through
                ' unmatched.
                Case 7 To 13.99999
                    RSRVReturn.SeismicRegion = 36
                    RSRVReturn.GeoAreaCode = 545
                    RSRVReturn.SubAreaCode = 545
                ' This is the only band in region 31 in this table. N445To450 has region 31 split
                ' into 382 and 383. Code 382 does not occur in this method, so 13 to 14 maps to
                ' 545 here.
                Case 14 To 20.99999
                    RSRVReturn.SeismicRegion = 31
                    RSRVReturn.GeoAreaCode = 383
                    RSRVReturn.SubAreaCode = 383
                ' Region 30 begins at 21 here, one degree further west than in N445To450. Its four
                ' bands then run to 47.99999.
                Case 21 To 27.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 358
                    RSRVReturn.SubAreaCode = 358
                ' Code 357 covers 28 to 32 and again 37 to 48, with 361 in between.
                Case 28 To 31.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 357
                    RSRVReturn.SubAreaCode = 357
                Case 32 To 36.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 361
                    RSRVReturn.SubAreaCode = 361
                Case 37 To 47.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 357
                    RSRVReturn.SubAreaCode = 357
                ' This band begins region 29, which runs to 64.99999 in four bands. Two of those
                ' bands reuse code 336.
                Case 48 To 50.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 338
                    RSRVReturn.SubAreaCode = 338
                ' Code 336 covers 51 to 58 and again 59 to 65. Band 339 is one degree wide and
                ' lies between them.
                Case 51 To 57.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 336
                    RSRVReturn.SubAreaCode = 336
                Case 58 To 58.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 339
                    RSRVReturn.SubAreaCode = 339
                Case 59 To 64.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 336
                    RSRVReturn.SubAreaCode = 336
                ' This is the only band in region 48. Its bounds and code match the same band in
                ' N445To450.
                Case 65 To 74.99999
                    RSRVReturn.SeismicRegion = 48
                    RSRVReturn.GeoAreaCode = 713
                    RSRVReturn.SubAreaCode = 713
                Case 75 To 79.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 329
                    RSRVReturn.SubAreaCode = 329
                Case 80 To 82.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 331
                    RSRVReturn.SubAreaCode = 331
                Case 83 To 90.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 332
                    RSRVReturn.SubAreaCode = 332
                ' Region 28 runs from 75 to 114.99999 in four bands. This is the widest of them at
                ' 24 degrees. Its edges differ from N445To450, where 334 stops at 111.99999.
                Case 91 To 114.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 334
                    RSRVReturn.SubAreaCode = 334
                Case 115 To 129.99999
                    RSRVReturn.SeismicRegion = 41
                    RSRVReturn.GeoAreaCode = 658
                    RSRVReturn.SubAreaCode = 658
                Case 130 To 133.99999
                    RSRVReturn.SeismicRegion = 41
                    RSRVReturn.GeoAreaCode = 657
                    RSRVReturn.SubAreaCode = 657
                ' Region 41 ends at 137.99999 here, so 137 maps to 661. In N445To450, 137 already
                ' belongs to region 19 with code 223.
                Case 134 To 137.99999
                    RSRVReturn.SeismicRegion = 41
                    RSRVReturn.GeoAreaCode = 661
                    RSRVReturn.SubAreaCode = 661
                Case 138 To 140.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 223
                    RSRVReturn.SubAreaCode = 223
                Case 141 To 145.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 224
                    RSRVReturn.SubAreaCode = 224
                Case 146 To 151.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 221
                    RSRVReturn.SubAreaCode = 221
                ' This is the last band with an upper bound. Any rounded value from 164 up goes to
                ' the open-ended case that follows.
                Case 152 To 163.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 222
                    RSRVReturn.SubAreaCode = 222

                ' This band and the first band carry the same codes, 1 / 16 / 16. Together they
                ' form one region that crosses the 180 meridian. Any Lon above 180 also lands
                ' here, because the test is open-ended.
                Case Is >= 164
                    RSRVReturn.SeismicRegion = 1
                    RSRVReturn.GeoAreaCode = 16
                    RSRVReturn.SubAreaCode = 16
            End Select
        Else
            ' Each extended code follows from the basic code for the same band. GeoAreaCode is the
            ' basic code times 10, and SubAreaCode is the basic code times 100 plus 1. For
            ' example, basic 16 gives 160 and 1601, and basic 456 gives 4560 and 45601.
            ' SeismicRegion is the same in both tables.
            Select Case Lon
                ' The extended table repeats the basic bounds exactly. For example, -170 gives
                ' 1/160/1601 here and 1/16/16 in the basic table.
                Case -180 To -165.00001
                    RSRVReturn.SeismicRegion = 1
                    RSRVReturn.GeoAreaCode = 160
                    RSRVReturn.SubAreaCode = 1601
                Case -165 To -142.00001
                    RSRVReturn.SeismicRegion = 1
                    RSRVReturn.GeoAreaCode = 170
                    RSRVReturn.SubAreaCode = 1701
                Case -142 To -132.00001
                    RSRVReturn.SeismicRegion = 2
                    RSRVReturn.GeoAreaCode = 210
                    RSRVReturn.SubAreaCode = 2101
                Case -132 To -125.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 300
                    RSRVReturn.SubAreaCode = 3001
                Case -125 To -124.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 310
                    RSRVReturn.SubAreaCode = 3101
                ' The values 280 and 2801 come from basic code 28. This is the region 2 band
                ' between the two region 3 bands.
                Case -124 To -119.00001
                    RSRVReturn.SeismicRegion = 2
                    RSRVReturn.GeoAreaCode = 280
                    RSRVReturn.SubAreaCode = 2801
                Case -119 To -117.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 320
                    RSRVReturn.SubAreaCode = 3201
                Case -117 To -114.00001
                    RSRVReturn.SeismicRegion = 3
                    RSRVReturn.GeoAreaCode = 330
                    RSRVReturn.SubAreaCode = 3301

                ' The bands from here to -59 all keep SeismicRegion 34. Only the area codes change
                ' between them.
                Case -114 To -104.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4560
                    RSRVReturn.SubAreaCode = 45601

                Case -104 To -97.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4620
                    RSRVReturn.SubAreaCode = 46201

                Case -97 To -93.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4640
                    RSRVReturn.SubAreaCode = 46401

                Case -93 To -88.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4660
                    RSRVReturn.SubAreaCode = 46601

                Case -88 To -83.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4680
                    RSRVReturn.SubAreaCode = 46801

                Case -83 To -74.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4700
                    RSRVReturn.SubAreaCode = 47001

                ' The values 4470 and 44701 come from basic 447. Like the basic band, this one has
                ' no counterpart in N445To450's extended table.
                Case -74 To -71.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4470
                    RSRVReturn.SubAreaCode = 44701

                Case -71 To -67.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4750
                    RSRVReturn.SubAreaCode = 47501

                ' The values 4510 and 45101 come from basic 451. The two-degree width matches the
                ' basic band.
                Case -67 To -65.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4510
                    RSRVReturn.SubAreaCode = 45101

                Case -65 To -59.00001
                    RSRVReturn.SeismicRegion = 34
                    RSRVReturn.GeoAreaCode = 4520
                    RSRVReturn.SubAreaCode = 45201
                ' These entries repeat the basic table's reuse of 402 at -59 to -35 and -22 to -5,
                ' here as 4020 / 40201.
                Case -59 To -35.00001
                    RSRVReturn.SeismicRegion = 32
                    RSRVReturn.GeoAreaCode = 4020
                    RSRVReturn.SubAreaCode = 40201
                Case -35 To -22.00001
                    RSRVReturn.SeismicRegion = 32
                    RSRVReturn.GeoAreaCode = 4030
                    RSRVReturn.SubAreaCode = 40301
                Case -22 To -5.00001
                    RSRVReturn.SeismicRegion = 32
                    RSRVReturn.GeoAreaCode = 4020
                    RSRVReturn.SubAreaCode = 40201
                Case -5 To -2.00001
                    RSRVReturn.SeismicRegion = 36
                    RSRVReturn.GeoAreaCode = 5390
                    RSRVReturn.SubAreaCode = 53901
                Case -2 To 6.99999
                    RSRVReturn.SeismicRegion = 36
                    RSRVReturn.GeoAreaCode = 5380
                    RSRVReturn.SubAreaCode = 53801

                Case 7 To 13.99999
                    RSRVReturn.SeismicRegion = 36
                    RSRVReturn.GeoAreaCode = 5450
                    RSRVReturn.SubAreaCode = 54501
                ' This is the single region 31 band, 3830/38301 from basic 383. There is no
                ' extended 3820 in this method.
                Case 14 To 20.99999
                    RSRVReturn.SeismicRegion = 31
                    RSRVReturn.GeoAreaCode = 3830
                    RSRVReturn.SubAreaCode = 38301
                Case 21 To 27.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 3580
                    RSRVReturn.SubAreaCode = 35801
                ' 3570/35701 appears here and again at 37 to 47.99999, mirroring the basic table's
                ' double use of 357. 3610 sits between the two.
                Case 28 To 31.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 3570
                    RSRVReturn.SubAreaCode = 35701
                Case 32 To 36.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 3610
                    RSRVReturn.SubAreaCode = 36101
                Case 37 To 47.99999
                    RSRVReturn.SeismicRegion = 30
                    RSRVReturn.GeoAreaCode = 3570
                    RSRVReturn.SubAreaCode = 35701
                Case 48 To 50.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 3380
                    RSRVReturn.SubAreaCode = 33801
                ' 3360/33601 repeats at 59 to 64.99999, with the one-degree 3390 band between
                ' them, as in the basic table.
                Case 51 To 57.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 3360
                    RSRVReturn.SubAreaCode = 33601
                Case 58 To 58.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 3390
                    RSRVReturn.SubAreaCode = 33901
                Case 59 To 64.99999
                    RSRVReturn.SeismicRegion = 29
                    RSRVReturn.GeoAreaCode = 3360
                    RSRVReturn.SubAreaCode = 33601
                ' 7130/71301 comes from basic 713. This is the only region 48 band in the extended
                ' table.
                Case 65 To 74.99999
                    RSRVReturn.SeismicRegion = 48
                    RSRVReturn.GeoAreaCode = 7130
                    RSRVReturn.SubAreaCode = 71301
                Case 75 To 79.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 3290
                    RSRVReturn.SubAreaCode = 32901
                Case 80 To 82.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 3310
                    RSRVReturn.SubAreaCode = 33101
                Case 83 To 90.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 3320
                    RSRVReturn.SubAreaCode = 33201
                Case 91 To 114.99999
                    RSRVReturn.SeismicRegion = 28
                    RSRVReturn.GeoAreaCode = 3340
                    RSRVReturn.SubAreaCode = 33401
                Case 115 To 129.99999
                    RSRVReturn.SeismicRegion = 41
                    RSRVReturn.GeoAreaCode = 6580
                    RSRVReturn.SubAreaCode = 65801
                Case 130 To 133.99999
                    RSRVReturn.SeismicRegion = 41
                    RSRVReturn.GeoAreaCode = 6570
                    RSRVReturn.SubAreaCode = 65701
                Case 134 To 137.99999
                    RSRVReturn.SeismicRegion = 41
                    RSRVReturn.GeoAreaCode = 6610
                    RSRVReturn.SubAreaCode = 66101
                Case 138 To 140.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 2230
                    RSRVReturn.SubAreaCode = 22301
                Case 141 To 145.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 2240
                    RSRVReturn.SubAreaCode = 22401
                Case 146 To 151.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 2210
                    RSRVReturn.SubAreaCode = 22101
                ' This is the last bounded extended band, 2220/22201 from basic 222. Longitudes of
                ' 164 and above fall to the open-ended case below.
                Case 152 To 163.99999
                    RSRVReturn.SeismicRegion = 19
                    RSRVReturn.GeoAreaCode = 2220
                    RSRVReturn.SubAreaCode = 22201

                ' This mirrors the open-ended basic case and the first extended band, giving 1 /
                ' 160 / 1601. It closes the region that crosses the 180 meridian.
                Case Is >= 164
                    RSRVReturn.SeismicRegion = 1
                    RSRVReturn.GeoAreaCode = 160
                    RSRVReturn.SubAreaCode = 1601
            End Select
        End If

        ' One object is built and filled per call, and no state is kept between calls.
        Return RSRVReturn

    End Function

End Class
