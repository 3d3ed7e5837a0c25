' Provides one private lookup for the MireZa class. A Decimal longitude is rounded down to five
' decimal places and matched against an ordered set of longitude ranges, and the matching range
' fills a new RegionCodes with a seismic region number, a geographic area code and a sub-area
' code. A Boolean flag chooses between two parallel tables that share every breakpoint, and the
' second table's codes follow a fixed pattern from the first. No state is kept between calls.
' Being Private, the function is reached only from code inside MireZa.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude within this latitude band to a seismic region, a geographic area code
    ''' and a sub-area code. When GLRegions is False the basic scheme is used; otherwise the detailed
    ''' scheme is used. Both branches use the same longitude breakpoints and the same
    ''' SeismicRegion values, so a change to one table must be copied to the other.
    ''' </summary>
    Private Function N325To330(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is built on every call, so separate calls never hand back the same
        ' instance. Any field that no Case assigns keeps whatever value RegionCodes gives it on
        ' construction.
        Dim Region As New RegionCodes
        ' Only an explicit False selects the basic table, where every row assigns GeoAreaCode and
        ' SubAreaCode the same number. True goes to the detailed table in the Else branch.
        If GLRegions = False Then
            ' Each range's lower bound is inclusive and its upper bound stops 0.00001 short of
            ' the next whole degree. An exact boundary such as -125 therefore belongs to the
            ' eastern range. Lon is rounded down to five decimal places before matching, so a
            ' value such as -125.000005 falls in the western range.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Ranges are listed west to east and none overlap, so at most one Case can match
                ' and their order does not change the result. -180 itself matches here, while any
                ' value that rounds down below -180 matches nothing in this Select.
                Case -180 To -125.00001
                    Region.SeismicRegion = 39
                    Region.GeoAreaCode = 611
                    Region.SubAreaCode = 611
                ' The three ranges from -125 up to -112.00001 share SeismicRegion 3 and differ
                ' only in area code. Moving a breakpoint means editing the upper bound of one Case
                ' and the lower bound of the next, in both tables, while keeping the 0.00001 step
                ' so no gap opens.
                Case -125 To -118.00001
                    Region.SeismicRegion = 3
                    Region.GeoAreaCode = 38
                    Region.SubAreaCode = 38
                Case -118 To -115.00001
                    Region.SeismicRegion = 3
                    Region.GeoAreaCode = 45
                    Region.SubAreaCode = 45
                Case -115 To -112.00001
                    Region.SeismicRegion = 3
                    Region.GeoAreaCode = 46
                    Region.SubAreaCode = 46
                Case -112 To -109.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 495
                    Region.SubAreaCode = 495
                Case -109 To -103.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 496
                    Region.SubAreaCode = 496
                Case -103 To -100.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 498
                    Region.SubAreaCode = 498
                Case -100 To -95.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 500
                    Region.SubAreaCode = 500
                ' This range is one degree wide: -94.5 stays -94.5 after rounding and returns 503,
                ' while -94 exactly belongs to the next range and returns 504.
                Case -95 To -94.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 503
                    Region.SubAreaCode = 503
                Case -94 To -91.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 504
                    Region.SubAreaCode = 504
                Case -91 To -88.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 505
                    Region.SubAreaCode = 505
                ' Rounding down works toward negative infinity here. For example, -85.000003 times
                ' 100000 is -8500000.3, which floors to -8500001, giving -85.00001. That value
                ' returns 507 from this range rather than 509.
                Case -88 To -85.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 507
                    Region.SubAreaCode = 507
                Case -85 To -81.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 509
                    Region.SubAreaCode = 509
                Case -81 To -79.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 511
                    Region.SubAreaCode = 511
                Case -79 To -69.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 513
                    Region.SubAreaCode = 513
                ' Area code 402 is assigned to two ranges, -69 to -43.00001 and -32 to -22.00001,
                ' with 403 between them. Longitude order therefore cannot be recovered from a code
                ' on the assumption that each code covers one contiguous range.
                Case -69 To -43.00001
                    Region.SeismicRegion = 32
                    Region.GeoAreaCode = 402
                    Region.SubAreaCode = 402
                Case -43 To -32.00001
                    Region.SeismicRegion = 32
                    Region.GeoAreaCode = 403
                    Region.SubAreaCode = 403
                Case -32 To -22.00001
                    Region.SeismicRegion = 32
                    Region.GeoAreaCode = 402
                    Region.SubAreaCode = 402
                Case -22 To -10.00001
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 393
                    Region.SubAreaCode = 393
                Case -10 To -1.00001
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 395
                    Region.SubAreaCode = 395
                ' This range crosses zero, so -0.5 and 7.5 both give 396. Rounding down is what
                ' keeps 7.999995 out of the gap between 7.99999 and 8: it becomes 7.99999 and
                ' matches here. Without that rounding it would match no Case and Region would come
                ' back unassigned.
                Case -1 To 7.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 396
                    Region.SubAreaCode = 396
                Case 8 To 10.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 397
                    Region.SubAreaCode = 397
                ' 401 is assigned here and again for 19 to 24.99999, with 400 between them at 16
                ' to 18.99999. A value of 15.999995 rounds down to 15.99999 and stays in this row.
                Case 11 To 15.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 401
                    Region.SubAreaCode = 401
                Case 16 To 18.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 400
                    Region.SubAreaCode = 400
                Case 19 To 24.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 401
                    Region.SubAreaCode = 401
                Case 25 To 33.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 371
                    Region.SubAreaCode = 371
                Case 34 To 36.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 373
                    Region.SubAreaCode = 373
                Case 37 To 38.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 374
                    Region.SubAreaCode = 374
                ' For example, 45.999995 times 100000 is 4599999.5, which floors to 4599999,
                ' giving 45.99999. That value returns 375, while 46 exactly starts SeismicRegion
                ' 29 in the next row.
                Case 39 To 45.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 375
                    Region.SubAreaCode = 375
                Case 46 To 47.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 346
                    Region.SubAreaCode = 346
                Case 48 To 49.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 347
                    Region.SubAreaCode = 347
                Case 50 To 60.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 348
                    Region.SubAreaCode = 348
                Case 61 To 64.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 350
                    Region.SubAreaCode = 350
                ' SeismicRegion does not rise or fall steadily along the band. Going east it runs
                ' 29, 47, 26, 27, 26, 41, 20, 18 and then 39, so longitude order says nothing
                ' about the seismic number.
                Case 65 To 68.99999
                    Region.SeismicRegion = 47
                    Region.GeoAreaCode = 709
                    Region.SubAreaCode = 709
                Case 69 To 73.99999
                    Region.SeismicRegion = 47
                    Region.GeoAreaCode = 710
                    Region.SubAreaCode = 710
                Case 74 To 74.99999
                    Region.SeismicRegion = 47
                    Region.GeoAreaCode = 711
                    Region.SubAreaCode = 711
                Case 75 To 77.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 303
                    Region.SubAreaCode = 303
                Case 78 To 79.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 304
                    Region.SubAreaCode = 304
                Case 80 To 95.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 306
                    Region.SubAreaCode = 306
                ' One degree, 96 to 96.99999, switches to SeismicRegion 27 and area 325. The
                ' ranges on both sides return 26 and 306, so 95.5 and 97.5 give identical results
                ' while 96.5 does not.
                Case 96 To 96.99999
                    Region.SeismicRegion = 27
                    Region.GeoAreaCode = 325
                    Region.SubAreaCode = 325
                Case 97 To 97.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 306
                    Region.SubAreaCode = 306
                Case 98 To 107.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 307
                    Region.SubAreaCode = 307
                Case 108 To 121.99999
                    Region.SeismicRegion = 41
                    Region.GeoAreaCode = 664
                    Region.SubAreaCode = 664
                Case 122 To 125.99999
                    Region.SeismicRegion = 41
                    Region.GeoAreaCode = 666
                    Region.SubAreaCode = 666
                Case 126 To 127.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 234
                    Region.SubAreaCode = 234
                Case 128 To 131.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 235
                    Region.SubAreaCode = 235
                Case 132 To 134.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 236
                    Region.SubAreaCode = 236
                Case 135 To 136.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 237
                    Region.SubAreaCode = 237
                Case 137 To 143.99999
                    Region.SeismicRegion = 18
                    Region.GeoAreaCode = 211
                    Region.SubAreaCode = 211
                ' This open-ended Case has no upper limit, so 144, 179.9 and even 200 all give
                ' SeismicRegion 39 and area 611. These are the same codes as the -180 to
                ' -125.00001 range at the western end.
                Case Is >= 144
                    Region.SeismicRegion = 39
                    Region.GeoAreaCode = 611
                    Region.SubAreaCode = 611
            End Select
        Else
            ' The detailed table repeats the same rounding and the same breakpoints. With Decimal
            ' arithmetic, a Lon larger in magnitude than about 7.9E23 makes the multiplication by
            ' 100000 throw OverflowException before any Case is tested.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' In every row of this table, GeoAreaCode is the basic code times 10 and
                ' SubAreaCode is the basic code times 100 plus 1. For example, 611 becomes 6110
                ' and 61101. Keeping that relation when editing a row keeps the two branches
                ' consistent.
                Case -180 To -125.00001
                    Region.SeismicRegion = 39
                    Region.GeoAreaCode = 6110
                    Region.SubAreaCode = 61101
                ' Worked example: Lon = -120.25 rounds to itself and matches here, giving 3, 380
                ' and 3801. With GLRegions False the same longitude gives 3, 38 and 38.
                Case -125 To -118.00001
                    Region.SeismicRegion = 3
                    Region.GeoAreaCode = 380
                    Region.SubAreaCode = 3801
                Case -118 To -115.00001
                    Region.SeismicRegion = 3
                    Region.GeoAreaCode = 450
                    Region.SubAreaCode = 4501
                Case -115 To -112.00001
                    Region.SeismicRegion = 3
                    Region.GeoAreaCode = 460
                    Region.SubAreaCode = 4601
                Case -112 To -109.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 4950
                    Region.SubAreaCode = 49501
                Case -109 To -103.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 4960
                    Region.SubAreaCode = 49601
                Case -103 To -100.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 4980
                    Region.SubAreaCode = 49801
                Case -100 To -95.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5000
                    Region.SubAreaCode = 50001
                Case -95 To -94.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5030
                    Region.SubAreaCode = 50301
                Case -94 To -91.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5040
                    Region.SubAreaCode = 50401
                Case -91 To -88.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5050
                    Region.SubAreaCode = 50501
                Case -88 To -85.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5070
                    Region.SubAreaCode = 50701
                Case -85 To -81.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5090
                    Region.SubAreaCode = 50901
                Case -81 To -79.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5110
                    Region.SubAreaCode = 51101
                Case -79 To -69.00001
                    Region.SeismicRegion = 34
                    Region.GeoAreaCode = 5130
                    Region.SubAreaCode = 51301
                Case -69 To -43.00001
                    Region.SeismicRegion = 32
                    Region.GeoAreaCode = 4020
                    Region.SubAreaCode = 40201
                Case -43 To -32.00001
                    Region.SeismicRegion = 32
                    Region.GeoAreaCode = 4030
                    Region.SubAreaCode = 40301
                ' 4020 and 40201 appear twice, as in the basic table, so the detailed codes keep
                ' the same split layout around 4030.
                Case -32 To -22.00001
                    Region.SeismicRegion = 32
                    Region.GeoAreaCode = 4020
                    Region.SubAreaCode = 40201
                Case -22 To -10.00001
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 3930
                    Region.SubAreaCode = 39301
                Case -10 To -1.00001
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 3950
                    Region.SubAreaCode = 39501
                Case -1 To 7.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 3960
                    Region.SubAreaCode = 39601
                Case 8 To 10.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 3970
                    Region.SubAreaCode = 39701
                Case 11 To 15.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 4010
                    Region.SubAreaCode = 40101
                ' Lon = 17 matches here with 4000 and 40001. Lon = 15.999995 rounds down to
                ' 15.99999 and stays in the 4010 row above.
                Case 16 To 18.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 4000
                    Region.SubAreaCode = 40001
                Case 19 To 24.99999
                    Region.SeismicRegion = 31
                    Region.GeoAreaCode = 4010
                    Region.SubAreaCode = 40101
                Case 25 To 33.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 3710
                    Region.SubAreaCode = 37101
                Case 34 To 36.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 3730
                    Region.SubAreaCode = 37301
                Case 37 To 38.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 3740
                    Region.SubAreaCode = 37401
                Case 39 To 45.99999
                    Region.SeismicRegion = 30
                    Region.GeoAreaCode = 3750
                    Region.SubAreaCode = 37501
                Case 46 To 47.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 3460
                    Region.SubAreaCode = 34601
                Case 48 To 49.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 3470
                    Region.SubAreaCode = 34701
                Case 50 To 60.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 3480
                    Region.SubAreaCode = 34801
                Case 61 To 64.99999
                    Region.SeismicRegion = 29
                    Region.GeoAreaCode = 3500
                    Region.SubAreaCode = 35001
                Case 65 To 68.99999
                    Region.SeismicRegion = 47
                    Region.GeoAreaCode = 7090
                    Region.SubAreaCode = 70901
                Case 69 To 73.99999
                    Region.SeismicRegion = 47
                    Region.GeoAreaCode = 7100
                    Region.SubAreaCode = 71001
                Case 74 To 74.99999
                    Region.SeismicRegion = 47
                    Region.GeoAreaCode = 7110
                    Region.SubAreaCode = 71101
                Case 75 To 77.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 3030
                    Region.SubAreaCode = 30301
                Case 78 To 79.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 3040
                    Region.SubAreaCode = 30401
                Case 80 To 95.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 3060
                    Region.SubAreaCode = 30601
                ' As in the basic table, this one-degree row is the only place SeismicRegion 27
                ' appears. Its neighbours on both sides return 3060 and 30601.
                Case 96 To 96.99999
                    Region.SeismicRegion = 27
                    Region.GeoAreaCode = 3250
                    Region.SubAreaCode = 32501
                Case 97 To 97.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 3060
                    Region.SubAreaCode = 30601
                ' Lon = 100.5 times 100000 is 10050000, which floors to itself, so it matches 98
                ' To 107.99999 and returns 26, 3070 and 30701. With GLRegions False the same
                ' longitude returns 26, 307 and 307.
                Case 98 To 107.99999
                    Region.SeismicRegion = 26
                    Region.GeoAreaCode = 3070
                    Region.SubAreaCode = 30701
                Case 108 To 121.99999
                    Region.SeismicRegion = 41
                    Region.GeoAreaCode = 6640
                    Region.SubAreaCode = 66401
                Case 122 To 125.99999
                    Region.SeismicRegion = 41
                    Region.GeoAreaCode = 6660
                    Region.SubAreaCode = 66601
                Case 126 To 127.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 2340
                    Region.SubAreaCode = 23401
                Case 128 To 131.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 2350
                    Region.SubAreaCode = 23501
                Case 132 To 134.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 2360
                    Region.SubAreaCode = 23601
                Case 135 To 136.99999
                    Region.SeismicRegion = 20
                    Region.GeoAreaCode = 2370
                    Region.SubAreaCode = 23701
                Case 137 To 143.99999
                    Region.SeismicRegion = 18
                    Region.GeoAreaCode = 2110
                    Region.SubAreaCode = 21101
                ' As in the basic table, the eastern open range returns the same codes as the
                ' westernmost row, 39, 6110 and 61101, for every value from 144 upward with no
                ' upper bound.
                Case Is >= 144
                    Region.SeismicRegion = 39
                    Region.GeoAreaCode = 6110
                    Region.SubAreaCode = 61101
            End Select
        End If
        ' If no Case matched, which happens below -180, Region is returned as constructed
        ' with none of its fields assigned here.
        ' Callers cannot tell that from a match unless they check for the unset values.
        Return Region
    End Function

End Class
