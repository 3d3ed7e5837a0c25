Partial Public Class MireZa
    ''' <summary>
    ''' Looks up one longitude in decimal degrees and returns its seismic region plus geographic
    ''' area and sub-area codes. When GLRegions is True the detailed scheme is used, and otherwise the
    ''' short scheme. Both VB "To" bounds are inclusive. Each Case runs from a whole degree up to
    ''' just below the next boundary, so a boundary value falls in the range to its east.
    ''' </summary>
    Private Function N115To120(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no Case matches, rsrv1 is returned exactly as New RegionCodes built it. This happens for Lon
        ' below -180. It also happens for a value with more than five decimal places lying between
        ' an upper bound and the next whole degree, such as -120.000005 or 1.999995.
        Dim rsrv1 As New RegionCodes
        ' Both branches must keep the same boundaries and the same SeismicRegion per range,
        ' because only the codes differ. Detailed SubAreaCode is GeoAreaCode * 10 + 1, and the
        ' short code is the detailed GeoAreaCode / 10. For example, 6930 gives 69301 and 693.
        If GLRegions Then
            ' Select Case evaluates Lon once and tests each Case in the order written, taking the
            ' first that matches. The ranges here do not overlap, so their order does not change
            ' any result now. A new range that overlapped an existing one would lose to whichever
            ' is written first. Lon is a Decimal and the bounds carry the D suffix, so every
            ' comparison is exact in base ten and no rounding moves a value across a boundary.
            Select Case Lon
                ' Example: -120.00001 lands here with region 39 and area 6110, while -120 itself
                ' goes to the next Case with region 44 and area 6930.
                Case -180D To -120.00001D
                    ' Each Case sets all three fields together, so a matched result never mixes
                    ' the region of one range with the area of another.
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 6110
                    rsrv1.SubAreaCode = 61101
                ' The upper bound stops at -110.00001, so -110 itself falls through to the region
                ' 5 range below. Region 44 is set by no other range in this function, in either
                ' scheme.
                Case -120D To -110.00001D
                    rsrv1.SeismicRegion = 44
                    rsrv1.GeoAreaCode = 6930
                    rsrv1.SubAreaCode = 69301
                ' Area 630 is also used for -100 to -93, on both sides of the 7300 range. Moving
                ' the -106 or -100 bound changes which longitudes get 7300.
                Case -110D To -106.00001D
                    rsrv1.SeismicRegion = 5
                    rsrv1.GeoAreaCode = 630
                    rsrv1.SubAreaCode = 6301
                ' Region 5 stays the same from -110 to -93.00001 and only the area changes. For
                ' example, Lon = -103.5 lands here and returns region 5, area 7300 and sub-area
                ' 73001.
                Case -106D To -100.00001D
                    rsrv1.SeismicRegion = 5
                    rsrv1.GeoAreaCode = 7300
                    rsrv1.SubAreaCode = 73001
                ' Lon = -100 lands here because the previous range ends at -100.00001. Lon = -95
                ' also lands here and returns region 5, area 630 and sub-area 6301.
                Case -100D To -93.00001D
                    rsrv1.SeismicRegion = 5
                    rsrv1.GeoAreaCode = 630
                    rsrv1.SubAreaCode = 6301
                ' Region 6 begins at -93 and runs to -76.00001. Within it the areas go 760, 740,
                ' 750 and 790 from west to east.
                Case -93D To -88.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 760
                    rsrv1.SubAreaCode = 7601
                ' Lon = -87.3 lands here and returns region 6, area 740 and sub-area 7401.
                Case -88D To -86.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 740
                    rsrv1.SubAreaCode = 7401
                Case -86D To -83.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 750
                    rsrv1.SubAreaCode = 7501
                ' -76.00001 is the last value that stays in region 6. -76 exactly moves to region
                ' 7 in the next Case.
                Case -83D To -76.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 790
                    rsrv1.SubAreaCode = 7901
                ' Region 7 spans -76 to -60.00001 with areas 960, 970, 940 and 950. These numbers
                ' do not rise with longitude, so an area cannot be computed from position and must
                ' be read from this table.
                Case -76D To -72.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 960
                    rsrv1.SubAreaCode = 9601
                Case -72D To -68.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 970
                    rsrv1.SubAreaCode = 9701
                Case -68D To -63.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 940
                    rsrv1.SubAreaCode = 9401
                ' -60 is the boundary where region 7 gives way to region 32. Lon = -61 returns
                ' region 7 with area 950, while -60 returns region 32 with area 4020.
                Case -63D To -60.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 950
                    rsrv1.SubAreaCode = 9501
                ' Area 4020 resumes at -42 after the 4030 range, so these three ranges must stay
                ' in step.
                Case -60D To -46.00001D
                    rsrv1.SeismicRegion = 32
                    rsrv1.GeoAreaCode = 4020
                    rsrv1.SubAreaCode = 40201
                Case -46D To -42.00001D
                    rsrv1.SeismicRegion = 32
                    rsrv1.GeoAreaCode = 4030
                    rsrv1.SubAreaCode = 40301
                Case -42D To -18.00001D
                    rsrv1.SeismicRegion = 32
                    rsrv1.GeoAreaCode = 4020
                    rsrv1.SubAreaCode = 40201
                ' Region 37 starts here and, through the ranges that follow, runs from -18 to
                ' 46.99999 across the prime meridian. For example, Lon = -12 returns region 37,
                ' area 7470 and sub-area 74701.
                Case -18D To -9.00001D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 7470
                    rsrv1.SubAreaCode = 74701
                Case -9D To -5.00001D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 7450
                    rsrv1.SubAreaCode = 74501
                ' This range crosses the prime meridian, so Lon = 0 gets region 37 and area 7510.
                Case -5D To 1.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 7510
                    rsrv1.SubAreaCode = 75101
                ' Lon = 2 exactly returns area 7530, while 1.99999 still returns 7510 from the
                ' range above.
                Case 2D To 3.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 7530
                    rsrv1.SubAreaCode = 75301
                Case 4D To 11.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 7550
                    rsrv1.SubAreaCode = 75501
                ' From 12 the areas switch from the 75xx series to the 55xx series while the
                ' region stays 37. The area code and the region therefore change at different
                ' boundaries.
                Case 12D To 22.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 5560
                    rsrv1.SubAreaCode = 55601
                Case 23D To 34.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 5570
                    rsrv1.SubAreaCode = 55701
                Case 35D To 43.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 5580
                    rsrv1.SubAreaCode = 55801
                Case 44D To 46.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 5590
                    rsrv1.SubAreaCode = 55901
                ' At 47 the region changes from 37 to 33. Region 33 then covers 47 to 74.99999
                ' across several areas.
                Case 47D To 49.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 4150
                    rsrv1.SubAreaCode = 41501
                Case 50D To 51.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 4190
                    rsrv1.SubAreaCode = 41901
                Case 52D To 56.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 4160
                    rsrv1.SubAreaCode = 41601
                ' Lon = 58.5 returns region 33, area 7400 and sub-area 74001.
                Case 57D To 58.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 7400
                    rsrv1.SubAreaCode = 74001
                Case 59D To 70.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 4170
                    rsrv1.SubAreaCode = 41701
                Case 71D To 74.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 4180
                    rsrv1.SubAreaCode = 41801
                ' Region 26 covers 75 to 89.99999 in two areas. Lon = 85 returns region 26, area
                ' 3190 and sub-area 31901.
                Case 75D To 79.99999D
                    rsrv1.SeismicRegion = 26
                    rsrv1.GeoAreaCode = 3140
                    rsrv1.SubAreaCode = 31401
                Case 80D To 89.99999D
                    rsrv1.SeismicRegion = 26
                    rsrv1.GeoAreaCode = 3190
                    rsrv1.SubAreaCode = 31901
                ' Region 46 covers 90 to 101.99999 in this function. In N120To125 the region 46
                ' span ends at 99.99999, and 100 already returns region 25.
                Case 90D To 97.99999D
                    rsrv1.SeismicRegion = 46
                    rsrv1.GeoAreaCode = 7030
                    rsrv1.SubAreaCode = 70301
                Case 98D To 99.99999D
                    rsrv1.SeismicRegion = 46
                    rsrv1.GeoAreaCode = 7070
                    rsrv1.SubAreaCode = 70701
                ' Lon = 101 returns region 46, area 7080 and sub-area 70801. No other range in
                ' this function uses area 7080.
                Case 100D To 101.99999D
                    rsrv1.SeismicRegion = 46
                    rsrv1.GeoAreaCode = 7080
                    rsrv1.SubAreaCode = 70801
                ' This range is one degree wide, so only values from 102 to 102.99999 get area
                ' 7330. Region 25 starts here.
                Case 102D To 102.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 7330
                    rsrv1.SubAreaCode = 73301
                Case 103D To 105.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 7350
                    rsrv1.SubAreaCode = 73501
                Case 106D To 109.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 7360
                    rsrv1.SubAreaCode = 73601
                ' Region 25 ends at 116.99999, and 117 starts region 22 in the next Case.
                Case 110D To 116.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 3010
                    rsrv1.SubAreaCode = 30101
                ' Area 2480 reappears for 126 to 127, separated by the 2520 to 2510 ranges.
                Case 117D To 118.99999D
                    ' Lon = 117.5 returns region 22, area 2480 and sub-area 24801. Lon = 127
                    ' returns exactly the same three values.
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2480
                    rsrv1.SubAreaCode = 24801
                Case 119D To 120.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2520
                    rsrv1.SubAreaCode = 25201
                Case 121D To 122.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2540
                    rsrv1.SubAreaCode = 25401
                ' The ranges from 123 and 124 are each one degree wide. Shifting either bound
                ' changes which longitudes get 2550 or 2560.
                Case 123D To 123.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2550
                    rsrv1.SubAreaCode = 25501
                Case 124D To 124.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2560
                    rsrv1.SubAreaCode = 25601
                Case 125D To 125.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2510
                    rsrv1.SubAreaCode = 25101
                Case 126D To 127.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2480
                    rsrv1.SubAreaCode = 24801
                Case 128D To 130.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 2600
                    rsrv1.SubAreaCode = 26001
                ' Region 17 covers 131 to 147.99999. In N120To125 its split between 2090 and 2100
                ' falls at 141 rather than 142.
                Case 131D To 141.99999D
                    rsrv1.SeismicRegion = 17
                    rsrv1.GeoAreaCode = 2090
                    rsrv1.SubAreaCode = 20901
                Case 142D To 147.99999D
                    rsrv1.SeismicRegion = 17
                    rsrv1.GeoAreaCode = 2100
                    rsrv1.SubAreaCode = 21001
                ' Region 39 is used here and also by the first Case from -180. The band therefore
                ' wraps across 180 degrees with the same region.
                Case 148D To 158.99999D
                    ' Here the span from 148 to 158.99999 gives area 6140. N120To125 instead gives
                    ' region 18 for 148 to 149.99999 and area 6110 from 150.
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 6140
                    rsrv1.SubAreaCode = 61401
                Case 159D To 160.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 6150
                    rsrv1.SubAreaCode = 61501
                ' Lon = 162 returns region 39, area 6160 and sub-area 61601.
                Case 161D To 163.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 6160
                    rsrv1.SubAreaCode = 61601
                Case 164D To 166.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 6170
                    rsrv1.SubAreaCode = 61701
                ' This Case has no upper bound, so any Lon of 167 or more, including values past
                ' 180, gets region 39 and area 6150. Area 6150 is also used for 159 to 160.
                Case Is >= 167D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 6150
                    rsrv1.SubAreaCode = 61501
            End Select
        Else
            ' In the short scheme, SubAreaCode always equals GeoAreaCode, with no extra digit. For
            ' example, detailed 6110 with 61101 becomes 611 with 611.
            Select Case Lon
                ' Lon = -150 lands here and returns region 39 with 611 in both code fields.
                Case -180D To -120.00001D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 611
                    rsrv1.SubAreaCode = 611
                Case -120D To -110.00001D
                    rsrv1.SeismicRegion = 44
                    rsrv1.GeoAreaCode = 693
                    rsrv1.SubAreaCode = 693
                ' Short code 63 has two digits because it is 630 / 10. Short codes in this branch
                ' therefore have either two or three digits, not a fixed width.
                Case -110D To -106.00001D
                    rsrv1.SeismicRegion = 5
                    rsrv1.GeoAreaCode = 63
                    rsrv1.SubAreaCode = 63
                Case -106D To -100.00001D
                    rsrv1.SeismicRegion = 5
                    rsrv1.GeoAreaCode = 730
                    rsrv1.SubAreaCode = 730
                ' Lon = -95 returns region 5 with 63 in both fields, the same result as Lon =
                ' -108.
                Case -100D To -93.00001D
                    rsrv1.SeismicRegion = 5
                    rsrv1.GeoAreaCode = 63
                    rsrv1.SubAreaCode = 63
                Case -93D To -88.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 76
                    rsrv1.SubAreaCode = 76
                ' The short code here is 74. The short code at 57 to 58 is 740, the same number as
                ' the detailed GeoAreaCode for this range. A code alone therefore cannot be mapped
                ' back to a longitude without knowing GLRegions.
                Case -88D To -86.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 74
                    rsrv1.SubAreaCode = 74
                Case -86D To -83.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 75
                    rsrv1.SubAreaCode = 75
                Case -83D To -76.00001D
                    rsrv1.SeismicRegion = 6
                    rsrv1.GeoAreaCode = 79
                    rsrv1.SubAreaCode = 79
                Case -76D To -72.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 96
                    rsrv1.SubAreaCode = 96
                ' Lon = -70 returns region 7 with 97 in both fields.
                Case -72D To -68.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 97
                    rsrv1.SubAreaCode = 97
                Case -68D To -63.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 94
                    rsrv1.SubAreaCode = 94
                Case -63D To -60.00001D
                    rsrv1.SeismicRegion = 7
                    rsrv1.GeoAreaCode = 95
                    rsrv1.SubAreaCode = 95
                Case -60D To -46.00001D
                    rsrv1.SeismicRegion = 32
                    rsrv1.GeoAreaCode = 402
                    rsrv1.SubAreaCode = 402
                ' Lon = -44 returns region 32 with 403 in both fields. Lon = -50 and Lon = -30
                ' both return 402.
                Case -46D To -42.00001D
                    rsrv1.SeismicRegion = 32
                    rsrv1.GeoAreaCode = 403
                    rsrv1.SubAreaCode = 403
                Case -42D To -18.00001D
                    rsrv1.SeismicRegion = 32
                    rsrv1.GeoAreaCode = 402
                    rsrv1.SubAreaCode = 402
                Case -18D To -9.00001D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 747
                    rsrv1.SubAreaCode = 747
                Case -9D To -5.00001D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 745
                    rsrv1.SubAreaCode = 745
                ' Lon = 0 returns region 37 with 751 in both fields, and Lon = -5 returns the
                ' same.
                Case -5D To 1.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 751
                    rsrv1.SubAreaCode = 751
                Case 2D To 3.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 753
                    rsrv1.SubAreaCode = 753
                Case 4D To 11.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 755
                    rsrv1.SubAreaCode = 755
                ' From 12 to 46.99999 the short codes run 556, 557, 558 and 559 in rising order,
                ' all in region 37.
                Case 12D To 22.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 556
                    rsrv1.SubAreaCode = 556
                Case 23D To 34.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 557
                    rsrv1.SubAreaCode = 557
                Case 35D To 43.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 558
                    rsrv1.SubAreaCode = 558
                Case 44D To 46.99999D
                    rsrv1.SeismicRegion = 37
                    rsrv1.GeoAreaCode = 559
                    rsrv1.SubAreaCode = 559
                ' Lon = 48 returns region 33 with 415 in both fields.
                Case 47D To 49.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 415
                    rsrv1.SubAreaCode = 415
                Case 50D To 51.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 419
                    rsrv1.SubAreaCode = 419
                Case 52D To 56.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 416
                    rsrv1.SubAreaCode = 416
                ' This is 7400 / 10. Do not confuse it with the detailed area 740 used for -88 to
                ' -86.
                Case 57D To 58.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 740
                    rsrv1.SubAreaCode = 740
                Case 59D To 70.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 417
                    rsrv1.SubAreaCode = 417
                Case 71D To 74.99999D
                    rsrv1.SeismicRegion = 33
                    rsrv1.GeoAreaCode = 418
                    rsrv1.SubAreaCode = 418
                Case 75D To 79.99999D
                    rsrv1.SeismicRegion = 26
                    rsrv1.GeoAreaCode = 314
                    rsrv1.SubAreaCode = 314
                ' Lon = 85 returns region 26 with 319 in both fields.
                Case 80D To 89.99999D
                    rsrv1.SeismicRegion = 26
                    rsrv1.GeoAreaCode = 319
                    rsrv1.SubAreaCode = 319
                Case 90D To 97.99999D
                    rsrv1.SeismicRegion = 46
                    rsrv1.GeoAreaCode = 703
                    rsrv1.SubAreaCode = 703
                Case 98D To 99.99999D
                    rsrv1.SeismicRegion = 46
                    rsrv1.GeoAreaCode = 707
                    rsrv1.SubAreaCode = 707
                Case 100D To 101.99999D
                    rsrv1.SeismicRegion = 46
                    rsrv1.GeoAreaCode = 708
                    rsrv1.SubAreaCode = 708
                ' Lon = 102.5 returns region 25 with 733 in both fields.
                Case 102D To 102.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 733
                    rsrv1.SubAreaCode = 733
                Case 103D To 105.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 735
                    rsrv1.SubAreaCode = 735
                Case 106D To 109.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 736
                    rsrv1.SubAreaCode = 736
                Case 110D To 116.99999D
                    rsrv1.SeismicRegion = 25
                    rsrv1.GeoAreaCode = 301
                    rsrv1.SubAreaCode = 301
                ' 248 is used here and again at 126 to 127.99999, matching 2480 in the detailed
                ' branch.
                Case 117D To 118.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 248
                    rsrv1.SubAreaCode = 248
                Case 119D To 120.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 252
                    rsrv1.SubAreaCode = 252
                Case 121D To 122.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 254
                    rsrv1.SubAreaCode = 254
                Case 123D To 123.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 255
                    rsrv1.SubAreaCode = 255
                Case 124D To 124.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 256
                    rsrv1.SubAreaCode = 256
                Case 125D To 125.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 251
                    rsrv1.SubAreaCode = 251
                Case 126D To 127.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 248
                    rsrv1.SubAreaCode = 248
                Case 128D To 130.99999D
                    rsrv1.SeismicRegion = 22
                    rsrv1.GeoAreaCode = 260
                    rsrv1.SubAreaCode = 260
                Case 131D To 141.99999D
                    rsrv1.SeismicRegion = 17
                    rsrv1.GeoAreaCode = 209
                    rsrv1.SubAreaCode = 209
                Case 142D To 147.99999D
                    rsrv1.SeismicRegion = 17
                    rsrv1.GeoAreaCode = 210
                    rsrv1.SubAreaCode = 210
                ' 614 here and 611 at the start of this block both belong to region 39, on
                ' opposite sides of 180 degrees.
                Case 148D To 158.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 614
                    rsrv1.SubAreaCode = 614
                Case 159D To 160.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 615
                    rsrv1.SubAreaCode = 615
                Case 161D To 163.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 616
                    rsrv1.SubAreaCode = 616
                Case 164D To 166.99999D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 617
                    rsrv1.SubAreaCode = 617
                ' This mirrors the open-ended detailed Case, so values past 180 also land here
                ' with 615.
                Case Is >= 167D
                    rsrv1.SeismicRegion = 39
                    rsrv1.GeoAreaCode = 615
                    rsrv1.SubAreaCode = 615
            End Select
        End If


        ' Every Lon reaches this point. There is no error path, so callers cannot tell an
        ' unmatched longitude from a matched one except by the field values.
        Return rsrv1
    End Function
End Class
