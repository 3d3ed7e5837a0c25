Option Strict Off
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to its seismic region, geographic area code and sub-area code. When GLRegions is
    ''' False the basic codes are returned; when True the extended codes are returned. Both branches
    ''' use the same longitude bounds and the same SeismicRegion values, so a boundary change must
    ''' be made in both Select blocks or the two schemes will disagree for the same point.
    ''' </summary>
    Private Function N365To370(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each field is assigned only when a Case matches. A longitude that matches no Case comes
        ' back with the RegionCodes exactly as New RegionCodes built it.
        Dim lRet As RegionCodes = New RegionCodes

        ' In the basic scheme GeoAreaCode and SubAreaCode are always equal.
        If (Not GLRegions) Then
            ' Each Case is an inclusive range whose upper bound sits 0.00001 below the next lower
            ' bound, so the bands tile the axis only for inputs with at most five decimal places.
            ' For example, -132.000005 falls between -132.00001 and -132 and matches nothing.
            ' Decimal holds these bounds exactly, which a Double would not. Values below -180
            ' match no Case.
            Select Case Lon
                ' This band and the Is >= 148 Case at the end return identical values, so one area
                ' spans the 180° line: 148 through 180 and -180 through -132.00001 both give
                ' region 39 and code 611.
                Case -180D To -132.00001D
                    ' Lon = -180 matches this Case through its inclusive lower bound, and -150.5
                    ' falls inside it; both give region 39 and code 611. Lon = -180.00001 matches
                    ' no Case, because no band opens below -180 and the open-ended Case at the end
                    ' reaches only upward. N360To365 first cuts Lon down to five decimals toward
                    ' negative infinity, but this method compares Lon exactly as the caller passed
                    ' it, so the gaps between bands stay open here.
                    lRet.SeismicRegion = 39
                    lRet.GeoAreaCode = 611
                    lRet.SubAreaCode = 611
                ' Lower bounds are whole degrees, so Lon = -132 opens this band rather than
                ' closing the one before it, and -132.00001 is the last value that still gets 611.
                ' A bound added anywhere in this table needs the same shape: a whole-degree start
                ' and an end 0.00001 below the next start. Otherwise two Cases overlap and the one
                ' listed first wins, or a new gap opens.
                Case -132D To -123.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 38
                    lRet.SubAreaCode = 38
                ' Region 3 covers -132 to -112.00001 in five bands, with codes 38 to 42 rising
                ' eastward. For example, Lon = -120 returns region 3 and code 39.
                Case -123D To -118.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 39
                    lRet.SubAreaCode = 39
                Case -118D To -115.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 40
                    lRet.SubAreaCode = 40
                ' This band is one degree wide, like the ones starting at -95, 49, 62 and 136. Lon
                ' = -114.5 lands here with code 41, while -114 itself already moves on to code 42.
                Case -115D To -114.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 41
                    lRet.SubAreaCode = 41
                Case -114D To -112.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 42
                    lRet.SubAreaCode = 42
                ' SeismicRegion changes from 3 to 34 at -112: Lon = -112.00001 gives region 3 and
                ' code 42, and Lon = -112 gives region 34 and code 495. Within region 34 the codes
                ' do not climb with longitude; going east, 501 is followed by 484, then 486, then
                ' 506.
                Case -112D To -109.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 495
                    lRet.SubAreaCode = 495
                Case -109D To -103.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 496
                    lRet.SubAreaCode = 496
                Case -103D To -100.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 497
                    lRet.SubAreaCode = 497
                ' Worked example: Lon = -97.25 is at least -100 and at most -95.00001, so it
                ' returns region 34 with 499 in both code fields.
                Case -100D To -95.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 499
                    lRet.SubAreaCode = 499
                Case -95D To -94.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 501
                    lRet.SubAreaCode = 501
                Case -94D To -91.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 484
                    lRet.SubAreaCode = 484
                Case -91D To -89.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 486
                    lRet.SubAreaCode = 486
                ' Lon = -85 returns region 34 and code 506 from this band, which is seven degrees
                ' wide, from -89 to -82.00001.
                Case -89D To -82.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 506
                    lRet.SubAreaCode = 506
                Case -82D To -75.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 512
                    lRet.SubAreaCode = 512
                Case -75D To -69.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 513
                    lRet.SubAreaCode = 513
                ' At 32 degrees, from -69 to -37.00001, this is the widest band between -132 and
                ' 148, and all of it gets the single code 402.
                Case -69D To -37.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 402
                    lRet.SubAreaCode = 402
                Case -37D To -35.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 403
                    lRet.SubAreaCode = 403
                ' Lon = -30 returns 404 from this band, Lon = -22 returns the same 404 from the
                ' -25 band, and Lon = -26 between them returns 405.
                Case -35D To -27.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 404
                    lRet.SubAreaCode = 404
                Case -27D To -25.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 405
                    lRet.SubAreaCode = 405
                ' Code 404 appears here and again for -35 to -27.00001, with 405 between them. A
                ' code does not mark a single contiguous band, so a reverse lookup from code to
                ' longitude can have more than one answer.
                Case -25D To -20.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 404
                    lRet.SubAreaCode = 404
                ' This band keeps region 32 but uses a code outside the 402–405 run used just west
                ' of it.
                Case -20D To -10.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 739
                    lRet.SubAreaCode = 739
                ' SeismicRegion drops from 32 to 31 at -10: Lon = -10.00001 still gets 32 and 739,
                ' and Lon = -10 gets 31 and 384.
                Case -10D To -8.00001D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 384
                    lRet.SubAreaCode = 384
                Case -8D To -2.00001D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 385
                    lRet.SubAreaCode = 385
                Case -2D To -0.00001D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 387
                    lRet.SubAreaCode = 387
                ' At the prime meridian edge, Lon = 0 gets 396 here and Lon = -0.00001 gets 387
                ' from the band above. A value such as -0.000001 lies above -0.00001 and below 0,
                ' so it matches neither band and the fields stay as New RegionCodes left them.
                Case 0D To 7.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 396
                    lRet.SubAreaCode = 396
                Case 8D To 11.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 397
                    lRet.SubAreaCode = 397
                Case 12D To 13.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 400
                    lRet.SubAreaCode = 400
                ' Lon = 15 returns 398, which sits between two bands that both return 400; Lon =
                ' 13 and Lon = 18 get the same code as each other.
                Case 14D To 15.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 398
                    lRet.SubAreaCode = 398
                ' Code 400 recurs here after the 12 to 13.99999 band, with 398 between them.
                Case 16D To 20.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 400
                    lRet.SubAreaCode = 400
                ' Region 31 gives way to 30 at 21: Lon = 20.99999 still returns 400 from the band
                ' above, and Lon = 21 returns 368.
                Case 21D To 24.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 368
                    lRet.SubAreaCode = 368
                Case 25D To 28.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 369
                    lRet.SubAreaCode = 369
                Case 29D To 35.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 366
                    lRet.SubAreaCode = 366
                Case 36D To 40.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 374
                    lRet.SubAreaCode = 374
                Case 41D To 43.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 375
                    lRet.SubAreaCode = 375
                ' Region 30 gives way to 29 at 44, so Lon = 43.99999 gets 375 and Lon = 44 gets
                ' 346. Going east, the codes in region 29 run 346, 345, 347, 348, 341, 340, 342,
                ' which is not numeric order.
                Case 44D To 45.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 346
                    lRet.SubAreaCode = 346
                Case 46D To 48.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 345
                    lRet.SubAreaCode = 345
                ' Lon = 49.5 gives 347. Lon = 49.999995 is above 49.99999 and below 50, so both
                ' this one-degree band and the next one miss it.
                Case 49D To 49.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 347
                    lRet.SubAreaCode = 347
                Case 50D To 58.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 348
                    lRet.SubAreaCode = 348
                Case 59D To 61.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 341
                    lRet.SubAreaCode = 341
                Case 62D To 62.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 340
                    lRet.SubAreaCode = 340
                Case 63D To 64.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 342
                    lRet.SubAreaCode = 342
                ' Region 48 takes over between regions 29 and 27. Region numbers do not rise or
                ' fall steadily with longitude.
                Case 65D To 70.99999D
                    lRet.SeismicRegion = 48
                    lRet.GeoAreaCode = 718
                    lRet.SubAreaCode = 718
                Case 71D To 72.99999D
                    lRet.SeismicRegion = 48
                    lRet.GeoAreaCode = 717
                    lRet.SubAreaCode = 717
                Case 73D To 74.99999D
                    lRet.SeismicRegion = 48
                    lRet.GeoAreaCode = 720
                    lRet.SubAreaCode = 720
                ' Region 48 gives way to 27 at 75: Lon = 74.99999 returns 720 and Lon = 75 returns
                ' 324.
                Case 75D To 78.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 324
                    lRet.SubAreaCode = 324
                Case 79D To 90.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 321
                    lRet.SubAreaCode = 321
                Case 91D To 102.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 325
                    lRet.SubAreaCode = 325
                ' Lon = 104 returns 322 and Lon = 108 returns 322 as well, while Lon = 106 between
                ' them returns 323.
                Case 103D To 104.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 322
                    lRet.SubAreaCode = 322
                Case 105D To 106.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 323
                    lRet.SubAreaCode = 323
                ' Code 322 recurs here, split by 323 at 105 to 106.99999.
                Case 107D To 108.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 322
                    lRet.SubAreaCode = 322
                ' Region 41 starts at 109 and holds 109 through 124.99999, then picks up again at
                ' 130 after the region 20 band. Lon = 115 returns region 41 and 664.
                Case 109D To 122.99999D
                    lRet.SeismicRegion = 41
                    lRet.GeoAreaCode = 664
                    lRet.SubAreaCode = 664
                Case 123D To 124.99999D
                    lRet.SeismicRegion = 41
                    lRet.GeoAreaCode = 665
                    lRet.SubAreaCode = 665
                ' Region 20 sits inside the run of region 41, which resumes at 130. Adding or
                ' moving a bound here changes which of the two regions the neighbouring bands fall
                ' in.
                Case 125D To 129.99999D
                    lRet.SeismicRegion = 20
                    lRet.GeoAreaCode = 231
                    lRet.SubAreaCode = 231
                ' Lon = 132 returns region 41 and 660 again, after 125 to 129.99999 returned
                ' region 20.
                Case 130D To 135.99999D
                    lRet.SeismicRegion = 41
                    lRet.GeoAreaCode = 660
                    lRet.SubAreaCode = 660
                ' Region 19 runs from 136 to 147.99999 over four bands, with codes 226 through 229
                ' rising eastward.
                Case 136D To 136.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 226
                    lRet.SubAreaCode = 226
                Case 137D To 139.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 227
                    lRet.SubAreaCode = 227
                Case 140D To 141.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 228
                    lRet.SubAreaCode = 228
                ' Lon = 147.99999 is the last value that gets 229. Lon = 148 matches the
                ' open-ended Case below instead, and so do Lon = 190 or 360, which return 611;
                ' nothing here brings such values back into -180 to 180 first.
                Case 142D To 147.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 229
                    lRet.SubAreaCode = 229
                ' This is an open-ended catch for everything from 148 up, including values above
                ' 180. It returns the same area as the -180 band.
                Case Is >= 148D
                    lRet.SeismicRegion = 39
                    lRet.GeoAreaCode = 611
                    lRet.SubAreaCode = 611
            End Select
        Else
            ' The extended codes follow from the basic ones throughout this table. GeoAreaCode is
            ' the basic code × 10 and SubAreaCode is the basic code × 100 + 1; for example, basic
            ' 611 gives 6110 and 61101, and basic 38 gives 380 and 3801. Only the sub-area suffix
            ' 1 appears in this band.
            Select Case Lon
                ' Same bounds as the basic branch, and the same wrap with the final Is >= 148
                ' Case.
                Case -180D To -132.00001D
                    ' Worked example with GLRegions True: Lon = -140 lies in -180 to -132.00001
                    ' and returns region 39 with 6110 and 61101. These are the same three values
                    ' the final Is >= 148D Case returns for Lon = 170.
                    lRet.SeismicRegion = 39
                    lRet.GeoAreaCode = 6110
                    lRet.SubAreaCode = 61101
                Case -132D To -123.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 380
                    lRet.SubAreaCode = 3801
                Case -123D To -118.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 390
                    lRet.SubAreaCode = 3901
                Case -118D To -115.00001D
                    lRet.SeismicRegion = 3
                    ' This extended GeoAreaCode 400 is basic 40 times 10, yet it is the same
                    ' number as the basic code 400 that the 12 and 16 bands return. The extended
                    ' scheme gives those bands 4000 instead. A caller that stores codes must know
                    ' which GLRegions setting produced them, since 400 alone points to different
                    ' longitudes in the two schemes.
                    lRet.GeoAreaCode = 400
                    lRet.SubAreaCode = 4001
                Case -115D To -114.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 410
                    lRet.SubAreaCode = 4101
                Case -114D To -112.00001D
                    lRet.SeismicRegion = 3
                    lRet.GeoAreaCode = 420
                    lRet.SubAreaCode = 4201
                Case -112D To -109.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 4950
                    lRet.SubAreaCode = 49501
                Case -109D To -103.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 4960
                    lRet.SubAreaCode = 49601
                Case -103D To -100.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 4970
                    lRet.SubAreaCode = 49701
                Case -100D To -95.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 4990
                    lRet.SubAreaCode = 49901
                ' Lon = -94.5 returns region 34 in both schemes: with GLRegions True the codes are
                ' 5010 and 50101, and with False both fields are 501. Only the code fields depend
                ' on GLRegions.
                Case -95D To -94.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 5010
                    lRet.SubAreaCode = 50101
                Case -94D To -91.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 4840
                    lRet.SubAreaCode = 48401
                Case -91D To -89.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 4860
                    lRet.SubAreaCode = 48601
                Case -89D To -82.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 5060
                    lRet.SubAreaCode = 50601
                Case -82D To -75.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 5120
                    lRet.SubAreaCode = 51201
                Case -75D To -69.00001D
                    lRet.SeismicRegion = 34
                    lRet.GeoAreaCode = 5130
                    lRet.SubAreaCode = 51301
                ' Lon = -50 returns region 32 with 4020 and 40201 here, while the basic branch
                ' gives it 402 in both fields.
                Case -69D To -37.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 4020
                    lRet.SubAreaCode = 40201
                Case -37D To -35.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 4030
                    lRet.SubAreaCode = 40301
                ' Lon = -30 returns 4040 and 40401 here, and -22 returns the same pair from the
                ' -25 band, so in the extended scheme too one code pair can stand for two separate
                ' longitude ranges.
                Case -35D To -27.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 4040
                    lRet.SubAreaCode = 40401
                Case -27D To -25.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 4050
                    lRet.SubAreaCode = 40501
                ' 4040 / 40401 recurs here, as 404 does in the basic table.
                Case -25D To -20.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 4040
                    lRet.SubAreaCode = 40401
                Case -20D To -10.00001D
                    lRet.SeismicRegion = 32
                    lRet.GeoAreaCode = 7390
                    lRet.SubAreaCode = 73901
                Case -10D To -8.00001D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 3840
                    lRet.SubAreaCode = 38401
                Case -8D To -2.00001D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 3850
                    lRet.SubAreaCode = 38501
                Case -2D To -0.00001D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 3870
                    lRet.SubAreaCode = 38701
                ' Lon = 0 opens this band in the extended scheme as well, giving 3960 and 39601,
                ' while -0.00001 gets 3870 and 38701 from the band above.
                Case 0D To 7.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 3960
                    lRet.SubAreaCode = 39601
                Case 8D To 11.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 3970
                    lRet.SubAreaCode = 39701
                Case 12D To 13.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 4000
                    lRet.SubAreaCode = 40001
                Case 14D To 15.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 3980
                    lRet.SubAreaCode = 39801
                ' 4000 / 40001 recurs here, split by 3980 at 14 to 15.99999.
                Case 16D To 20.99999D
                    lRet.SeismicRegion = 31
                    lRet.GeoAreaCode = 4000
                    lRet.SubAreaCode = 40001
                Case 21D To 24.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 3680
                    lRet.SubAreaCode = 36801
                Case 25D To 28.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 3690
                    lRet.SubAreaCode = 36901
                Case 29D To 35.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 3660
                    lRet.SubAreaCode = 36601
                Case 36D To 40.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 3740
                    lRet.SubAreaCode = 37401
                Case 41D To 43.99999D
                    lRet.SeismicRegion = 30
                    lRet.GeoAreaCode = 3750
                    lRet.SubAreaCode = 37501
                Case 44D To 45.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3460
                    lRet.SubAreaCode = 34601
                Case 46D To 48.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3450
                    lRet.SubAreaCode = 34501
                ' Lon = 49.5 with GLRegions True returns 3470 and 34701. As in the basic branch,
                ' 49.999995 matches neither this band nor the next.
                Case 49D To 49.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3470
                    lRet.SubAreaCode = 34701
                Case 50D To 58.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3480
                    lRet.SubAreaCode = 34801
                Case 59D To 61.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3410
                    lRet.SubAreaCode = 34101
                Case 62D To 62.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3400
                    lRet.SubAreaCode = 34001
                Case 63D To 64.99999D
                    lRet.SeismicRegion = 29
                    lRet.GeoAreaCode = 3420
                    lRet.SubAreaCode = 34201
                ' Region 48 covers 65 to 74.99999 in three bands with codes 7180, 7170 and 7200,
                ' which again are not in numeric order going east.
                Case 65D To 70.99999D
                    lRet.SeismicRegion = 48
                    lRet.GeoAreaCode = 7180
                    lRet.SubAreaCode = 71801
                Case 71D To 72.99999D
                    lRet.SeismicRegion = 48
                    lRet.GeoAreaCode = 7170
                    lRet.SubAreaCode = 71701
                Case 73D To 74.99999D
                    lRet.SeismicRegion = 48
                    lRet.GeoAreaCode = 7200
                    lRet.SubAreaCode = 72001
                Case 75D To 78.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 3240
                    lRet.SubAreaCode = 32401
                Case 79D To 90.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 3210
                    lRet.SubAreaCode = 32101
                Case 91D To 102.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 3250
                    lRet.SubAreaCode = 32501
                Case 103D To 104.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 3220
                    lRet.SubAreaCode = 32201
                Case 105D To 106.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 3230
                    lRet.SubAreaCode = 32301
                ' 3220 / 32201 recurs here, split by 3230.
                Case 107D To 108.99999D
                    lRet.SeismicRegion = 27
                    lRet.GeoAreaCode = 3220
                    lRet.SubAreaCode = 32201
                ' In the extended scheme, region 41 codes run 6640 and 6650 and then, after the
                ' region 20 band, 6600.
                Case 109D To 122.99999D
                    lRet.SeismicRegion = 41
                    lRet.GeoAreaCode = 6640
                    lRet.SubAreaCode = 66401
                Case 123D To 124.99999D
                    lRet.SeismicRegion = 41
                    lRet.GeoAreaCode = 6650
                    lRet.SubAreaCode = 66501
                ' This is region 20's only band in the table: Lon = 127 returns 2310 and 23101
                ' with GLRegions True.
                Case 125D To 129.99999D
                    lRet.SeismicRegion = 20
                    lRet.GeoAreaCode = 2310
                    lRet.SubAreaCode = 23101
                ' Lon = 133 returns region 41 with 6600 and 66001, so region 41 resumes after the
                ' region 20 band just as in the basic branch.
                Case 130D To 135.99999D
                    lRet.SeismicRegion = 41
                    lRet.GeoAreaCode = 6600
                    lRet.SubAreaCode = 66001
                Case 136D To 136.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 2260
                    lRet.SubAreaCode = 22601
                Case 137D To 139.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 2270
                    lRet.SubAreaCode = 22701
                Case 140D To 141.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 2280
                    lRet.SubAreaCode = 22801
                ' Lon = 147.99999 returns 2290 and 22901. From 148 on, the open-ended Case below
                ' takes over, and values beyond 180 also come back as 6110 and 61101.
                Case 142D To 147.99999D
                    lRet.SeismicRegion = 19
                    lRet.GeoAreaCode = 2290
                    lRet.SubAreaCode = 22901
                ' Mirrors the -180 band so that both sides of the 180° line resolve to 6110 /
                ' 61101.
                Case Is >= 148D
                    lRet.SeismicRegion = 39
                    lRet.GeoAreaCode = 6110
                    lRet.SubAreaCode = 61101
            End Select
        End If

        ' The same object is returned whether or not a Case matched. Callers cannot tell a gap or
        ' out-of-range longitude from a match except by the field values themselves.
        Return lRet
    End Function

End Class
