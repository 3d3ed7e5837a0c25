' Turns a longitude into a seismic region number, a geographic area code and a sub-area code by
' walking a chain of longitude ranges from -180 upward. A single private function does all the
' work. The Boolean picks one of two parallel Select Case tables, the first matching range fills a
' fresh RegionCodes, and that object goes back to the caller. Only the two parameters and the new
' local object are read or written, so calls share no state and can run in any order.
Imports System.Web.HttpContext
Imports System.Runtime.Serialization.Formatters.Binary
Imports CommonLibrary


Partial Public Class MireZa
    ''' <summary>
    ''' Maps Lon to a seismic region and area codes for this band. It returns a new RegionCodes each call,
    ''' and Lon is not modified. GLRegions chooses between the two code tables below. Both tables cover
    ''' the same longitude ranges and give the same SeismicRegion for each range.
    ''' </summary>
    Private Function N390To395(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' ret starts with the fields New RegionCodes gives it. A Lon below -180 matches no Case, so it
        ' comes back with those values unchanged.
        Dim ret As New RegionCodes

        ' With GLRegions False, SubAreaCode is always set equal to GeoAreaCode. Callers that read either
        ' field get the same number.
        If Not GLRegions Then
            ' Select Case tests the Decimal Lon against each Case from the top and runs only the
            ' first one that matches. Each range is closed at both ends: its lower bound is a
            ' whole degree and its upper bound sits 0.00001 below the next range's lower bound. A
            ' whole-degree boundary therefore belongs to the range that starts there. No two
            ' ranges overlap, so reordering the Cases would not change any result.
            Select Case Lon
                ' Worked case: Lon = -150 lies between -180 and -132.00001, so it gives region 39
                ' with code 611. Lon = -132 is greater than -132.00001, so it misses this Case and
                ' is taken by the next one.
                Case -180 To -132.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ret.SubAreaCode = 611
                ' Region 3 covers four ranges from -132 through -114.00001, with area codes 34,
                ' 35, 36 and 37. Lon = -125 is greater than -125.00001, so it lands in the
                ' following range and returns 35.
                Case -132 To -125.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 34
                    ret.SubAreaCode = 34
                Case -125 To -123.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 35
                    ret.SubAreaCode = 35
                Case -123 To -120.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 36
                    ret.SubAreaCode = 36
                Case -120 To -114.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 37
                    ret.SubAreaCode = 37
                ' Region 34 runs across thirteen ranges from -114 to -69.00001. Its area codes go
                ' 478 to 483, then 467, 469 and 471, then 491 to 494, then 513. They do not rise
                ' with longitude, so a code cannot be derived from a range's position.
                Case -114 To -109.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 478
                    ret.SubAreaCode = 478
                Case -109 To -102.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 479
                    ret.SubAreaCode = 479
                Case -102 To -95.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 480
                    ret.SubAreaCode = 480
                ' This range is one degree wide. Lon = -94.5 returns 482, while -94 itself falls
                ' to the next Case and returns 483.
                Case -95 To -94.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 482
                    ret.SubAreaCode = 482
                Case -94 To -91.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 483
                    ret.SubAreaCode = 483

                Case -91 To -87.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 467
                    ret.SubAreaCode = 467
                Case -87 To -85.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 469
                    ret.SubAreaCode = 469
                Case -85 To -81.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 471
                    ret.SubAreaCode = 471
                Case -81 To -79.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 491
                    ret.SubAreaCode = 491
                Case -79 To -77.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 492
                    ret.SubAreaCode = 492
                Case -77 To -75.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 493
                    ret.SubAreaCode = 493
                Case -75 To -74.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 494
                    ret.SubAreaCode = 494
                Case -74 To -69.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 513
                    ret.SubAreaCode = 513

                ' At 34 degrees this is the widest range in the table, and it opens region 32. Lon
                ' = -50 returns 402.
                Case -69 To -35.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                Case -35 To -33.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 404
                    ret.SubAreaCode = 404
                Case -33 To -27.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 405
                    ret.SubAreaCode = 405
                ' Codes 404 and 402 come back here after their use at -35 To -33.00001 and -69 To
                ' -35.00001, so region 32 reads 402, 404, 405, 404, 402 from west to east. One
                ' GeoAreaCode can therefore stand for two separate spans, and a code alone does
                ' not identify a single range.
                Case -27 To -20.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 404
                    ret.SubAreaCode = 404
                Case -20 To -10.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                ' Region 31 begins at -10 and runs through 20.99999 over eight ranges.
                Case -10 To -7.00001D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 376
                    ret.SubAreaCode = 376
                ' This range crosses zero: Lon = -3, 0 and 0.5 all return 377, and Lon = 1 starts
                ' code 386. The upper bound is 0.99999 because the next range begins at 1.
                Case -7 To 0.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 377
                    ret.SubAreaCode = 377
                Case 1 To 4.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 386
                    ret.SubAreaCode = 386
                Case 5 To 7.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 387
                    ret.SubAreaCode = 387
                Case 8 To 9.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 388
                    ret.SubAreaCode = 388
                Case 10 To 14.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 389
                    ret.SubAreaCode = 389
                Case 15 To 18.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 390
                    ret.SubAreaCode = 390
                ' Lon = 20.99999 is the last value in region 31. Lon = 21 moves into region 30.
                Case 19 To 20.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 392
                    ret.SubAreaCode = 392

                ' Region 30 spans 21 through 43.99999 with codes 364, 365 and 366. The last range
                ' is 18 degrees wide, so Lon = 30 and Lon = 43 both give 366.
                Case 21 To 22.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 364
                    ret.SubAreaCode = 364
                Case 23 To 25.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 365
                    ret.SubAreaCode = 365
                Case 26 To 43.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 366
                    ret.SubAreaCode = 366

                ' Region 29 spans 44 through 64.99999. Its codes go 344, 338, 340, 339, again not
                ' in longitude order.
                Case 44 To 48.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 344
                    ret.SubAreaCode = 344
                Case 49 To 52.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 338
                    ret.SubAreaCode = 338
                Case 53 To 62.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 340
                    ret.SubAreaCode = 340
                Case 63 To 64.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 339
                    ret.SubAreaCode = 339

                ' Region 48 spans 65 through 73.99999 in four ranges with codes 714, 715, 716 and
                ' 719.
                Case 65 To 67.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 714
                    ret.SubAreaCode = 714
                Case 68 To 71.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 715
                    ret.SubAreaCode = 715

                ' These two ranges are one degree each. Lon = 72.4 gives 716, and Lon = 73 gives
                ' 719.
                Case 72 To 72.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 716
                    ret.SubAreaCode = 716
                Case 73 To 73.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 719
                    ret.SubAreaCode = 719

                ' Region 27 starts here with a 20-degree range. Lon = 80 gives 321, and Lon = 94
                ' moves to 322.
                Case 74 To 93.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 321
                    ret.SubAreaCode = 321
                Case 94 To 100.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 322
                    ret.SubAreaCode = 322
                Case 101 To 110.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 323
                    ret.SubAreaCode = 323

                ' Region 41 spans 111 through 135.99999 with codes 658, 659 and 660.
                Case 111 To 123.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 658
                    ret.SubAreaCode = 658
                Case 124 To 128.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 659
                    ret.SubAreaCode = 659
                Case 129 To 135.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 660
                    ret.SubAreaCode = 660

                ' Region 19 spans 136 through 147.99999. Its codes go 223, then 226 to 229.
                Case 136 To 138.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 223
                    ret.SubAreaCode = 223
                ' Only Lon from 139 to 139.99999 returns 226. Lon = 140 gives 227.
                Case 139 To 139.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 226
                    ret.SubAreaCode = 226
                Case 140 To 141.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 227
                    ret.SubAreaCode = 227
                Case 142 To 142.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 228
                    ret.SubAreaCode = 228
                Case 143 To 147.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 229
                    ret.SubAreaCode = 229

                ' Case Is has no upper limit, so 148, 180 and any larger Lon all get region 39 and
                ' code 611. Those are the same values as the -180 range, so region 39 sits at both
                ' ends of the table.
                Case Is >= 148
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ret.SubAreaCode = 611
            End Select
        Else
            ' The GLRegions table keeps the same range boundaries and the same SeismicRegion values as
            ' the table above. GeoAreaCode is the standard code times 10. SubAreaCode is that
            ' value times 10 plus 1. For example, standard 611 becomes 6110 and 61101, and
            ' standard 34 becomes 340 and 3401. A boundary or region change made in one table must
            ' be repeated in the other.
            Select Case Lon
                ' This is the GLRegions counterpart of the wrapping range. It must still match the final
                ' Case Is >= 148 in this table, which also returns 6110 and 61101.
                Case -180 To -132.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101
                ' The two codes differ between the tables even for the same input. Yet GeoAreaCode
                ' 340 here equals the standard-table code for Lon 53 to 62.99999, so GeoAreaCode
                ' alone cannot show which table produced it. SubAreaCode can: in this table every
                ' value ends in 1 and is at least 3401, while the standard table never exceeds
                ' 719.
                Case -132 To -125.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 340
                    ret.SubAreaCode = 3401
                Case -125 To -123.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 350
                    ret.SubAreaCode = 3501
                Case -123 To -120.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 360
                    ret.SubAreaCode = 3601
                Case -120 To -114.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 370
                    ret.SubAreaCode = 3701
                ' Region 34 starts here as in the standard table. Standard 478 becomes 4780 and
                ' 47801, and the out-of-order sequence 4780 to 4830, 4670 to 4710, 4910 to 4940,
                ' 5130 carries over unchanged.
                Case -114 To -109.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4780
                    ret.SubAreaCode = 47801
                Case -109 To -102.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4790
                    ret.SubAreaCode = 47901
                Case -102 To -95.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4800
                    ret.SubAreaCode = 48001
                ' Lon = -94.5 returns 4820 and 48201. Lon = -94 falls through to 4830 and 48301.
                Case -95 To -94.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4820
                    ret.SubAreaCode = 48201
                Case -94 To -91.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4830
                    ret.SubAreaCode = 48301

                Case -91 To -87.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4670
                    ret.SubAreaCode = 46701
                Case -87 To -85.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4690
                    ret.SubAreaCode = 46901
                Case -85 To -81.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4710
                    ret.SubAreaCode = 47101
                Case -81 To -79.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4910
                    ret.SubAreaCode = 49101
                Case -79 To -77.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4920
                    ret.SubAreaCode = 49201
                Case -77 To -75.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4930
                    ret.SubAreaCode = 49301
                Case -75 To -74.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4940
                    ret.SubAreaCode = 49401
                Case -74 To -69.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 5130
                    ret.SubAreaCode = 51301

                ' The reused codes carry over into this table. 4020 and 40201 appear for both -69
                ' To -35.00001 and -20 To -10.00001. 4040 and 40401 appear for both -35 To
                ' -33.00001 and -27 To -20.00001.
                Case -69 To -35.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -35 To -33.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4040
                    ret.SubAreaCode = 40401
                Case -33 To -27.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4050
                    ret.SubAreaCode = 40501
                Case -27 To -20.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4040
                    ret.SubAreaCode = 40401
                Case -20 To -10.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -10 To -7.00001D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3760
                    ret.SubAreaCode = 37601
                ' Lon = 0 gives 3770 and 37701, which is standard 377 scaled by the rule above.
                Case -7 To 0.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3770
                    ret.SubAreaCode = 37701
                Case 1 To 4.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3860
                    ret.SubAreaCode = 38601
                Case 5 To 7.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3870
                    ret.SubAreaCode = 38701
                Case 8 To 9.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3880
                    ret.SubAreaCode = 38801
                Case 10 To 14.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3890
                    ret.SubAreaCode = 38901
                Case 15 To 18.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3900
                    ret.SubAreaCode = 39001
                Case 19 To 20.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3920
                    ret.SubAreaCode = 39201

                ' Region 30 in this table gives 3640, 3650 and 3660, with matching sub-area codes
                ' 36401, 36501 and 36601.
                Case 21 To 22.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3640
                    ret.SubAreaCode = 36401
                Case 23 To 25.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3650
                    ret.SubAreaCode = 36501
                Case 26 To 43.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3660
                    ret.SubAreaCode = 36601

                ' Region 29 codes 3440, 3380, 3400 and 3390 keep the standard table's
                ' non-ascending order.
                Case 44 To 48.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3440
                    ret.SubAreaCode = 34401
                Case 49 To 52.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3380
                    ret.SubAreaCode = 33801
                Case 53 To 62.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3400
                    ret.SubAreaCode = 34001
                Case 63 To 64.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3390
                    ret.SubAreaCode = 33901

                ' Region 48 spans the same 65 through 73.99999. Lon = 66 gives 7140 and 71401.
                Case 65 To 67.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7140
                    ret.SubAreaCode = 71401
                Case 68 To 71.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7150
                    ret.SubAreaCode = 71501

                Case 72 To 72.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7160
                    ret.SubAreaCode = 71601
                Case 73 To 73.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7190
                    ret.SubAreaCode = 71901

                ' Lon = 80 gives 3210 and 32101, the scaled form of standard 321.
                Case 74 To 93.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3210
                    ret.SubAreaCode = 32101
                Case 94 To 100.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3220
                    ret.SubAreaCode = 32201
                Case 101 To 110.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3230
                    ret.SubAreaCode = 32301

                ' Region 41 codes here are 6580, 6590 and 6600. Standard 660 times 10 gives 6600,
                ' and 6600 times 10 plus 1 gives 66001.
                Case 111 To 123.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6580
                    ret.SubAreaCode = 65801
                Case 124 To 128.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6590
                    ret.SubAreaCode = 65901
                Case 129 To 135.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6600
                    ret.SubAreaCode = 66001

                Case 136 To 138.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2230
                    ret.SubAreaCode = 22301
                ' The one-degree range 139 to 139.99999 gives 2260 and 22601.
                Case 139 To 139.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2260
                    ret.SubAreaCode = 22601
                Case 140 To 141.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2270
                    ret.SubAreaCode = 22701
                Case 142 To 142.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2280
                    ret.SubAreaCode = 22801
                Case 143 To 147.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2290
                    ret.SubAreaCode = 22901

                ' The same open-ended rule applies as in the first table. Lon = 148 or 180 gives
                ' region 39 with 6110 and 61101, matching the -180 range of this table.
                Case Is >= 148
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101
            End Select
        End If

        ' ret is always returned. Unmatched input gives an RegionCodes that was never assigned, not an
        ' exception, so callers need to check for that case themselves.
        Return ret
    End Function
End Class
