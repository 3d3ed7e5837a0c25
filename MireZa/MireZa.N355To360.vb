' Looks up fixed code triples for one longitude by running it through one of two parallel Select
' Case tables of consecutive longitude ranges. Both tables use the same range bounds and the same
' seismic region for each range. The Boolean argument only decides which area-code numbering
' scheme is written into the result. The lowest range and the open-ended top range share their
' codes, so -175 and 150 give the same triple. No field of MireZa is read or written, so calls
' need no order and share no state.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region and geographic area codes for a longitude in this function's
    ''' latitude band. When GLRegions is False the area and sub-area codes are equal. When GLRegions is True
    ''' each area code is ten times its standard value and the sub-area code is that times ten plus
    ''' one (standard 38 becomes 380 and 3801). A new RegionCodes is built on every call. If Lon matches no
    ''' Case, that object is returned as New RegionCodes() made it, with none of its three fields set here.
    ''' </summary>
    Private Function N355To360(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is built for each call, so a caller may keep or change the returned
        ' object without affecting later lookups; nothing is cached between calls.
        Dim RSRV As New RegionCodes()
        ' The two branches hold the same ranges in the same order. A change to a bound or a
        ' seismic region in one branch must be made in the other too, or the two numbering schemes
        ' will disagree for that longitude.
        If GLRegions = False Then

            ' The Case bounds are Double literals: the # suffix marks them, and plain decimals
            ' such as -130.00001 are Double as well. Each test therefore widens the Decimal Lon to
            ' Double before comparing. Select Case takes the first Case that matches, and these
            ' ranges do not overlap, so their order in the list does not change the result.
            Select Case Lon
                ' This is the lower edge of the whole table. A Lon below -180, such as -180.5,
                ' matches no Case in either branch, because the only open-ended Case is the one at
                ' 148 and above.
                Case -180.0# To -130.00001
                    With RSRV
                        ' This gives the same triple as the Case Is >= 148 at the end, so -175 and
                        ' 150 both yield seismic region 39 with area 611.
                        .SeismicRegion = 39
                        .GeoAreaCode = 611
                        .SubAreaCode = 611
                    End With

                ' Negative ranges end at -X.00001 so that the whole number -X itself starts the
                ' next range. -130.0 lands here, while -130.5 belongs to the range above.
                Case -130.0# To -122.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 38
                        .SubAreaCode = 38
                    End With

                ' Worked bound: -122.0 gives area 39, not 38, because the previous range stops at
                ' -122.00001. -118 also gives 39.
                Case -122.0# To -116.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 39
                        .SubAreaCode = 39
                    End With

                Case -116.0# To -114.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 40
                        .SubAreaCode = 40
                    End With

                ' Seismic region 3 covers four adjacent ranges from -130 up to just below -112,
                ' with areas 38, 39, 40 and 42. Area 41 does not occur anywhere in this table.
                Case -114.0# To -112.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 42
                        .SubAreaCode = 42
                    End With

                ' From -112 the seismic region changes to 34 and stays there through -69.00001,
                ' across nine ranges. For example, -110 gives region 34 with area 495.
                Case -112.0# To -109.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 495
                        .SubAreaCode = 495
                    End With

                ' -109.0 itself opens this range, and -105 gives area 496.
                Case -109.0# To -103.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 496
                        .SubAreaCode = 496
                    End With

                Case -103.0# To -100.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 497
                        .SubAreaCode = 497
                    End With

                Case -100.0# To -95.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 499
                        .SubAreaCode = 499
                    End With

                ' This is the narrowest negative range, one degree wide. -94.5 gives area 501,
                ' while -94.0 already falls to the next Case with area 502.
                Case -95.0# To -94.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 501
                        .SubAreaCode = 501
                    End With

                Case -94.0# To -90.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 502
                        .SubAreaCode = 502
                    End With

                ' Area codes here climb with longitude but skip values (502, 506, 512), so one
                ' range's area cannot be derived from its neighbour. Each must be read from its
                ' own Case.
                Case -90.0# To -84.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 506
                        .SubAreaCode = 506
                    End With

                Case -84.0# To -75.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 512
                        .SubAreaCode = 512
                    End With

                ' This is the last region-34 range. -70 gives area 513, while -69.0 switches to
                ' region 32.
                Case -75.0# To -69.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 513
                        .SubAreaCode = 513
                    End With

                ' This is the widest range, 30 degrees. Any Lon from -69.0 up to -39.00001, such
                ' as -50, gives seismic region 32 with area 402.
                Case -69.0# To -39.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 402
                        .SubAreaCode = 402
                    End With

                Case -39.0# To -35.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 403
                        .SubAreaCode = 403
                    End With

                Case -35.0# To -20.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 404
                        .SubAreaCode = 404
                    End With

                ' The seismic region is still 32, yet the area jumps to 739, far from the 402 to
                ' 404 of the ranges just before. -15 is an example.
                Case -20.0# To -10.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 739
                        .SubAreaCode = 739
                    End With

                ' Seismic region 31 begins at -10.0 and runs until just below 23, across five
                ' ranges.
                Case -10.0# To -8.00001
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 384
                        .SubAreaCode = 384
                    End With

                Case -8.0# To -2.00001
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 385
                        .SubAreaCode = 385
                    End With

                ' This is the only range that crosses zero. -2.0, 0 and 7.99999 all give area 396.
                Case -2.0# To 7.99999
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 396
                        .SubAreaCode = 396
                    End With

                ' Positive ranges end at N.99999, so the whole number N+1 opens the next range.
                ' 8.0 lands here, while 12.0 does not.
                Case 8.0# To 11.99999
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 397
                        .SubAreaCode = 397
                    End With

                ' The standard area 400 here is the same number the other branch returns as
                ' GeoAreaCode for -116.0 to -114.00001. A caller reading that code without knowing
                ' which mode produced it cannot tell the two apart.
                Case 12.0# To 22.99999
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 400
                        .SubAreaCode = 400
                    End With

                ' Seismic region 30 runs from 23.0 to 44.99999 over six ranges.
                Case 23.0# To 26.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 370
                        .SubAreaCode = 370
                    End With

                ' Area 369 sits between 370 and 371 by longitude, so area codes do not rise
                ' steadily eastward. 27.5 gives 369.
                Case 27.0# To 27.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 369
                        .SubAreaCode = 369
                    End With

                Case 28.0# To 30.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 371
                        .SubAreaCode = 371
                    End With

                Case 31.0# To 34.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 372
                        .SubAreaCode = 372
                    End With

                Case 35.0# To 40.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 374
                        .SubAreaCode = 374
                    End With

                Case 41.0# To 44.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 375
                        .SubAreaCode = 375
                    End With

                ' Seismic region 29 spans 45.0 to 64.99999. Within it, area 342 (61 to 63.99999)
                ' comes between 348 and 349, again out of numeric order.
                Case 45.0# To 46.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 346
                        .SubAreaCode = 346
                    End With

                Case 47.0# To 49.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 347
                        .SubAreaCode = 347
                    End With

                Case 50.0# To 60.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 348
                        .SubAreaCode = 348
                    End With

                Case 61.0# To 63.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 342
                        .SubAreaCode = 342
                    End With

                Case 64.0# To 64.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 349
                        .SubAreaCode = 349
                    End With

                ' This range is six degrees wide. Every Lon from 65.0 through 70.99999 gives
                ' seismic region 48 and area 718.
                Case 65.0# To 70.99999
                    With RSRV
                        .SeismicRegion = 48
                        .GeoAreaCode = 718
                        .SubAreaCode = 718
                    End With

                ' Region 47 sits between two ranges of region 48. 72 gives 47 with area 710, while
                ' 70 and 73 give 48.
                Case 71.0# To 72.99999
                    With RSRV
                        .SeismicRegion = 47
                        .GeoAreaCode = 710
                        .SubAreaCode = 710
                    End With

                Case 73.0# To 74.99999
                    With RSRV
                        .SeismicRegion = 48
                        .GeoAreaCode = 720
                        .SubAreaCode = 720
                    End With

                Case 75.0# To 78.99999
                    With RSRV
                        .SeismicRegion = 26
                        .GeoAreaCode = 302
                        .SubAreaCode = 302
                    End With

                Case 79.0# To 80.99999
                    With RSRV
                        .SeismicRegion = 26
                        .GeoAreaCode = 304
                        .SubAreaCode = 304
                    End With

                ' This one-degree range, 81.0 to 81.99999, puts seismic region 27 between ranges
                ' of region 26. 80.5 gives 26 and 81.5 gives 27.
                Case 81.0# To 81.99999
                    With RSRV
                        .SeismicRegion = 27
                        .GeoAreaCode = 321
                        .SubAreaCode = 321
                    End With

                ' Eight degrees, 82.0 to 89.99999, return to region 26 with area 306. 85 is an
                ' example.
                Case 82.0# To 89.99999
                    With RSRV
                        .SeismicRegion = 26
                        .GeoAreaCode = 306
                        .SubAreaCode = 306
                    End With

                ' This range is thirteen degrees wide. 95 gives seismic region 27 with area 325.
                Case 90.0# To 102.99999
                    With RSRV
                        .SeismicRegion = 27
                        .GeoAreaCode = 325
                        .SubAreaCode = 325
                    End With

                Case 103.0# To 108.99999
                    With RSRV
                        .SeismicRegion = 27
                        .GeoAreaCode = 322
                        .SubAreaCode = 322
                    End With

                ' Seismic region 41 appears in two places, 109 to 124.99999 and 130 to 131.99999,
                ' with region 20 at 125 to 129.99999 between them.
                Case 109.0# To 120.99999
                    With RSRV
                        .SeismicRegion = 41
                        .GeoAreaCode = 664
                        .SubAreaCode = 664
                    End With

                Case 121.0# To 124.99999
                    With RSRV
                        .SeismicRegion = 41
                        .GeoAreaCode = 665
                        .SubAreaCode = 665
                    End With

                Case 125.0# To 129.99999
                    With RSRV
                        .SeismicRegion = 20
                        .GeoAreaCode = 231
                        .SubAreaCode = 231
                    End With

                ' The table returns to region 41 for two degrees. 131 gives area 660, while 132
                ' opens region 20 again with area 232.
                Case 130.0# To 131.99999
                    With RSRV
                        .SeismicRegion = 41
                        .GeoAreaCode = 660
                        .SubAreaCode = 660
                    End With

                Case 132.0# To 136.99999
                    With RSRV
                        .SeismicRegion = 20
                        .GeoAreaCode = 232
                        .SubAreaCode = 232
                    End With

                ' Region 19 covers 137 to 147.99999 over four ranges, with areas 227, 230, 228 and
                ' 229 in longitude order.
                Case 137.0# To 138.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 227
                        .SubAreaCode = 227
                    End With

                ' In this one-degree range, 139.5 gives area 230, which lies between 227 before it
                ' and 228 after it in longitude order.
                Case 139.0# To 139.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 230
                        .SubAreaCode = 230
                    End With

                Case 140.0# To 141.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 228
                        .SubAreaCode = 228
                    End With

                ' This is the last bounded range. 147.99999 still gives area 229, and 148.0 goes
                ' to the open-ended Case below.
                Case 142.0# To 147.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 229
                        .SubAreaCode = 229
                    End With

                ' This Case is open-ended at the top, so every Lon from 148 upward matches here,
                ' including values past 180 such as 200. The table has no upper limit.
                Case Is >= 148.0#
                    With RSRV
                        .SeismicRegion = 39
                        .GeoAreaCode = 611
                        .SubAreaCode = 611
                    End With

            End Select
        Else
            ' This table has the same bounds, order and seismic regions as the first Select Case.
            ' Only GeoAreaCode and SubAreaCode differ, and in this branch the two are never equal.
            Select Case Lon
                Case -180.0# To -130.00001
                    With RSRV
                        .SeismicRegion = 39
                        .GeoAreaCode = 6110
                        ' Worked example: -170 gives seismic region 39, area 6110 and sub-area
                        ' 61101. 150 gives the same three values through the last Case.
                        .SubAreaCode = 61101
                    End With

                Case -130.0# To -122.00001
                    With RSRV
                        .SeismicRegion = 3
                        ' -125 gives 380 and 3801 here, against 38 and 38 in the other branch.
                        .GeoAreaCode = 380
                        .SubAreaCode = 3801
                    End With

                Case -122.0# To -116.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 390
                        .SubAreaCode = 3901
                    End With

                Case -116.0# To -114.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 400
                        .SubAreaCode = 4001
                    End With

                Case -114.0# To -112.00001
                    With RSRV
                        .SeismicRegion = 3
                        .GeoAreaCode = 420
                        .SubAreaCode = 4201
                    End With

                ' -110 gives region 34 with 4950 and 49501.
                Case -112.0# To -109.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 4950
                        .SubAreaCode = 49501
                    End With

                Case -109.0# To -103.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 4960
                        .SubAreaCode = 49601
                    End With

                Case -103.0# To -100.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 4970
                        .SubAreaCode = 49701
                    End With

                Case -100.0# To -95.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 4990
                        .SubAreaCode = 49901
                    End With

                ' -94.5 gives 5010 and 50101, while -94.0 moves on to 5020.
                Case -95.0# To -94.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 5010
                        .SubAreaCode = 50101
                    End With

                Case -94.0# To -90.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 5020
                        .SubAreaCode = 50201
                    End With

                Case -90.0# To -84.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 5060
                        .SubAreaCode = 50601
                    End With

                Case -84.0# To -75.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 5120
                        .SubAreaCode = 51201
                    End With

                Case -75.0# To -69.00001
                    With RSRV
                        .SeismicRegion = 34
                        .GeoAreaCode = 5130
                        .SubAreaCode = 51301
                    End With

                Case -69.0# To -39.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 4020
                        .SubAreaCode = 40201
                    End With

                Case -39.0# To -35.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 4030
                        .SubAreaCode = 40301
                    End With

                Case -35.0# To -20.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 4040
                        .SubAreaCode = 40401
                    End With

                ' -15 gives 7390 and 73901, the same jump away from the 4020 to 4040 run seen in
                ' the standard table.
                Case -20.0# To -10.00001
                    With RSRV
                        .SeismicRegion = 32
                        .GeoAreaCode = 7390
                        .SubAreaCode = 73901
                    End With

                Case -10.0# To -8.00001
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 3840
                        .SubAreaCode = 38401
                    End With

                Case -8.0# To -2.00001
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 3850
                        .SubAreaCode = 38501
                    End With

                ' Lon = 0 lands here, giving 3960 and 39601.
                Case -2.0# To 7.99999
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 3960
                        .SubAreaCode = 39601
                    End With

                Case 8.0# To 11.99999
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 3970
                        .SubAreaCode = 39701
                    End With

                ' Longitudes from 12.0 through 22.99999, such as 15, give 4000 and 40001. 11.99999
                ' still belongs to the Case above, with 3970.
                Case 12.0# To 22.99999
                    With RSRV
                        .SeismicRegion = 31
                        .GeoAreaCode = 4000
                        .SubAreaCode = 40001
                    End With

                Case 23.0# To 26.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 3700
                        .SubAreaCode = 37001
                    End With

                ' 27.5 gives 3690 and 36901, keeping the out-of-order position that 369 has in the
                ' standard table.
                Case 27.0# To 27.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 3690
                        .SubAreaCode = 36901
                    End With

                Case 28.0# To 30.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 3710
                        .SubAreaCode = 37101
                    End With

                Case 31.0# To 34.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 3720
                        .SubAreaCode = 37201
                    End With

                Case 35.0# To 40.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 3740
                        .SubAreaCode = 37401
                    End With

                Case 41.0# To 44.99999
                    With RSRV
                        .SeismicRegion = 30
                        .GeoAreaCode = 3750
                        .SubAreaCode = 37501
                    End With

                Case 45.0# To 46.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 3460
                        .SubAreaCode = 34601
                    End With

                Case 47.0# To 49.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 3470
                        .SubAreaCode = 34701
                    End With

                Case 50.0# To 60.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 3480
                        .SubAreaCode = 34801
                    End With

                Case 61.0# To 63.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 3420
                        .SubAreaCode = 34201
                    End With

                Case 64.0# To 64.99999
                    With RSRV
                        .SeismicRegion = 29
                        .GeoAreaCode = 3490
                        .SubAreaCode = 34901
                    End With

                ' 68 gives region 48 with 7180 and 71801, while 72 gives region 47 with 7100 and
                ' 71001.
                Case 65.0# To 70.99999
                    With RSRV
                        .SeismicRegion = 48
                        .GeoAreaCode = 7180
                        .SubAreaCode = 71801
                    End With

                Case 71.0# To 72.99999
                    With RSRV
                        .SeismicRegion = 47
                        .GeoAreaCode = 7100
                        .SubAreaCode = 71001
                    End With

                Case 73.0# To 74.99999
                    With RSRV
                        .SeismicRegion = 48
                        .GeoAreaCode = 7200
                        .SubAreaCode = 72001
                    End With

                Case 75.0# To 78.99999
                    With RSRV
                        .SeismicRegion = 26
                        .GeoAreaCode = 3020
                        .SubAreaCode = 30201
                    End With

                Case 79.0# To 80.99999
                    With RSRV
                        .SeismicRegion = 26
                        .GeoAreaCode = 3040
                        .SubAreaCode = 30401
                    End With

                ' 81.5 gives region 27 with 3210 and 32101, between two region-26 ranges.
                Case 81.0# To 81.99999
                    With RSRV
                        .SeismicRegion = 27
                        .GeoAreaCode = 3210
                        .SubAreaCode = 32101
                    End With

                Case 82.0# To 89.99999
                    With RSRV
                        .SeismicRegion = 26
                        .GeoAreaCode = 3060
                        .SubAreaCode = 30601
                    End With

                Case 90.0# To 102.99999
                    With RSRV
                        .SeismicRegion = 27
                        .GeoAreaCode = 3250
                        .SubAreaCode = 32501
                    End With

                Case 103.0# To 108.99999
                    With RSRV
                        .SeismicRegion = 27
                        .GeoAreaCode = 3220
                        .SubAreaCode = 32201
                    End With

                Case 109.0# To 120.99999
                    With RSRV
                        .SeismicRegion = 41
                        .GeoAreaCode = 6640
                        .SubAreaCode = 66401
                    End With

                Case 121.0# To 124.99999
                    With RSRV
                        .SeismicRegion = 41
                        .GeoAreaCode = 6650
                        .SubAreaCode = 66501
                    End With

                Case 125.0# To 129.99999
                    With RSRV
                        .SeismicRegion = 20
                        .GeoAreaCode = 2310
                        .SubAreaCode = 23101
                    End With

                ' 131 gives 6600 and 66001, while 132 opens 2320 and 23201.
                Case 130.0# To 131.99999
                    With RSRV
                        .SeismicRegion = 41
                        .GeoAreaCode = 6600
                        .SubAreaCode = 66001
                    End With

                Case 132.0# To 136.99999
                    With RSRV
                        .SeismicRegion = 20
                        .GeoAreaCode = 2320
                        .SubAreaCode = 23201
                    End With

                Case 137.0# To 138.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 2270
                        .SubAreaCode = 22701
                    End With

                ' 139.5 gives 2300 and 23001.
                Case 139.0# To 139.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 2300
                        .SubAreaCode = 23001
                    End With

                Case 140.0# To 141.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 2280
                        .SubAreaCode = 22801
                    End With

                Case 142.0# To 147.99999
                    With RSRV
                        .SeismicRegion = 19
                        .GeoAreaCode = 2290
                        .SubAreaCode = 22901
                    End With

                ' Like its counterpart in the other branch, this Case is open-ended. 148.0, 179.9
                ' and 200 all give 6110 and 61101.
                Case Is >= 148.0#
                    With RSRV
                        .SeismicRegion = 39
                        .GeoAreaCode = 6110
                        .SubAreaCode = 61101
                    End With

            End Select
        End If
        ' If no Case matched, the object comes back with none of SeismicRegion, GeoAreaCode or
        ' SubAreaCode set by this function. A caller cannot tell that case apart from a match
        ' without knowing how RegionCodes initialises those fields.
        Return RSRV
    End Function

End Class
