' Maps a longitude in degrees to three region codes by finding which fixed band it falls in. One
' private function does all the work: it truncates the input to five decimals, then uses the
' GLRegions flag to pick one of two parallel Select Case tables. The chosen table fills a new
' RegionCodes with SeismicRegion, GeoAreaCode and SubAreaCode. Both tables share the same band
' edges and SeismicRegion values and differ only in how the area fields are numbered. The function
' reads and writes no class state, so calls can come in any order and each result depends only on
' its two arguments.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the codes for the band that holds Lon, and GLRegions only chooses which numbering
    ''' the two area fields use. Lon is passed ByVal, so the truncation below changes only the local
    ''' copy, never the caller's variable. Bands run upward from -180 as closed ranges, and each
    ''' upper end sits 0.00001 below where the next band starts. The five-decimal truncation is what
    ''' closes the gaps between those ranges.
    ''' </summary>
    Private Function N360To365(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new object is built on each call, so a later call never changes a result returned
        ' earlier. If Lon is below -180 after truncation, no Case matches and this object comes
        ' back with none of its three fields assigned by this function.
        Dim rc As New RegionCodes
        ' Cut Lon down to five decimals, toward negative infinity, so it always lands in a Case.
        Lon = Math.Floor(Lon) + Math.Floor((Lon - Math.Floor(Lon)) * 100000D) / 100000D
        ' With GLRegions False, SubAreaCode is always set equal to GeoAreaCode, so callers reading
        ' either field get the same number.
        If Not GLRegions Then
            ' Select Case takes the first Case whose range holds Lon. Worked example: -132.000005
            ' fits no range as given, since it lies between -132.00001 and -132. Truncation takes
            ' Floor -133, fraction 0.999995, times 100000 is 99999.5, floored to 99999, divided
            ' back to 0.99999, so Lon becomes -132.00001 and matches this first band.
            Select Case Lon
                ' The lower bound -180 is inclusive and is the only floor in the table, so -180.5
                ' or -360 falls through every Case. This band returns the same three values as the
                ' open-ended band at 148 and above. Longitudes from 148 east through 180, and from
                ' -180 to just below -132, all report SeismicRegion 39 and area 611.
                Case -180 To -132.00001D '-180 deg -132 deg
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 611
                    rc.SubAreaCode = 611
                ' Values just above a band edge land in the higher band. -131.999999 truncates to
                ' Floor -132 plus Floor(0.1)/100000, which is -132 exactly. That is past
                ' -132.00001, so it matches here and not in the first band.
                Case -132 To -123.00001D '-132 deg -123 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 38
                    rc.SubAreaCode = 38
                Case -123 To -118.00001D ' -123 deg -118 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 39
                    rc.SubAreaCode = 39
                Case -118 To -115.00001D ' -118 deg -115 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 40
                    rc.SubAreaCode = 40
                ' This band is one degree wide, so only values from -115 up to -114.00001 after
                ' truncation get area 41.
                Case -115 To -114.00001D ' -115 deg -114 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 41
                    rc.SubAreaCode = 41
                Case -114 To -112.00001D ' -114 deg -112 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 42
                    rc.SubAreaCode = 42
                ' At -112 SeismicRegion changes from 3 to 34 and the area code jumps from 42 to
                ' 495, so moving this edge shifts both kinds of code at once.
                Case -112 To -109.00001D ' -112 deg  -109 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 495
                    rc.SubAreaCode = 495
                Case -109 To -103.00001D ' -109 deg -103 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 496
                    rc.SubAreaCode = 496
                Case -103 To -100.00001D ' -103 -100
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 497
                    rc.SubAreaCode = 497
                Case -100 To -95.00001D ' -100 deg -95 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 499
                    rc.SubAreaCode = 499
                Case -95 To -94.00001D ' -95 deg -94 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 501
                    rc.SubAreaCode = 501
                ' Area codes do not rise with longitude: this band gives 484 right after 501, and
                ' the next gives 486. Code order therefore cannot be used to sort or compare
                ' positions.
                Case -94 To -91.00001D ' -94 deg -91 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 484
                    rc.SubAreaCode = 484
                Case -91 To -89.00001D ' -91 deg -89 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 486
                    rc.SubAreaCode = 486
                Case -89 To -82.00001D ' -89 deg -82 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 506
                    rc.SubAreaCode = 506
                Case -82 To -75.00001D ' -82 deg -75 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 512
                    rc.SubAreaCode = 512
                Case -75 To -69.00001D ' -75 deg -69 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 513
                    rc.SubAreaCode = 513
                Case -69 To -37.00001D ' -69 deg -37 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 402
                    rc.SubAreaCode = 402
                Case -37 To -35.00001D ' -37 deg -35 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 403
                    rc.SubAreaCode = 403
                Case -35 To -27.00001D ' -35 deg -27 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 404
                    rc.SubAreaCode = 404
                Case -27 To -25.00001D ' -27 deg -25 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 405
                    rc.SubAreaCode = 405
                ' GeoAreaCode 404 also belongs to the -35 to -27 band, with 405 between them. Two
                ' separate longitude ranges share one code, so a code does not map back to a
                ' single range.
                Case -25 To -20.00001D ' -25 deg -20 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 404
                    rc.SubAreaCode = 404
                Case -20 To -10.00001D ' -20 deg -10 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 739
                    rc.SubAreaCode = 739
                ' -10 itself matches here, not in the band before, because that band stops at
                ' -10.00001. SeismicRegion 31 starts at this edge.
                Case -10 To -8.00001D ' -10 deg -8 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 384
                    rc.SubAreaCode = 384
                Case -8 To -2.00001D ' -8 deg -2 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 385
                    rc.SubAreaCode = 385
                ' Negative values closer to zero than five decimals, such as -0.000003, truncate
                ' to Floor -1 plus 0.99999, which is -0.00001. They stay in this band and never
                ' reach the 0 band.
                Case -2 To -0.00001D ' -2 deg to -0.00001
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 387
                    rc.SubAreaCode = 387
                ' Zero itself, and any positive value below 0.00001, truncates to 0 and matches
                ' here.
                Case 0 To 7.99999D ' to +8 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 396
                    rc.SubAreaCode = 396
                Case 8 To 11.99999D ' +8 deg to +12 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 397
                    rc.SubAreaCode = 397
                ' Area 400 here is used again by the 16 to 21 band, with 398 between them.
                Case 12 To 13.99999D ' +12 deg to +14 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 400
                    rc.SubAreaCode = 400
                Case 14 To 15.99999D ' +14 deg to +16 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 398
                    rc.SubAreaCode = 398
                Case 16 To 20.99999D ' +16 deg to +21 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 400
                    rc.SubAreaCode = 400
                ' This Case has no trailing comment, but it follows the same pattern as the others
                ' and covers 21 through 24.99999. SeismicRegion 30 starts here.
                Case 21 To 24.99999D
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 368
                    rc.SubAreaCode = 368
                Case 25 To 28.99999D ' +25 deg to +29 deg
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 369
                    rc.SubAreaCode = 369
                Case 29 To 35.99999D ' +29 deg to +36 deg
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 366
                    rc.SubAreaCode = 366
                Case 36 To 40.99999D '+36 deg to +41 deg 
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 374
                    rc.SubAreaCode = 374
                Case 41 To 43.99999D '+41 deg to +44 deg 
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 375
                    rc.SubAreaCode = 375
                Case 44 To 45.99999D '+44 deg to +46 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 346
                    rc.SubAreaCode = 346
                Case 46 To 48.99999D '+46 deg to +49 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 345
                    rc.SubAreaCode = 345
                ' This is a one-degree band, so only values from 49 up to 49.99999 after
                ' truncation get 347.
                Case 49 To 49.99999D '+49 deg to +50 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 347
                    rc.SubAreaCode = 347
                Case 50 To 58.99999D '+50 deg to +59 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 348
                    rc.SubAreaCode = 348
                Case 59 To 61.99999D '+59 deg to +62 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 341
                    rc.SubAreaCode = 341
                Case 62 To 62.99999D '+62 deg to +63 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 340
                    rc.SubAreaCode = 340
                Case 63 To 64.99999D '+63 deg to +65 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 342
                    rc.SubAreaCode = 342
                ' SeismicRegion 48 covers 65 to 75 and sits between the runs of 29 and 27, so
                ' region numbers are not ordered by longitude either.
                Case 65 To 70.99999D '+65 deg to +71 deg 
                    rc.SeismicRegion = 48
                    rc.GeoAreaCode = 718
                    rc.SubAreaCode = 718
                Case 71 To 72.99999D '+71 deg to +73 deg 
                    rc.SeismicRegion = 48
                    rc.GeoAreaCode = 717
                    rc.SubAreaCode = 717
                Case 73 To 74.99999D '+73 deg to +75 deg 
                    rc.SeismicRegion = 48
                    rc.GeoAreaCode = 720
                    rc.SubAreaCode = 720
                Case 75 To 78.99999D '+75 deg to +79 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 324
                    rc.SubAreaCode = 324
                Case 79 To 90.99999D '+79 deg to +91 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 321
                    rc.SubAreaCode = 321
                Case 91 To 102.99999D '+91 deg to +103 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 325
                    rc.SubAreaCode = 325
                Case 103 To 104.99999D '+103 deg to +105 deg
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 322
                    rc.SubAreaCode = 322
                Case 105 To 106.99999D '+105 deg to +107 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 323
                    rc.SubAreaCode = 323
                ' GeoAreaCode 322 repeats the value of the 103 to 105 band, with 323 between them.
                Case 107 To 108.99999D '+107 deg to +109 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 322
                    rc.SubAreaCode = 322
                Case 109 To 122.99999D '+109 deg to +123 deg 
                    rc.SeismicRegion = 41
                    rc.GeoAreaCode = 664
                    rc.SubAreaCode = 664
                Case 123 To 124.99999D '+123 deg to +125 deg 
                    rc.SeismicRegion = 41
                    rc.GeoAreaCode = 665
                    rc.SubAreaCode = 665
                ' SeismicRegion 20 covers only 125 to 130, splitting the region 41 bands on either
                ' side.
                Case 125 To 129.99999D '+125 deg to +130 deg 
                    rc.SeismicRegion = 20
                    rc.GeoAreaCode = 231
                    rc.SubAreaCode = 231
                Case 130 To 135.99999D '+130 deg to +136 deg 
                    rc.SeismicRegion = 41
                    rc.GeoAreaCode = 660
                    rc.SubAreaCode = 660
                ' SeismicRegion 19 runs from 136 to 148 across four bands, the last run before the
                ' open-ended Case goes back to 39.
                Case 136 To 136.99999D '+136 deg to +137 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 226
                    rc.SubAreaCode = 226
                Case 137 To 139.99999D '+137 deg to +140 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 227
                    rc.SubAreaCode = 227
                Case 140 To 141.99999D '+140 deg to +142 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 228
                    rc.SubAreaCode = 228
                Case 142 To 147.99999D '+142 deg to +148 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 229
                    rc.SubAreaCode = 229
                ' This Case has no upper bound, so 180 and any larger value, such as 200 or 360,
                ' lands here; values above 180 are neither wrapped nor rejected. It must stay
                ' last: Select Case stops at the first match, so any Case placed after it for
                ' values at or above 148 would never be reached.
                Case Is >= 148 ' +148 deg 
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 611
                    rc.SubAreaCode = 611
            End Select
        Else
            ' With GLRegions True, each area code is the GLRegions-False code with a zero appended, and
            ' SubAreaCode is that value with a 1 appended. For example, 611 becomes GeoAreaCode
            ' 6110 and SubAreaCode 61101, and 38 becomes 380 and 3801. SeismicRegion matches the
            ' other branch band for band.
            Select Case Lon
                ' Every band edge here must match the Not GLRegions branch exactly. Only the code values
                ' differ.
                Case -180 To -132.00001D '-180 deg -132 deg
                    ' Like its twin in the other branch, this first band returns the same values
                    ' as the final open-ended Case. The stretch across 180 degrees gets one set of
                    ' codes in this mode as well.
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 6110
                    rc.SubAreaCode = 61101
                Case -132 To -123.00001D '-132 deg -123 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 380
                    rc.SubAreaCode = 3801
                Case -123 To -118.00001D ' -123 deg -118 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 390
                    rc.SubAreaCode = 3901
                Case -118 To -115.00001D ' -118 deg -115 deg
                    rc.SeismicRegion = 3
                    ' GeoAreaCode 400 here equals the GLRegions-False code for the 12 to 14 and 16
                    ' to 21 bands. The same number can name different bands depending on
                    ' GLRegions, so a result must be read together with the flag that produced it.
                    rc.GeoAreaCode = 400
                    rc.SubAreaCode = 4001
                Case -115 To -114.00001D ' -115 deg -114 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 410
                    rc.SubAreaCode = 4101
                Case -114 To -112.00001D ' -114 deg -112 deg
                    rc.SeismicRegion = 3
                    rc.GeoAreaCode = 420
                    rc.SubAreaCode = 4201
                Case -112 To -109.00001D ' -112 deg  -109 deg
                    ' SeismicRegion changes from 3 to 34 at -112 here too, keeping the region
                    ' edges identical to the other branch.
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 4950
                    rc.SubAreaCode = 49501
                Case -109 To -103.00001D ' -109 deg -103 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 4960
                    rc.SubAreaCode = 49601
                Case -103 To -100.00001D ' -103 -100
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 4970
                    rc.SubAreaCode = 49701
                Case -100 To -95.00001D ' -100 deg -95 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 4990
                    rc.SubAreaCode = 49901
                Case -95 To -94.00001D ' -95 deg -94 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 5010
                    rc.SubAreaCode = 50101
                Case -94 To -91.00001D ' -94 deg -91 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 4840
                    rc.SubAreaCode = 48401
                Case -91 To -89.00001D ' -91 deg -89 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 4860
                    rc.SubAreaCode = 48601
                Case -89 To -82.00001D ' -89 deg -82 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 5060
                    rc.SubAreaCode = 50601
                Case -82 To -75.00001D ' -82 deg -75 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 5120
                    rc.SubAreaCode = 51201
                Case -75 To -69.00001D ' -75 deg -69 deg
                    rc.SeismicRegion = 34
                    rc.GeoAreaCode = 5130
                    rc.SubAreaCode = 51301
                Case -69 To -37.00001D ' -69 deg -37 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4020
                    rc.SubAreaCode = 40201
                Case -37 To -35.00001D ' -37 deg -35 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4030
                    rc.SubAreaCode = 40301
                Case -35 To -27.00001D ' -35 deg -27 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4040
                    rc.SubAreaCode = 40401
                Case -27 To -25.00001D ' -27 deg -25 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4050
                    rc.SubAreaCode = 40501
                Case -25 To -20.00001D ' -25 deg -20 deg
                    rc.SeismicRegion = 32
                    ' 4040 and 40401 repeat the -35 to -27 band, the same shared code the other
                    ' branch has at 404.
                    rc.GeoAreaCode = 4040
                    rc.SubAreaCode = 40401
                Case -20 To -10.00001D ' -20 deg -10 deg
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 7390
                    rc.SubAreaCode = 73901
                Case -10 To -8.00001D ' -10 deg -8 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 3840
                    rc.SubAreaCode = 38401
                Case -8 To -2.00001D ' -8 deg -2 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 3850
                    rc.SubAreaCode = 38501
                Case -2 To -0.00001D ' -2 deg to -0.00001
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 3870
                    rc.SubAreaCode = 38701
                Case 0 To 7.99999D ' to +8 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 3960
                    rc.SubAreaCode = 39601
                Case 8 To 11.99999D ' +8 deg to +12 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 3970
                    rc.SubAreaCode = 39701
                Case 12 To 13.99999D ' +12 deg to +14 deg
                    rc.SeismicRegion = 31
                    ' 4000 is shared with the 16 to 21 band below, matching the shared 400 in the
                    ' other branch.
                    rc.GeoAreaCode = 4000
                    rc.SubAreaCode = 40001
                Case 14 To 15.99999D ' +14 deg to +16 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 3980
                    rc.SubAreaCode = 39801
                Case 16 To 20.99999D ' +16 deg to +21 deg
                    rc.SeismicRegion = 31
                    rc.GeoAreaCode = 4000
                    rc.SubAreaCode = 40001
                Case 21 To 24.99999D
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 3680
                    rc.SubAreaCode = 36801
                Case 25 To 28.99999D ' +25 deg to +29 deg
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 3690
                    rc.SubAreaCode = 36901
                Case 29 To 35.99999D ' +29 deg to +36 deg
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 3660
                    rc.SubAreaCode = 36601
                Case 36 To 40.99999D '+36 deg to +41 deg 
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 3740
                    rc.SubAreaCode = 37401
                Case 41 To 43.99999D '+41 deg to +44 deg 
                    rc.SeismicRegion = 30
                    rc.GeoAreaCode = 3750
                    rc.SubAreaCode = 37501
                ' SeismicRegion 29 starts at 44 here as in the other branch, so a band's region
                ' never depends on GLRegions.
                Case 44 To 45.99999D '+44 deg to +46 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3460
                    rc.SubAreaCode = 34601
                Case 46 To 48.99999D '+46 deg to +49 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3450
                    rc.SubAreaCode = 34501
                Case 49 To 49.99999D '+49 deg to +50 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3470
                    rc.SubAreaCode = 34701
                Case 50 To 58.99999D '+50 deg to +59 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3480
                    rc.SubAreaCode = 34801
                Case 59 To 61.99999D '+59 deg to +62 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3410
                    rc.SubAreaCode = 34101
                Case 62 To 62.99999D '+62 deg to +63 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3400
                    rc.SubAreaCode = 34001
                Case 63 To 64.99999D '+63 deg to +65 deg 
                    rc.SeismicRegion = 29
                    rc.GeoAreaCode = 3420
                    rc.SubAreaCode = 34201
                Case 65 To 70.99999D '+65 deg to +71 deg 
                    rc.SeismicRegion = 48
                    rc.GeoAreaCode = 7180
                    rc.SubAreaCode = 71801
                Case 71 To 72.99999D '+71 deg to +73 deg 
                    rc.SeismicRegion = 48
                    rc.GeoAreaCode = 7170
                    rc.SubAreaCode = 71701
                Case 73 To 74.99999D '+73 deg to +75 deg 
                    rc.SeismicRegion = 48
                    rc.GeoAreaCode = 7200
                    rc.SubAreaCode = 72001
                Case 75 To 78.99999D '+75 deg to +79 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 3240
                    rc.SubAreaCode = 32401
                Case 79 To 90.99999D '+79 deg to +91 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 3210
                    rc.SubAreaCode = 32101
                Case 91 To 102.99999D '+91 deg to +103 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 3250
                    rc.SubAreaCode = 32501
                Case 103 To 104.99999D '+103 deg to +105 deg
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 3220
                    rc.SubAreaCode = 32201
                Case 105 To 106.99999D '+105 deg to +107 deg 
                    rc.SeismicRegion = 27
                    rc.GeoAreaCode = 3230
                    rc.SubAreaCode = 32301
                Case 107 To 108.99999D '+107 deg to +109 deg 
                    rc.SeismicRegion = 27
                    ' 3220 and 32201 repeat the 103 to 105 band.
                    rc.GeoAreaCode = 3220
                    rc.SubAreaCode = 32201
                Case 109 To 122.99999D '+109 deg to +123 deg 
                    rc.SeismicRegion = 41
                    rc.GeoAreaCode = 6640
                    rc.SubAreaCode = 66401
                Case 123 To 124.99999D '+123 deg to +125 deg 
                    rc.SeismicRegion = 41
                    rc.GeoAreaCode = 6650
                    rc.SubAreaCode = 66501
                Case 125 To 129.99999D '+125 deg to +130 deg 
                    ' SeismicRegion 20 splits the region 41 bands here as well.
                    rc.SeismicRegion = 20
                    rc.GeoAreaCode = 2310
                    rc.SubAreaCode = 23101
                Case 130 To 135.99999D '+130 deg to +136 deg 
                    rc.SeismicRegion = 41
                    rc.GeoAreaCode = 6600
                    rc.SubAreaCode = 66001
                Case 136 To 136.99999D '+136 deg to +137 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 2260
                    rc.SubAreaCode = 22601
                Case 137 To 139.99999D '+137 deg to +140 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 2270
                    rc.SubAreaCode = 22701
                Case 140 To 141.99999D '+140 deg to +142 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 2280
                    rc.SubAreaCode = 22801
                Case 142 To 147.99999D '+142 deg to +148 deg 
                    rc.SeismicRegion = 19
                    rc.GeoAreaCode = 2290
                    rc.SubAreaCode = 22901
                ' This Case is open-ended like the one in the other branch: anything at or above
                ' 148 after truncation, including values past 180, gets 6110 and 61101.
                Case Is >= 148 ' +148 deg 
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 6110
                    rc.SubAreaCode = 61101
            End Select
        End If
        ' Every matching Case assigns all three fields together, so a returned object never mixes
        ' values from two bands or from two numbering schemes.
        Return rc
    End Function

End Class
