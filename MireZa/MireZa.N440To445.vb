' Looks up three codes for a longitude in one latitude band of the MireZa lookup: a seismic
' region, an area code and a sub-area code. Two Select Case tables do the work, and the GLRegions
' flag picks which one runs. Both tables split longitude at the same breakpoints and give the same
' seismic region number, case by case; only the two area codes differ between them. Ranges are
' tested west to east and the first match fills a new RegionCodes, which is returned. The function
' reads and writes no class state, so it can be called in any order and returns the same codes for
' the same arguments.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude on a
    ''' point between latitudes 44.0° and 44.5°. No latitude is passed in, so the caller must
    ''' already have placed the point in this band; any longitude gets this band's codes. GLRegions False
    ''' selects the short code table and True the extended one.
    ''' </summary>
    Private Function N440To445(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RS is created fresh on each call, so nothing carries over between calls; every Case
        ' below sets all three fields, so once a Case matches, none of the values from New
        ' RegionCodes remain.
        Dim RS As New RegionCodes
        ' The two branches mirror each other, range for range. Moving a breakpoint or changing a
        ' seismic region in one branch without doing the same in the other makes the short and
        ' extended answers disagree for the same longitude.
        If GLRegions = False Then
            ' Select Case on a Decimal tests the Cases from top to bottom, and each "A To B" range
            ' includes both of its ends. Each upper bound sits 0.00001 below the next range's
            ' start, so a whole-degree boundary falls in the range to its east: Lon = -125 matches
            ' "-125 To -124.00001D" and gets area 31, not area 30.
            Select Case Lon
                ' This westernmost range and the final "Case Is >= 155" give the same codes (39
                ' and 611), so the band's last zone continues across the 180° meridian. A
                ' longitude of exactly -180 lands here.
                Case -180 To -132.00001D
                    RS.SeismicRegion = 39
                    RS.GeoAreaCode = 611
                    RS.SubAreaCode = 611
                ' Lon = -132 exactly matches this range, because the range above stops at
                ' -132.00001. Lon = -128.5 also falls here, giving seismic region 3 and code 30.
                Case -132 To -125.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 30
                    RS.SubAreaCode = 30
                Case -125 To -124.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 31
                    RS.SubAreaCode = 31
                Case -124 To -117.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 32
                    RS.SubAreaCode = 32
                Case -117 To -114.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 33
                    RS.SubAreaCode = 33
                ' From here east to -62.00001 every range keeps seismic region 34 while the area
                ' code changes. Splitting one of these ranges therefore changes only the area
                ' codes.
                Case -114 To -112.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 457
                    RS.SubAreaCode = 457
                Case -112 To -111.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 458
                    RS.SubAreaCode = 458
                Case -111 To -109.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 459
                    RS.SubAreaCode = 459
                Case -109 To -104.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 460
                    RS.SubAreaCode = 460
                Case -104 To -97.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 462
                    RS.SubAreaCode = 462
                Case -97 To -92.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 464
                    RS.SubAreaCode = 464
                Case -92 To -87.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 466
                    RS.SubAreaCode = 466
                Case -87 To -82.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 468
                    RS.SubAreaCode = 468
                Case -82 To -76.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 470
                    RS.SubAreaCode = 470
                Case -76 To -73.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 472
                    RS.SubAreaCode = 472
                Case -73 To -71.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 474
                    RS.SubAreaCode = 474
                Case -71 To -67.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 475
                    RS.SubAreaCode = 475
                Case -67 To -62.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 452
                    RS.SubAreaCode = 452
                ' Code 402 is used both here and for -20 to -5.00001, with 403 between them. The
                ' two entries are separate, so changing one does not change the other.
                Case -62 To -35.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 402
                    RS.SubAreaCode = 402
                Case -35 To -20.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 403
                    RS.SubAreaCode = 403
                Case -20 To -5.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 402
                    RS.SubAreaCode = 402
                Case -5 To -2.00001D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 539
                    RS.SubAreaCode = 539
                ' This range crosses zero, and the style of the upper bounds changes here: ranges
                ' to the west end at -N.00001 and ranges to the east end at N.99999. In both cases
                ' the bound is 0.00001 below where the next range starts. Lon = 0 gives region 36
                ' and code 538.
                Case -2 To 6.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 538
                    RS.SubAreaCode = 538
                Case 7 To 12.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 545
                    RS.SubAreaCode = 545
                Case 13 To 14.99999D
                    RS.SeismicRegion = 31
                    RS.GeoAreaCode = 382
                    RS.SubAreaCode = 382
                Case 15 To 21.99999D
                    RS.SeismicRegion = 31
                    RS.GeoAreaCode = 383
                    RS.SubAreaCode = 383
                Case 22 To 28.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 358
                    RS.SubAreaCode = 358
                Case 29 To 32.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 360
                    RS.SubAreaCode = 360
                Case 33 To 36.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 361
                    RS.SubAreaCode = 361
                Case 37 To 43.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 362
                    RS.SubAreaCode = 362
                Case 44 To 47.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 357
                    RS.SubAreaCode = 357
                Case 48 To 49.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 338
                    RS.SubAreaCode = 338
                ' Code 336 appears here and again for 61 to 64.99999, with 339 between them for 56
                ' to 60.99999. Lon = 58 therefore gets 339, while Lon = 52 and Lon = 63 both get
                ' 336.
                Case 50 To 55.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 336
                    RS.SubAreaCode = 336
                Case 56 To 60.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 339
                    RS.SubAreaCode = 339
                Case 61 To 64.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 336
                    RS.SubAreaCode = 336
                ' Seismic region 48 lies between the runs of region 29 to the west and region 28
                ' to the east, so region numbers do not rise or fall steadily with longitude.
                Case 65 To 74.99999D
                    RS.SeismicRegion = 48
                    RS.GeoAreaCode = 713
                    RS.SubAreaCode = 713
                Case 75 To 79.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 329
                    RS.SubAreaCode = 329
                Case 80 To 80.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 331
                    RS.SubAreaCode = 331
                Case 81 To 94.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 332
                    RS.SubAreaCode = 332
                Case 95 To 111.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 334
                    RS.SubAreaCode = 334
                ' This is the widest range east of zero in the table. Lon = 120 gives region 41
                ' and code 658.
                Case 112 To 129.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 658
                    RS.SubAreaCode = 658
                Case 130 To 133.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 657
                    RS.SubAreaCode = 657
                Case 134 To 136.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 661
                    RS.SubAreaCode = 661
                Case 137 To 140.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 223
                    RS.SubAreaCode = 223
                Case 141 To 145.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 224
                    RS.SubAreaCode = 224
                Case 146 To 149.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 221
                    RS.SubAreaCode = 221
                Case 150 To 154.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 222
                    RS.SubAreaCode = 222
                ' This last Case has no upper bound, unlike the lower limit of -180 on the first
                ' Case. Every value from 155 upward matches it, including values above 180, and
                ' gets the same codes as the westernmost range.
                Case Is >= 155
                    RS.SeismicRegion = 39
                    RS.GeoAreaCode = 611
                    RS.SubAreaCode = 611
            End Select
        Else
            ' In every Case of this extended table, GeoAreaCode is ten times the short table's
            ' code and SubAreaCode is that code times 100 plus 1. For example, Lon = 10 gives 545
            ' and 545 in the short table but 5450 and 54501 here, with seismic region 36 in both.
            Select Case Lon
                ' Same breakpoints and seismic region as the short table's first range. Only the
                ' area codes are scaled, so -180 still wraps together with the final "Case Is >=
                ' 155".
                Case -180 To -132.00001D
                    RS.SeismicRegion = 39
                    RS.GeoAreaCode = 6110
                    ' The sub-area code ends in 1 in every Case of this branch. No Case here
                    ' returns a sub-area other than the first one for an area.
                    RS.SubAreaCode = 61101
                Case -132 To -125.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 300
                    RS.SubAreaCode = 3001
                Case -125 To -124.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 310
                    RS.SubAreaCode = 3101
                Case -124 To -117.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 320
                    RS.SubAreaCode = 3201
                Case -117 To -114.00001D
                    RS.SeismicRegion = 3
                    RS.GeoAreaCode = 330
                    RS.SubAreaCode = 3301
                ' From here to -62.00001 seismic region 34 holds, as in the short table. The area
                ' codes 4570 through 4750 are ten times the short codes 457 through 475.
                Case -114 To -112.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4570
                    RS.SubAreaCode = 45701
                Case -112 To -111.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4580
                    RS.SubAreaCode = 45801
                Case -111 To -109.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4590
                    RS.SubAreaCode = 45901
                Case -109 To -104.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4600
                    RS.SubAreaCode = 46001
                Case -104 To -97.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4620
                    RS.SubAreaCode = 46201
                Case -97 To -92.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4640
                    RS.SubAreaCode = 46401
                Case -92 To -87.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4660
                    RS.SubAreaCode = 46601
                Case -87 To -82.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4680
                    RS.SubAreaCode = 46801
                Case -82 To -76.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4700
                    RS.SubAreaCode = 47001
                Case -76 To -73.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4720
                    RS.SubAreaCode = 47201
                Case -73 To -71.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4740
                    RS.SubAreaCode = 47401
                Case -71 To -67.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4750
                    RS.SubAreaCode = 47501
                Case -67 To -62.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 4520
                    RS.SubAreaCode = 45201
                ' 4020 and 40201 are repeated for -20 to -5.00001, matching the repeat of 402 in
                ' the short table.
                Case -62 To -35.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 4020
                    RS.SubAreaCode = 40201
                Case -35 To -20.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 4030
                    RS.SubAreaCode = 40301
                Case -20 To -5.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 4020
                    RS.SubAreaCode = 40201
                Case -5 To -2.00001D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 5390
                    RS.SubAreaCode = 53901
                ' The range across zero behaves as in the short table: Lon = -2 or Lon = 6.99999
                ' both give 5380 and 53801.
                Case -2 To 6.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 5380
                    RS.SubAreaCode = 53801
                Case 7 To 12.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 5450
                    RS.SubAreaCode = 54501
                Case 13 To 14.99999D
                    RS.SeismicRegion = 31
                    RS.GeoAreaCode = 3820
                    RS.SubAreaCode = 38201
                Case 15 To 21.99999D
                    RS.SeismicRegion = 31
                    RS.GeoAreaCode = 3830
                    RS.SubAreaCode = 38301
                Case 22 To 28.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 3580
                    RS.SubAreaCode = 35801
                Case 29 To 32.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 3600
                    RS.SubAreaCode = 36001
                Case 33 To 36.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 3610
                    RS.SubAreaCode = 36101
                Case 37 To 43.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 3620
                    RS.SubAreaCode = 36201
                Case 44 To 47.99999D
                    RS.SeismicRegion = 30
                    RS.GeoAreaCode = 3570
                    RS.SubAreaCode = 35701
                Case 48 To 49.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 3380
                    RS.SubAreaCode = 33801
                ' 3360 and 33601 appear here and again for 61 to 64.99999, with 3390 between them,
                ' matching the short table.
                Case 50 To 55.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 3360
                    RS.SubAreaCode = 33601
                Case 56 To 60.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 3390
                    RS.SubAreaCode = 33901
                Case 61 To 64.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 3360
                    RS.SubAreaCode = 33601
                Case 65 To 74.99999D
                    RS.SeismicRegion = 48
                    RS.GeoAreaCode = 7130
                    RS.SubAreaCode = 71301
                Case 75 To 79.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 3290
                    RS.SubAreaCode = 32901
                Case 80 To 80.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 3310
                    RS.SubAreaCode = 33101
                Case 81 To 94.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 3320
                    RS.SubAreaCode = 33201
                Case 95 To 111.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 3340
                    RS.SubAreaCode = 33401
                ' Lon = 120 gives region 41 with 6580 and 65801, the extended form of code 658.
                Case 112 To 129.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 6580
                    RS.SubAreaCode = 65801
                Case 130 To 133.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 6570
                    RS.SubAreaCode = 65701
                Case 134 To 136.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 6610
                    RS.SubAreaCode = 66101
                Case 137 To 140.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 2230
                    RS.SubAreaCode = 22301
                Case 141 To 145.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 2240
                    RS.SubAreaCode = 22401
                Case 146 To 149.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 2210
                    RS.SubAreaCode = 22101
                Case 150 To 154.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 2220
                    RS.SubAreaCode = 22201
                ' There is no upper bound, so any Lon of 155 or more, including values above 180,
                ' gets 6110 and 61101. These are the same codes as the first range of this branch.
                Case Is >= 155
                    RS.SeismicRegion = 39
                    RS.GeoAreaCode = 6110
                    RS.SubAreaCode = 61101
            End Select
        End If
        ' If Lon is below -180, no Case in either branch matches. RS then comes back with whatever
        ' values New RegionCodes gave it. Those values are not set anywhere in this function.
        Return RS
    End Function

End Class
