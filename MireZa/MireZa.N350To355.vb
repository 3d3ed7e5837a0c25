Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to one fixed band and returns that band's SeismicRegion, GeoAreaCode and
    ''' SubAreaCode. Both branches below use the same band boundaries and the same SeismicRegion per
    ''' band, so a boundary change must be made in both. Only the code values differ between the two
    ''' branches.
    ''' </summary>
    Private Function N350To355(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        '******************************************************************************************************************************************************************************
        'NAME:			RegionCodes N350To355(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        'DESCRIPTION:	Returns the Seismic Region, GeoArea Code and SubArea Code Values for the Lon

        'PARAMETER(S):	<--|	Decimal				Longitude to convert
        '				<--|	Boolean				When True returns the GLR GeoArea and SubArea Code Values.

        '******************************************************************************************************************************************************************************

        Dim g_N350To355 As New RegionCodes

        ' The standard branch always returns the same number for GeoAreaCode and SubAreaCode. For
        ' example, -125 gives region 3 with 38 and 38.
        If Not GLRegions Then
            ' Each band runs inclusively from a whole degree up to five decimal places below the
            ' next band's start. So -130 belongs to the second band, and -130.00001 belongs to the
            ' first. An input with five or fewer decimal places falls in exactly one band. The
            ' bands do not overlap, so the order of the Cases does not change the result, but it
            ' keeps the table readable west to east.
            Select Case Lon
                ' There is no Case below -180, so such a value falls through to the final Return.
                Case -180 To -130.00001D
                    ' A longitude from -180 up to -130.00001 lands here. For example, -150 gives
                    ' region 39 with code 611 in both fields. The open-ended band at 148 and above
                    ' returns the same three values, so a change here should be made there too,
                    ' and in the matching GLR bands.
                    g_N350To355.SeismicRegion = 39
                    g_N350To355.GeoAreaCode = 611
                    g_N350To355.SubAreaCode = 611
                    Return g_N350To355
                ' -130 itself starts this band, because the previous band stops at -130.00001.
                ' Region 3 covers this band and the next three, from -130 up to -112.00001, with
                ' codes 38, 39, 40 and 42 in that order.
                Case -130 To -122.00001D
                    g_N350To355.SeismicRegion = 3
                    g_N350To355.GeoAreaCode = 38
                    g_N350To355.SubAreaCode = 38
                    Return g_N350To355
                ' Worked example: -118.5 is not below -122 and not above -116.00001, so it matches
                ' here. It returns region 3 with code 39 in both fields.
                Case -122 To -116.00001D
                    g_N350To355.SeismicRegion = 3
                    g_N350To355.GeoAreaCode = 39
                    g_N350To355.SubAreaCode = 39
                    Return g_N350To355
                ' This band uses code 40 and the next one uses 42, so the standard branch never
                ' produces code 41. A new band between them would need its own literal, because
                ' its code cannot be found by counting from its neighbours.
                Case -116 To -114.00001D
                    g_N350To355.SeismicRegion = 3
                    g_N350To355.GeoAreaCode = 40
                    g_N350To355.SubAreaCode = 40
                    Return g_N350To355
                Case -114 To -112.00001D
                    g_N350To355.SeismicRegion = 3
                    g_N350To355.GeoAreaCode = 42
                    g_N350To355.SubAreaCode = 42
                    Return g_N350To355
                ' From -112 the region changes from 3 to 34. It stays 34 for nine bands in a row,
                ' up to -69.00001. Only the codes change inside that run: 495, 496, 497, 499, 501,
                ' 502, 506, 512 and 513.
                Case -112 To -109.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 495
                    g_N350To355.SubAreaCode = 495
                    Return g_N350To355
                Case -109 To -103.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 496
                    g_N350To355.SubAreaCode = 496
                    Return g_N350To355
                Case -103 To -100.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 497
                    g_N350To355.SubAreaCode = 497
                    Return g_N350To355
                ' The codes skip values around this band, 497 then 499, and then 499 then 501.
                ' Because of these gaps, a band's code cannot be found by counting bands from the
                ' west.
                Case -100 To -95.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 499
                    g_N350To355.SubAreaCode = 499
                    Return g_N350To355
                ' This band is one degree wide, the narrowest west of the zero meridian. -94.5
                ' returns code 501, while -94 starts the next band and returns 502.
                Case -95 To -94.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 501
                    g_N350To355.SubAreaCode = 501
                    Return g_N350To355
                Case -94 To -90.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 502
                    g_N350To355.SubAreaCode = 502
                    Return g_N350To355
                ' Worked example: -85 is at least -90 and at most -84.00001, so it returns region
                ' 34 with code 506. -84 itself moves to the next band and gets 512.
                Case -90 To -84.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 506
                    g_N350To355.SubAreaCode = 506
                    Return g_N350To355
                Case -84 To -75.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 512
                    g_N350To355.SubAreaCode = 512
                    Return g_N350To355
                Case -75 To -69.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 513
                    g_N350To355.SubAreaCode = 513
                    Return g_N350To355
                ' Region 34 ends here and region 32 begins. This band is thirty degrees wide, from
                ' -69 up to -39.00001, so -50 and -40 both return region 32 with code 402.
                Case -69 To -39.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 402
                    g_N350To355.SubAreaCode = 402
                    Return g_N350To355
                Case -39 To -35.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 403
                    g_N350To355.SubAreaCode = 403
                    Return g_N350To355
                Case -35 To -20.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 404
                    g_N350To355.SubAreaCode = 404
                    Return g_N350To355
                ' The last region 32 band uses code 739, far above the 402 to 404 of the three
                ' bands before it. So the codes within one region do not form a contiguous run
                ' either.
                Case -20 To -10.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 739
                    g_N350To355.SubAreaCode = 739
                    Return g_N350To355
                ' Region 31 starts at -10 and covers five bands up to 22.99999, crossing the zero
                ' meridian. Its codes are 384, 385, 396, 397 and 400 from west to east.
                Case -10 To -8.00001D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 384
                    g_N350To355.SubAreaCode = 384
                    Return g_N350To355
                Case -8 To -2.00001D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 385
                    g_N350To355.SubAreaCode = 385
                    Return g_N350To355
                ' This band spans the zero meridian, so 0 maps to region 31 and code 396.
                Case -2 To 7.99999D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 396
                    g_N350To355.SubAreaCode = 396
                    Return g_N350To355
                ' Worked example: 10 lies between 8 and 11.99999, so it returns region 31 with
                ' code 397. 12 falls in the next band and returns code 400.
                Case 8 To 11.99999D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 397
                    g_N350To355.SubAreaCode = 397
                    Return g_N350To355
                Case 12 To 22.99999D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 400
                    g_N350To355.SubAreaCode = 400
                    Return g_N350To355
                ' Region 30 begins at 23 and runs up to 44.99999 across six bands. From west to
                ' east its codes are 370, 369, 371, 372, 374 and 375, so 373 is never produced.
                Case 23 To 26.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 370
                    g_N350To355.SubAreaCode = 370
                    Return g_N350To355
                ' This single-degree band sits between codes 370 and 371, so the codes do not rise
                ' steadily with longitude. The table cannot be replaced by arithmetic on the
                ' longitude.
                Case 27 To 27.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 369
                    g_N350To355.SubAreaCode = 369
                    Return g_N350To355
                Case 28 To 30.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 371
                    g_N350To355.SubAreaCode = 371
                    Return g_N350To355
                Case 31 To 34.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 372
                    g_N350To355.SubAreaCode = 372
                    Return g_N350To355
                ' Worked example: 38 is at least 35 and at most 40.99999, so it returns region 30
                ' with code 374. 41 moves to the last region 30 band and gets 375.
                Case 35 To 40.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 374
                    g_N350To355.SubAreaCode = 374
                    Return g_N350To355
                Case 41 To 44.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 375
                    g_N350To355.SubAreaCode = 375
                    Return g_N350To355
                ' Region 29 runs from 45 up to 64.99999. Its codes are 346, 347 and 348, then 342,
                ' then 349. The band starting at 61 breaks the order, as the one-degree band at 27
                ' does in region 30.
                Case 45 To 46.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 346
                    g_N350To355.SubAreaCode = 346
                    Return g_N350To355
                Case 47 To 49.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 347
                    g_N350To355.SubAreaCode = 347
                    Return g_N350To355
                Case 50 To 60.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 348
                    g_N350To355.SubAreaCode = 348
                    Return g_N350To355
                ' Worked example: 62 returns region 29 with code 342, the lowest code in region
                ' 29, even though its band lies east of the bands with 346 to 348.
                Case 61 To 63.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 342
                    g_N350To355.SubAreaCode = 342
                    Return g_N350To355
                Case 64 To 64.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 349
                    g_N350To355.SubAreaCode = 349
                    Return g_N350To355
                ' The bands from 65 to 75 alternate between regions 48, 47 and 48, so 71 to
                ' 72.99999 is a region 47 strip inside region 48.
                Case 65 To 70.99999D
                    g_N350To355.SeismicRegion = 48
                    g_N350To355.GeoAreaCode = 718
                    g_N350To355.SubAreaCode = 718
                    Return g_N350To355
                Case 71 To 72.99999D
                    g_N350To355.SeismicRegion = 47
                    g_N350To355.GeoAreaCode = 710
                    g_N350To355.SubAreaCode = 710
                    Return g_N350To355
                Case 73 To 74.99999D
                    g_N350To355.SeismicRegion = 48
                    g_N350To355.GeoAreaCode = 720
                    g_N350To355.SubAreaCode = 720
                    Return g_N350To355
                ' Region 26 starts at 75 and runs up to 89.99999 with codes 302, 304 and 306. The
                ' one-degree region 27 strip at 81 sits inside this run.
                Case 75 To 78.99999D
                    g_N350To355.SeismicRegion = 26
                    g_N350To355.GeoAreaCode = 302
                    g_N350To355.SubAreaCode = 302
                    Return g_N350To355
                Case 79 To 80.99999D
                    g_N350To355.SeismicRegion = 26
                    g_N350To355.GeoAreaCode = 304
                    g_N350To355.SubAreaCode = 304
                    Return g_N350To355
                ' This is a one-degree region 27 strip between two region 26 bands. Merging the
                ' neighbouring 26 bands would lose it.
                Case 81 To 81.99999D
                    g_N350To355.SeismicRegion = 27
                    g_N350To355.GeoAreaCode = 321
                    g_N350To355.SubAreaCode = 321
                    Return g_N350To355
                Case 82 To 89.99999D
                    g_N350To355.SeismicRegion = 26
                    g_N350To355.GeoAreaCode = 306
                    g_N350To355.SubAreaCode = 306
                    Return g_N350To355
                ' Region 27 covers 90 up to 108.99999 in two bands. The western band has the
                ' higher code: 100 returns 325 and 105 returns 322.
                Case 90 To 102.99999D
                    g_N350To355.SeismicRegion = 27
                    g_N350To355.GeoAreaCode = 325
                    g_N350To355.SubAreaCode = 325
                    Return g_N350To355
                Case 103 To 108.99999D
                    g_N350To355.SeismicRegion = 27
                    g_N350To355.GeoAreaCode = 322
                    g_N350To355.SubAreaCode = 322
                    Return g_N350To355
                ' Region 41 starts at 109. For example, 115 returns code 664 and 123 returns 665.
                ' Region 41 then gives way to region 20 at 125 and returns once more for the strip
                ' at 130.
                Case 109 To 120.99999D
                    g_N350To355.SeismicRegion = 41
                    g_N350To355.GeoAreaCode = 664
                    g_N350To355.SubAreaCode = 664
                    Return g_N350To355
                Case 121 To 124.99999D
                    g_N350To355.SeismicRegion = 41
                    g_N350To355.GeoAreaCode = 665
                    g_N350To355.SubAreaCode = 665
                    Return g_N350To355
                ' Region 20 appears in two pieces, 125 up to 129.99999 with code 231 and 132 up to
                ' 136.99999 with code 232. The region 41 strip lies between them.
                Case 125 To 129.99999D
                    g_N350To355.SeismicRegion = 20
                    g_N350To355.GeoAreaCode = 231
                    g_N350To355.SubAreaCode = 231
                    Return g_N350To355
                ' This is a region 41 strip between two region 20 bands, with code 660 rather than
                ' the 664 and 665 used further west.
                Case 130 To 131.99999D
                    g_N350To355.SeismicRegion = 41
                    g_N350To355.GeoAreaCode = 660
                    g_N350To355.SubAreaCode = 660
                    Return g_N350To355
                Case 132 To 136.99999D
                    g_N350To355.SeismicRegion = 20
                    g_N350To355.GeoAreaCode = 232
                    g_N350To355.SubAreaCode = 232
                    Return g_N350To355
                ' Region 19 covers 137 up to 147.99999 in four bands with codes 227, 230, 228 and
                ' 229. The one-degree band at 139 breaks the order, so 139.5 returns 230 while 140
                ' returns 228.
                Case 137 To 138.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 227
                    g_N350To355.SubAreaCode = 227
                    Return g_N350To355
                Case 139 To 139.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 230
                    g_N350To355.SubAreaCode = 230
                    Return g_N350To355
                Case 140 To 141.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 228
                    g_N350To355.SubAreaCode = 228
                    Return g_N350To355
                ' 147.99999 is the largest five-decimal value that matches this band. 148 goes to
                ' the open-ended band, and 147.999995 matches neither, so it falls through to the
                ' final Return.
                Case 142 To 147.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 229
                    g_N350To355.SubAreaCode = 229
                    Return g_N350To355
                ' This band has no upper bound, so any value of 148 or more, including values
                ' above 180, lands here. It returns the same values as the band starting at -180,
                ' so longitudes on both sides of the 180th meridian get the same codes.
                Case Is >= 148
                    g_N350To355.SeismicRegion = 39
                    g_N350To355.GeoAreaCode = 611
                    g_N350To355.SubAreaCode = 611
                    Return g_N350To355
            End Select
        Else
            ' In the GLR branch, GeoAreaCode is the standard code times 10, and SubAreaCode is the
            ' standard code times 100 plus 1. For example, 38 becomes 380 and 3801, and 611
            ' becomes 6110 and 61101. Keep this relation when adding or changing a band in either
            ' branch.
            Select Case Lon
                ' These boundaries must stay identical to the standard branch above, or the same
                ' longitude would map to different bands depending on the flag.
                Case -180 To -130.00001D
                    ' Each Case here sets SeismicRegion to the same value as the standard Case
                    ' with the same bounds. Only the two code fields differ, so the flag never
                    ' changes which region a longitude belongs to.
                    g_N350To355.SeismicRegion = 39
                    g_N350To355.GeoAreaCode = 6110
                    g_N350To355.SubAreaCode = 61101
                    Return g_N350To355
                Case -130 To -122.00001D
                    ' The literal 03 is the integer 3, the same SeismicRegion as the standard
                    ' branch.
                    g_N350To355.SeismicRegion = 03
                    g_N350To355.GeoAreaCode = 380
                    g_N350To355.SubAreaCode = 3801
                    Return g_N350To355
                Case -122 To -116.00001D
                    g_N350To355.SeismicRegion = 03
                    g_N350To355.GeoAreaCode = 390
                    g_N350To355.SubAreaCode = 3901
                    Return g_N350To355
                Case -116 To -114.00001D
                    g_N350To355.SeismicRegion = 03
                    ' This band's GeoAreaCode of 400 equals the standard branch's GeoAreaCode for
                    ' the band starting at 12. A GeoAreaCode value alone therefore does not show
                    ' which branch produced it; the SubAreaCode, 4001 here, does differ from that
                    ' band's.
                    g_N350To355.GeoAreaCode = 400
                    g_N350To355.SubAreaCode = 4001
                    Return g_N350To355
                Case -114 To -112.00001D
                    g_N350To355.SeismicRegion = 03
                    g_N350To355.GeoAreaCode = 420
                    g_N350To355.SubAreaCode = 4201
                    Return g_N350To355
                ' Worked example: -110 is at least -112 and at most -109.00001, so it returns
                ' region 34, GeoAreaCode 4950 and SubAreaCode 49501. This mirrors code 495 in the
                ' standard branch.
                Case -112 To -109.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 4950
                    g_N350To355.SubAreaCode = 49501
                    Return g_N350To355
                Case -109 To -103.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 4960
                    g_N350To355.SubAreaCode = 49601
                    Return g_N350To355
                Case -103 To -100.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 4970
                    g_N350To355.SubAreaCode = 49701
                    Return g_N350To355
                Case -100 To -95.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 4990
                    g_N350To355.SubAreaCode = 49901
                    Return g_N350To355
                Case -95 To -94.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 5010
                    g_N350To355.SubAreaCode = 50101
                    Return g_N350To355
                Case -94 To -90.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 5020
                    g_N350To355.SubAreaCode = 50201
                    Return g_N350To355
                Case -90 To -84.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 5060
                    g_N350To355.SubAreaCode = 50601
                    Return g_N350To355
                Case -84 To -75.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 5120
                    g_N350To355.SubAreaCode = 51201
                    Return g_N350To355
                Case -75 To -69.00001D
                    g_N350To355.SeismicRegion = 34
                    g_N350To355.GeoAreaCode = 5130
                    g_N350To355.SubAreaCode = 51301
                    Return g_N350To355
                ' Worked example: -50 matches this thirty-degree band and returns region 32,
                ' GeoAreaCode 4020 and SubAreaCode 40201.
                Case -69 To -39.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 4020
                    g_N350To355.SubAreaCode = 40201
                    Return g_N350To355
                Case -39 To -35.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 4030
                    g_N350To355.SubAreaCode = 40301
                    Return g_N350To355
                Case -35 To -20.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 4040
                    g_N350To355.SubAreaCode = 40401
                    Return g_N350To355
                ' The standard code 739 keeps its relation here as 7390 and 73901. So the jump
                ' seen in the standard branch carries over unchanged.
                Case -20 To -10.00001D
                    g_N350To355.SeismicRegion = 32
                    g_N350To355.GeoAreaCode = 7390
                    g_N350To355.SubAreaCode = 73901
                    Return g_N350To355
                Case -10 To -8.00001D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 3840
                    g_N350To355.SubAreaCode = 38401
                    Return g_N350To355
                Case -8 To -2.00001D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 3850
                    g_N350To355.SubAreaCode = 38501
                    Return g_N350To355
                ' The zero meridian falls in this band, so 0 returns region 31, GeoAreaCode 3960
                ' and SubAreaCode 39601.
                Case -2 To 7.99999D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 3960
                    g_N350To355.SubAreaCode = 39601
                    Return g_N350To355
                Case 8 To 11.99999D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 3970
                    g_N350To355.SubAreaCode = 39701
                    Return g_N350To355
                Case 12 To 22.99999D
                    g_N350To355.SeismicRegion = 31
                    g_N350To355.GeoAreaCode = 4000
                    g_N350To355.SubAreaCode = 40001
                    Return g_N350To355
                Case 23 To 26.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 3700
                    g_N350To355.SubAreaCode = 37001
                    Return g_N350To355
                ' Worked example: 27.5 returns region 30, GeoAreaCode 3690 and SubAreaCode 36901.
                ' This keeps the out-of-order placement of code 369 from the standard branch.
                Case 27 To 27.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 3690
                    g_N350To355.SubAreaCode = 36901
                    Return g_N350To355
                Case 28 To 30.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 3710
                    g_N350To355.SubAreaCode = 37101
                    Return g_N350To355
                Case 31 To 34.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 3720
                    g_N350To355.SubAreaCode = 37201
                    Return g_N350To355
                Case 35 To 40.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 3740
                    g_N350To355.SubAreaCode = 37401
                    Return g_N350To355
                Case 41 To 44.99999D
                    g_N350To355.SeismicRegion = 30
                    g_N350To355.GeoAreaCode = 3750
                    g_N350To355.SubAreaCode = 37501
                    Return g_N350To355
                Case 45 To 46.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 3460
                    g_N350To355.SubAreaCode = 34601
                    Return g_N350To355
                Case 47 To 49.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 3470
                    g_N350To355.SubAreaCode = 34701
                    Return g_N350To355
                Case 50 To 60.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 3480
                    g_N350To355.SubAreaCode = 34801
                    Return g_N350To355
                ' As in the standard branch, this band carries the lowest region 29 code. 62
                ' returns 3420 and 34201, below the 3460 to 3490 of the neighbouring bands.
                Case 61 To 63.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 3420
                    g_N350To355.SubAreaCode = 34201
                    Return g_N350To355
                Case 64 To 64.99999D
                    g_N350To355.SeismicRegion = 29
                    g_N350To355.GeoAreaCode = 3490
                    g_N350To355.SubAreaCode = 34901
                    Return g_N350To355
                Case 65 To 70.99999D
                    g_N350To355.SeismicRegion = 48
                    g_N350To355.GeoAreaCode = 7180
                    g_N350To355.SubAreaCode = 71801
                    Return g_N350To355
                ' Worked example: 72 returns region 47 with GeoAreaCode 7100 and SubAreaCode
                ' 71001. The bands on either side return region 48.
                Case 71 To 72.99999D
                    g_N350To355.SeismicRegion = 47
                    g_N350To355.GeoAreaCode = 7100
                    g_N350To355.SubAreaCode = 71001
                    Return g_N350To355
                Case 73 To 74.99999D
                    g_N350To355.SeismicRegion = 48
                    g_N350To355.GeoAreaCode = 7200
                    g_N350To355.SubAreaCode = 72001
                    Return g_N350To355
                Case 75 To 78.99999D
                    g_N350To355.SeismicRegion = 26
                    g_N350To355.GeoAreaCode = 3020
                    g_N350To355.SubAreaCode = 30201
                    Return g_N350To355
                Case 79 To 80.99999D
                    g_N350To355.SeismicRegion = 26
                    g_N350To355.GeoAreaCode = 3040
                    g_N350To355.SubAreaCode = 30401
                    Return g_N350To355
                ' Worked example: 81.5 returns region 27, GeoAreaCode 3210 and SubAreaCode 32101.
                ' 82 returns region 26 again with 3060 and 30601.
                Case 81 To 81.99999D
                    g_N350To355.SeismicRegion = 27
                    g_N350To355.GeoAreaCode = 3210
                    g_N350To355.SubAreaCode = 32101
                    Return g_N350To355
                Case 82 To 89.99999D
                    g_N350To355.SeismicRegion = 26
                    g_N350To355.GeoAreaCode = 3060
                    g_N350To355.SubAreaCode = 30601
                    Return g_N350To355
                Case 90 To 102.99999D
                    g_N350To355.SeismicRegion = 27
                    g_N350To355.GeoAreaCode = 3250
                    g_N350To355.SubAreaCode = 32501
                    Return g_N350To355
                Case 103 To 108.99999D
                    g_N350To355.SeismicRegion = 27
                    g_N350To355.GeoAreaCode = 3220
                    g_N350To355.SubAreaCode = 32201
                    Return g_N350To355
                Case 109 To 120.99999D
                    g_N350To355.SeismicRegion = 41
                    g_N350To355.GeoAreaCode = 6640
                    g_N350To355.SubAreaCode = 66401
                    Return g_N350To355
                Case 121 To 124.99999D
                    g_N350To355.SeismicRegion = 41
                    g_N350To355.GeoAreaCode = 6650
                    g_N350To355.SubAreaCode = 66501
                    Return g_N350To355
                Case 125 To 129.99999D
                    g_N350To355.SeismicRegion = 20
                    g_N350To355.GeoAreaCode = 2310
                    g_N350To355.SubAreaCode = 23101
                    Return g_N350To355
                ' Worked example: 131 returns region 41, GeoAreaCode 6600 and SubAreaCode 66001.
                ' It sits between the region 20 results of 2310 and 2320.
                Case 130 To 131.99999D
                    g_N350To355.SeismicRegion = 41
                    g_N350To355.GeoAreaCode = 6600
                    g_N350To355.SubAreaCode = 66001
                    Return g_N350To355
                Case 132 To 136.99999D
                    g_N350To355.SeismicRegion = 20
                    g_N350To355.GeoAreaCode = 2320
                    g_N350To355.SubAreaCode = 23201
                    Return g_N350To355
                Case 137 To 138.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 2270
                    g_N350To355.SubAreaCode = 22701
                    Return g_N350To355
                ' Worked example: 139.5 returns GeoAreaCode 2300 and SubAreaCode 23001. 140
                ' returns 2280 and 22801, matching the out-of-order codes of the standard branch.
                Case 139 To 139.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 2300
                    g_N350To355.SubAreaCode = 23001
                    Return g_N350To355
                Case 140 To 141.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 2280
                    g_N350To355.SubAreaCode = 22801
                    Return g_N350To355
                ' Worked example: 145 returns region 19, GeoAreaCode 2290 and SubAreaCode 22901.
                ' 148 goes to the open-ended band below.
                Case 142 To 147.99999D
                    g_N350To355.SeismicRegion = 19
                    g_N350To355.GeoAreaCode = 2290
                    g_N350To355.SubAreaCode = 22901
                    Return g_N350To355
                ' Like the standard branch, this open-ended band repeats the first band's values
                ' for 148 and above.
                Case Is >= 148
                    ' Worked example: 200 matches here and returns region 39 with 6110 and 61101,
                    ' the same as -150. -180.5 matches no Case in this branch and falls through to
                    ' the final Return.
                    g_N350To355.SeismicRegion = 39
                    g_N350To355.GeoAreaCode = 6110
                    g_N350To355.SubAreaCode = 61101
                    Return g_N350To355
            End Select
        End If

        ' This is reached only when no Case matches. That happens for a value below -180, or for a
        ' value with more than five decimal places that lies between a band's upper bound and the
        ' next whole degree, such as 7.999995. The RegionCodes is then returned as created, with none of
        ' its three fields set by this function.
        Return g_N350To355

    End Function

End Class
