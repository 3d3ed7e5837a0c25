Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in this latitude band. Lon is in
    ''' decimal degrees. GLRegions False selects the basic codes and True selects the extended codes. Each
    ''' case's upper limit stops 0.00001 short of the next case's lower limit, so a whole-degree
    ''' boundary belongs to the range on its east side. A longitude inside one of those gaps, such
    ''' as -132.000005 or 3.999995, matches no case. So does a value below -180. Either way the
    ''' result keeps whatever New RegionCodes() put in its fields.
    ''' </summary>
    Private Function N410To415(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RSRVData is created before either branch, and its fields are assigned only inside a
        ' matching case. A longitude that matches no case therefore gets it back exactly as
        ' constructed. Every matching case sets all three fields together, so a matched result
        ' never keeps a default in just one field.
        Dim RSRVData As New RegionCodes()
        ' Basic scheme. SubAreaCode always equals GeoAreaCode here, because this band has no finer
        ' split.
        If GLRegions = False Then
            ' Select Case takes the first matching case. The ranges do not overlap, so reordering
            ' them does not change any result. If an edit makes two ranges overlap, the earlier
            ' case wins silently.
            Select Case Lon
                ' Both ends of the longitude range give region 39 and code 611. This case and the
                ' Is >= 150 case together cover the stretch that crosses the 180 degree meridian.
                Case -180D To -132.00001D
                    ' Trace Lon = -150. It is at least -180 and at most -132.00001, so this case
                    ' matches and returns region 39 with 611 in both fields. Lon = -132 misses
                    ' this case by 0.00001 and falls through to the next one.
                    RSRVData.SeismicRegion = 39
                    RSRVData.GeoAreaCode = 611
                    RSRVData.SubAreaCode = 611
                ' In VB, Case a To b tests a <= Lon And Lon <= b, so both ends are inclusive. This
                ' range spans seven whole degrees, from -132 up to just below -125, and all of it
                ' gives region 3 with 34.
                Case -132D To -125.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 34
                    RSRVData.SubAreaCode = 34
                ' This range is only one degree wide. Lon = -125 matches here and not above,
                ' because the case above stops at -125.00001. Lon = -124.5 also lands here and
                ' gets 35.
                Case -125D To -124.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 35
                    RSRVData.SubAreaCode = 35
                ' Worked example: Lon = -122.5 is >= -124 and <= -120.00001, so the result is
                ' region 3 with 36. Region 3 continues through the next case and ends at
                ' -114.00001.
                Case -124D To -120.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 36
                    RSRVData.SubAreaCode = 36
                Case -120D To -114.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 37
                    RSRVData.SubAreaCode = 37
                ' The region changes from 3 to 34 exactly at -114. Lon = -114 lands here with 478,
                ' while -114.00001 still belongs to region 3 with 37.
                Case -114D To -111.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 478
                    RSRVData.SubAreaCode = 478
                ' Within region 34 the area codes do not rise with longitude: 478 comes before
                ' 460, and later 473 comes before 472. Code order cannot be used to infer
                ' longitude order or to search the ranges by code.
                Case -111D To -104.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 460
                    RSRVData.SubAreaCode = 460
                Case -104D To -96.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 463
                    RSRVData.SubAreaCode = 463
                Case -96D To -91.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 465
                    RSRVData.SubAreaCode = 465
                Case -91D To -87.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 467
                    RSRVData.SubAreaCode = 467
                Case -87D To -85.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 469
                    RSRVData.SubAreaCode = 469
                Case -85D To -80.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 471
                    RSRVData.SubAreaCode = 471
                Case -80D To -75.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 473
                    RSRVData.SubAreaCode = 473
                Case -75D To -73.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 472
                    RSRVData.SubAreaCode = 472
                Case -73D To -69.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 476
                    RSRVData.SubAreaCode = 476
                ' Code 402 covers two separate ranges, -69 to -35 and -20 to -10, with 404 between
                ' them. A code therefore does not identify one continuous longitude range. Later
                ' codes repeat the same way: 340 for 52 to 55 and 57 to 61, and 339 for 56 and 61
                ' to 65.
                Case -69D To -35.00001D
                    ' Region 32 starts at -69 and runs through three cases to -10.00001, giving
                    ' 402, 404 and then 402 again. Lon = -50 and Lon = -15 therefore return the
                    ' same result.
                    RSRVData.SeismicRegion = 32
                    RSRVData.GeoAreaCode = 402
                    RSRVData.SubAreaCode = 402
                Case -35D To -20.00001D
                    RSRVData.SeismicRegion = 32
                    RSRVData.GeoAreaCode = 404
                    RSRVData.SubAreaCode = 404
                ' Lon = -20 starts this range and gets 402 again. Lon = -20.00001 still gets 404
                ' from the case above, and -10 moves on to region 31.
                Case -20D To -10.00001D
                    RSRVData.SeismicRegion = 32
                    RSRVData.GeoAreaCode = 402
                    RSRVData.SubAreaCode = 402
                ' Region 31 begins at -10. Lon is Decimal, which is base 10, so literals such as
                ' -6.00001D compare exactly with no binary rounding. The 0.00001 gaps are exact,
                ' not artifacts of rounding.
                Case -10D To -6.00001D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 376
                    RSRVData.SubAreaCode = 376
                ' From here on the upper limits are written as x.99999 instead of -x.00001. Both
                ' forms end 0.00001 below the next whole degree, so the boundary rule does not
                ' change across zero. This range includes 0.
                Case -6D To 3.99999D
                    ' This case is ten degrees wide. Lon = -6 and Lon = 0 both return 377, and
                    ' 3.99999 is the last value that does, because 4 moves to 387.
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 377
                    RSRVData.SubAreaCode = 377
                Case 4D To 7.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 387
                    RSRVData.SubAreaCode = 387
                ' Region 31 codes follow no numeric pattern from case to case: 387, 380, 389, 390,
                ' 382, 391, 383. A new range needs its code from outside data, not from the
                ' numbers in this list.
                Case 8D To 9.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 380
                    RSRVData.SubAreaCode = 380
                Case 10D To 11.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 389
                    RSRVData.SubAreaCode = 389
                Case 12D To 16.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 390
                    RSRVData.SubAreaCode = 390
                Case 17D To 18.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 382
                    RSRVData.SubAreaCode = 382
                Case 19D To 20.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 391
                    RSRVData.SubAreaCode = 391
                Case 21D To 22.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 383
                    RSRVData.SubAreaCode = 383
                ' The region changes from 31 to 30 at 23. Lon = 22.99999 still gets region 31 with
                ' 383, while Lon = 23 gets region 30 with 363.
                Case 23D To 26.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 363
                    RSRVData.SubAreaCode = 363
                ' This range is fourteen degrees wide, from 27 up to just below 41. Lon = 35.5
                ' returns region 30 with 366.
                Case 27D To 40.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 366
                    RSRVData.SubAreaCode = 366
                Case 41D To 43.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 367
                    RSRVData.SubAreaCode = 367
                ' This range is one degree wide, from 44 to 44.99999. A value such as 44.999995
                ' sits in the gap before 45, matches nothing and returns the untouched
                ' RegionCodes.
                Case 44D To 44.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 362
                    RSRVData.SubAreaCode = 362
                ' Region 29 starts at 45 and runs through seven cases to 64.99999. Lon = 47
                ' returns region 29 with 337.
                Case 45D To 48.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 337
                    RSRVData.SubAreaCode = 337
                Case 49D To 51.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 338
                    RSRVData.SubAreaCode = 338
                Case 52D To 54.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 340
                    RSRVData.SubAreaCode = 340
                ' This is a single-degree case. Lon = 55.5 returns 336, while 54.5 and 57.5 both
                ' return 340 from the cases on either side of it.
                Case 55D To 55.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 336
                    RSRVData.SubAreaCode = 336
                ' Across 52 to 65 the codes run 340, 336, 339, 340, 339. Lon = 56.2 and Lon = 62
                ' therefore both return 339, even though 340 lies between them.
                Case 56D To 56.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 339
                    RSRVData.SubAreaCode = 339
                Case 57D To 60.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 340
                    RSRVData.SubAreaCode = 340
                Case 61D To 64.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 339
                    RSRVData.SubAreaCode = 339
                ' Region 48 covers 65 to 75.99999 in two cases. Lon = 65 lands here with 713,
                ' while 64.99999 still returns region 29 with 339.
                Case 65D To 68.99999D
                    RSRVData.SeismicRegion = 48
                    RSRVData.GeoAreaCode = 713
                    RSRVData.SubAreaCode = 713
                Case 69D To 75.99999D
                    RSRVData.SeismicRegion = 48
                    RSRVData.GeoAreaCode = 716
                    RSRVData.SubAreaCode = 716
                Case 76D To 79.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 320
                    RSRVData.SubAreaCode = 320
                ' This range is fifteen degrees wide, from 80 up to just below 95. Lon = 90
                ' returns region 27 with 321, and Lon = 95 moves to 322.
                Case 80D To 94.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 321
                    RSRVData.SubAreaCode = 321
                Case 95D To 96.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 322
                    RSRVData.SubAreaCode = 322
                Case 97D To 110.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 323
                    RSRVData.SubAreaCode = 323
                ' Region 41 begins at 111 and spans three cases to 135.99999. Lon = 120 is >= 111
                ' and <= 125.99999, so it returns 658.
                Case 111D To 125.99999D
                    RSRVData.SeismicRegion = 41
                    RSRVData.GeoAreaCode = 658
                    RSRVData.SubAreaCode = 658
                Case 126D To 130.99999D
                    RSRVData.SeismicRegion = 41
                    RSRVData.GeoAreaCode = 659
                    RSRVData.SubAreaCode = 659
                Case 131D To 135.99999D
                    RSRVData.SeismicRegion = 41
                    RSRVData.GeoAreaCode = 660
                    RSRVData.SubAreaCode = 660
                ' Region 19 covers 136 to 149.99999 in three cases. Lon = 140 returns region 19
                ' with 224.
                Case 136D To 138.99999D
                    RSRVData.SeismicRegion = 19
                    RSRVData.GeoAreaCode = 223
                    RSRVData.SubAreaCode = 223
                Case 139D To 145.99999D
                    RSRVData.SeismicRegion = 19
                    RSRVData.GeoAreaCode = 224
                    RSRVData.SubAreaCode = 224
                Case 146D To 149.99999D
                    RSRVData.SeismicRegion = 19
                    RSRVData.GeoAreaCode = 225
                    RSRVData.SubAreaCode = 225
                ' This case has no upper bound. Values above 180 are not rejected and land here
                ' with the same codes as the -180 end.
                Case Is >= 150D
                    ' Lon = 150 matches here, while 149.999995 falls in the gap below it and
                    ' matches nothing. Lon = 179.9 and Lon = 180 also return 39 and 611.
                    RSRVData.SeismicRegion = 39
                    RSRVData.GeoAreaCode = 611
                    RSRVData.SubAreaCode = 611
            End Select
        Else
            ' Extended scheme. It uses the same longitude limits, case order and SeismicRegion
            ' values as the basic branch, so a boundary edit must be made in both branches.
            ' GeoAreaCode is the basic code times 10, and SubAreaCode is the basic code times 100
            ' plus 1. For example, basic 611 gives 6110 and 61101, and basic 34 gives 340 and
            ' 3401. So extended 340 comes from basic 34. Basic 340 becomes 3400 here.
            Select Case Lon
                ' The same meridian-crossing pairing as in the basic branch applies here: this
                ' case and the Is >= 150 case both return region 39 with 6110 and 61101.
                Case -180D To -132.00001D
                    ' Lon = -150 gives region 39 with 6110 and 61101 here. Any change to 611 in
                    ' the basic branch needs matching changes to both fields here and in the Is >=
                    ' 150 case at the end of this branch.
                    RSRVData.SeismicRegion = 39
                    RSRVData.GeoAreaCode = 6110
                    RSRVData.SubAreaCode = 61101
                ' Lon = -130 returns region 3 with 340 and 3401. GeoAreaCode 340 here is the same
                ' number the basic branch returns for 52 to 55, so results from the two GLRegions
                ' settings can't be compared by value.
                Case -132D To -125.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 340
                    RSRVData.SubAreaCode = 3401
                Case -125D To -124.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 350
                    RSRVData.SubAreaCode = 3501
                Case -124D To -120.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 360
                    RSRVData.SubAreaCode = 3601
                Case -120D To -114.00001D
                    RSRVData.SeismicRegion = 3
                    RSRVData.GeoAreaCode = 370
                    RSRVData.SubAreaCode = 3701
                Case -114D To -111.00001D
                    ' Lon = -112 gives region 34 with 4780 and 47801. In this branch SubAreaCode
                    ' always ends in 01 and never equals GeoAreaCode, unlike the basic branch
                    ' where the two are equal.
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4780
                    RSRVData.SubAreaCode = 47801
                Case -111D To -104.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4600
                    RSRVData.SubAreaCode = 46001
                Case -104D To -96.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4630
                    RSRVData.SubAreaCode = 46301
                Case -96D To -91.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4650
                    RSRVData.SubAreaCode = 46501
                Case -91D To -87.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4670
                    RSRVData.SubAreaCode = 46701
                Case -87D To -85.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4690
                    RSRVData.SubAreaCode = 46901
                Case -85D To -80.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4710
                    RSRVData.SubAreaCode = 47101
                Case -80D To -75.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4730
                    RSRVData.SubAreaCode = 47301
                ' The basic branch's code swap carries over: 4730 for -80 to -75.00001 is
                ' numerically above 4720 for -75 to -73.00001.
                Case -75D To -73.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4720
                    RSRVData.SubAreaCode = 47201
                Case -73D To -69.00001D
                    RSRVData.SeismicRegion = 34
                    RSRVData.GeoAreaCode = 4760
                    RSRVData.SubAreaCode = 47601
                ' As in the basic branch, 4020 and 40201 are returned for two separate ranges, -69
                ' to -35 and -20 to -10.
                Case -69D To -35.00001D
                    ' Region 32 again spans three cases from -69 to -10.00001. Lon = -25 returns
                    ' 4040 and 40401, while -40 and -12 both return 4020 and 40201.
                    RSRVData.SeismicRegion = 32
                    RSRVData.GeoAreaCode = 4020
                    RSRVData.SubAreaCode = 40201
                Case -35D To -20.00001D
                    RSRVData.SeismicRegion = 32
                    RSRVData.GeoAreaCode = 4040
                    RSRVData.SubAreaCode = 40401
                Case -20D To -10.00001D
                    RSRVData.SeismicRegion = 32
                    RSRVData.GeoAreaCode = 4020
                    RSRVData.SubAreaCode = 40201
                ' Lon = -8 returns region 31 with 3760 and 37601. The negative upper limits end
                ' here, and the next case crosses zero with a positive x.99999 limit.
                Case -10D To -6.00001D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3760
                    RSRVData.SubAreaCode = 37601
                ' Lon = 0 lands in this ten-degree case and returns 3770 and 37701. Lon = 4 moves
                ' to 3870.
                Case -6D To 3.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3770
                    RSRVData.SubAreaCode = 37701
                Case 4D To 7.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3870
                    RSRVData.SubAreaCode = 38701
                Case 8D To 9.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3800
                    RSRVData.SubAreaCode = 38001
                Case 10D To 11.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3890
                    RSRVData.SubAreaCode = 38901
                Case 12D To 16.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3900
                    RSRVData.SubAreaCode = 39001
                Case 17D To 18.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3820
                    RSRVData.SubAreaCode = 38201
                Case 19D To 20.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3910
                    RSRVData.SubAreaCode = 39101
                Case 21D To 22.99999D
                    RSRVData.SeismicRegion = 31
                    RSRVData.GeoAreaCode = 3830
                    RSRVData.SubAreaCode = 38301
                ' Region 30 starts at 23, as in the basic branch. Lon = 25 returns 3630 and 36301.
                Case 23D To 26.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 3630
                    RSRVData.SubAreaCode = 36301
                Case 27D To 40.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 3660
                    RSRVData.SubAreaCode = 36601
                Case 41D To 43.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 3670
                    RSRVData.SubAreaCode = 36701
                ' Lon = 44.5 returns 3620 and 36201. As in the basic branch, a value between
                ' 44.99999 and 45 matches nothing and leaves RegionCodes unchanged.
                Case 44D To 44.99999D
                    RSRVData.SeismicRegion = 30
                    RSRVData.GeoAreaCode = 3620
                    RSRVData.SubAreaCode = 36201
                Case 45D To 48.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3370
                    RSRVData.SubAreaCode = 33701
                Case 49D To 51.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3380
                    RSRVData.SubAreaCode = 33801
                ' The range 52 to 54.99999 returns 3400 and 34001, the same as 57 to 60.99999
                ' below. The codes 3360 and 3390 sit between them at 55 and 56.
                Case 52D To 54.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3400
                    RSRVData.SubAreaCode = 34001
                Case 55D To 55.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3360
                    RSRVData.SubAreaCode = 33601
                Case 56D To 56.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3390
                    RSRVData.SubAreaCode = 33901
                Case 57D To 60.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3400
                    RSRVData.SubAreaCode = 34001
                Case 61D To 64.99999D
                    RSRVData.SeismicRegion = 29
                    RSRVData.GeoAreaCode = 3390
                    RSRVData.SubAreaCode = 33901
                ' Region 48 gives 7130 and 71301 for 65 to 68.99999, then 7160 and 71601 for 69 to
                ' 75.99999.
                Case 65D To 68.99999D
                    RSRVData.SeismicRegion = 48
                    RSRVData.GeoAreaCode = 7130
                    RSRVData.SubAreaCode = 71301
                Case 69D To 75.99999D
                    RSRVData.SeismicRegion = 48
                    RSRVData.GeoAreaCode = 7160
                    RSRVData.SubAreaCode = 71601
                Case 76D To 79.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 3200
                    RSRVData.SubAreaCode = 32001
                ' Lon = 90 is within the fifteen-degree range 80 to 94.99999 and returns region 27
                ' with 3210 and 32101.
                Case 80D To 94.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 3210
                    RSRVData.SubAreaCode = 32101
                Case 95D To 96.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 3220
                    RSRVData.SubAreaCode = 32201
                Case 97D To 110.99999D
                    RSRVData.SeismicRegion = 27
                    RSRVData.GeoAreaCode = 3230
                    RSRVData.SubAreaCode = 32301
                ' Lon = 120 returns region 41 with 6580 and 65801. Region 41 ends at 135.99999,
                ' and 136 moves to region 19 with 2230.
                Case 111D To 125.99999D
                    RSRVData.SeismicRegion = 41
                    RSRVData.GeoAreaCode = 6580
                    RSRVData.SubAreaCode = 65801
                Case 126D To 130.99999D
                    RSRVData.SeismicRegion = 41
                    RSRVData.GeoAreaCode = 6590
                    RSRVData.SubAreaCode = 65901
                Case 131D To 135.99999D
                    RSRVData.SeismicRegion = 41
                    RSRVData.GeoAreaCode = 6600
                    RSRVData.SubAreaCode = 66001
                Case 136D To 138.99999D
                    RSRVData.SeismicRegion = 19
                    RSRVData.GeoAreaCode = 2230
                    RSRVData.SubAreaCode = 22301
                Case 139D To 145.99999D
                    RSRVData.SeismicRegion = 19
                    RSRVData.GeoAreaCode = 2240
                    RSRVData.SubAreaCode = 22401
                ' This is the last bounded case. Lon = 149 returns 2250 and 22501, and 150 falls
                ' to the open-ended case below.
                Case 146D To 149.99999D
                    RSRVData.SeismicRegion = 19
                    RSRVData.GeoAreaCode = 2250
                    RSRVData.SubAreaCode = 22501
                ' Open-ended like its basic counterpart, so longitudes above 180 also get 6110 and
                ' 61101.
                Case Is >= 150D
                    ' Lon = 150, 170 and 180 all return region 39 with 6110 and 61101 here. This
                    ' matches the first extended case, so both sides of the 180 degree meridian
                    ' give identical extended results.
                    RSRVData.SeismicRegion = 39
                    RSRVData.GeoAreaCode = 6110
                    RSRVData.SubAreaCode = 61101
            End Select
        End If

        ' Every path reaches this single return, including a longitude that matched no case, so
        ' callers cannot tell from the return alone whether a range was found.
        Return RSRVData
    End Function


End Class
