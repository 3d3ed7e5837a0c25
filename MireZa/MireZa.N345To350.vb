Partial Public Class MireZa
#Region "Lookups"
    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in degrees, read from a
    ''' hand-written table of longitude bands. When GLRegions is False the basic codes are returned. When
    ''' it is True the extended set is returned, where each GeoAreaCode is the basic code times ten
    ''' and each SubAreaCode is the basic code times one hundred plus one. For example, basic 611
    ''' becomes 6110 and 61101, and basic 38 becomes 380 and 3801. Both tables carry the same bands
    ''' and regions, so any band edit has to be made in both branches.
    ''' </summary>
    Private Function N345To350(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no case matches, P is returned as constructed. A longitude below -180 therefore
        ' leaves all three fields unset by this function.
        Dim P As New RegionCodes
        ' GLRegions is compared with False, so only False picks the basic table and True falls
        ' through to the Else branch. Both branches run the same five-decimal floor before any
        ' case is tried. A Lon so large that multiplying it by 100000 goes past the Decimal range
        ' throws OverflowException at that step, so no case is reached and nothing is returned.
        If GLRegions = False Then
            ' Case ranges in Visual Basic include both ends, so each band owns its lower whole
            ' degree. The upper bound is written just under the next band's start (for example
            ' -127.00001 or 7.99999) so neighbouring bands do not overlap. Lon is Decimal, so
            ' these five-decimal bounds compare exactly rather than through binary rounding.
            ' Lon is floored to five decimals first, so finer values between bands still match.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' The westernmost band and the final open-ended band share region 39 and area 611,
                ' so this area spans the 180 degree meridian.
                Case -180 To -127.00001D
                    ' Lon = -150 floors to -150 and stops here with region 39 and area 611. The
                    ' lower bound -180 is inclusive, but a value just below it, such as
                    ' -180.000001, floors to -180.00001 and then matches no case at all.
                    P.SeismicRegion = 39
                    ' In the basic table GeoAreaCode and SubAreaCode are always equal.
                    P.GeoAreaCode = 611
                    ' These codes are written out again in the Case Is >= 148 branch. A change to
                    ' area 611 has to be made in both places, or the two ends of the same area
                    ' will disagree.
                    P.SubAreaCode = 611
                ' Math.Floor rounds toward negative infinity, so a finer negative longitude moves
                ' west, not toward zero. For example, -127.000004 times 100000 is -12700000.4,
                ' which floors to -12700001 and divides back to -127.00001. That value lands in
                ' the -180 band and not here. Every floored value sits on a 0.00001 grid, so a
                ' bound ending in .00001 below the next whole degree leaves no value uncovered
                ' between bands.
                Case -127 To -121.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 38
                    P.SubAreaCode = 38
                ' Region 3 covers the four bands from -127 to -112.00001. Its area codes run 38,
                ' 43, 44, 42, so they are not ordered by longitude and a neighbour's code cannot
                ' be worked out from this one.
                Case -121 To -115.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 43
                    P.SubAreaCode = 43
                ' This band is one degree wide. Lon = -115 and Lon = -114.5 both give area 44,
                ' while -114 itself is the first value of the next band and gives area 42.
                Case -115 To -114.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 44
                    P.SubAreaCode = 44
                Case -114 To -112.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 42
                    P.SubAreaCode = 42
                ' Region 34 begins here and spans twelve consecutive bands up to -69.00001, each
                ' with its own area code. The codes step unevenly, for example 497 to 499 and 502
                ' to 505, so only this table links a code to its longitudes.
                Case -112 To -109.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 495
                    P.SubAreaCode = 495
                Case -109 To -103.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 496
                    P.SubAreaCode = 496
                Case -103 To -100.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 497
                    P.SubAreaCode = 497
                ' Example: Lon = -97.25 floors unchanged, falls between -100 and -95.00001, and
                ' gives region 34 and area 499.
                Case -100 To -95.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 499
                    P.SubAreaCode = 499
                Case -95 To -94.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 501
                    P.SubAreaCode = 501
                ' Lon = -94 starts this band and gives area 502. Lon = -94.000001 floors to
                ' -94.00001 and stays in the one-degree band before it, area 501.
                Case -94 To -91.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 502
                    P.SubAreaCode = 502
                Case -91 To -88.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 505
                    P.SubAreaCode = 505
                Case -88 To -85.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 507
                    P.SubAreaCode = 507
                Case -85 To -83.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 509
                    P.SubAreaCode = 509
                Case -83 To -79.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 511
                    P.SubAreaCode = 511
                Case -79 To -76.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 512
                    P.SubAreaCode = 512
                Case -76 To -69.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 513
                    P.SubAreaCode = 513
                ' Region 32 starts with a 28-degree band from -69 to -41.00001, all mapped to area
                ' 402. Region 32 then continues with two more bands up to -20.00001.
                Case -69 To -41.00001D
                    P.SeismicRegion = 32
                    P.GeoAreaCode = 402
                    P.SubAreaCode = 402
                Case -41 To -35.00001D
                    P.SeismicRegion = 32
                    P.GeoAreaCode = 403
                    P.SubAreaCode = 403
                Case -35 To -20.00001D
                    P.SeismicRegion = 32
                    P.GeoAreaCode = 404
                    P.SubAreaCode = 404
                ' Region 31 spans six bands from -20 to 22.99999. Its codes run 393, 384, 395,
                ' 396, 397, 400, so 384 sits between larger codes.
                Case -20 To -10.00001D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 393
                    P.SubAreaCode = 393
                Case -10 To -8.00001D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 384
                    P.SubAreaCode = 384
                Case -8 To -2.00001D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 395
                    P.SubAreaCode = 395
                ' This band straddles zero. Lon = 0 and Lon = 7.99999 both match it, and Lon =
                ' 7.999999 floors to 7.99999 and still matches, while 8 moves on to area 397. A
                ' slightly negative value such as -2.000004 floors to -2.00001 and falls into the
                ' band before, area 395.
                Case -2 To 7.99999D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 396
                    P.SubAreaCode = 396
                Case 8 To 11.99999D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 397
                    P.SubAreaCode = 397
                Case 12 To 22.99999D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 400
                    P.SubAreaCode = 400
                ' Region 30 covers five bands from 23 to 44.99999, with codes 370, 371, 372, 374,
                ' 375.
                Case 23 To 26.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 370
                    P.SubAreaCode = 370
                Case 27 To 30.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 371
                    P.SubAreaCode = 371
                Case 31 To 34.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 372
                    P.SubAreaCode = 372
                Case 35 To 40.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 374
                    P.SubAreaCode = 374
                Case 41 To 44.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 375
                    P.SubAreaCode = 375
                ' Region 29 starts with a one-degree band. Lon = 45.5 gives region 29 and area
                ' 346, while Lon = 44.99999 still gives region 30 and area 375.
                Case 45 To 45.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 346
                    P.SubAreaCode = 346
                Case 46 To 49.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 347
                    P.SubAreaCode = 347
                Case 50 To 60.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 348
                    P.SubAreaCode = 348
                Case 61 To 64.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 349
                    P.SubAreaCode = 349
                ' Region 47 takes the three bands from 65 to 74.99999, with areas 709, 710 and
                ' 711.
                Case 65 To 70.99999D
                    P.SeismicRegion = 47
                    P.GeoAreaCode = 709
                    P.SubAreaCode = 709
                Case 71 To 73.99999D
                    P.SeismicRegion = 47
                    P.GeoAreaCode = 710
                    P.SubAreaCode = 710
                ' At 75 the region switches from 47 to 26. Lon = 74.99999 gives area 711, and Lon
                ' = 75 gives area 302.
                Case 74 To 74.99999D
                    P.SeismicRegion = 47
                    P.GeoAreaCode = 711
                    P.SubAreaCode = 711
                Case 75 To 77.99999D
                    P.SeismicRegion = 26
                    P.GeoAreaCode = 302
                    P.SubAreaCode = 302
                Case 78 To 79.99999D
                    P.SeismicRegion = 26
                    P.GeoAreaCode = 304
                    P.SubAreaCode = 304
                Case 80 To 89.99999D
                    P.SeismicRegion = 26
                    P.GeoAreaCode = 306
                    P.SubAreaCode = 306
                ' Region 27 has two bands, and its codes fall from 325 to 322 going east.
                Case 90 To 101.99999D
                    P.SeismicRegion = 27
                    P.GeoAreaCode = 325
                    P.SubAreaCode = 325
                Case 102 To 106.99999D
                    P.SeismicRegion = 27
                    P.GeoAreaCode = 322
                    P.SubAreaCode = 322
                ' Region 41 covers 107 to 124.99999 in two bands. The first one alone spans 14
                ' degrees as area 664.
                Case 107 To 120.99999D
                    P.SeismicRegion = 41
                    P.GeoAreaCode = 664
                    P.SubAreaCode = 664
                Case 121 To 124.99999D
                    P.SeismicRegion = 41
                    P.GeoAreaCode = 665
                    P.SubAreaCode = 665
                ' Region 20 runs from 125 to 136.99999 over four cases. Its second and fourth
                ' cases share area 232.
                Case 125 To 129.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 231
                    P.SubAreaCode = 231
                ' Area 232 is not one contiguous span. It covers 130 to 132.99999, area 233 then
                ' takes 133 to 135.99999, and 232 returns for 136 to 136.99999.
                Case 130 To 132.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 232
                    P.SubAreaCode = 232
                Case 133 To 135.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 233
                    P.SubAreaCode = 233
                Case 136 To 136.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 232
                    P.SubAreaCode = 232
                ' Region 19 covers 137 to 147.99999. Its codes run 230, 228, 229, again not in
                ' longitude order.
                Case 137 To 139.99999D
                    P.SeismicRegion = 19
                    P.GeoAreaCode = 230
                    P.SubAreaCode = 230
                Case 140 To 140.99999D
                    P.SeismicRegion = 19
                    P.GeoAreaCode = 228
                    P.SubAreaCode = 228
                Case 141 To 147.99999D
                    P.SeismicRegion = 19
                    P.GeoAreaCode = 229
                    P.SubAreaCode = 229
                ' This case is open-ended and no input is normalized first. Everything from 148
                ' up, including 180 itself and any value past 180, gets the same codes as the -180
                ' band.
                Case Is >= 148
                    ' Lon = 150 and Lon = 200 both stop here. Any new band for longitudes above
                    ' 148 has to be placed above this case, because Select Case stops at the first
                    ' case that matches and this one matches everything from 148 upward.
                    P.SeismicRegion = 39
                    P.GeoAreaCode = 611
                    P.SubAreaCode = 611
            End Select
        Else
            ' In the extended table, bands and regions match the basic table case for case. Only
            ' the area codes differ, following the times-ten and times-one-hundred-plus-one rule.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Lon = -150 gives region 39 with 6110 and 61101, which are the basic 611 times
                ' ten and times one hundred plus one.
                Case -180 To -127.00001D
                    P.SeismicRegion = 39
                    P.GeoAreaCode = 6110
                    P.SubAreaCode = 61101
                ' These Case lines repeat the basic branch's bounds exactly. A bound changed in
                ' only one branch would send the same longitude to different bands depending on
                ' GLRegions.
                Case -127 To -121.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 380
                    P.SubAreaCode = 3801
                Case -121 To -115.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 430
                    P.SubAreaCode = 4301
                ' Example: Lon = -114.5 floors unchanged and gives region 3 with 440 and 4401,
                ' both built from basic area 44.
                Case -115 To -114.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 440
                    P.SubAreaCode = 4401
                Case -114 To -112.00001D
                    P.SeismicRegion = 3
                    P.GeoAreaCode = 420
                    P.SubAreaCode = 4201
                ' Region 34's twelve extended codes follow its basic codes one for one. For
                ' example, 495 becomes 4950 and 49501, and 513 becomes 5130 and 51301.
                Case -112 To -109.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 4950
                    P.SubAreaCode = 49501
                Case -109 To -103.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 4960
                    P.SubAreaCode = 49601
                Case -103 To -100.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 4970
                    P.SubAreaCode = 49701
                Case -100 To -95.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 4990
                    P.SubAreaCode = 49901
                Case -95 To -94.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5010
                    P.SubAreaCode = 50101
                Case -94 To -91.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5020
                    P.SubAreaCode = 50201
                Case -91 To -88.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5050
                    P.SubAreaCode = 50501
                Case -88 To -85.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5070
                    P.SubAreaCode = 50701
                Case -85 To -83.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5090
                    P.SubAreaCode = 50901
                Case -83 To -79.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5110
                    P.SubAreaCode = 51101
                Case -79 To -76.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5120
                    P.SubAreaCode = 51201
                Case -76 To -69.00001D
                    P.SeismicRegion = 34
                    P.GeoAreaCode = 5130
                    P.SubAreaCode = 51301
                ' Example: Lon = -50 gives region 32 with 4020 and 40201.
                Case -69 To -41.00001D
                    P.SeismicRegion = 32
                    P.GeoAreaCode = 4020
                    P.SubAreaCode = 40201
                Case -41 To -35.00001D
                    P.SeismicRegion = 32
                    P.GeoAreaCode = 4030
                    P.SubAreaCode = 40301
                Case -35 To -20.00001D
                    P.SeismicRegion = 32
                    P.GeoAreaCode = 4040
                    P.SubAreaCode = 40401
                Case -20 To -10.00001D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 3930
                    P.SubAreaCode = 39301
                Case -10 To -8.00001D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 3840
                    P.SubAreaCode = 38401
                ' Lon = -2.000004 floors to -2.00001 and lands here with 3950 and 39501, just as
                ' it lands in area 395 in the basic table.
                Case -8 To -2.00001D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 3950
                    P.SubAreaCode = 39501
                Case -2 To 7.99999D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 3960
                    P.SubAreaCode = 39601
                ' Example: Lon = 10 gives region 31 with 3970 and 39701, that is 397 times 10 and
                ' 397 times 100 plus 1.
                Case 8 To 11.99999D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 3970
                    P.SubAreaCode = 39701
                ' Basic 400 becomes 4000 and 40001 here. An extended GeoAreaCode ending in 00 is
                ' still a times-ten code and belongs to the same scheme.
                Case 12 To 22.99999D
                    P.SeismicRegion = 31
                    P.GeoAreaCode = 4000
                    P.SubAreaCode = 40001
                Case 23 To 26.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 3700
                    P.SubAreaCode = 37001
                Case 27 To 30.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 3710
                    P.SubAreaCode = 37101
                Case 31 To 34.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 3720
                    P.SubAreaCode = 37201
                Case 35 To 40.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 3740
                    P.SubAreaCode = 37401
                Case 41 To 44.99999D
                    P.SeismicRegion = 30
                    P.GeoAreaCode = 3750
                    P.SubAreaCode = 37501
                ' Example: Lon = 45.5 gives region 29 with 3460 and 34601.
                Case 45 To 45.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 3460
                    P.SubAreaCode = 34601
                Case 46 To 49.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 3470
                    P.SubAreaCode = 34701
                Case 50 To 60.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 3480
                    P.SubAreaCode = 34801
                Case 61 To 64.99999D
                    P.SeismicRegion = 29
                    P.GeoAreaCode = 3490
                    P.SubAreaCode = 34901
                Case 65 To 70.99999D
                    P.SeismicRegion = 47
                    P.GeoAreaCode = 7090
                    P.SubAreaCode = 70901
                Case 71 To 73.99999D
                    P.SeismicRegion = 47
                    P.GeoAreaCode = 7100
                    P.SubAreaCode = 71001
                Case 74 To 74.99999D
                    P.SeismicRegion = 47
                    P.GeoAreaCode = 7110
                    P.SubAreaCode = 71101
                Case 75 To 77.99999D
                    P.SeismicRegion = 26
                    P.GeoAreaCode = 3020
                    P.SubAreaCode = 30201
                Case 78 To 79.99999D
                    P.SeismicRegion = 26
                    P.GeoAreaCode = 3040
                    P.SubAreaCode = 30401
                Case 80 To 89.99999D
                    P.SeismicRegion = 26
                    P.GeoAreaCode = 3060
                    P.SubAreaCode = 30601
                Case 90 To 101.99999D
                    P.SeismicRegion = 27
                    P.GeoAreaCode = 3250
                    P.SubAreaCode = 32501
                ' The extended GeoAreaCode values are not ordered by longitude either. Here 3250
                ' is followed by 3220, mirroring basic 325 and 322.
                Case 102 To 106.99999D
                    P.SeismicRegion = 27
                    P.GeoAreaCode = 3220
                    P.SubAreaCode = 32201
                Case 107 To 120.99999D
                    P.SeismicRegion = 41
                    P.GeoAreaCode = 6640
                    P.SubAreaCode = 66401
                Case 121 To 124.99999D
                    P.SeismicRegion = 41
                    P.GeoAreaCode = 6650
                    P.SubAreaCode = 66501
                ' Region 20's extended codes run 2310, 2320, 2330 and then 2320 again at 136. A
                ' lookup by code therefore finds two separate longitude spans for 2320.
                Case 125 To 129.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 2310
                    P.SubAreaCode = 23101
                Case 130 To 132.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 2320
                    P.SubAreaCode = 23201
                Case 133 To 135.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 2330
                    P.SubAreaCode = 23301
                ' This repeats 2320 and 23201 from the 130 band, so area 232 stays split in the
                ' extended codes as well.
                Case 136 To 136.99999D
                    P.SeismicRegion = 20
                    P.GeoAreaCode = 2320
                    P.SubAreaCode = 23201
                ' The extended codes from 137 to 147.99999 run 2300, 2280, 2290, following the
                ' unordered basic 230, 228, 229.
                Case 137 To 139.99999D
                    P.SeismicRegion = 19
                    P.GeoAreaCode = 2300
                    P.SubAreaCode = 23001
                Case 140 To 140.99999D
                    P.SeismicRegion = 19
                    P.GeoAreaCode = 2280
                    P.SubAreaCode = 22801
                Case 141 To 147.99999D
                    P.SeismicRegion = 19
                    P.GeoAreaCode = 2290
                    P.SubAreaCode = 22901
                ' As in the basic table, 148 and above, including values past 180, get 6110 and
                ' 61101, the same codes as the -180 band.
                Case Is >= 148
                    ' This is the second place where 6110 and 61101 are written. Any change to
                    ' area 611's extended codes has to be made here and in the -180 band.
                    P.SeismicRegion = 39
                    P.GeoAreaCode = 6110
                    P.SubAreaCode = 61101
            End Select
        End If
        ' Only one Select Case runs, chosen by GLRegions, so P never mixes basic and extended codes.
        Return P
    End Function
#End Region
End Class
