Option Strict Off
Option Explicit On

Partial Public Class MireZa


    ''' <summary>
    ''' Returns the seismic region and the area and sub-area codes for a longitude within the single
    ''' latitude band this function serves. GLRegions chooses between the basic code set (False) and the
    ''' extended code set (True). Both sets split longitude at the same boundaries and give the same
    ''' SeismicRegion for each slice.
    ''' </summary>
    Private Function N380To385(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A Lon below -180 matches no case in either branch, so Result comes back with its fields
        ' left as New RegionCodes sets them.
        Dim Result As New RegionCodes
        ' In the basic set, SubAreaCode always equals GeoAreaCode.
        If Not GLRegions Then
            ' Cases are tested top to bottom, and the first match wins. Each slice includes its
            ' lower bound and stops 0.00001 short of the next slice's lower bound, so a
            ' whole-degree boundary belongs to the eastern slice. For example, Lon = -132 gives
            ' region 3 with codes 34/34, while Lon = -132.5 gives region 39 with 611/611. If you
            ' move a boundary, change both the lower bound here and the upper bound of the slice
            ' before it, in this branch and in the GLRegions branch.
            Select Case Lon
                ' Region 39 with code 611 appears again in the open-ended last case. The same area
                ' therefore covers both the western end of the band and the eastern end from 148
                ' upward, and these two slices must stay in step.
                Case -180 To -132.00001
                    ' Both ends of the accepted longitude range land on the same result. Lon =
                    ' -180 is the inclusive lower bound of this case and gives region 39 with
                    ' 611/611. Lon = 180 falls through to the open-ended last case and gets the
                    ' same values.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                Case -132 To -124.00001
                    ' Region 3 starts here and covers five slices, up to -114.00001. Lon = -128
                    ' fails the first case because -128 is above -132.00001, then matches this one
                    ' and gives 34/34.
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 34
                    Result.SubAreaCode = 34
                Case -124 To -123.00001
                    ' This slice is one degree wide. Lon = -123.5 lands here with code 35, while
                    ' Lon = -123 moves on to the next case with code 36.
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 35
                    Result.SubAreaCode = 35
                Case -123 To -120.00001
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 36
                    Result.SubAreaCode = 36
                Case -120 To -118.00001
                    ' Code 40 sits between 36 and 37 along the longitude, so the codes in this
                    ' branch do not rise in step with longitude. Keep the cases ordered by
                    ' longitude, not by code, so that each slice's bounds can be checked against
                    ' its neighbours. Lon = -119 gives 40/40.
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 40
                    Result.SubAreaCode = 40
                Case -118 To -114.00001
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 37
                    Result.SubAreaCode = 37
                Case -114 To -109.00001
                    ' Region 34 begins here and covers thirteen slices, up to -69.00001. Its codes
                    ' rise from 478 to 493, with some numbers skipped, and then jump to 513 for
                    ' the last slice. Lon = -110 gives 478/478.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 478
                    Result.SubAreaCode = 478
                Case -109 To -102.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 479
                    Result.SubAreaCode = 479
                Case -102 To -95.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 480
                    Result.SubAreaCode = 480
                Case -95 To -94.00001
                    ' This is another one-degree slice. Lon = -94.5 gives 482/482, and Lon = -94
                    ' already belongs to the next case with 483.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 482
                    Result.SubAreaCode = 482
                Case -94 To -91.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 483
                    Result.SubAreaCode = 483
                Case -91 To -90.00001
                    ' Lon = -90.5 lands in this one-degree slice with 485. Lon = -90 exactly
                    ' starts code 488 in the next case, following the rule that a whole-degree
                    ' boundary goes east.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 485
                    Result.SubAreaCode = 485
                Case -90 To -88.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 488
                    Result.SubAreaCode = 488
                Case -88 To -86.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 489
                    Result.SubAreaCode = 489
                Case -86 To -83.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 490
                    Result.SubAreaCode = 490
                Case -83 To -80.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 491
                    Result.SubAreaCode = 491
                Case -80 To -77.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 492
                    Result.SubAreaCode = 492
                Case -77 To -75.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 493
                    Result.SubAreaCode = 493
                Case -75 To -69.00001
                    ' This is the last slice of region 34. Lon = -70 gives 513/513. Lon = -69
                    ' changes both the region, to 32, and the code, to 402, in the next case.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 513
                    Result.SubAreaCode = 513
                Case -69 To -35.00001
                    ' This slice spans 34 degrees, from -69 to -35.00001, all mapped to region 32
                    ' with 402/402. Lon = -50 lands here.
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                ' Code 404 is used again for -25 to -20.00001, with 405 between the two slices.
                ' They are separate slices and must not be merged into one range.
                Case -35 To -31.00001
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 404
                    Result.SubAreaCode = 404
                Case -31 To -25.00001
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 405
                    Result.SubAreaCode = 405
                Case -25 To -20.00001
                    ' Lon = -22 is above -31.00001, so it misses the earlier 404 slice. It also
                    ' misses the 405 slice, matches here, and gives region 32 with 404/404 again.
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 404
                    Result.SubAreaCode = 404
                Case -20 To -10.00001
                    ' This is the last slice of region 32. Lon = -15 gives 739/739, and Lon = -10
                    ' moves to region 31 with code 376.
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 739
                    Result.SubAreaCode = 739
                Case -10 To -7.00001
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 376
                    Result.SubAreaCode = 376
                Case -7 To 0.99999
                    ' This slice crosses zero, so Lon = -3, 0 and 0.5 all give region 31 with
                    ' 377/377. Its upper bound, 0.99999, keeps the same 0.00001 gap below the next
                    ' lower bound of 1 that the negative slices keep below theirs.
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 377
                    Result.SubAreaCode = 377
                Case 1 To 4.99999
                    ' For positive slices, the same boundary rule shows up as bounds ending in
                    ' .99999, such as 4.99999 before 5. Lon = 3 gives 386/386, and Lon = 5 moves
                    ' to 387.
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 386
                    Result.SubAreaCode = 386
                Case 5 To 10.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 387
                    Result.SubAreaCode = 387
                Case 11 To 15.99999
                    ' Code 398 comes before 390 and 399 along the longitude. Lon = 12 gives
                    ' 398/398, while Lon = 17 gives 390/390 in the next case.
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 398
                    Result.SubAreaCode = 398
                Case 16 To 17.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 390
                    Result.SubAreaCode = 390
                Case 18 To 19.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 399
                    Result.SubAreaCode = 399
                Case 20 To 23.99999
                    ' Region 30 covers three slices, from 20 up to 43.99999. Lon = 22 gives
                    ' 364/364.
                    Result.SeismicRegion = 30
                    Result.GeoAreaCode = 364
                    Result.SubAreaCode = 364
                Case 24 To 26.99999
                    Result.SeismicRegion = 30
                    Result.GeoAreaCode = 365
                    Result.SubAreaCode = 365
                Case 27 To 43.99999
                    ' This slice is 17 degrees wide. Any Lon from 27 to 43.99999, such as 35,
                    ' gives 366/366.
                    Result.SeismicRegion = 30
                    Result.GeoAreaCode = 366
                    Result.SubAreaCode = 366
                Case 44 To 44.99999
                    ' Region 29 begins here with a one-degree slice, and Lon = 44.5 gives 343/343.
                    ' From west to east, region 29 runs through the codes 343, 344, 345, 344, 338,
                    ' 340, 341 and 340.
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 343
                    Result.SubAreaCode = 343
                ' Code 344 appears again for 48 to 48.99999, with 345 between the two slices.
                Case 45 To 46.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 344
                    Result.SubAreaCode = 344
                Case 47 To 47.99999
                    ' Lon = 47.2 lands in this one-degree slice with 345. Lon = 48 goes back to
                    ' 344 in the next case.
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 345
                    Result.SubAreaCode = 345
                Case 48 To 48.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 344
                    Result.SubAreaCode = 344
                Case 49 To 52.99999
                    Result.SeismicRegion = 29
                    ' Lon = 50 gives 338/338. This code is lower than the codes on both sides of
                    ' it, and in this branch that is normal.
                    Result.GeoAreaCode = 338
                    Result.SubAreaCode = 338
                ' Code 340 appears again for 58 to 64.99999, with 341 between the two slices.
                Case 53 To 54.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 340
                    Result.SubAreaCode = 340
                Case 55 To 57.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 341
                    Result.SubAreaCode = 341
                Case 58 To 64.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 340
                    Result.SubAreaCode = 340
                Case 65 To 67.99999
                    ' Region 48 covers five slices, from 65 to 74.99999. Lon = 66 gives 714/714.
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 714
                    Result.SubAreaCode = 714
                ' Code 715 appears again for 72 to 72.99999, with 717 between the two slices.
                Case 68 To 69.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 715
                    Result.SubAreaCode = 715
                Case 70 To 71.99999
                    ' Lon = 71 gives 717/717, the slice between the two 715 slices.
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 717
                    Result.SubAreaCode = 717
                Case 72 To 72.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 715
                    Result.SubAreaCode = 715
                Case 73 To 74.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 719
                    Result.SubAreaCode = 719
                Case 75 To 90.99999
                    ' Region 27 begins here. This 16-degree slice covers Lon from 75 to 90.99999,
                    ' and Lon = 80 gives 321/321.
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 321
                    Result.SubAreaCode = 321
                Case 91 To 99.99999
                    ' Code 325 comes before 322 and 323 along the longitude. Lon = 95 gives
                    ' 325/325.
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 325
                    Result.SubAreaCode = 325
                Case 100 To 103.99999
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 322
                    Result.SubAreaCode = 322
                Case 104 To 110.99999
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 323
                    Result.SubAreaCode = 323
                Case 111 To 123.99999
                    ' Region 41 covers three slices, from 111 to 135.99999. Lon = 120 gives
                    ' 658/658.
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 658
                    Result.SubAreaCode = 658
                Case 124 To 128.99999
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 659
                    Result.SubAreaCode = 659
                Case 129 To 135.99999
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 660
                    Result.SubAreaCode = 660
                Case 136 To 137.99999
                    ' Region 19 covers five slices, from 136 to 147.99999. Lon = 137 gives
                    ' 223/223.
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 223
                    Result.SubAreaCode = 223
                Case 138 To 139.99999
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 226
                    Result.SubAreaCode = 226
                Case 140 To 140.99999
                    ' This slice is one degree wide. Only Lon from 140 up to 140.99999, such as
                    ' 140.5, gives 227/227.
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 227
                    Result.SubAreaCode = 227
                Case 141 To 142.99999
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 228
                    Result.SubAreaCode = 228
                Case 143 To 147.99999
                    ' This is the last bounded slice of the basic branch. Lon = 147.99999 still
                    ' lands here with 229, while Lon = 148 goes to the open-ended case.
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 229
                    Result.SubAreaCode = 229
                ' This case has no upper limit, so any Lon of 148 or more maps here, including
                ' values above 180.
                Case Is >= 148
                    ' Lon = 150, 180 or any larger value gives region 39 with 611/611, the same as
                    ' Lon = -150 in the first case.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
            End Select
        Else
            ' The extended codes follow from the basic ones. GeoAreaCode is the basic code times
            ' 10, and SubAreaCode is the basic code times 100 plus 1. For example, basic 611
            ' becomes 6110 and 61101, and basic 34 becomes 340 and 3401. The slice boundaries and
            ' regions must match the basic branch case for case, or the two code sets would
            ' disagree for the same longitude.
            Select Case Lon
                ' This pairs with the open-ended last case, just as in the basic branch. Both ends
                ' of the band map to region 39 with 6110/61101.
                Case -180 To -132.00001
                    ' Lon = -150 gives region 39 with 6110/61101, which matches the 611/611 that
                    ' the basic branch returns for the same longitude.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
                Case -132 To -124.00001
                    ' Region 3 again spans -132 to -114.00001. Lon = -128 gives 340/3401 here and
                    ' 34/34 in the basic branch. If a basic code is changed, the matching extended
                    ' pair must be changed the same way.
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 340
                    Result.SubAreaCode = 3401
                Case -124 To -123.00001
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 350
                    Result.SubAreaCode = 3501
                Case -123 To -120.00001
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 360
                    Result.SubAreaCode = 3601
                Case -120 To -118.00001
                    ' GeoAreaCode 400 here is basic 40 times 10. It is unrelated to the extended
                    ' codes of basic codes such as 402, which becomes 4020. Lon = -119 gives
                    ' 400/4001.
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 400
                    Result.SubAreaCode = 4001
                Case -118 To -114.00001
                    Result.SeismicRegion = 3
                    Result.GeoAreaCode = 370
                    Result.SubAreaCode = 3701
                Case -114 To -109.00001
                    ' Region 34 again covers thirteen slices, up to -69.00001. Lon = -110 gives
                    ' 4780/47801.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4780
                    Result.SubAreaCode = 47801
                Case -109 To -102.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4790
                    Result.SubAreaCode = 47901
                Case -102 To -95.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4800
                    Result.SubAreaCode = 48001
                Case -95 To -94.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4820
                    Result.SubAreaCode = 48201
                Case -94 To -91.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4830
                    Result.SubAreaCode = 48301
                Case -91 To -90.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4850
                    Result.SubAreaCode = 48501
                Case -90 To -88.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4880
                    Result.SubAreaCode = 48801
                Case -88 To -86.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4890
                    Result.SubAreaCode = 48901
                Case -86 To -83.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4900
                    Result.SubAreaCode = 49001
                Case -83 To -80.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4910
                    Result.SubAreaCode = 49101
                Case -80 To -77.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4920
                    Result.SubAreaCode = 49201
                Case -77 To -75.00001
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 4930
                    Result.SubAreaCode = 49301
                Case -75 To -69.00001
                    ' Lon = -70 gives 5130/51301, derived from basic 513, and this ends region 34
                    ' in this branch too.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5130
                    Result.SubAreaCode = 51301
                Case -69 To -35.00001
                    ' Lon = -50 gives region 32 with 4020/40201.
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4020
                    Result.SubAreaCode = 40201
                Case -35 To -31.00001
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4040
                    Result.SubAreaCode = 40401
                Case -31 To -25.00001
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4050
                    Result.SubAreaCode = 40501
                ' This repeats the extended codes of the -35 to -31.00001 slice, in line with the
                ' repeated 404 in the basic branch. The same applies below to 3440/34401,
                ' 3400/34001 and 7150/71501.
                Case -25 To -20.00001
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4040
                    Result.SubAreaCode = 40401
                Case -20 To -10.00001
                    ' Lon = -15 gives region 32 with 7390/73901. Lon = -10 moves to region 31.
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 7390
                    Result.SubAreaCode = 73901
                Case -10 To -7.00001
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3760
                    Result.SubAreaCode = 37601
                Case -7 To 0.99999
                    ' Lon = 0 gives region 31 with 3770/37701, the extended form of 377.
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3770
                    Result.SubAreaCode = 37701
                Case 1 To 4.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3860
                    Result.SubAreaCode = 38601
                Case 5 To 10.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3870
                    Result.SubAreaCode = 38701
                Case 11 To 15.99999
                    ' Basic 398 becomes 3980/39801, and Lon = 12 lands here. The extended codes
                    ' keep the same out-of-order sequence as the basic ones.
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3980
                    Result.SubAreaCode = 39801
                Case 16 To 17.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3900
                    Result.SubAreaCode = 39001
                Case 18 To 19.99999
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3990
                    Result.SubAreaCode = 39901
                Case 20 To 23.99999
                    Result.SeismicRegion = 30
                    Result.GeoAreaCode = 3640
                    Result.SubAreaCode = 36401
                Case 24 To 26.99999
                    Result.SeismicRegion = 30
                    Result.GeoAreaCode = 3650
                    Result.SubAreaCode = 36501
                Case 27 To 43.99999
                    Result.SeismicRegion = 30
                    Result.GeoAreaCode = 3660
                    Result.SubAreaCode = 36601
                Case 44 To 44.99999
                    ' Region 29 starts here, and Lon = 44.5 gives 3430/34301.
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3430
                    Result.SubAreaCode = 34301
                Case 45 To 46.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3440
                    Result.SubAreaCode = 34401
                Case 47 To 47.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3450
                    Result.SubAreaCode = 34501
                Case 48 To 48.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3440
                    Result.SubAreaCode = 34401
                Case 49 To 52.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3380
                    Result.SubAreaCode = 33801
                Case 53 To 54.99999
                    Result.SeismicRegion = 29
                    ' Lon = 54 gives 3400/34001. Lon = 60 gets the same pair from the later 58 To
                    ' 64.99999 case.
                    Result.GeoAreaCode = 3400
                    Result.SubAreaCode = 34001
                Case 55 To 57.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3410
                    Result.SubAreaCode = 34101
                Case 58 To 64.99999
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3400
                    Result.SubAreaCode = 34001
                Case 65 To 67.99999
                    ' Lon = 66 gives region 48 with 7140/71401.
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 7140
                    Result.SubAreaCode = 71401
                Case 68 To 69.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 7150
                    Result.SubAreaCode = 71501
                Case 70 To 71.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 7170
                    Result.SubAreaCode = 71701
                Case 72 To 72.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 7150
                    Result.SubAreaCode = 71501
                Case 73 To 74.99999
                    Result.SeismicRegion = 48
                    Result.GeoAreaCode = 7190
                    Result.SubAreaCode = 71901
                Case 75 To 90.99999
                    ' Lon = 80 gives region 27 with 3210/32101.
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 3210
                    Result.SubAreaCode = 32101
                Case 91 To 99.99999
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 3250
                    Result.SubAreaCode = 32501
                Case 100 To 103.99999
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 3220
                    Result.SubAreaCode = 32201
                Case 104 To 110.99999
                    Result.SeismicRegion = 27
                    Result.GeoAreaCode = 3230
                    Result.SubAreaCode = 32301
                Case 111 To 123.99999
                    ' Lon = 120 gives region 41 with 6580/65801.
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 6580
                    Result.SubAreaCode = 65801
                Case 124 To 128.99999
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 6590
                    Result.SubAreaCode = 65901
                Case 129 To 135.99999
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 6600
                    Result.SubAreaCode = 66001
                Case 136 To 137.99999
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 2230
                    Result.SubAreaCode = 22301
                Case 138 To 139.99999
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 2260
                    Result.SubAreaCode = 22601
                Case 140 To 140.99999
                    ' Lon = 140.5 gives region 19 with 2270/22701, in the one-degree slice.
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 2270
                    Result.SubAreaCode = 22701
                Case 141 To 142.99999
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 2280
                    Result.SubAreaCode = 22801
                Case 143 To 147.99999
                    Result.SeismicRegion = 19
                    Result.GeoAreaCode = 2290
                    Result.SubAreaCode = 22901
                ' As in the basic branch, there is no upper limit, so longitudes above 180 also
                ' land here.
                Case Is >= 148
                    ' Lon = 150, 180 or 200 gives 6110/61101, the same result that the first case
                    ' of this branch gives for Lon = -150.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
            End Select
        End If
        ' The codes depend only on longitude. Lat is not a parameter, so the caller must only call
        ' this for a point inside this function's latitude band.
        Return Result
    End Function

End Class
