' Maps a longitude to a seismic region number and two area codes, returned together in a
' RegionCodes object, for the band this function covers. GLRegions chooses between two Select Case
' tables that test the same longitude ranges in the same order. The first table sets GeoAreaCode
' and SubAreaCode to one shared value. The second uses longer values that follow a fixed pattern
' from that shared value. No state is kept between calls, and calls need no set order.
Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in this band. With GLRegions False the
    ''' basic area codes are used; with GLRegions True the finer regional codes are used. Both schemes
    ''' split the band at the same longitude breakpoints and give the same SeismicRegion for each
    ''' range.
    ''' </summary>
    Private Function N340To345(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new result is created on every call. If no Case matches, such as a longitude below
        ' -180, the fields are never assigned and keep whatever RegionCodes starts with.
        Dim RSRV As New RegionCodes
        ' The flag chooses a whole table at once, and the two Select Case blocks share no code.
        ' Any breakpoint or SeismicRegion change therefore has to be copied into both blocks by
        ' hand to keep them aligned.
        If GLRegions = False Then

            ' Each Case range includes both of its ends, and Select Case runs the first range that
            ' contains Lon. Each range starts on a whole degree and stops just below the next one,
            ' so Lon = -127 exactly falls in the second case, not the first. For example, Lon =
            ' -126.5 is above -127.00001, so it skips the first case and lands in -127 To
            ' -121.00001, giving region 3 and code 38 in both area fields.
            Select Case Lon
                ' In each trailing note, the last number equals the area code that case assigns.
                ' The other numbers in the note are not read anywhere in this code. A code edit
                ' does not need a note edit to work, but keeping the two matched helps readers.
                Case -180 To -127.00001 '3, (39), 611
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                Case -127 To -121.00001 '3,38
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 38
                    RSRV.SubAreaCode = 38
                Case -121 To -115.00001 '3,43
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 43
                    RSRV.SubAreaCode = 43
                Case -115 To -114.00001 '3,44
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 44
                    RSRV.SubAreaCode = 44
                Case -114 To -112.00001 '3,42
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 42
                    RSRV.SubAreaCode = 42
                ' The region changes from 3 to 34 at -112. Lon = -112 itself matches this case
                ' because the previous range stops at -112.00001. From here, region 34 runs
                ' through twelve consecutive cases up to -69.00001.
                Case -112 To -109.00001 '34, 5, 24, 495
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 495
                    RSRV.SubAreaCode = 495
                Case -109 To -103.00001 '34, 25, 496
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 496
                    RSRV.SubAreaCode = 496
                Case -103 To -100.00001 '34, 6, 26, 497
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 497
                    RSRV.SubAreaCode = 497
                Case -100 To -95.00001 '34, 6, 27, 499
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 499
                    RSRV.SubAreaCode = 499
                Case -95 To -94.00001 '34, 7, 28, 501
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 501
                    RSRV.SubAreaCode = 501
                Case -94 To -91.00001 '34, 9, 29, 502
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 502
                    RSRV.SubAreaCode = 502
                Case -91 To -88.00001 '34, 10, 30, 505
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 505
                    RSRV.SubAreaCode = 505
                Case -88 To -85.00001 '34, 10, 31, 507
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 507
                    RSRV.SubAreaCode = 507
                Case -85 To -83.00001 '34, 11, 32, 509
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 509
                    RSRV.SubAreaCode = 509
                Case -83 To -79.00001 '34, 12, 33, 511
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 511
                    RSRV.SubAreaCode = 511
                Case -79 To -76.00001 '34, 12, 34, 512
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 512
                    RSRV.SubAreaCode = 512
                Case -76 To -69.00001 '34, 13, 513
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 513
                    RSRV.SubAreaCode = 513
                ' This 28-degree range is far wider than its neighbors. Any longitude in it, such
                ' as -55, gets region 32 and code 402.
                Case -69 To -41.00001 '32, 2, 2, 402
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -41 To -35.00001 '32, 3, 34, 403
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -35 To -20.00001 '32, 4, 31, 404
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 404
                    RSRV.SubAreaCode = 404
                ' Region 31 begins here and covers six cases up to 22.99999.
                Case -20 To -10.00001 '31, 5, 30, 393
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 393
                    RSRV.SubAreaCode = 393
                ' Code 384 here is lower than both its neighbors, 393 and 395. The codes are
                ' looked up rather than computed, so they need not rise with longitude.
                Case -10 To -8.00001 '31, 0, 31, 384
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 384
                    RSRV.SubAreaCode = 384
                Case -8 To -2.00001 '31, 2, 29, 395
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 395
                    RSRV.SubAreaCode = 395
                ' This is the range that spans zero. Lon = 0 and Lon = -2 both land here and get
                ' region 31 with code 396.
                Case -2 To 7.99999 '31, 1, 26, 396
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 396
                    RSRV.SubAreaCode = 396
                Case 8 To 11.99999 '31, 0, 29, 397
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 397
                    RSRV.SubAreaCode = 397
                Case 12 To 22.99999 '31, 3, 29, 400
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 400
                    RSRV.SubAreaCode = 400
                ' The region drops from 31 to 30 at 23 degrees. Lon = 22.99999 still gets region
                ' 31 and code 400, while Lon = 23 gets 30 and 370.
                Case 23 To 26.99999 '30, 0, 27, 370
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 370
                    RSRV.SubAreaCode = 370
                Case 27 To 30.99999 '30, 0, 31, 371
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 371
                    RSRV.SubAreaCode = 371
                Case 31 To 34.99999 '30, 0, 33, 372
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 372
                    RSRV.SubAreaCode = 372
                Case 35 To 40.99999 '30, 1, 7, 37, 374
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 374
                    RSRV.SubAreaCode = 374
                Case 41 To 44.99999 '30, 1, 28, 375
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 375
                    RSRV.SubAreaCode = 375
                ' This is a one-degree range. Only values from 45 through 45.99999 get code 346,
                ' and Lon = 46 moves on to 347 in the next case.
                Case 45 To 45.99999 '29, 1, 20, 346
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 346
                    RSRV.SubAreaCode = 346
                Case 46 To 49.99999 '29, 2, 22, 347
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 347
                    RSRV.SubAreaCode = 347
                Case 50 To 60.99999 '29, 2, 23, 348
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 348
                    RSRV.SubAreaCode = 348
                Case 61 To 64.99999 '29, 2, 17, 349
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 349
                    RSRV.SubAreaCode = 349
                ' SeismicRegion jumps from 29 to 47 here and then to 26 at 75. Region numbers do
                ' not move steadily with longitude, so a region cannot be inferred from the ranges
                ' around it.
                Case 65 To 70.99999 '(47), 1, 34, 709
                    RSRV.SeismicRegion = 47
                    RSRV.GeoAreaCode = 709
                    RSRV.SubAreaCode = 709
                Case 71 To 73.99999 '47, 2, 30, 710
                    RSRV.SeismicRegion = 47
                    RSRV.GeoAreaCode = 710
                    RSRV.SubAreaCode = 710
                Case 74 To 74.99999 '47, 0, 18, 711
                    RSRV.SeismicRegion = 47
                    RSRV.GeoAreaCode = 711
                    RSRV.SubAreaCode = 711
                Case 75 To 77.99999 '26, 2, 31, 302
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 302
                    RSRV.SubAreaCode = 302
                Case 78 To 79.99999 '26, 3, 28, 304
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 304
                    RSRV.SubAreaCode = 304
                Case 80 To 89.99999 '26, 2, 25, 306
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 306
                    RSRV.SubAreaCode = 306
                ' Code 325 is followed by 322 in the next range, so area codes can step downward
                ' as longitude rises.
                Case 90 To 101.99999 '27, 1, 26, 325
                    RSRV.SeismicRegion = 27
                    RSRV.GeoAreaCode = 325
                    RSRV.SubAreaCode = 325
                Case 102 To 106.99999 '27, 1, 29, 322
                    RSRV.SeismicRegion = 27
                    RSRV.GeoAreaCode = 322
                    RSRV.SubAreaCode = 322
                ' This 14-degree range starts region 41, which continues into the next case before
                ' region 20 begins at 125.
                Case 107 To 120.99999 '(41), 4, 28, 664
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 664
                    RSRV.SubAreaCode = 664
                Case 121 To 124.99999 '41, 2, 29, 665
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 665
                    RSRV.SubAreaCode = 665
                Case 125 To 129.99999 '(20), 2, 31, 231
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 231
                    RSRV.SubAreaCode = 231
                Case 130 To 132.99999 '20, 0, 32, 232
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 232
                    RSRV.SubAreaCode = 232
                Case 133 To 135.99999 '20, 0, 35, 233
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 233
                    RSRV.SubAreaCode = 233
                ' This range repeats the code from 130 to 132.99999. The 133 to 135.99999 range
                ' with code 233 sits between two ranges that share 232, so changing 232 means
                ' editing both cases, in this branch and in the GLRegions branch.
                Case 136 To 136.99999 '20,0,32,232
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 232
                    RSRV.SubAreaCode = 232
                ' Region 19 covers three cases from 137 through 147.99999, with codes 230, 228 and
                ' 229. These codes are not in longitude order either.
                Case 137 To 139.99999 '(19), (18), 2, 32, 230
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 230
                    RSRV.SubAreaCode = 230
                ' This is a one-degree range. Lon = 140.5 gets 228, while both 139.5 and 141 fall
                ' in other cases.
                Case 140 To 140.99999 '19, 2, 3,  228
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 228
                    RSRV.SubAreaCode = 228
                Case 141 To 147.99999 '19, 2, 1, 1, 1, 1, 31, 229
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 229
                    RSRV.SubAreaCode = 229
                ' Is >= 148 has no upper bound, so longitudes above 180 also end up here. It
                ' assigns the same region 39 and code 611 as the first case. This means both ends
                ' of the list map to one area, and changing one end's codes means changing the
                ' other.
                Case Is >= 148 '(39), 611
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
            End Select
        Else
            ' Every case here follows one pattern from the basic table. GeoAreaCode is the basic
            ' code times ten, and SubAreaCode is the basic code times 100 plus 1. For example, the
            ' basic code 495 becomes 4950 and 49501.
            Select Case Lon
                Case -180 To -127.00001
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case -127 To -121.00001
                    RSRV.SeismicRegion = 3
                    ' Lon = -126.5 reaches this case and gets 380 and 3801, where the basic branch
                    ' returns 38 in both fields.
                    RSRV.GeoAreaCode = 380
                    RSRV.SubAreaCode = 3801
                Case -121 To -115.00001
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 430
                    RSRV.SubAreaCode = 4301
                Case -115 To -114.00001
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 440
                    RSRV.SubAreaCode = 4401
                Case -114 To -112.00001
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 420
                    RSRV.SubAreaCode = 4201
                Case -112 To -109.00001
                    RSRV.SeismicRegion = 34
                    ' Region 34 starts here as well. The twelve region-34 cases in this block
                    ' carry GeoAreaCode values from 4950 to 5130, each ten times its basic
                    ' counterpart.
                    RSRV.GeoAreaCode = 4950
                    RSRV.SubAreaCode = 49501
                Case -109 To -103.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4960
                    RSRV.SubAreaCode = 49601
                Case -103 To -100.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4970
                    RSRV.SubAreaCode = 49701
                Case -100 To -95.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4990
                    RSRV.SubAreaCode = 49901
                Case -95 To -94.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5010
                    RSRV.SubAreaCode = 50101
                Case -94 To -91.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5020
                    RSRV.SubAreaCode = 50201
                Case -91 To -88.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5050
                    RSRV.SubAreaCode = 50501
                Case -88 To -85.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5070
                    RSRV.SubAreaCode = 50701
                Case -85 To -83.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5090
                    RSRV.SubAreaCode = 50901
                Case -83 To -79.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5110
                    RSRV.SubAreaCode = 51101
                Case -79 To -76.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5120
                    RSRV.SubAreaCode = 51201
                Case -76 To -69.00001
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5130
                    RSRV.SubAreaCode = 51301
                ' For -69 up to -41.00001, basic code 402 times ten gives 4020, and 402 times 100
                ' plus 1 gives 40201.
                Case -69 To -41.00001
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -41 To -35.00001
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -35 To -20.00001
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4040
                    RSRV.SubAreaCode = 40401
                Case -20 To -10.00001
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3930
                    RSRV.SubAreaCode = 39301
                Case -10 To -8.00001
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3840
                    RSRV.SubAreaCode = 38401
                Case -8 To -2.00001
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3950
                    RSRV.SubAreaCode = 39501
                ' Lon = 0 lands here, giving region 31 with 3960 and 39601. The SeismicRegion is
                ' the same as in the basic branch; only the area codes are longer.
                Case -2 To 7.99999
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3960
                    RSRV.SubAreaCode = 39601
                Case 8 To 11.99999
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3970
                    RSRV.SubAreaCode = 39701
                ' Basic code 400 gives the round values 4000 and 40001. They come from the same
                ' pattern and are not a special case.
                Case 12 To 22.99999
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 4000
                    RSRV.SubAreaCode = 40001
                Case 23 To 26.99999
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3700
                    RSRV.SubAreaCode = 37001
                Case 27 To 30.99999
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3710
                    RSRV.SubAreaCode = 37101
                Case 31 To 34.99999
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3720
                    RSRV.SubAreaCode = 37201
                Case 35 To 40.99999
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3740
                    RSRV.SubAreaCode = 37401
                Case 41 To 44.99999
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3750
                    RSRV.SubAreaCode = 37501
                Case 45 To 45.99999
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3460
                    RSRV.SubAreaCode = 34601
                Case 46 To 49.99999
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3470
                    RSRV.SubAreaCode = 34701
                Case 50 To 60.99999
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3480
                    RSRV.SubAreaCode = 34801
                Case 61 To 64.99999
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3490
                    RSRV.SubAreaCode = 34901
                ' Region 47 starts at 65 here just as in the basic branch. Its codes 7090, 7100
                ' and 7110 come from 709, 710 and 711.
                Case 65 To 70.99999
                    RSRV.SeismicRegion = 47
                    RSRV.GeoAreaCode = 7090
                    RSRV.SubAreaCode = 70901
                Case 71 To 73.99999
                    RSRV.SeismicRegion = 47
                    RSRV.GeoAreaCode = 7100
                    RSRV.SubAreaCode = 71001
                Case 74 To 74.99999
                    RSRV.SeismicRegion = 47
                    RSRV.GeoAreaCode = 7110
                    RSRV.SubAreaCode = 71101
                Case 75 To 77.99999
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3020
                    RSRV.SubAreaCode = 30201
                Case 78 To 79.99999
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3040
                    RSRV.SubAreaCode = 30401
                Case 80 To 89.99999
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3060
                    RSRV.SubAreaCode = 30601
                Case 90 To 101.99999
                    RSRV.SeismicRegion = 27
                    RSRV.GeoAreaCode = 3250
                    RSRV.SubAreaCode = 32501
                Case 102 To 106.99999
                    RSRV.SeismicRegion = 27
                    RSRV.GeoAreaCode = 3220
                    RSRV.SubAreaCode = 32201
                Case 107 To 120.99999
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6640
                    RSRV.SubAreaCode = 66401
                Case 121 To 124.99999
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6650
                    RSRV.SubAreaCode = 66501
                ' Region 20 spans four cases from 125 through 136.99999, with GeoAreaCode values
                ' 2310, 2320, 2330 and 2320.
                Case 125 To 129.99999
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 2310
                    RSRV.SubAreaCode = 23101
                Case 130 To 132.99999
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 2320
                    RSRV.SubAreaCode = 23201
                Case 133 To 135.99999
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 2330
                    RSRV.SubAreaCode = 23301
                ' Because this range shares codes with 130 through 132.99999, a caller grouping by
                ' SubAreaCode sees Lon = 131 and Lon = 136.5 together under 23201, while Lon = 134
                ' stands apart under 23301.
                Case 136 To 136.99999
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 2320
                    RSRV.SubAreaCode = 23201
                Case 137 To 139.99999
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2300
                    RSRV.SubAreaCode = 23001
                Case 140 To 140.99999
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2280
                    RSRV.SubAreaCode = 22801
                ' The codes 2290 and 22901 come from basic code 229. Lon = 145 gets these codes
                ' with region 19.
                Case 141 To 147.99999
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2290
                    RSRV.SubAreaCode = 22901
                ' Like the basic branch, this open-ended case also catches values above 180. It
                ' repeats the 6110 and 61101 codes of the -180 case.
                Case Is >= 148
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101

            End Select

        End If
        ' One object is returned in both modes, so callers must know which GLRegions value was passed to
        ' read the codes correctly. For example, 611 and 6110 mean the same area in the two
        ' schemes.
        Return RSRV
    End Function
End Class
