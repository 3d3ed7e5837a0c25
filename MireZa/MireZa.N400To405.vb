Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in the
    ''' latitude band this method covers. Both branches use the same longitude cut points and the
    ''' same SeismicRegion for each. Only the two area codes differ between them, so a change to a
    ''' boundary or region must be made in both branches.
    ''' </summary>
    Private Function N400To405(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Declared once, ahead of the GLRegions test, so that both Select Case blocks write into
        ' the same object and the single Return at the end serves either branch. Every matching
        ' case sets all three fields together, so a matched result never mixes an assigned value
        ' with a default one.
        Dim tmpRSRV As New RegionCodes
        ' With GLRegions False, GeoAreaCode and SubAreaCode are set to the same standard code in every
        ' case.
        If GLRegions = False Then
            ' Lon is Decimal, so bounds such as 0.99999D and -132.00001D compare exactly, with no
            ' binary rounding at the edges. The cases do not overlap, so at most one can match.
            Select Case Lon
                ' The bounds step in units of 0.00001, so they assume Lon has at most five decimal
                ' places. For example, -132.00001 falls in this case and -132 falls in the next. A
                ' value with more places that lies between two bounds, such as -132.000005,
                ' matches no case. Anything below -180 also matches nothing. In those cases the
                ' result keeps whatever a new RegionCodes holds.
                Case -180 To -132.00001D
                    ' The westernmost band is 48 degrees wide, from -180 up to -132.00001. Its
                    ' pair of region 39 and code 611 is the same pair the open-ended case at the
                    ' bottom assigns. So Lon -150 and Lon 160 both return region 39 with code 611.
                    tmpRSRV.SeismicRegion = 39
                    tmpRSRV.GeoAreaCode = 611
                    tmpRSRV.SubAreaCode = 611
                Case -132 To -125.00001D
                    ' Region 3 runs across four consecutive bands, from -132 up to -114.00001,
                    ' with codes 34, 35, 36 and 37 in longitude order. For example, Lon -130
                    ' returns region 3 with code 34, while Lon -125 exactly already belongs to the
                    ' next band and returns 35.
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 34
                    tmpRSRV.SubAreaCode = 34
                Case -125 To -124.00001D
                    ' The lower bound is inclusive: Lon -125 takes this case and returns code 35,
                    ' while -125.00001 matched the case above and returns 34. Shifting this bound
                    ' without shifting the previous upper bound would leave values that no case
                    ' catches, or values that two cases claim, and Select Case then uses whichever
                    ' is listed first.
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 35
                    tmpRSRV.SubAreaCode = 35
                Case -124 To -120.00001D
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 36
                    tmpRSRV.SubAreaCode = 36
                Case -120 To -114.00001D
                    ' This is the last band in region 3. The next case starts at -114, where the
                    ' region switches to 34. So -114.00001 returns region 3 with code 37, and -114
                    ' returns region 34 with code 478.
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 37
                    tmpRSRV.SubAreaCode = 37
                Case -114 To -109.00001D
                    ' Region 34 covers twelve bands from -114 to -69.00001. Its codes do not rise
                    ' with longitude: 478 and 479 come first, then 463, 465, 481, 467, 469, 471,
                    ' 473, 494, 472 and 513. Each code therefore has to be listed band by band
                    ' rather than derived from the longitude.
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 478
                    tmpRSRV.SubAreaCode = 478
                Case -109 To -102.00001D
                    ' Lon -105.5 lands here, because it is not below -109 and not above
                    ' -102.00001. It returns region 34 with code 479.
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 479
                    tmpRSRV.SubAreaCode = 479
                Case -102 To -96.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 463
                    tmpRSRV.SubAreaCode = 463
                Case -96 To -95.00001D
                    ' This band is one degree wide and is the only place code 465 appears. Lon
                    ' -95.5 returns 465, while Lon -95 moves on to code 481.
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 465
                    tmpRSRV.SubAreaCode = 465
                Case -95 To -91.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 481
                    tmpRSRV.SubAreaCode = 481
                Case -91 To -87.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 467
                    tmpRSRV.SubAreaCode = 467
                Case -87 To -85.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 469
                    tmpRSRV.SubAreaCode = 469
                Case -85 To -81.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 471
                    tmpRSRV.SubAreaCode = 471
                Case -81 To -75.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 473
                    tmpRSRV.SubAreaCode = 473
                Case -75 To -74.00001D
                    ' This is another one-degree band: -75 through -74.00001 returns 494, which
                    ' sits between 473 to the west and 472 to the east.
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 494
                    tmpRSRV.SubAreaCode = 494
                Case -74 To -72.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 472
                    tmpRSRV.SubAreaCode = 472
                Case -72 To -69.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 513
                    ' Lon -70 returns region 34 with code 513. -69.00001 is the last value in
                    ' region 34, and -69 starts region 32 in the next case.
                    tmpRSRV.SubAreaCode = 513
                ' Code 402 is used both here and for -20 to -10.00001. The 404 stretch from -35 to
                ' -20.00001 sits between the two.
                Case -69 To -35.00001D
                    ' Region 32 spans three bands from -69 to -10.00001. This first one is 34
                    ' degrees wide, so Lon -50 returns region 32 with code 402.
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 402
                    tmpRSRV.SubAreaCode = 402
                Case -35 To -20.00001D
                    ' Lon -35 exactly returns 404, and -20.00001 is the last value that does. At
                    ' -20 the result switches back to 402.
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 404
                    tmpRSRV.SubAreaCode = 404
                Case -20 To -10.00001D
                    ' Lon -15 lands here and gets region 32 with 402 again. A caller cannot tell
                    ' from the result alone whether the longitude was in this band or in -69 to
                    ' -35.00001.
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 402
                    tmpRSRV.SubAreaCode = 402
                Case -10 To -7.00001D
                    ' Region 31 starts here and runs through 20.99999. Lon -8 returns region 31
                    ' with code 376, and -7 moves on to 377.
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 376
                    tmpRSRV.SubAreaCode = 376
                ' This case spans zero. Lon = 0 and Lon = -3.5 both give code 377.
                Case -7 To 0.99999D
                    ' The band is eight degrees wide, from -7 to just under 1. Lon 0.99999 is its
                    ' last value, and Lon 1 returns 386 from the next case.
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 377
                    tmpRSRV.SubAreaCode = 377
                ' From here on, the lower bound of each case is a whole number and its upper bound
                ' ends in .99999. On the negative side, the upper bound ends in .00001 below the
                ' next whole number. Either way, each case starts exactly at the previous case's
                ' stopping point plus 0.00001.
                Case 1 To 4.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 386
                    tmpRSRV.SubAreaCode = 386
                Case 5 To 7.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 387
                    tmpRSRV.SubAreaCode = 387
                Case 8 To 9.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 388
                    tmpRSRV.SubAreaCode = 388
                Case 10 To 13.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 389
                    tmpRSRV.SubAreaCode = 389
                Case 14 To 17.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 390
                    tmpRSRV.SubAreaCode = 390
                Case 18 To 18.99999D
                    tmpRSRV.SeismicRegion = 31
                    ' Code 382 sits out of numeric order between 390 and 391 and covers only 18
                    ' through 18.99999. Lon 17.5 returns 390, Lon 18.5 returns 382, and Lon 19.5
                    ' returns 391.
                    tmpRSRV.GeoAreaCode = 382
                    tmpRSRV.SubAreaCode = 382
                Case 19 To 19.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 391
                    tmpRSRV.SubAreaCode = 391
                Case 20 To 20.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 392
                    tmpRSRV.SubAreaCode = 392
                Case 21 To 23.99999D
                    ' Region 30 begins at 21, so Lon 20.99999 returns region 31 with code 392 and
                    ' Lon 21 returns region 30 with code 364. Region 30 continues through 44.99999
                    ' across four bands with codes 364 to 367.
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 364
                    tmpRSRV.SubAreaCode = 364
                Case 24 To 25.99999D
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 365
                    tmpRSRV.SubAreaCode = 365
                Case 26 To 42.99999D
                    ' This band is 17 degrees wide. Lon 30 and Lon 42.5 both return region 30 with
                    ' code 366.
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 366
                    tmpRSRV.SubAreaCode = 366
                Case 43 To 44.99999D
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 367
                    tmpRSRV.SubAreaCode = 367
                Case 45 To 49.99999D
                    ' Region 29 covers 45 to 64.99999. Its codes run 337, 338, 340, 339, with 340
                    ' ahead of 339, so Lon 55 returns 340 and Lon 63 returns 339.
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 337
                    tmpRSRV.SubAreaCode = 337
                Case 50 To 51.99999D
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 338
                    tmpRSRV.SubAreaCode = 338
                Case 52 To 61.99999D
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 340
                    tmpRSRV.SubAreaCode = 340
                Case 62 To 64.99999D
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 339
                    tmpRSRV.SubAreaCode = 339
                Case 65 To 68.99999D
                    ' Region 48 takes only the nine degrees from 65 to 73.99999, with codes 714,
                    ' 715 and 716 in longitude order. Lon 70 returns 715.
                    tmpRSRV.SeismicRegion = 48
                    tmpRSRV.GeoAreaCode = 714
                    tmpRSRV.SubAreaCode = 714
                Case 69 To 71.99999D
                    tmpRSRV.SeismicRegion = 48
                    tmpRSRV.GeoAreaCode = 715
                    tmpRSRV.SubAreaCode = 715
                Case 72 To 73.99999D
                    tmpRSRV.SeismicRegion = 48
                    tmpRSRV.GeoAreaCode = 716
                    tmpRSRV.SubAreaCode = 716
                Case 74 To 77.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 320
                    tmpRSRV.SubAreaCode = 320
                Case 78 To 93.99999D
                    ' Region 27 runs from 74 to 110.99999. Lon 85 falls in this 16-degree band and
                    ' returns code 321, and Lon 100 returns 323 from the 13-degree band after it.
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 321
                    tmpRSRV.SubAreaCode = 321
                Case 94 To 97.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 322
                    tmpRSRV.SubAreaCode = 322
                Case 98 To 110.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 323
                    tmpRSRV.SubAreaCode = 323
                Case 111 To 124.99999D
                    ' Region 41 covers 111 to 135.99999 with codes 658, 659 and 660. Lon 120
                    ' returns 658 and Lon 133 returns 660.
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 658
                    tmpRSRV.SubAreaCode = 658
                Case 125 To 129.99999D
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 659
                    tmpRSRV.SubAreaCode = 659
                Case 130 To 135.99999D
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 660
                    tmpRSRV.SubAreaCode = 660
                Case 136 To 138.99999D
                    ' Region 19 runs from 136 to 147.99999. Its codes jump from 223 to 226 and
                    ' then step by one up to 229, so Lon 137 returns 223 and Lon 139.5 returns
                    ' 226.
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 223
                    tmpRSRV.SubAreaCode = 223
                Case 139 To 139.99999D
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 226
                    tmpRSRV.SubAreaCode = 226
                Case 140 To 140.99999D
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 227
                    tmpRSRV.SubAreaCode = 227
                Case 141 To 142.99999D
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 228
                    tmpRSRV.SubAreaCode = 228
                Case 143 To 147.99999D
                    ' Lon 147.99999 is the last value that returns region 19 with code 229. Lon
                    ' 148 drops into the open-ended case below.
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 229
                    tmpRSRV.SubAreaCode = 229
                ' This case has no upper limit. Any value of 148 or more, including values above
                ' 180, gets region 39 and code 611. Nothing here reduces Lon into the -180 to 180
                ' range first.
                Case Is >= 148
                    ' Because only this end is left open, the two sides behave differently. Lon
                    ' -200 returns a RegionCodes that no case touched, while Lon 200 returns
                    ' region 39 with code 611.
                    tmpRSRV.SeismicRegion = 39
                    tmpRSRV.GeoAreaCode = 611
                    tmpRSRV.SubAreaCode = 611
            End Select
        Else
            ' With GLRegions True, the detailed codes are derived from the standard code in the matching
            ' GLRegions False case. GeoAreaCode is the standard code times 10, and SubAreaCode is the
            ' standard code times 100 plus 1. For example, standard 611 gives 6110 and 61101, and
            ' standard 34 gives 340 and 3401. Adding a case here without following this pattern
            ' would make the two branches disagree for the same longitude.
            Select Case Lon
                ' Standard 611 gives the detailed codes 6110 and 61101.
                Case -180 To -132.00001D
                    tmpRSRV.SeismicRegion = 39
                    tmpRSRV.GeoAreaCode = 6110
                    tmpRSRV.SubAreaCode = 61101
                ' Standard 34 gives 340 and 3401. The rule of times 10, and times 100 plus 1,
                ' holds for two-digit codes as well as three-digit ones.
                Case -132 To -125.00001D
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 340
                    tmpRSRV.SubAreaCode = 3401
                ' Lon -124.5 returns region 3 with GeoAreaCode 350 and SubAreaCode 3501. That is
                ' the detailed form of the standard 35 that the same longitude gets in the other
                ' branch.
                Case -125 To -124.00001D
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 350
                    tmpRSRV.SubAreaCode = 3501
                Case -124 To -120.00001D
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 360
                    tmpRSRV.SubAreaCode = 3601
                Case -120 To -114.00001D
                    tmpRSRV.SeismicRegion = 3
                    tmpRSRV.GeoAreaCode = 370
                    tmpRSRV.SubAreaCode = 3701
                Case -114 To -109.00001D
                    tmpRSRV.SeismicRegion = 34
                    ' Region 34 keeps the same out-of-order sequence as the standard branch, only
                    ' scaled: 4780, 4790, 4630 and so on. Each SubAreaCode equals its GeoAreaCode
                    ' times 10 plus 1, for example 4780 gives 47801.
                    tmpRSRV.GeoAreaCode = 4780
                    tmpRSRV.SubAreaCode = 47801
                Case -109 To -102.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4790
                    tmpRSRV.SubAreaCode = 47901
                Case -102 To -96.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4630
                    tmpRSRV.SubAreaCode = 46301
                Case -96 To -95.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4650
                    tmpRSRV.SubAreaCode = 46501
                Case -95 To -91.00001D
                    tmpRSRV.SeismicRegion = 34
                    ' Lon -93 returns region 34 with 4810 and 48101, which matches standard 481
                    ' for the same longitude.
                    tmpRSRV.GeoAreaCode = 4810
                    tmpRSRV.SubAreaCode = 48101
                Case -91 To -87.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4670
                    tmpRSRV.SubAreaCode = 46701
                Case -87 To -85.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4690
                    tmpRSRV.SubAreaCode = 46901
                Case -85 To -81.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4710
                    tmpRSRV.SubAreaCode = 47101
                Case -81 To -75.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4730
                    tmpRSRV.SubAreaCode = 47301
                Case -75 To -74.00001D
                    tmpRSRV.SeismicRegion = 34
                    ' Lon -74.5 returns 4940 and 49401. SeismicRegion is the same value the
                    ' standard branch gives, so flipping GLRegions changes only the two area
                    ' codes.
                    tmpRSRV.GeoAreaCode = 4940
                    tmpRSRV.SubAreaCode = 49401
                Case -74 To -72.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4720
                    tmpRSRV.SubAreaCode = 47201
                Case -72 To -69.00001D
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 5130
                    tmpRSRV.SubAreaCode = 51301
                ' As in the standard branch, code 4020 / 40201 appears both here and for -20 to
                ' -10.00001.
                Case -69 To -35.00001D
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 4020
                    tmpRSRV.SubAreaCode = 40201
                Case -35 To -20.00001D
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 4040
                    tmpRSRV.SubAreaCode = 40401
                Case -20 To -10.00001D
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 4020
                    tmpRSRV.SubAreaCode = 40201
                Case -10 To -7.00001D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3760
                    tmpRSRV.SubAreaCode = 37601
                ' This case spans zero, the same as its counterpart in the standard branch.
                Case -7 To 0.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3770
                    tmpRSRV.SubAreaCode = 37701
                Case 1 To 4.99999D
                    tmpRSRV.SeismicRegion = 31
                    ' Lon 0.99999 still returns 3770, and Lon 1 returns 3860 with SubAreaCode
                    ' 38601. This is the same boundary as in the standard branch.
                    tmpRSRV.GeoAreaCode = 3860
                    tmpRSRV.SubAreaCode = 38601
                Case 5 To 7.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3870
                    tmpRSRV.SubAreaCode = 38701
                Case 8 To 9.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3880
                    tmpRSRV.SubAreaCode = 38801
                Case 10 To 13.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3890
                    tmpRSRV.SubAreaCode = 38901
                Case 14 To 17.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3900
                    tmpRSRV.SubAreaCode = 39001
                Case 18 To 18.99999D
                    tmpRSRV.SeismicRegion = 31
                    ' Lon 18.5 returns 3820 and 38201, which keeps the out-of-order position of
                    ' standard 382 between 3900 and 3910.
                    tmpRSRV.GeoAreaCode = 3820
                    tmpRSRV.SubAreaCode = 38201
                Case 19 To 19.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3910
                    tmpRSRV.SubAreaCode = 39101
                Case 20 To 20.99999D
                    tmpRSRV.SeismicRegion = 31
                    tmpRSRV.GeoAreaCode = 3920
                    tmpRSRV.SubAreaCode = 39201
                Case 21 To 23.99999D
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 3640
                    tmpRSRV.SubAreaCode = 36401
                Case 24 To 25.99999D
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 3650
                    tmpRSRV.SubAreaCode = 36501
                Case 26 To 42.99999D
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 3660
                    tmpRSRV.SubAreaCode = 36601
                Case 43 To 44.99999D
                    tmpRSRV.SeismicRegion = 30
                    tmpRSRV.GeoAreaCode = 3670
                    tmpRSRV.SubAreaCode = 36701
                Case 45 To 49.99999D
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 3370
                    tmpRSRV.SubAreaCode = 33701
                Case 50 To 51.99999D
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 3380
                    tmpRSRV.SubAreaCode = 33801
                Case 52 To 61.99999D
                    tmpRSRV.SeismicRegion = 29
                    ' Region 29 keeps its swapped order here too: Lon 55 returns 3400 and 34001,
                    ' and Lon 63 returns 3390 and 33901.
                    tmpRSRV.GeoAreaCode = 3400
                    tmpRSRV.SubAreaCode = 34001
                Case 62 To 64.99999D
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 3390
                    tmpRSRV.SubAreaCode = 33901
                Case 65 To 68.99999D
                    tmpRSRV.SeismicRegion = 48
                    ' Lon 67 returns region 48 with 7140 and 71401. The three region 48 bands keep
                    ' the ascending order of the standard 714, 715 and 716.
                    tmpRSRV.GeoAreaCode = 7140
                    tmpRSRV.SubAreaCode = 71401
                Case 69 To 71.99999D
                    tmpRSRV.SeismicRegion = 48
                    tmpRSRV.GeoAreaCode = 7150
                    tmpRSRV.SubAreaCode = 71501
                Case 72 To 73.99999D
                    tmpRSRV.SeismicRegion = 48
                    tmpRSRV.GeoAreaCode = 7160
                    tmpRSRV.SubAreaCode = 71601
                Case 74 To 77.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 3200
                    tmpRSRV.SubAreaCode = 32001
                Case 78 To 93.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 3210
                    tmpRSRV.SubAreaCode = 32101
                Case 94 To 97.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 3220
                    tmpRSRV.SubAreaCode = 32201
                Case 98 To 110.99999D
                    tmpRSRV.SeismicRegion = 27
                    tmpRSRV.GeoAreaCode = 3230
                    tmpRSRV.SubAreaCode = 32301
                Case 111 To 124.99999D
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6580
                    tmpRSRV.SubAreaCode = 65801
                Case 125 To 129.99999D
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6590
                    tmpRSRV.SubAreaCode = 65901
                Case 130 To 135.99999D
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6600
                    tmpRSRV.SubAreaCode = 66001
                Case 136 To 138.99999D
                    tmpRSRV.SeismicRegion = 19
                    ' Region 19 keeps the jump from 2230 to 2260 that the standard codes have
                    ' between 223 and 226. Lon 137 returns 2230 and 22301.
                    tmpRSRV.GeoAreaCode = 2230
                    tmpRSRV.SubAreaCode = 22301
                Case 139 To 139.99999D
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 2260
                    tmpRSRV.SubAreaCode = 22601
                Case 140 To 140.99999D
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 2270
                    tmpRSRV.SubAreaCode = 22701
                Case 141 To 142.99999D
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 2280
                    tmpRSRV.SubAreaCode = 22801
                Case 143 To 147.99999D
                    tmpRSRV.SeismicRegion = 19
                    ' Lon 147.99999 is the last value that gives 2290 and 22901.
                    tmpRSRV.GeoAreaCode = 2290
                    tmpRSRV.SubAreaCode = 22901
                ' This case mirrors the open-ended standard case, covering 148 and above with 6110
                ' / 61101 for region 39.
                Case Is >= 148
                    ' Lon 180 and Lon 360 both land here and return 6110 and 61101. No wrap into
                    ' the western band is applied, even though the result happens to match it.
                    tmpRSRV.SeismicRegion = 39
                    tmpRSRV.GeoAreaCode = 6110
                    tmpRSRV.SubAreaCode = 61101
            End Select
        End If

        ' A new RegionCodes is built on every call, so callers do not share results. If no case matched,
        ' it is returned unchanged from how New left it.
        Return tmpRSRV
    End Function

End Class
