' Picks the region codes for one longitude in this band and returns them in a RegionCodes holding
' a SeismicRegion, a GeoAreaCode and a SubAreaCode. The caller passes a longitude in degrees and a
' flag that chooses between a plain code set and an extended one. The longitude is truncated to
' five decimals and then matched against a fixed run of inclusive slices from -180 eastward. No
' class field is read or written, so calls need no order and the result depends only on the two
' arguments. The extended codes follow the plain ones by a fixed rule, noted at the second branch.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to one RegionCodes for this band. The two branches use the same longitude
    ''' boundaries and the same SeismicRegion values. Only the two area codes differ between them.
    ''' Any boundary change must be made in both branches, or the two code sets will stop describing
    ''' the same slices.
    ''' </summary>
    Private Function N320To325(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' Each call makes a new RegionCodes, so the returned value never carries codes from an
        ' earlier lookup. The truncation step multiplies Lon by 100000 first, and that raises an
        ' OverflowException for a magnitude above about 7.9E23 before any Case is tried.
        Dim rsrv As New RegionCodes
        ' Lon is cut to five decimals toward minus infinity, so a value just below a slice edge
        ' falls in the slice below that edge.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' With GLRegions False, GeoAreaCode and SubAreaCode are always equal. With GLRegions True, both come
        ' from the extended code set.
        If Not GLRegions Then
            ' Each Case A To B includes both ends. Lon now has at most five decimals, so no
            ' reachable value lies between one slice's upper edge and the next slice's lower edge.
            ' Example: 143.999999 becomes 14399999.9, floors to 14399999 and divides back to
            ' 143.99999, which lands in the 137 To 143.99999 slice and not in the open slice at
            ' 144.
            Select Case Lon
                ' West of zero each slice ends 0.00001 short of the next whole degree. A Decimal
                ' between the two, such as -125.000005, is cut to -125.00001 above and so falls in
                ' the lower slice. Lon below -180 matches no Case, and the RegionCodes is returned with no
                ' field assigned here.
                Case -180D To -125.00001D
                    ' This westmost slice and the Is >= 144 slice at the end return the same three
                    ' values, 39, 611 and 611. A Lon from -180 to -125.00001 and a Lon of 144 or
                    ' more therefore cannot be told apart by the returned codes.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611
                ' SeismicRegion changes only at some slice edges. It is 3 from -125 to -112.00001,
                ' then 34 from -112 up to -69.00001. Grouping by SeismicRegion alone therefore
                ' shows far fewer breaks than grouping by area code.
                Case -125D To -118.00001D
                    rsrv.SeismicRegion = 3
                    rsrv.GeoAreaCode = 38
                    rsrv.SubAreaCode = 38
                Case -118D To -115.00001D
                    rsrv.SeismicRegion = 3
                    rsrv.GeoAreaCode = 45
                    rsrv.SubAreaCode = 45
                Case -115D To -112.00001D
                    rsrv.SeismicRegion = 3
                    rsrv.GeoAreaCode = 46
                    rsrv.SubAreaCode = 46
                Case -112D To -109.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 495
                    rsrv.SubAreaCode = 495
                ' This slice is six degrees wide and both neighbours are three. Widths vary across
                ' the table, so no edge can be computed from a fixed step, and each edge must be
                ' read from its own Case.
                Case -109D To -103.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 496
                    rsrv.SubAreaCode = 496
                Case -103D To -100.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 498
                    rsrv.SubAreaCode = 498
                Case -100D To -95.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 500
                    rsrv.SubAreaCode = 500
                ' This slice is one degree wide. A Lon of -94.5 lands here and gets 503, while -94
                ' itself falls in the next slice and gets 504.
                Case -95D To -94.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 503
                    rsrv.SubAreaCode = 503
                Case -94D To -91.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 504
                    rsrv.SubAreaCode = 504
                Case -91D To -88.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 505
                    rsrv.SubAreaCode = 505
                Case -88D To -85.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 507
                    rsrv.SubAreaCode = 507
                Case -85D To -81.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 509
                    rsrv.SubAreaCode = 509
                Case -81D To -79.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 511
                    rsrv.SubAreaCode = 511
                Case -79D To -69.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 513
                    rsrv.SubAreaCode = 513
                ' SeismicRegion switches from 34 to 32 at -69. A Lon of -50 lands here because it
                ' is at least -69 and at most -43.00001, and it gets 32 and 402.
                Case -69D To -43.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402
                Case -43D To -32.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 403
                    rsrv.SubAreaCode = 403
                ' The three slices from -69 to -22.00001 return 402, 403 and 402 in turn. The same
                ' GeoAreaCode covers two separate ranges, so an area code alone does not map back
                ' to a single longitude range.
                Case -32D To -22.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402
                ' SeismicRegion 31 starts at -22 and runs through 24.99999, across seven slices on
                ' both sides of zero.
                Case -22D To -10.00001D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 393
                    rsrv.SubAreaCode = 393
                Case -10D To -1.00001D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 395
                    rsrv.SubAreaCode = 395
                ' This slice crosses zero, so its lower edge is a whole degree and its upper edge
                ' is 7.99999. From here on, upper edges end in .99999. The Decimal values strictly
                ' between 7.99999 and 8 are cut to 7.99999 above, and likewise at every later edge.
                Case -1D To 7.99999D
                    ' Lon 0, and any value from -1 up to 7.99999, gets 31 and 396. A small
                    ' negative such as -0.000004 truncates to -0.00001, which still lies inside
                    ' this slice.
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 396
                    rsrv.SubAreaCode = 396
                Case 8D To 10.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 397
                    rsrv.SubAreaCode = 397
                ' 401 is returned for both 11 To 15.99999 and 19 To 24.99999, with 400 in between.
                ' This is the same split-range pattern as 402 further west.
                Case 11D To 15.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 401
                    rsrv.SubAreaCode = 401
                Case 16D To 18.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 400
                    rsrv.SubAreaCode = 400
                Case 19D To 24.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 401
                    rsrv.SubAreaCode = 401
                ' SeismicRegion 30 covers 25 to 45.99999 across four slices, and 29 begins at 46.
                Case 25D To 33.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 371
                    rsrv.SubAreaCode = 371
                Case 34D To 36.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 373
                    rsrv.SubAreaCode = 373
                Case 37D To 38.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 374
                    rsrv.SubAreaCode = 374
                Case 39D To 45.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 375
                    rsrv.SubAreaCode = 375
                Case 46D To 47.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 346
                    rsrv.SubAreaCode = 346
                Case 48D To 49.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 347
                    rsrv.SubAreaCode = 347
                Case 50D To 60.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 348
                    rsrv.SubAreaCode = 348
                Case 61D To 64.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 350
                    rsrv.SubAreaCode = 350
                ' SeismicRegion 47 covers 65 to 74.99999. Its last slice is one degree wide, so
                ' 74.5 gets 711, while 75 moves on to 303 under SeismicRegion 26.
                Case 65D To 68.99999D
                    rsrv.SeismicRegion = 47
                    rsrv.GeoAreaCode = 709
                    rsrv.SubAreaCode = 709
                Case 69D To 73.99999D
                    rsrv.SeismicRegion = 47
                    rsrv.GeoAreaCode = 710
                    rsrv.SubAreaCode = 710
                Case 74D To 74.99999D
                    rsrv.SeismicRegion = 47
                    rsrv.GeoAreaCode = 711
                    rsrv.SubAreaCode = 711
                Case 75D To 77.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 303
                    rsrv.SubAreaCode = 303
                Case 78D To 79.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 304
                    rsrv.SubAreaCode = 304
                Case 80D To 95.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 306
                    rsrv.SubAreaCode = 306
                ' This slice breaks the SeismicRegion 26 run with 27 and 325. The slices on each
                ' side both return 306, so 95.5 and 97.5 give the same codes and 96.5 does not.
                Case 96D To 96.99999D
                    rsrv.SeismicRegion = 27
                    rsrv.GeoAreaCode = 325
                    rsrv.SubAreaCode = 325
                Case 97D To 97.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 306
                    rsrv.SubAreaCode = 306
                Case 98D To 107.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 307
                    rsrv.SubAreaCode = 307
                Case 108D To 121.99999D
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 664
                    rsrv.SubAreaCode = 664
                Case 122D To 125.99999D
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 666
                    rsrv.SubAreaCode = 666
                Case 126D To 127.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 234
                    rsrv.SubAreaCode = 234
                Case 128D To 131.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 235
                    rsrv.SubAreaCode = 235
                Case 132D To 134.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 236
                    rsrv.SubAreaCode = 236
                Case 135D To 136.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 237
                    rsrv.SubAreaCode = 237
                Case 137D To 143.99999D
                    rsrv.SeismicRegion = 18
                    rsrv.GeoAreaCode = 211
                    rsrv.SubAreaCode = 211
                ' Is >= 144 has no upper bound, so any Lon of 144 or more, including 180 and
                ' beyond, gets 39 and 611. Only input below -180 can fall through with no Case
                ' matched.
                Case Is >= 144D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611
            End Select
        Else
            ' In every slice of this branch, GeoAreaCode is the plain code times 10 and
            ' SubAreaCode is the plain code times 100 plus 1. For example, 611 becomes 6110 and
            ' 61101. Keeping this relation when editing a code keeps the two branches in step.
            Select Case Lon
                ' Same edges as the GLRegions False branch. A value just below -125 falls in the lower
                ' slice here as well.
                Case -180D To -125.00001D
                    ' As in the plain branch, this first slice and the final Is >= 144 slice
                    ' return identical values, here 39, 6110 and 61101.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101
                Case -125D To -118.00001D
                    rsrv.SeismicRegion = 3
                    rsrv.GeoAreaCode = 380
                    rsrv.SubAreaCode = 3801
                Case -118D To -115.00001D
                    rsrv.SeismicRegion = 3
                    rsrv.GeoAreaCode = 450
                    rsrv.SubAreaCode = 4501
                Case -115D To -112.00001D
                    rsrv.SeismicRegion = 3
                    rsrv.GeoAreaCode = 460
                    rsrv.SubAreaCode = 4601
                Case -112D To -109.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4950
                    rsrv.SubAreaCode = 49501
                Case -109D To -103.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4960
                    rsrv.SubAreaCode = 49601
                Case -103D To -100.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4980
                    rsrv.SubAreaCode = 49801
                Case -100D To -95.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5000
                    rsrv.SubAreaCode = 50001
                Case -95D To -94.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5030
                    rsrv.SubAreaCode = 50301
                Case -94D To -91.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5040
                    rsrv.SubAreaCode = 50401
                Case -91D To -88.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5050
                    rsrv.SubAreaCode = 50501
                Case -88D To -85.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5070
                    rsrv.SubAreaCode = 50701
                Case -85D To -81.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5090
                    rsrv.SubAreaCode = 50901
                Case -81D To -79.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5110
                    rsrv.SubAreaCode = 51101
                Case -79D To -69.00001D
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5130
                    rsrv.SubAreaCode = 51301
                ' 4020 and 40201 recur at -32 To -22.00001 on either side of 4030. This mirrors
                ' the repeated 402 in the plain branch.
                Case -69D To -43.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201
                Case -43D To -32.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4030
                    rsrv.SubAreaCode = 40301
                Case -32D To -22.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201
                Case -22D To -10.00001D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 3930
                    rsrv.SubAreaCode = 39301
                Case -10D To -1.00001D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 3950
                    rsrv.SubAreaCode = 39501
                ' Lon 0 resolves here to 31, 3960 and 39601, the extended form of 396 from the
                ' plain branch for the same slice.
                Case -1D To 7.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 3960
                    rsrv.SubAreaCode = 39601
                Case 8D To 10.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 3970
                    rsrv.SubAreaCode = 39701
                Case 11D To 15.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 4010
                    rsrv.SubAreaCode = 40101
                Case 16D To 18.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 4000
                    rsrv.SubAreaCode = 40001
                ' 4010 and 40101 repeat the values of the 11 To 15.99999 slice, with 4000 between
                ' the two.
                Case 19D To 24.99999D
                    rsrv.SeismicRegion = 31
                    rsrv.GeoAreaCode = 4010
                    rsrv.SubAreaCode = 40101
                Case 25D To 33.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 3710
                    rsrv.SubAreaCode = 37101
                Case 34D To 36.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 3730
                    rsrv.SubAreaCode = 37301
                Case 37D To 38.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 3740
                    rsrv.SubAreaCode = 37401
                Case 39D To 45.99999D
                    rsrv.SeismicRegion = 30
                    rsrv.GeoAreaCode = 3750
                    rsrv.SubAreaCode = 37501
                Case 46D To 47.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 3460
                    rsrv.SubAreaCode = 34601
                Case 48D To 49.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 3470
                    rsrv.SubAreaCode = 34701
                Case 50D To 60.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 3480
                    rsrv.SubAreaCode = 34801
                Case 61D To 64.99999D
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 3500
                    rsrv.SubAreaCode = 35001
                ' SeismicRegion 47 spans these three slices in both branches. Only the area codes
                ' carry the extended form.
                Case 65D To 68.99999D
                    rsrv.SeismicRegion = 47
                    rsrv.GeoAreaCode = 7090
                    rsrv.SubAreaCode = 70901
                Case 69D To 73.99999D
                    rsrv.SeismicRegion = 47
                    rsrv.GeoAreaCode = 7100
                    rsrv.SubAreaCode = 71001
                Case 74D To 74.99999D
                    rsrv.SeismicRegion = 47
                    rsrv.GeoAreaCode = 7110
                    rsrv.SubAreaCode = 71101
                Case 75D To 77.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3030
                    rsrv.SubAreaCode = 30301
                Case 78D To 79.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3040
                    rsrv.SubAreaCode = 30401
                Case 80D To 95.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3060
                    rsrv.SubAreaCode = 30601
                ' 3250 and 32501 under SeismicRegion 27 sit between two slices that both return
                ' 3060 and 30601, as in the plain branch.
                Case 96D To 96.99999D
                    rsrv.SeismicRegion = 27
                    rsrv.GeoAreaCode = 3250
                    rsrv.SubAreaCode = 32501
                Case 97D To 97.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3060
                    rsrv.SubAreaCode = 30601
                Case 98D To 107.99999D
                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3070
                    rsrv.SubAreaCode = 30701
                Case 108D To 121.99999D
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 6640
                    rsrv.SubAreaCode = 66401
                Case 122D To 125.99999D
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 6660
                    rsrv.SubAreaCode = 66601
                Case 126D To 127.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 2340
                    rsrv.SubAreaCode = 23401
                Case 128D To 131.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 2350
                    rsrv.SubAreaCode = 23501
                Case 132D To 134.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 2360
                    rsrv.SubAreaCode = 23601
                Case 135D To 136.99999D
                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 2370
                    rsrv.SubAreaCode = 23701
                Case 137D To 143.99999D
                    rsrv.SeismicRegion = 18
                    rsrv.GeoAreaCode = 2110
                    rsrv.SubAreaCode = 21101
                ' This slice is open upward like its counterpart in the plain branch, so a Lon of
                ' 200 would get 39, 6110 and 61101 here.
                Case Is >= 144D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101

            End Select


        End If
        ' Exactly one Case can match, because the ranges in each branch do not overlap. The order
        ' of the Cases therefore does not change the result. Unmatched input returns the RegionCodes as
        ' the constructor left it.
        Return rsrv
    End Function


End Class
