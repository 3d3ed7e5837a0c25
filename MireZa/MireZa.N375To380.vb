' Gives MireZa a private lookup that turns a longitude into a RegionCodes triple for one latitude
' band by checking a fixed table of whole-degree longitude intervals from west to east. A Boolean
' picks between two parallel tables that share every boundary and every seismic region but write
' the area codes differently, so the two Select Case blocks have to be edited together to stay in
' step. Nothing is kept between calls, and the result depends only on the two arguments.
Partial Public Class MireZa

    ''' <summary>
    ''' For this one latitude band, maps a longitude in degrees to a seismic region, a geographic
    ''' area code and a sub-area code. Each call returns a new RegionCodes. A Lon below -180 matches no
    ''' case, so the caller gets Ret exactly as constructed, with none of its three fields set here.
    ''' </summary>
    Private Function N375To380(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every matching row assigns all three fields at once, so the returned object is either
        ' filled entirely from one table row or left exactly as constructed.
        Dim Ret As New RegionCodes
        ' With GLRegions False, each row sets GeoAreaCode and SubAreaCode to the same short
        ' number. With True, the Else block is used instead, with the same intervals but longer
        ' code values.
        If GLRegions = False Then
            ' Select Case tests the rows top to bottom and stops at the first match. Each row
            ' spans from its whole-degree start up to just below the next row's start, so a
            ' boundary value belongs to the eastern row. For example, Lon = -123 falls in -123 To
            ' -119.00001 and gets GeoAreaCode 39, while Lon = -100.5 falls in -102 To -95.00001
            ' and gets SeismicRegion 34 and GeoAreaCode 480.
            Select Case Lon
                ' The upper bounds stop at five decimal places. A Decimal Lon with finer digits
                ' that lies between an upper bound and the next whole degree, such as -132.000005,
                ' satisfies no row and comes back unset, the same as a Lon below -180.
                Case -180 To -132.00001D : Ret.SeismicRegion = 39 : Ret.GeoAreaCode = 611 : Ret.SubAreaCode = 611
                Case -132 To -123.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 38 : Ret.SubAreaCode = 38
                Case -123 To -119.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 39 : Ret.SubAreaCode = 39
                Case -119 To -117.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 40 : Ret.SubAreaCode = 40
                Case -117 To -114.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 41 : Ret.SubAreaCode = 41
                Case -114 To -109.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 478 : Ret.SubAreaCode = 478
                Case -109 To -102.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 479 : Ret.SubAreaCode = 479
                Case -102 To -95.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 480 : Ret.SubAreaCode = 480
                Case -95 To -94.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 482 : Ret.SubAreaCode = 482
                Case -94 To -91.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 483 : Ret.SubAreaCode = 483
                Case -91 To -90.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 485 : Ret.SubAreaCode = 485
                Case -90 To -89.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 487 : Ret.SubAreaCode = 487
                Case -89 To -88.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 488 : Ret.SubAreaCode = 488
                Case -88 To -83.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 490 : Ret.SubAreaCode = 490
                Case -83 To -80.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 491 : Ret.SubAreaCode = 491
                Case -80 To -77.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 492 : Ret.SubAreaCode = 492
                Case -77 To -75.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 493 : Ret.SubAreaCode = 493
                Case -75 To -69.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 513 : Ret.SubAreaCode = 513
                Case -69 To -36.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 402 : Ret.SubAreaCode = 402
                Case -36 To -35.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 403 : Ret.SubAreaCode = 403
                Case -35 To -31.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 404 : Ret.SubAreaCode = 404
                Case -31 To -25.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 405 : Ret.SubAreaCode = 405
                ' Code 404 is used again here, so -33 and -22 give the same triple even though -28
                ' (code 405) lies between them. A lookup from code back to longitude therefore
                ' cannot assume one interval per code.
                Case -25 To -20.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 404 : Ret.SubAreaCode = 404
                Case -20 To -10.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 739 : Ret.SubAreaCode = 739
                Case -10 To -7.00001D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 376 : Ret.SubAreaCode = 376
                Case -7 To -0.00001D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 377 : Ret.SubAreaCode = 377
                ' Zero itself lands in this row. On the negative side the preceding row ends at
                ' -0.00001, so -0.000005 matches neither row.
                Case 0 To 8.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 387 : Ret.SubAreaCode = 387
                Case 9 To 10.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 397 : Ret.SubAreaCode = 397
                Case 11 To 15.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 398 : Ret.SubAreaCode = 398
                Case 16 To 20.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 399 : Ret.SubAreaCode = 399
                Case 21 To 24.99999D : Ret.SeismicRegion = 30 : Ret.GeoAreaCode = 368 : Ret.SubAreaCode = 368
                Case 25 To 26.99999D : Ret.SeismicRegion = 30 : Ret.GeoAreaCode = 369 : Ret.SubAreaCode = 369
                Case 27 To 43.99999D : Ret.SeismicRegion = 30 : Ret.GeoAreaCode = 366 : Ret.SubAreaCode = 366
                Case 44 To 44.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 343 : Ret.SubAreaCode = 343
                Case 45 To 48.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 345 : Ret.SubAreaCode = 345
                Case 49 To 52.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 338 : Ret.SubAreaCode = 338
                Case 53 To 55.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 341 : Ret.SubAreaCode = 341
                Case 56 To 56.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 348 : Ret.SubAreaCode = 348
                ' Code 341 repeats the row at 53 To 55.99999, with 348 between them, so for
                ' example 54 and 58 give identical results.
                Case 57 To 59.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 341 : Ret.SubAreaCode = 341
                Case 60 To 63.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 340 : Ret.SubAreaCode = 340
                Case 64 To 64.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 342 : Ret.SubAreaCode = 342
                Case 65 To 71.99999D : Ret.SeismicRegion = 48 : Ret.GeoAreaCode = 717 : Ret.SubAreaCode = 717
                Case 72 To 73.99999D : Ret.SeismicRegion = 48 : Ret.GeoAreaCode = 715 : Ret.SubAreaCode = 715
                Case 74 To 75.99999D : Ret.SeismicRegion = 48 : Ret.GeoAreaCode = 719 : Ret.SubAreaCode = 719
                Case 76 To 90.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 321 : Ret.SubAreaCode = 321
                Case 91 To 101.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 325 : Ret.SubAreaCode = 325
                Case 102 To 103.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 322 : Ret.SubAreaCode = 322
                Case 104 To 110.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 323 : Ret.SubAreaCode = 323
                ' Seismic region 41 appears both here and at 130 To 135.99999, with region 20
                ' between them. Region numbers along the band are not ordered by longitude.
                Case 111 To 123.99999D : Ret.SeismicRegion = 41 : Ret.GeoAreaCode = 658 : Ret.SubAreaCode = 658
                Case 124 To 129.99999D : Ret.SeismicRegion = 20 : Ret.GeoAreaCode = 231 : Ret.SubAreaCode = 231
                Case 130 To 135.99999D : Ret.SeismicRegion = 41 : Ret.GeoAreaCode = 660 : Ret.SubAreaCode = 660
                Case 136 To 138.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 226 : Ret.SubAreaCode = 226
                Case 139 To 140.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 227 : Ret.SubAreaCode = 227
                Case 141 To 141.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 228 : Ret.SubAreaCode = 228
                Case 142 To 147.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 229 : Ret.SubAreaCode = 229
                ' This row has no upper limit, so any Lon of 148 or more matches, including values
                ' above 180. It returns the same triple as the -180 row, so Lon = 150 and Lon =
                ' -150 give identical results.
                Case Is >= 148 : Ret.SeismicRegion = 39 : Ret.GeoAreaCode = 611 : Ret.SubAreaCode = 611
            End Select
        Else
            ' In this table each GeoAreaCode is the short code times 10, and each SubAreaCode is
            ' that value times 10 plus 1. For example, 478 becomes 4780 and 47801, and 38 becomes
            ' 380 and 3801. The seismic regions and intervals match the first table row for row.
            Select Case Lon
                ' As in the first table, this westernmost row and the open-ended row at 148 return
                ' the same values (6110 / 61101). A Lon below -180 again matches nothing.
                Case -180 To -132.00001D : Ret.SeismicRegion = 39 : Ret.GeoAreaCode = 6110 : Ret.SubAreaCode = 61101
                Case -132 To -123.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 380 : Ret.SubAreaCode = 3801
                Case -123 To -119.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 390 : Ret.SubAreaCode = 3901
                Case -119 To -117.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 400 : Ret.SubAreaCode = 4001
                Case -117 To -114.00001D : Ret.SeismicRegion = 3 : Ret.GeoAreaCode = 410 : Ret.SubAreaCode = 4101
                Case -114 To -109.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4780 : Ret.SubAreaCode = 47801
                Case -109 To -102.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4790 : Ret.SubAreaCode = 47901
                Case -102 To -95.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4800 : Ret.SubAreaCode = 48001
                Case -95 To -94.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4820 : Ret.SubAreaCode = 48201
                Case -94 To -91.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4830 : Ret.SubAreaCode = 48301
                Case -91 To -90.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4850 : Ret.SubAreaCode = 48501
                Case -90 To -89.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4870 : Ret.SubAreaCode = 48701
                Case -89 To -88.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4880 : Ret.SubAreaCode = 48801
                Case -88 To -83.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4900 : Ret.SubAreaCode = 49001
                Case -83 To -80.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4910 : Ret.SubAreaCode = 49101
                Case -80 To -77.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4920 : Ret.SubAreaCode = 49201
                Case -77 To -75.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 4930 : Ret.SubAreaCode = 49301
                Case -75 To -69.00001D : Ret.SeismicRegion = 34 : Ret.GeoAreaCode = 5130 : Ret.SubAreaCode = 51301
                Case -69 To -36.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 4020 : Ret.SubAreaCode = 40201
                Case -36 To -35.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 4030 : Ret.SubAreaCode = 40301
                Case -35 To -31.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 4040 : Ret.SubAreaCode = 40401
                Case -31 To -25.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 4050 : Ret.SubAreaCode = 40501
                ' This row repeats 4040 / 40401 from -35 To -31.00001, mirroring the repeated 404
                ' in the short-code table.
                Case -25 To -20.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 4040 : Ret.SubAreaCode = 40401
                Case -20 To -10.00001D : Ret.SeismicRegion = 32 : Ret.GeoAreaCode = 7390 : Ret.SubAreaCode = 73901
                Case -10 To -7.00001D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 3760 : Ret.SubAreaCode = 37601
                Case -7 To -0.00001D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 3770 : Ret.SubAreaCode = 37701
                Case 0 To 8.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 3870 : Ret.SubAreaCode = 38701
                Case 9 To 10.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 3970 : Ret.SubAreaCode = 39701
                Case 11 To 15.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 3980 : Ret.SubAreaCode = 39801
                Case 16 To 20.99999D : Ret.SeismicRegion = 31 : Ret.GeoAreaCode = 3990 : Ret.SubAreaCode = 39901
                Case 21 To 24.99999D : Ret.SeismicRegion = 30 : Ret.GeoAreaCode = 3680 : Ret.SubAreaCode = 36801
                Case 25 To 26.99999D : Ret.SeismicRegion = 30 : Ret.GeoAreaCode = 3690 : Ret.SubAreaCode = 36901
                Case 27 To 43.99999D : Ret.SeismicRegion = 30 : Ret.GeoAreaCode = 3660 : Ret.SubAreaCode = 36601
                Case 44 To 44.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3430 : Ret.SubAreaCode = 34301
                Case 45 To 48.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3450 : Ret.SubAreaCode = 34501
                Case 49 To 52.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3380 : Ret.SubAreaCode = 33801
                Case 53 To 55.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3410 : Ret.SubAreaCode = 34101
                Case 56 To 56.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3480 : Ret.SubAreaCode = 34801
                ' This row repeats 3410 / 34101 from 53 To 55.99999, mirroring the repeated 341 in
                ' the short-code table.
                Case 57 To 59.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3410 : Ret.SubAreaCode = 34101
                Case 60 To 63.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3400 : Ret.SubAreaCode = 34001
                Case 64 To 64.99999D : Ret.SeismicRegion = 29 : Ret.GeoAreaCode = 3420 : Ret.SubAreaCode = 34201
                Case 65 To 71.99999D : Ret.SeismicRegion = 48 : Ret.GeoAreaCode = 7170 : Ret.SubAreaCode = 71701
                Case 72 To 73.99999D : Ret.SeismicRegion = 48 : Ret.GeoAreaCode = 7150 : Ret.SubAreaCode = 71501
                Case 74 To 75.99999D : Ret.SeismicRegion = 48 : Ret.GeoAreaCode = 7190 : Ret.SubAreaCode = 71901
                Case 76 To 90.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 3210 : Ret.SubAreaCode = 32101
                Case 91 To 101.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 3250 : Ret.SubAreaCode = 32501
                Case 102 To 103.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 3220 : Ret.SubAreaCode = 32201
                Case 104 To 110.99999D : Ret.SeismicRegion = 27 : Ret.GeoAreaCode = 3230 : Ret.SubAreaCode = 32301
                Case 111 To 123.99999D : Ret.SeismicRegion = 41 : Ret.GeoAreaCode = 6580 : Ret.SubAreaCode = 65801
                Case 124 To 129.99999D : Ret.SeismicRegion = 20 : Ret.GeoAreaCode = 2310 : Ret.SubAreaCode = 23101
                Case 130 To 135.99999D : Ret.SeismicRegion = 41 : Ret.GeoAreaCode = 6600 : Ret.SubAreaCode = 66001
                Case 136 To 138.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 2260 : Ret.SubAreaCode = 22601
                Case 139 To 140.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 2270 : Ret.SubAreaCode = 22701
                Case 141 To 141.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 2280 : Ret.SubAreaCode = 22801
                Case 142 To 147.99999D : Ret.SeismicRegion = 19 : Ret.GeoAreaCode = 2290 : Ret.SubAreaCode = 22901
                ' Any Lon of 148 or more, with no upper limit, gets the same long codes as the
                ' -180 row.
                Case Is >= 148 : Ret.SeismicRegion = 39 : Ret.GeoAreaCode = 6110 : Ret.SubAreaCode = 61101
            End Select
        End If
        ' Ret is returned whether or not a row matched. A caller cannot tell an unmatched Lon from
        ' a matched one except by inspecting the fields.
        Return Ret
    End Function

End Class
