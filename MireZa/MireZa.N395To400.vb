Option Strict Off
Option Explicit On


Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area code.
    ''' With GLRegions False it gives the short codes; with GLRegions True it gives the extended codes. Both
    ''' branches use the same longitude boundaries and the same SeismicRegion values, so a boundary
    ''' changed in one Select must be changed in the other.
    ''' </summary>
    Private Function N395To400(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' R is returned as constructed whenever Lon matches no Case. That happens for Lon below
        ' -180.
        Dim R As New RegionCodes
        ' Lon is first rounded down to a multiple of 0.00001, so a value lying between one
        ' range's upper bound and the next range's start falls into the lower range.
        Dim Rem5 As Decimal = Lon Mod 0.00001D
        ' Decimal Mod keeps the sign of Lon, so a negative Lon gives a remainder that is zero or
        ' negative. Adding 0.00001 turns it into the positive distance down to the next lower
        ' multiple. For example, -125.000005 Mod 0.00001 is -0.000005, which becomes 0.000005, and
        ' Lon then becomes -125.00001. Without this step the subtraction would move toward zero
        ' instead: -125.000005 would become -125.0 and pick up the next range's codes.
        If Rem5 < 0D Then Rem5 += 0.00001D
        ' After this, Lon is a multiple of 0.00001 at or below the value passed in. It can
        ' therefore only land on a Case bound or inside one Case, never in the 0.00001 gap between
        ' neighbouring Cases from -180 upward. A positive example: 4.999995 has remainder 0.000005
        ' and becomes 4.99999, so it gets code 386 rather than 387. Lon is ByVal, so the caller's
        ' value is not changed.
        Lon -= Rem5
        ' In the short-code branch GeoAreaCode and SubAreaCode always hold the same number.
        If Not GLRegions Then
            ' Each Case is an inclusive range that ends 0.00001 below the next range's start. For
            ' example, -132D To -125.00001D is followed by -125D To -123.00001D. A Lon such as
            ' -125.000005 is rounded down to -125.00001 and matches the first. Lon is Decimal, so these
            ' literal bounds compare exactly with no binary floating-point rounding.
            Select Case Lon
                ' This range and the final Is >= 148D case give the same codes. The area therefore
                ' continues across the ±180 line, from 148 eastward to -132.00001.
                Case -180D To -132.00001D
                    ' SeismicRegion 39 is used only by this range and the Is >= 148D range, so the
                    ' region number alone identifies the band that crosses ±180.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 611
                    R.SubAreaCode = 611
                ' A Lon of exactly -132 matches here and not the range above, because that range
                ' stops at -132.00001. Each range's lower bound belongs to that range.
                Case -132D To -125.00001D
                    ' SeismicRegion 3 covers four adjacent ranges, from -132 up to -114.00001.
                    ' Their codes run 34, 35, 36, 37 in longitude order.
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 34
                    R.SubAreaCode = 34
                Case -125D To -123.00001D
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 35
                    R.SubAreaCode = 35
                Case -123D To -120.00001D
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 36
                    R.SubAreaCode = 36
                Case -120D To -114.00001D
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 37
                    R.SubAreaCode = 37
                Case -114D To -109.00001D
                    ' SeismicRegion 34 starts at -114 and covers every range up to -69.00001,
                    ' eleven Cases in all.
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 478
                    R.SubAreaCode = 478
                Case -109D To -102.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 479
                    R.SubAreaCode = 479
                Case -102D To -95.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 480
                    R.SubAreaCode = 480
                ' This range is one degree wide. Only Lon values from -95 up to -94.00001 after
                ' rounding get code 482.
                Case -95D To -94.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 482
                    R.SubAreaCode = 482
                Case -94D To -91.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 483
                    R.SubAreaCode = 483
                Case -91D To -87.00001D
                    R.SeismicRegion = 34
                    ' Codes here are not ordered by longitude. 483 is followed by 467, and later
                    ' 471 by 491. A code therefore cannot be computed from Lon, and each new or
                    ' moved boundary needs its own Case.
                    R.GeoAreaCode = 467
                    R.SubAreaCode = 467
                Case -87D To -85.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 469
                    R.SubAreaCode = 469
                Case -85D To -81.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 471
                    R.SubAreaCode = 471
                Case -81D To -79.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 491
                    R.SubAreaCode = 491
                Case -79D To -77.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 492
                    R.SubAreaCode = 492
                Case -77D To -75.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 493
                    R.SubAreaCode = 493
                Case -75D To -74.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 494
                    R.SubAreaCode = 494
                Case -74D To -69.00001D
                    R.SeismicRegion = 34
                    ' After this range, SeismicRegion changes from 34 to 32 at exactly -69.
                    R.GeoAreaCode = 513
                    R.SubAreaCode = 513
                ' Codes 402 and 404 appear again further east, at -27..-20.00001 and
                ' -20..-10.00001, with 405 between them. Because these ranges are not adjacent,
                ' they cannot be merged into one Case.
                Case -69D To -35.00001D
                    ' At 34 degrees, this is the widest bounded range in the table. Every Lon from
                    ' -69 to -35.00001 gets code 402, the same codes as the -20 to -10.00001
                    ' range.
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402
                Case -35D To -33.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 404
                    R.SubAreaCode = 404
                Case -33D To -27.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 405
                    R.SubAreaCode = 405
                Case -27D To -20.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 404
                    R.SubAreaCode = 404
                Case -20D To -10.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402
                Case -10D To -7.00001D
                    ' SeismicRegion 31 starts at -10 and covers every range up to 20.99999,
                    ' crossing zero inside the next Case.
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 376
                    R.SubAreaCode = 376
                ' This range spans zero, from -7 up to 0.99999, so both signs of longitude fall
                ' into code 377.
                Case -7D To 0.99999D
                    ' Lon of exactly 0 has remainder 0 and is unchanged, so it gets 377. So does
                    ' 0.999995, which becomes 0.99999, while 1.0 moves on to 386.
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 377
                    R.SubAreaCode = 377
                Case 1D To 4.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 386
                    R.SubAreaCode = 386
                Case 5D To 7.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 387
                    R.SubAreaCode = 387
                Case 8D To 9.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 388
                    R.SubAreaCode = 388
                Case 10D To 14.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 389
                    R.SubAreaCode = 389
                Case 15D To 18.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 390
                    R.SubAreaCode = 390
                Case 19D To 20.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 392
                    R.SubAreaCode = 392
                Case 21D To 22.99999D
                    ' SeismicRegion 30 covers 21 up to 43.99999 in three ranges, and the last of
                    ' them spans 18 degrees.
                    R.SeismicRegion = 30
                    R.GeoAreaCode = 364
                    R.SubAreaCode = 364
                Case 23D To 25.99999D
                    R.SeismicRegion = 30
                    R.GeoAreaCode = 365
                    R.SubAreaCode = 365
                Case 26D To 43.99999D
                    R.SeismicRegion = 30
                    R.GeoAreaCode = 366
                    R.SubAreaCode = 366
                Case 44D To 48.99999D
                    R.SeismicRegion = 29
                    ' SeismicRegion 29 covers 44 up to 64.99999. Its codes come out as 344, 338,
                    ' 340, 339 as longitude rises, again not in numeric order.
                    R.GeoAreaCode = 344
                    R.SubAreaCode = 344
                Case 49D To 52.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 338
                    R.SubAreaCode = 338
                Case 53D To 62.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 340
                    R.SubAreaCode = 340
                Case 63D To 64.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 339
                    R.SubAreaCode = 339
                Case 65D To 67.99999D
                    ' SeismicRegion 48 covers 65 up to 73.99999. The 72 and 73 ranges are one
                    ' degree each, so a Lon such as 72.5 gets 716 and 73.5 gets 719.
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 714
                    R.SubAreaCode = 714
                Case 68D To 71.99999D
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 715
                    R.SubAreaCode = 715
                Case 72D To 72.99999D
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 716
                    R.SubAreaCode = 716
                Case 73D To 73.99999D
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 719
                    R.SubAreaCode = 719
                Case 74D To 93.99999D
                    ' SeismicRegion 27 covers 74 up to 110.99999, with codes 321, 322, 323 in
                    ' longitude order.
                    R.SeismicRegion = 27
                    R.GeoAreaCode = 321
                    R.SubAreaCode = 321
                Case 94D To 100.99999D
                    R.SeismicRegion = 27
                    R.GeoAreaCode = 322
                    R.SubAreaCode = 322
                Case 101D To 110.99999D
                    R.SeismicRegion = 27
                    R.GeoAreaCode = 323
                    R.SubAreaCode = 323
                Case 111D To 123.99999D
                    ' SeismicRegion 41 covers 111 up to 135.99999.
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 658
                    R.SubAreaCode = 658
                Case 124D To 128.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 659
                    R.SubAreaCode = 659
                Case 129D To 135.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 660
                    R.SubAreaCode = 660
                Case 136D To 138.99999D
                    ' SeismicRegion 19 covers 136 up to 147.99999, and the next value after that,
                    ' 148, wraps back to region 39.
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 223
                    R.SubAreaCode = 223
                Case 139D To 139.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 226
                    R.SubAreaCode = 226
                Case 140D To 141.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 227
                    R.SubAreaCode = 227
                Case 142D To 142.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 228
                    R.SubAreaCode = 228
                Case 143D To 147.99999D
                    ' This is the last bounded range. The only Case above it is the open-ended Is
                    ' >= 148D.
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 229
                    R.SubAreaCode = 229
                ' This has no upper limit, so anything from 148 upward gets this result, including
                ' values above 180.
                Case Is >= 148D
                    ' A Lon of 150 and a Lon of -150 both end with 39 / 611 / 611, one through
                    ' this Case and one through the first Case.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 611
                    R.SubAreaCode = 611
            End Select
        Else
            ' Extended codes follow from the short ones. GeoAreaCode is the short code times 10,
            ' and SubAreaCode is the short code times 100 plus 1. For example, 611 becomes 6110
            ' and 61101, and 34 becomes 340 and 3401. SeismicRegion is identical to the short-code
            ' branch.
            Select Case Lon
                ' This range and the final Is >= 148D case give the same result, 6110 / 61101.
                Case -180D To -132.00001D
                    R.SeismicRegion = 39
                    ' In this branch, SubAreaCode integer-divided by 10 equals GeoAreaCode in
                    ' every Case: 61101 \ 10 is 6110. GeoAreaCode always ends in 0, and
                    ' SubAreaCode always ends in 01.
                    R.GeoAreaCode = 6110
                    R.SubAreaCode = 61101
                ' As in the short-code branch, a Lon of exactly -132 belongs to this range.
                Case -132D To -125.00001D
                    R.SeismicRegion = 3
                    ' The value 340 means different things in the two branches. Here it is the
                    ' extended code for -132 to -125.00001, while in the short-code branch 340 is
                    ' the code for 53 to 62.99999. A caller must know which GLRegions value
                    ' produced a RegionCodes before reading its codes.
                    R.GeoAreaCode = 340
                    R.SubAreaCode = 3401
                Case -125D To -123.00001D
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 350
                    R.SubAreaCode = 3501
                Case -123D To -120.00001D
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 360
                    R.SubAreaCode = 3601
                Case -120D To -114.00001D
                    R.SeismicRegion = 3
                    R.GeoAreaCode = 370
                    R.SubAreaCode = 3701
                Case -114D To -109.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4780
                    ' 47801 is 478 * 100 + 1, from short code 478 for the same range.
                    R.SubAreaCode = 47801
                Case -109D To -102.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4790
                    R.SubAreaCode = 47901
                Case -102D To -95.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4800
                    R.SubAreaCode = 48001
                Case -95D To -94.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4820
                    R.SubAreaCode = 48201
                Case -94D To -91.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4830
                    R.SubAreaCode = 48301
                Case -91D To -87.00001D
                    R.SeismicRegion = 34
                    ' As in the short-code branch, the codes drop here, from 4830 to 4670, while
                    ' longitude keeps rising.
                    R.GeoAreaCode = 4670
                    R.SubAreaCode = 46701
                Case -87D To -85.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4690
                    R.SubAreaCode = 46901
                Case -85D To -81.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4710
                    R.SubAreaCode = 47101
                Case -81D To -79.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4910
                    R.SubAreaCode = 49101
                Case -79D To -77.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4920
                    R.SubAreaCode = 49201
                Case -77D To -75.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4930
                    R.SubAreaCode = 49301
                Case -75D To -74.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4940
                    R.SubAreaCode = 49401
                Case -74D To -69.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 5130
                    R.SubAreaCode = 51301
                Case -69D To -35.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    ' 40201 appears for two ranges that are not adjacent, here and at -20 to
                    ' -10.00001. The same result can come from two separate longitude bands.
                    R.SubAreaCode = 40201
                Case -35D To -33.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4040
                    R.SubAreaCode = 40401
                Case -33D To -27.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4050
                    R.SubAreaCode = 40501
                Case -27D To -20.00001D
                    R.SeismicRegion = 32
                    ' This repeats the result of the -35..-33.00001 case, as the short-code branch
                    ' does.
                    R.GeoAreaCode = 4040
                    R.SubAreaCode = 40401
                Case -20D To -10.00001D
                    R.SeismicRegion = 32
                    ' This Case gives the same 4020 / 40201 as the -69 to -35.00001 range.
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201
                Case -10D To -7.00001D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3760
                    R.SubAreaCode = 37601
                Case -7D To 0.99999D
                    R.SeismicRegion = 31
                    ' Zero and small negative longitudes both come here, matching code 377 in the
                    ' short-code branch.
                    R.GeoAreaCode = 3770
                    R.SubAreaCode = 37701
                Case 1D To 4.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3860
                    R.SubAreaCode = 38601
                Case 5D To 7.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3870
                    R.SubAreaCode = 38701
                Case 8D To 9.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3880
                    R.SubAreaCode = 38801
                Case 10D To 14.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3890
                    R.SubAreaCode = 38901
                Case 15D To 18.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3900
                    R.SubAreaCode = 39001
                Case 19D To 20.99999D
                    R.SeismicRegion = 31
                    R.GeoAreaCode = 3920
                    R.SubAreaCode = 39201
                Case 21D To 22.99999D
                    R.SeismicRegion = 30
                    R.GeoAreaCode = 3640
                    R.SubAreaCode = 36401
                Case 23D To 25.99999D
                    R.SeismicRegion = 30
                    R.GeoAreaCode = 3650
                    R.SubAreaCode = 36501
                Case 26D To 43.99999D
                    R.SeismicRegion = 30
                    R.GeoAreaCode = 3660
                    R.SubAreaCode = 36601
                Case 44D To 48.99999D
                    R.SeismicRegion = 29
                    ' The region 29 codes keep the short-code branch's order, 3440, 3380, 3400,
                    ' 3390, each being the short code times 10.
                    R.GeoAreaCode = 3440
                    R.SubAreaCode = 34401
                Case 49D To 52.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 3380
                    R.SubAreaCode = 33801
                Case 53D To 62.99999D
                    R.SeismicRegion = 29
                    ' 3400 is only the extended form of short code 340. It is not related to the
                    ' extended 340 used at -132.
                    R.GeoAreaCode = 3400
                    R.SubAreaCode = 34001
                Case 63D To 64.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 3390
                    R.SubAreaCode = 33901
                Case 65D To 67.99999D
                    R.SeismicRegion = 48
                    ' SeismicRegion 48 appears only for 65 up to 73.99999, in both branches.
                    R.GeoAreaCode = 7140
                    R.SubAreaCode = 71401
                Case 68D To 71.99999D
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 7150
                    R.SubAreaCode = 71501
                Case 72D To 72.99999D
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 7160
                    R.SubAreaCode = 71601
                Case 73D To 73.99999D
                    R.SeismicRegion = 48
                    R.GeoAreaCode = 7190
                    R.SubAreaCode = 71901
                Case 74D To 93.99999D
                    R.SeismicRegion = 27
                    ' 3210 comes from short code 321, with SubAreaCode 32101 following the
                    ' times-100-plus-1 rule.
                    R.GeoAreaCode = 3210
                    R.SubAreaCode = 32101
                Case 94D To 100.99999D
                    R.SeismicRegion = 27
                    R.GeoAreaCode = 3220
                    R.SubAreaCode = 32201
                Case 101D To 110.99999D
                    R.SeismicRegion = 27
                    R.GeoAreaCode = 3230
                    R.SubAreaCode = 32301
                Case 111D To 123.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 6580
                    R.SubAreaCode = 65801
                Case 124D To 128.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 6590
                    R.SubAreaCode = 65901
                Case 129D To 135.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 6600
                    R.SubAreaCode = 66001
                Case 136D To 138.99999D
                    R.SeismicRegion = 19
                    ' SeismicRegion 19 again starts at 136. A boundary moved here must also be
                    ' moved in the short-code branch's 136 Case, or the two branches would
                    ' disagree for the same Lon.
                    R.GeoAreaCode = 2230
                    R.SubAreaCode = 22301
                Case 139D To 139.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 2260
                    R.SubAreaCode = 22601
                Case 140D To 141.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 2270
                    R.SubAreaCode = 22701
                Case 142D To 142.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 2280
                    R.SubAreaCode = 22801
                Case 143D To 147.99999D
                    R.SeismicRegion = 19
                    ' This is the last bounded range in this branch. 147.999995 becomes 147.99999
                    ' and lands here, while 148 goes to the open-ended Case.
                    R.GeoAreaCode = 2290
                    R.SubAreaCode = 22901
                ' Any Lon of 148 or more, including values above 180, lands here.
                Case Is >= 148D
                    R.SeismicRegion = 39
                    ' This result is identical to the -180 to -132.00001 Case, so both ends of the
                    ' longitude scale report the same extended area.
                    R.GeoAreaCode = 6110
                    R.SubAreaCode = 61101
            End Select
        End If
        ' R is always returned and never Nothing. When no Case matched, its fields are left
        ' exactly as New RegionCodes set them.
        Return R
    End Function
End Class
