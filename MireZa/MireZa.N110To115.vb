Option Strict Off
Imports System.Math

Partial Public Class MireZa
    ''' <summary>
    ''' Maps a Decimal longitude to a seismic region, a geographic area code and a sub-area code.
    ''' When GLRegions is False the standard codes are returned. When GLRegions is True the extended codes are
    ''' returned. Both sets use the same longitude intervals and the same seismic regions.
    ''' </summary>
    Private Function N110To115(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no case, this object is returned with its fields as the constructor left
        ' them. That happens for any value below -180.
        Dim RSRV As New RegionCodes
        ' Lon rounded down to five decimals, so a value between a bound and the next case's start
        ' lands in the case it lies in.
        Dim LonKey As Decimal = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D
        ' In the standard set SubAreaCode always equals GeoAreaCode.
        If Not GLRegions Then
            ' Lon is Decimal and every bound carries the D suffix, so comparisons are exact
            ' decimal comparisons. A bound such as -120.00001 is not rounded through Double.
            Select Case LonKey
                ' The first interval starts at -180 inclusive, and its upper end -120.00001 stops
                ' just short of the next case's -120.
                Case -180D To -120.00001D
                    ' Worked example: Lon = -179.999999 gives Floor -180 and a fraction of
                    ' 0.000001. Times 100000 that is 0.1, which floors to 0, so LonKey is -180 and
                    ' lands here. Lon = -150.25 also lands here and gets region 39 with code 611.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                ' Lon = -120.000004 does not reach this case. Floor gives -121 and the fraction is
                ' 0.999996. Times 100000 that is 99999.6, which floors to 99999, so LonKey is
                ' -120.00001 and the case above wins. Lon = -120 exactly has a zero fraction and
                ' gets 44 and 693 here.
                Case -120D To -110.00001D
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 693
                    RSRV.SubAreaCode = 693
                ' GeoAreaCode 63 is assigned to two separate intervals, -110 to -106 and -100 to
                ' -93, with 730 between them. A code therefore does not identify one contiguous
                ' longitude range.
                Case -110D To -106.00001D
                    ' Region 5 covers three consecutive cases, from -110 through -93.00001, while
                    ' the area code goes 63, 730, 63. Changing the region for part of this span
                    ' means splitting by these same bounds. Example: Lon = -108.3 gives region 5
                    ' and code 63.
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 63
                    RSRV.SubAreaCode = 63
                Case -106D To -100.00001D
                    RSRV.SeismicRegion = 5
                    ' Lon = -103 falls here and gets 730. Lon = -95 and Lon = -108 both get 63.
                    ' Any reverse lookup from 63 back to a longitude range must therefore accept
                    ' two ranges.
                    RSRV.GeoAreaCode = 730
                    RSRV.SubAreaCode = 730
                Case -100D To -93.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 63
                    RSRV.SubAreaCode = 63
                Case -93D To -88.00001D
                    ' Region 6 spans -93 through -76.00001 over four cases. Its codes 76, 74, 75
                    ' and 79 are not in numeric order from west to east, so the code order cannot
                    ' be used to infer longitude order.
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 76
                    RSRV.SubAreaCode = 76
                Case -88D To -86.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 74
                    RSRV.SubAreaCode = 74
                Case -86D To -83.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 75
                    RSRV.SubAreaCode = 75
                Case -83D To -76.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 79
                    RSRV.SubAreaCode = 79
                Case -76D To -72.00001D
                    ' Region 7 spans -76 through -60.00001 with codes 96, 97, 94 and 95. Example:
                    ' Lon = -70 gives LonKey -70, which matches this span's second case and yields
                    ' 7 and 97.
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 96
                    RSRV.SubAreaCode = 96
                Case -72D To -68.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 97
                    RSRV.SubAreaCode = 97
                Case -68D To -63.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 94
                    RSRV.SubAreaCode = 94
                Case -63D To -60.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 95
                    RSRV.SubAreaCode = 95
                ' Code 402 appears again for -42 to -18, on the other side of 403.
                Case -60D To -46.00001D
                    ' Region 32 covers -60 through -18.00001. Example: Lon = -50 and Lon = -30
                    ' both return 402, while Lon = -44 returns 403.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -46D To -42.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -42D To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -18D To -9.00001D
                    ' Region 37 starts here and runs through 46.99999 over nine cases with codes
                    ' 747, 745, 751, 753, 755, 556, 557, 558 and 559. It is the widest
                    ' single-region stretch in this method.
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 747
                    RSRV.SubAreaCode = 747
                Case -9D To -5.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 745
                    RSRV.SubAreaCode = 745
                ' From here on each upper bound is written as the next boundary minus 0.00001D.
                ' This is a constant Decimal expression, here 1.99999. Because Case ranges include
                ' both ends and the first matching case wins, a longitude exactly on a boundary,
                ' such as 2, falls into the case that starts there and gets 753, not 751.
                Case -5D To 2D - 0.00001D
                    ' Lon = 1.999999 gives Floor 1 and a fraction of 0.999999. That becomes
                    ' 99999.9 and floors to 99999, so LonKey is 1.99999 and stays in this case
                    ' with 751. Lon = -0.5 gives Floor -1 plus 0.5, so LonKey is -0.5, also 751.
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 751
                    RSRV.SubAreaCode = 751
                Case 2D To 4D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 753
                    RSRV.SubAreaCode = 753
                Case 4D To 12D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 755
                    RSRV.SubAreaCode = 755
                Case 12D To 23D - 0.00001D
                    ' East of 12 the codes 556 through 559 run in increasing order with longitude.
                    ' Example: Lon = 30 gives LonKey 30, which is inside 23 to 34.99999, so the
                    ' result is 37 and 557.
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 556
                    RSRV.SubAreaCode = 556
                Case 23D To 35D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 557
                    RSRV.SubAreaCode = 557
                Case 35D To 44D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 558
                    RSRV.SubAreaCode = 558
                Case 44D To 47D - 0.00001D
                    ' Lon = 45.5 lands here and gives region 37 and code 559. One step east, at 47
                    ' exactly, the region changes to 33 even though both sides of 47 belong to
                    ' neighbouring cases.
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 559
                    RSRV.SubAreaCode = 559
                Case 47D To 50D - 0.00001D
                    ' Region 33 covers 47 through 74.99999 with codes 415, 419, 416, 740, 417 and
                    ' 418. These are out of numeric order and include one code, 740, from a
                    ' different number range.
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 415
                    RSRV.SubAreaCode = 415
                Case 50D To 52D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 419
                    RSRV.SubAreaCode = 419
                Case 52D To 57D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 416
                    RSRV.SubAreaCode = 416
                Case 57D To 59D - 0.00001D
                    RSRV.SeismicRegion = 33
                    ' Standard 740 here must not be confused with the extended branch's 740, which
                    ' is standard 74 times ten for -88 to -86. The extended form of this case is
                    ' 7400.
                    RSRV.GeoAreaCode = 740
                    RSRV.SubAreaCode = 740
                Case 59D To 71D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 417
                    RSRV.SubAreaCode = 417
                Case 71D To 75D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 418
                    RSRV.SubAreaCode = 418
                Case 75D To 80D - 0.00001D
                    ' Region 26 covers 75 through 89.99999 with two codes. Example: Lon = 85 gives
                    ' 26 and 319.
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 314
                    RSRV.SubAreaCode = 314
                Case 80D To 90D - 0.00001D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 319
                    RSRV.SubAreaCode = 319
                Case 90D To 98D - 0.00001D
                    ' Region 46 covers 90 through 101.99999 with codes 703, 707 and 708. Example:
                    ' Lon = 99.5 gives LonKey 99.5 and the middle code, 707.
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 703
                    RSRV.SubAreaCode = 703
                Case 98D To 100D - 0.00001D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 707
                    RSRV.SubAreaCode = 707
                Case 100D To 102D - 0.00001D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 708
                    RSRV.SubAreaCode = 708
                Case 102D To 103D - 0.00001D
                    ' Region 25 covers 102 through 116.99999. The single-degree case 102 to
                    ' 102.99999 gets 733, so Lon = 102.999999 truncates to 102.99999 and stays at
                    ' 733.
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 733
                    RSRV.SubAreaCode = 733
                Case 103D To 106D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 735
                    RSRV.SubAreaCode = 735
                Case 106D To 110D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 736
                    RSRV.SubAreaCode = 736
                Case 110D To 117D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 301
                    RSRV.SubAreaCode = 301
                ' Code 248 is used here and again for 126 to 128.
                Case 117D To 119D - 0.00001D
                    ' Region 22 covers 117 through 130.99999 over eight cases, several only one
                    ' degree wide. Code 248 appears both here and at 126 to 128, separated by 252,
                    ' 254, 255, 256 and 251.
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                Case 119D To 121D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 252
                    RSRV.SubAreaCode = 252
                Case 121D To 123D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 254
                    RSRV.SubAreaCode = 254
                Case 123D To 124D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 255
                    RSRV.SubAreaCode = 255
                Case 124D To 125D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 256
                    RSRV.SubAreaCode = 256
                Case 125D To 126D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 251
                    RSRV.SubAreaCode = 251
                Case 126D To 128D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                Case 128D To 131D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 260
                    RSRV.SubAreaCode = 260
                Case 131D To 142D - 0.00001D
                    ' Region 17 covers 131 through 147.99999 with codes 209 and 210. Example: Lon
                    ' = 140 gives 17 and 209.
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 209
                    RSRV.SubAreaCode = 209
                Case 142D To 148D - 0.00001D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 210
                    RSRV.SubAreaCode = 210
                Case 148D To 159D - 0.00001D
                    ' Region 39 resumes here and continues through the open-ended case. It is the
                    ' same region number returned for -180 to -120.00001, so the two ends of the
                    ' longitude range share a region.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 614
                    RSRV.SubAreaCode = 614
                ' Code 615 is used here and again for every longitude of 167 or more.
                Case 159D To 161D - 0.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 615
                    RSRV.SubAreaCode = 615
                Case 161D To 164D - 0.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 616
                    RSRV.SubAreaCode = 616
                Case 164D To 167D - 0.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 617
                    RSRV.SubAreaCode = 617
                ' This case has no upper bound, so any longitude of 167 or more gets these codes,
                ' including values above 180.
                Case Is >= 167D
                    ' Lon = 179.5 gives 39 and 615. Lon = 200 also gives 615, because there is no
                    ' wraparound, so it is not treated like -160. Lon = 166.999995 truncates to
                    ' 166.99999 and gets 617 instead.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 615
                    RSRV.SubAreaCode = 615
            End Select
        Else

            ' In this branch each GeoAreaCode is the standard code times ten, and SubAreaCode is
            ' that value times ten plus one. For example, the standard 611 becomes GeoAreaCode
            ' 6110 and SubAreaCode 61101. The boundaries and SeismicRegion values match the branch
            ' above case for case, so a boundary or region changed in one branch must be changed
            ' in the other.
            Select Case LonKey
                ' The same truncated LonKey selects the case here, so a given Lon hits the same
                ' interval in both branches. Example: Lon = -150 gives region 39, GeoAreaCode 6110
                ' and SubAreaCode 61101. Lon = -180.000001 truncates to -180.00001, matches
                ' nothing, and is returned unchanged.
                Case -180D To -120.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                ' Standard 693 times ten is 6930, and that value times ten plus one is 69301.
                ' Every pair in this branch follows the same two steps.
                Case -120D To -110.00001D
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6930
                    RSRV.SubAreaCode = 69301
                ' Example of the extended rule: the standard code 63 becomes 630 and 6301.
                Case -110D To -106.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 630
                    RSRV.SubAreaCode = 6301
                ' Lon = -103 gives 7300 and 73001, the extended form of standard 730. Both
                ' neighbours return 630 and 6301.
                Case -106D To -100.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 7300
                    RSRV.SubAreaCode = 73001
                Case -100D To -93.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 630
                    RSRV.SubAreaCode = 6301
                Case -93D To -88.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 760
                    RSRV.SubAreaCode = 7601
                Case -88D To -86.00001D
                    RSRV.SeismicRegion = 6
                    ' GeoAreaCode 740 here is standard 74 times ten, yet the standard branch also
                    ' returns 740, for 57 to 59. The same number means different longitudes
                    ' depending on GLRegions, so a result is only meaningful together with the
                    ' flag.
                    RSRV.GeoAreaCode = 740
                    RSRV.SubAreaCode = 7401
                Case -86D To -83.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 750
                    RSRV.SubAreaCode = 7501
                Case -83D To -76.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 790
                    RSRV.SubAreaCode = 7901
                Case -76D To -72.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 960
                    RSRV.SubAreaCode = 9601
                Case -72D To -68.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 970
                    RSRV.SubAreaCode = 9701
                Case -68D To -63.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 940
                    RSRV.SubAreaCode = 9401
                Case -63D To -60.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 950
                    RSRV.SubAreaCode = 9501
                Case -60D To -46.00001D
                    ' Regions and bounds mirror the standard branch. Lon = -50 and Lon = -30 both
                    ' yield 4020 and 40201, matching the two standard 402 intervals.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -46D To -42.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -42D To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -18D To -9.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7470
                    RSRV.SubAreaCode = 74701
                Case -9D To -5.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7450
                    RSRV.SubAreaCode = 74501
                ' Lon = 2 exactly skips this case because its upper bound is 1.99999, and it gets
                ' 7530 and 75301 from the next case. Lon = 1.999999 still gets 7510.
                Case -5D To 2D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7510
                    RSRV.SubAreaCode = 75101
                Case 2D To 4D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7530
                    RSRV.SubAreaCode = 75301
                Case 4D To 12D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7550
                    RSRV.SubAreaCode = 75501
                Case 12D To 23D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5560
                    RSRV.SubAreaCode = 55601
                Case 23D To 35D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5570
                    RSRV.SubAreaCode = 55701
                Case 35D To 44D - 0.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5580
                    RSRV.SubAreaCode = 55801
                Case 44D To 47D - 0.00001D
                    RSRV.SeismicRegion = 37
                    ' Lon = 45.5 gives 37, 5590 and 55901, the extended counterpart of the
                    ' standard 559 result for the same value.
                    RSRV.GeoAreaCode = 5590
                    RSRV.SubAreaCode = 55901
                Case 47D To 50D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4150
                    RSRV.SubAreaCode = 41501
                Case 50D To 52D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4190
                    RSRV.SubAreaCode = 41901
                Case 52D To 57D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4160
                    RSRV.SubAreaCode = 41601
                Case 57D To 59D - 0.00001D
                    RSRV.SeismicRegion = 33
                    ' 7400 and 74001 are the extended form of standard 740. They are distinct from
                    ' the 740 and 7401 returned above for -88 to -86.
                    RSRV.GeoAreaCode = 7400
                    RSRV.SubAreaCode = 74001
                Case 59D To 71D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4170
                    RSRV.SubAreaCode = 41701
                Case 71D To 75D - 0.00001D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4180
                    RSRV.SubAreaCode = 41801
                Case 75D To 80D - 0.00001D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3140
                    RSRV.SubAreaCode = 31401
                Case 80D To 90D - 0.00001D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3190
                    RSRV.SubAreaCode = 31901
                Case 90D To 98D - 0.00001D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 7030
                    RSRV.SubAreaCode = 70301
                Case 98D To 100D - 0.00001D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 7070
                    RSRV.SubAreaCode = 70701
                Case 100D To 102D - 0.00001D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 7080
                    RSRV.SubAreaCode = 70801
                Case 102D To 103D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7330
                    RSRV.SubAreaCode = 73301
                Case 103D To 106D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7350
                    RSRV.SubAreaCode = 73501
                Case 106D To 110D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7360
                    RSRV.SubAreaCode = 73601
                Case 110D To 117D - 0.00001D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 3010
                    RSRV.SubAreaCode = 30101
                Case 117D To 119D - 0.00001D
                    RSRV.SeismicRegion = 22
                    ' 2480 and 24801 repeat at 126 to 128, mirroring the duplicated 248 in the
                    ' standard branch.
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                Case 119D To 121D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2520
                    RSRV.SubAreaCode = 25201
                Case 121D To 123D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2540
                    RSRV.SubAreaCode = 25401
                Case 123D To 124D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2550
                    RSRV.SubAreaCode = 25501
                Case 124D To 125D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2560
                    RSRV.SubAreaCode = 25601
                Case 125D To 126D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2510
                    RSRV.SubAreaCode = 25101
                Case 126D To 128D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                Case 128D To 131D - 0.00001D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2600
                    RSRV.SubAreaCode = 26001
                Case 131D To 142D - 0.00001D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 2090
                    RSRV.SubAreaCode = 20901
                Case 142D To 148D - 0.00001D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 2100
                    RSRV.SubAreaCode = 21001
                Case 148D To 159D - 0.00001D
                    RSRV.SeismicRegion = 39
                    ' Region 39 resumes here, as it does in the standard branch. The codes 6140 to
                    ' 6170 are standard 614 to 617 scaled by the same rule.
                    RSRV.GeoAreaCode = 6140
                    RSRV.SubAreaCode = 61401
                Case 159D To 161D - 0.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6150
                    RSRV.SubAreaCode = 61501
                Case 161D To 164D - 0.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6160
                    RSRV.SubAreaCode = 61601
                Case 164D To 167D - 0.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6170
                    RSRV.SubAreaCode = 61701
                ' This mirrors the open-ended case in the standard branch: every value of 167 or
                ' more gets 6150 and 61501.
                Case Is >= 167D
                    ' Lon = 200 with GLRegions True gives 39, 6150 and 61501, the same region as
                    ' Lon = 160, just as the standard branch returns 615 for both.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6150
                    RSRV.SubAreaCode = 61501
            End Select
        End If
        ' The same instance is returned on every path, including when no case matched.
        Return RSRV
    End Function
End Class
