Partial Public Class MireZa

    ''' <summary>
    ''' Maps Lon to a seismic region and area codes. Only Lon is examined. When GLRegions is False the
    ''' standard codes are returned; otherwise the extended set is returned. Both sets use the same
    ''' longitude ranges and the same SeismicRegion for each range.
    ''' </summary>
    Private Function N385To390(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' This object is returned unchanged when Lon matches no Case. That happens below -180, and
        ' in the small gaps between ranges described below. Callers then get whatever defaults New
        ' RegionCodes gives, not a region.
        Dim lrsrv As New RegionCodes

        ' In the standard set, GeoAreaCode and SubAreaCode are always equal.
        If GLRegions = False Then
            ' Ranges are closed Decimal intervals compared exactly, with no float rounding. Each
            ' whole degree starts the range to its east. For example, Lon = -124 gives region 3
            ' and code 35, and Lon = 1 gives code 386. A value strictly inside a gap matches
            ' nothing, such as -132.000005 or 0.999995.
            Select Case Lon
                ' This range and the last Case, Is >= 148, both give region 39 and code 611. That
                ' area therefore continues across the ±180 line, and the two ranges must be kept
                ' in step.
                Case -180 To -132.00001D
                    ' Both bounds of a Case range are inclusive, so Lon = -180 and Lon =
                    ' -132.00001 both land here. Every Case in either branch sets all three
                    ' fields, so a matched Lon never leaves a field at its New RegionCodes
                    ' default. Example: Lon = -150 gives region 39 with GeoAreaCode and
                    ' SubAreaCode 611.
                    lrsrv.SeismicRegion = 39
                    lrsrv.GeoAreaCode = 611
                    lrsrv.SubAreaCode = 611
                Case -132 To -124.00001D
                    ' Lon = -132 exactly falls here rather than in the wrapping range above, so
                    ' the region changes from 39 to 3 at that degree. Lon = -128.5 also gives
                    ' region 3, code 34.
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 34
                    lrsrv.SubAreaCode = 34
                Case -124 To -123.00001D
                    ' A one-degree range: -124 through -123.00001 give code 35, and -123 opens the
                    ' code 36 range below it.
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 35
                    lrsrv.SubAreaCode = 35
                Case -123 To -120.00001D
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 36
                    lrsrv.SubAreaCode = 36
                Case -120 To -118.00001D
                    lrsrv.SeismicRegion = 3
                    ' Code 40 lies between 36 and 37 along the longitude axis, so region 3 reads
                    ' 34, 35, 36, 40, 37 from west to east. Lon = -119 gives 40 and Lon = -118
                    ' gives 37.
                    lrsrv.GeoAreaCode = 40
                    lrsrv.SubAreaCode = 40
                Case -118 To -114.00001D
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 37
                    lrsrv.SubAreaCode = 37
                Case -114 To -109.00001D
                    ' The region changes from 3 to 34 at -114. Region 34 then runs through
                    ' -69.00001 in thirteen ranges, with codes from 478 up to 493 and then 513.
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 478
                    lrsrv.SubAreaCode = 478
                Case -109 To -102.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 479
                    lrsrv.SubAreaCode = 479
                Case -102 To -95.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 480
                    lrsrv.SubAreaCode = 480
                Case -95 To -94.00001D
                    lrsrv.SeismicRegion = 34
                    ' Another one-degree range. Lon = -94.5 gives region 34, code 482, and Lon =
                    ' -94 moves on to 483.
                    lrsrv.GeoAreaCode = 482
                    lrsrv.SubAreaCode = 482
                Case -94 To -91.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 483
                    lrsrv.SubAreaCode = 483
                Case -91 To -90.00001D
                    lrsrv.SeismicRegion = 34
                    ' Lon = -90.5 gives code 485, and -90 starts 488. Codes 484, 486 and 487 do
                    ' not occur in this method.
                    lrsrv.GeoAreaCode = 485
                    lrsrv.SubAreaCode = 485
                Case -90 To -88.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 488
                    lrsrv.SubAreaCode = 488
                Case -88 To -86.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 489
                    lrsrv.SubAreaCode = 489
                Case -86 To -83.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 490
                    lrsrv.SubAreaCode = 490
                Case -83 To -80.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 491
                    lrsrv.SubAreaCode = 491
                Case -80 To -77.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 492
                    lrsrv.SubAreaCode = 492
                Case -77 To -75.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 493
                    lrsrv.SubAreaCode = 493
                Case -75 To -69.00001D
                    ' This is the last region 34 range, six degrees wide. Lon = -70 gives 513,
                    ' while -69 already belongs to region 32.
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 513
                    lrsrv.SubAreaCode = 513
                ' This range is 34 degrees wide, much wider than its neighbours. Lon = -50 gives
                ' region 32, code 402.
                Case -69 To -35.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 402
                    lrsrv.SubAreaCode = 402
                ' Code 404 appears here and again for -25 To -20.00001, with 405 between them.
                ' Codes are not unique per range, so adjacent ranges with equal codes cannot be
                ' assumed, and ranges cannot be merged by code.
                Case -35 To -31.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 404
                    lrsrv.SubAreaCode = 404
                Case -31 To -25.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 405
                    lrsrv.SubAreaCode = 405
                Case -25 To -20.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 404
                    lrsrv.SubAreaCode = 404
                Case -20 To -10.00001D
                    ' Region 32 ends here. It covers -69 through -10.00001 in five ranges, with
                    ' codes 402, 404, 405, 404 and 739 from west to east. Lon = -15 gives 739.
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 739
                    lrsrv.SubAreaCode = 739
                Case -10 To -7.00001D
                    ' Region 31 starts at -10. Lon = -8 gives code 376, and -7 moves into the
                    ' range that spans zero.
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 376
                    lrsrv.SubAreaCode = 376
                ' This range spans zero. -7 through 0.99999 all give code 377, and the boundary
                ' suffix switches from .00001 to .99999 here.
                Case -7 To 0.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 377
                    lrsrv.SubAreaCode = 377
                Case 1 To 4.99999D
                    ' From this range on, the upper bounds end in .99999, so the gap before each
                    ' next whole degree is again 0.00001 wide. Lon = 3 gives region 31, code 386.
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 386
                    lrsrv.SubAreaCode = 386
                Case 5 To 10.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 387
                    lrsrv.SubAreaCode = 387
                Case 11 To 15.99999D
                    lrsrv.SeismicRegion = 31
                    ' Codes in region 31 do not rise with longitude: from west to east they read
                    ' 376, 377, 386, 387, 398, 390, 399. Lon = 12.25 gives 398, and Lon = 16 gives
                    ' 390.
                    lrsrv.GeoAreaCode = 398
                    lrsrv.SubAreaCode = 398
                Case 16 To 17.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 390
                    lrsrv.SubAreaCode = 390
                Case 18 To 19.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 399
                    lrsrv.SubAreaCode = 399
                Case 20 To 23.99999D
                    ' Region 30 starts at 20 and takes three ranges with codes 364, 365 and 366 in
                    ' rising order. The last of them, 27 To 43.99999, is 17 degrees wide, so Lon =
                    ' 35 gives 366.
                    lrsrv.SeismicRegion = 30
                    lrsrv.GeoAreaCode = 364
                    lrsrv.SubAreaCode = 364
                Case 24 To 26.99999D
                    lrsrv.SeismicRegion = 30
                    lrsrv.GeoAreaCode = 365
                    lrsrv.SubAreaCode = 365
                Case 27 To 43.99999D
                    lrsrv.SeismicRegion = 30
                    lrsrv.GeoAreaCode = 366
                    lrsrv.SubAreaCode = 366
                ' A one-degree range. 44 gives 343, while 45 starts the 344 range.
                Case 44 To 44.99999D
                    ' Region 29 starts here and replaces region 30 at exactly 44.
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 343
                    lrsrv.SubAreaCode = 343
                Case 45 To 46.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 344
                    lrsrv.SubAreaCode = 344
                Case 47 To 47.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 345
                    lrsrv.SubAreaCode = 345
                ' Code 344 also appears here, after 345 for 47 To 47.99999.
                Case 48 To 48.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 344
                    lrsrv.SubAreaCode = 344
                Case 49 To 52.99999D
                    lrsrv.SeismicRegion = 29
                    ' Lon = 50 gives region 29, code 338, which is lower than every code before it
                    ' in this region. Region 29 runs from 44 through 64.99999 in eight ranges.
                    lrsrv.GeoAreaCode = 338
                    lrsrv.SubAreaCode = 338
                Case 53 To 54.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 340
                    lrsrv.SubAreaCode = 340
                Case 55 To 57.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 341
                    lrsrv.SubAreaCode = 341
                ' Code 340 also appears here, after 341 for 55 To 57.99999.
                Case 58 To 64.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 340
                    lrsrv.SubAreaCode = 340
                Case 65 To 67.99999D
                    ' Region 48 starts at 65 and runs through 74.99999 in five ranges. Lon = 66
                    ' gives 714.
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 714
                    lrsrv.SubAreaCode = 714
                Case 68 To 69.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 715
                    lrsrv.SubAreaCode = 715
                Case 70 To 71.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 717
                    lrsrv.SubAreaCode = 717
                ' Code 715 also appears here, after 717 for 70 To 71.99999.
                Case 72 To 72.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 715
                    lrsrv.SubAreaCode = 715
                Case 73 To 74.99999D
                    ' Lon = 74 gives 719. Codes 716 and 718 do not occur in this method.
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 719
                    lrsrv.SubAreaCode = 719
                Case 75 To 90.99999D
                    ' Region 27 starts at 75. Its first range is 16 degrees wide, so any Lon from
                    ' 75 through 90.99999, such as 83, gives 321.
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 321
                    lrsrv.SubAreaCode = 321
                Case 91 To 99.99999D
                    ' Code 325 comes before 322 and 323 along the axis. Lon = 95 gives 325, and
                    ' Lon = 100 gives 322.
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 325
                    lrsrv.SubAreaCode = 325
                Case 100 To 103.99999D
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 322
                    lrsrv.SubAreaCode = 322
                Case 104 To 110.99999D
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 323
                    lrsrv.SubAreaCode = 323
                Case 111 To 123.99999D
                    ' Region 41 covers 111 through 135.99999 in three ranges with codes 658, 659
                    ' and 660. Lon = 120 gives 658.
                    lrsrv.SeismicRegion = 41
                    lrsrv.GeoAreaCode = 658
                    lrsrv.SubAreaCode = 658
                Case 124 To 128.99999D
                    lrsrv.SeismicRegion = 41
                    lrsrv.GeoAreaCode = 659
                    lrsrv.SubAreaCode = 659
                Case 129 To 135.99999D
                    lrsrv.SeismicRegion = 41
                    lrsrv.GeoAreaCode = 660
                    lrsrv.SubAreaCode = 660
                Case 136 To 137.99999D
                    ' Region 19 covers 136 through 147.99999 in five ranges. Lon = 137 gives 223.
                    ' Codes 224 and 225 do not occur in this method.
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 223
                    lrsrv.SubAreaCode = 223
                Case 138 To 139.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 226
                    lrsrv.SubAreaCode = 226
                Case 140 To 140.99999D
                    ' Lon = 140.5 gives 227, and Lon = 141 moves on to 228.
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 227
                    lrsrv.SubAreaCode = 227
                Case 141 To 142.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 228
                    lrsrv.SubAreaCode = 228
                Case 143 To 147.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 229
                    lrsrv.SubAreaCode = 229
                ' This Case has no upper limit, so Lon above 180 still gets region 39 / 611. Lon
                ' below -180 gets no codes.
                Case Is >= 148
                    ' Lon = 148 exactly lands here, while 147.99999 still gives 229. Lon = 148.5
                    ' and Lon = -179 therefore return identical codes.
                    lrsrv.SeismicRegion = 39
                    lrsrv.GeoAreaCode = 611
                    lrsrv.SubAreaCode = 611
            End Select
        Else
            ' The extended set derives from the standard one. GeoAreaCode is the standard code ×
            ' 10, and SubAreaCode is the standard code × 100 + 1. For example, standard 34 becomes
            ' Geo 340 and Sub 3401, and 611 becomes 6110 and 61101. Every range here uses sub-area
            ' suffix 1.
            Select Case Lon
                ' The boundaries and SeismicRegion values must match the standard branch case for
                ' case. Changing a range in only one branch makes the two code sets disagree for
                ' the same longitude.
                Case -180 To -132.00001D
                    ' Lon = -150 with GLRegions True gives region 39, GeoAreaCode 6110 and
                    ' SubAreaCode 61101. SeismicRegion is the same as in the standard branch for
                    ' every range, so callers that read only SeismicRegion get the same answer
                    ' whichever set they ask for.
                    lrsrv.SeismicRegion = 39
                    lrsrv.GeoAreaCode = 6110
                    lrsrv.SubAreaCode = 61101
                Case -132 To -124.00001D
                    lrsrv.SeismicRegion = 3
                    ' GeoAreaCode 340 here comes from standard 34, but the standard branch also
                    ' returns GeoAreaCode 340 for Lon 53 through 54.99999 and 58 through 64.99999.
                    ' The same number therefore stands for different longitudes in the two sets,
                    ' so a caller has to know which set it asked for before comparing codes.
                    lrsrv.GeoAreaCode = 340
                    lrsrv.SubAreaCode = 3401
                Case -124 To -123.00001D
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 350
                    lrsrv.SubAreaCode = 3501
                Case -123 To -120.00001D
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 360
                    lrsrv.SubAreaCode = 3601
                Case -120 To -118.00001D
                    lrsrv.SeismicRegion = 3
                    ' Lon = -119 gives 400 and 4001, derived from standard 40. This branch
                    ' therefore also reads 340, 350, 360, 400, 370 out of order.
                    lrsrv.GeoAreaCode = 400
                    lrsrv.SubAreaCode = 4001
                Case -118 To -114.00001D
                    lrsrv.SeismicRegion = 3
                    lrsrv.GeoAreaCode = 370
                    lrsrv.SubAreaCode = 3701
                Case -114 To -109.00001D
                    lrsrv.SeismicRegion = 34
                    ' From here the extended GeoAreaCode has four digits and SubAreaCode five,
                    ' because the standard codes reach three digits. Lon = -110 gives 4780 and
                    ' 47801.
                    lrsrv.GeoAreaCode = 4780
                    lrsrv.SubAreaCode = 47801
                Case -109 To -102.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4790
                    lrsrv.SubAreaCode = 47901
                Case -102 To -95.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4800
                    lrsrv.SubAreaCode = 48001
                ' Mirrors standard 482: Geo 4820, Sub 48201. Code 481 does not occur in either
                ' branch.
                Case -95 To -94.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4820
                    lrsrv.SubAreaCode = 48201
                Case -94 To -91.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4830
                    lrsrv.SubAreaCode = 48301
                Case -91 To -90.00001D
                    ' Lon = -90.5 gives 4850 and 48501, the extended form of standard 485.
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4850
                    lrsrv.SubAreaCode = 48501
                Case -90 To -88.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4880
                    lrsrv.SubAreaCode = 48801
                Case -88 To -86.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4890
                    lrsrv.SubAreaCode = 48901
                Case -86 To -83.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4900
                    lrsrv.SubAreaCode = 49001
                Case -83 To -80.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4910
                    lrsrv.SubAreaCode = 49101
                Case -80 To -77.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4920
                    lrsrv.SubAreaCode = 49201
                Case -77 To -75.00001D
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 4930
                    lrsrv.SubAreaCode = 49301
                Case -75 To -69.00001D
                    ' Lon = -70 gives 5130 and 51301. These are the last region 34 values before
                    ' region 32 begins at -69.
                    lrsrv.SeismicRegion = 34
                    lrsrv.GeoAreaCode = 5130
                    lrsrv.SubAreaCode = 51301
                Case -69 To -35.00001D
                    ' Lon = -50 gives 4020 and 40201 here. This is the extended form of standard
                    ' 402 for the same longitude.
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 4020
                    lrsrv.SubAreaCode = 40201
                Case -35 To -31.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 4040
                    lrsrv.SubAreaCode = 40401
                Case -31 To -25.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 4050
                    lrsrv.SubAreaCode = 40501
                ' Repeats 4040 / 40401 from -35 To -31.00001, as the standard branch repeats 404.
                Case -25 To -20.00001D
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 4040
                    lrsrv.SubAreaCode = 40401
                Case -20 To -10.00001D
                    ' Lon = -15 gives 7390 and 73901, derived from standard 739.
                    lrsrv.SeismicRegion = 32
                    lrsrv.GeoAreaCode = 7390
                    lrsrv.SubAreaCode = 73901
                Case -10 To -7.00001D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3760
                    lrsrv.SubAreaCode = 37601
                Case -7 To 0.99999D
                    ' Lon = 0 gives 3770 and 37701, because 0 lies inside -7 To 0.99999.
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3770
                    lrsrv.SubAreaCode = 37701
                Case 1 To 4.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3860
                    lrsrv.SubAreaCode = 38601
                Case 5 To 10.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3870
                    lrsrv.SubAreaCode = 38701
                Case 11 To 15.99999D
                    ' 3980 comes before 3900 and 3990 along the axis, as 398 does in the standard
                    ' branch. Lon = 12.25 gives 3980 and 39801.
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3980
                    lrsrv.SubAreaCode = 39801
                Case 16 To 17.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3900
                    lrsrv.SubAreaCode = 39001
                Case 18 To 19.99999D
                    lrsrv.SeismicRegion = 31
                    lrsrv.GeoAreaCode = 3990
                    lrsrv.SubAreaCode = 39901
                Case 20 To 23.99999D
                    lrsrv.SeismicRegion = 30
                    lrsrv.GeoAreaCode = 3640
                    lrsrv.SubAreaCode = 36401
                Case 24 To 26.99999D
                    lrsrv.SeismicRegion = 30
                    lrsrv.GeoAreaCode = 3650
                    lrsrv.SubAreaCode = 36501
                Case 27 To 43.99999D
                    lrsrv.SeismicRegion = 30
                    lrsrv.GeoAreaCode = 3660
                    lrsrv.SubAreaCode = 36601
                Case 44 To 44.99999D
                    ' Lon = 44.5 gives 3430 and 34301, from the one-degree range that has code 343
                    ' in the standard branch.
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3430
                    lrsrv.SubAreaCode = 34301
                Case 45 To 46.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3440
                    lrsrv.SubAreaCode = 34401
                Case 47 To 47.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3450
                    lrsrv.SubAreaCode = 34501
                ' Repeats 3440 / 34401, as the standard branch repeats 344.
                Case 48 To 48.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3440
                    lrsrv.SubAreaCode = 34401
                Case 49 To 52.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3380
                    lrsrv.SubAreaCode = 33801
                Case 53 To 54.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3400
                    lrsrv.SubAreaCode = 34001
                Case 55 To 57.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3410
                    lrsrv.SubAreaCode = 34101
                ' Repeats 3400 / 34001, as the standard branch repeats 340.
                Case 58 To 64.99999D
                    lrsrv.SeismicRegion = 29
                    lrsrv.GeoAreaCode = 3400
                    lrsrv.SubAreaCode = 34001
                Case 65 To 67.99999D
                    ' Lon = 66 gives 7140 and 71401 for region 48.
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 7140
                    lrsrv.SubAreaCode = 71401
                Case 68 To 69.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 7150
                    lrsrv.SubAreaCode = 71501
                Case 70 To 71.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 7170
                    lrsrv.SubAreaCode = 71701
                ' Repeats 7150 / 71501, as the standard branch repeats 715.
                Case 72 To 72.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 7150
                    lrsrv.SubAreaCode = 71501
                Case 73 To 74.99999D
                    lrsrv.SeismicRegion = 48
                    lrsrv.GeoAreaCode = 7190
                    lrsrv.SubAreaCode = 71901
                Case 75 To 90.99999D
                    ' Lon = 83 gives 3210 and 32101 for region 27.
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 3210
                    lrsrv.SubAreaCode = 32101
                Case 91 To 99.99999D
                    ' 3250 sits before 3220 and 3230 along the axis, matching 325 in the standard
                    ' branch. Lon = 95 gives 3250 and 32501.
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 3250
                    lrsrv.SubAreaCode = 32501
                Case 100 To 103.99999D
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 3220
                    lrsrv.SubAreaCode = 32201
                Case 104 To 110.99999D
                    lrsrv.SeismicRegion = 27
                    lrsrv.GeoAreaCode = 3230
                    lrsrv.SubAreaCode = 32301
                Case 111 To 123.99999D
                    ' Lon = 120 gives 6580 and 65801 for region 41.
                    lrsrv.SeismicRegion = 41
                    lrsrv.GeoAreaCode = 6580
                    lrsrv.SubAreaCode = 65801
                Case 124 To 128.99999D
                    lrsrv.SeismicRegion = 41
                    lrsrv.GeoAreaCode = 6590
                    lrsrv.SubAreaCode = 65901
                Case 129 To 135.99999D
                    lrsrv.SeismicRegion = 41
                    lrsrv.GeoAreaCode = 6600
                    lrsrv.SubAreaCode = 66001
                Case 136 To 137.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 2230
                    lrsrv.SubAreaCode = 22301
                Case 138 To 139.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 2260
                    lrsrv.SubAreaCode = 22601
                Case 140 To 140.99999D
                    ' Lon = 140.5 gives 2270 and 22701 from this one-degree range.
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 2270
                    lrsrv.SubAreaCode = 22701
                Case 141 To 142.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 2280
                    lrsrv.SubAreaCode = 22801
                Case 143 To 147.99999D
                    lrsrv.SeismicRegion = 19
                    lrsrv.GeoAreaCode = 2290
                    lrsrv.SubAreaCode = 22901
                ' Same open upper end as the standard branch: any Lon >= 148, including above 180,
                ' gets 6110 / 61101.
                Case Is >= 148
                    ' Lon = 148 gives 6110 and 61101, while 147.99999 still gives 2290 and 22901
                    ' from the range above.
                    lrsrv.SeismicRegion = 39
                    lrsrv.GeoAreaCode = 6110
                    lrsrv.SubAreaCode = 61101
            End Select
        End If

        ' A single RegionCodes is built per call and returned; nothing is cached or shared between calls.
        Return lrsrv
    End Function


End Class
