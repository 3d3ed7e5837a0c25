' Looks up, by a Decimal longitude, the seismic region, geographic area code and sub-area code for
' one latitude band, and returns the three values together in a single RegionCodes. The lookup is
' two parallel Select Case tables that share the same longitude breakpoints and the same seismic
' region numbers. The GLRegions flag only picks which numbering scheme goes into the two area
' fields. In the False table both area fields carry one short code; in the True table the area
' code is that code times ten, and the sub-area code is that result with a 1 appended. The method
' keeps no state between calls, so callers may invoke it in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees, within one latitude band, to a seismic region, a geographic
    ''' area code and a sub-area code. The Case ranges are listed in ascending longitude and never
    ''' overlap, so a matching longitude hits exactly one case. A longitude below -180 matches no
    ''' case, and the RegionCodes is returned without any field assigned here.
    ''' </summary>
    Private Function N415To420(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is made on each call. Every matching case below writes all three
        ' fields, so a match never leaves a partly filled result.
        Dim sr As New RegionCodes
        ' GLRegions = False selects the short codes. In this table GeoAreaCode and SubAreaCode
        ' always hold the same value, for example 611 and 611 in the first case.
        If GLRegions = False Then
            ' Each Case a To b is inclusive at both ends, and the first matching case wins. Upper
            ' bounds are written as Decimal quotients so they are exact Decimal constants. For
            ' example, -13200001D / 100000D is -132.00001, which closes the range just below the
            ' next lower bound of -132. Likewise 399999D / 100000D is 3.99999, just below 4.
            Select Case Lon
                ' This case opens the western end of the band. Its codes, 39 and 611, are the same
                ' ones the Case Is >= 150 at the bottom assigns, so both ends of the longitude
                ' scale map to one area.
                Case -180 To -13200001D / 100000D
                    sr.SeismicRegion = 39
                    sr.GeoAreaCode = 611
                    sr.SubAreaCode = 611
                ' Worked example: Lon = -128.5 lands here because it is at least -132 and no more
                ' than -125.00001. That gives seismic region 3, with area and sub-area 34.
                Case -132 To -12500001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 34
                    sr.SubAreaCode = 34
                Case -125 To -12400001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 35
                    sr.SubAreaCode = 35
                Case -124 To -12000001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 36
                    sr.SubAreaCode = 36
                Case -120 To -11400001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 37
                    sr.SubAreaCode = 37
                ' From -114 the seismic region changes from 3 to 34 and stays 34 through the case
                ' ending at -69.00001. Only the area code changes between these ranges.
                Case -114 To -11100001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 478
                    sr.SubAreaCode = 478
                Case -111 To -10400001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 460
                    sr.SubAreaCode = 460
                Case -104 To -9600001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 463
                    sr.SubAreaCode = 463
                Case -96 To -9100001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 465
                    sr.SubAreaCode = 465
                Case -91 To -8700001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 467
                    sr.SubAreaCode = 467
                Case -87 To -8500001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 469
                    sr.SubAreaCode = 469
                Case -85 To -8000001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 471
                    sr.SubAreaCode = 471
                Case -80 To -7500001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 473
                    sr.SubAreaCode = 473
                ' Area codes in this run are not ascending: 473 comes before 472, which comes
                ' before 476. A code therefore cannot be derived from its position and must be
                ' kept exactly as listed.
                Case -75 To -7300001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 472
                    sr.SubAreaCode = 472
                Case -73 To -6900001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 476
                    sr.SubAreaCode = 476
                ' Code 402 is used twice, here for -69 to -35.00001 and again for -20 to
                ' -10.00001, with 404 between them. These are independent cases, so editing one
                ' range does not move the other.
                Case -69 To -3500001D / 100000D
                    sr.SeismicRegion = 32
                    sr.GeoAreaCode = 402
                    sr.SubAreaCode = 402
                Case -35 To -2000001D / 100000D
                    sr.SeismicRegion = 32
                    sr.GeoAreaCode = 404
                    sr.SubAreaCode = 404
                Case -20 To -1000001D / 100000D
                    sr.SeismicRegion = 32
                    sr.GeoAreaCode = 402
                    sr.SubAreaCode = 402
                Case -10 To -600001D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 376
                    sr.SubAreaCode = 376
                ' This range straddles zero, from -6 to 3.99999. Lon = 0 and small positive or
                ' negative values all give region 31 and code 377.
                Case -6 To 399999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 377
                    sr.SubAreaCode = 377
                Case 4 To 799999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 387
                    sr.SubAreaCode = 387
                Case 8 To 999999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 380
                    sr.SubAreaCode = 380
                Case 10 To 1199999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 389
                    sr.SubAreaCode = 389
                Case 12 To 1699999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 390
                    sr.SubAreaCode = 390
                Case 17 To 1899999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 382
                    sr.SubAreaCode = 382
                Case 19 To 2099999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 391
                    sr.SubAreaCode = 391
                Case 21 To 2299999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 383
                    sr.SubAreaCode = 383
                ' Region 30 starts at 23. Region numbers fall as longitude rises here (31, 30,
                ' 29), then jump to 48 at 65 and drop to 27 at 76. The region therefore cannot be
                ' computed from longitude order.
                Case 23 To 2699999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 363
                    sr.SubAreaCode = 363
                Case 27 To 4099999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 366
                    sr.SubAreaCode = 366
                Case 41 To 4399999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 367
                    sr.SubAreaCode = 367
                Case 44 To 4499999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 362
                    sr.SubAreaCode = 362
                Case 45 To 4899999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 337
                    sr.SubAreaCode = 337
                Case 49 To 5199999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 338
                    sr.SubAreaCode = 338
                ' Code 340 appears again at 57 to 60.99999. Code 339 appears at both 56 to
                ' 56.99999 and 61 to 64.99999. Each pair is two separate ranges that share the
                ' same codes.
                Case 52 To 5499999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 340
                    sr.SubAreaCode = 340
                ' This range and the next are only one degree wide each (55 to 55.99999 and 56 to
                ' 56.99999), so they hold narrow areas between wider neighbours.
                Case 55 To 5599999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 336
                    sr.SubAreaCode = 336
                Case 56 To 5699999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 339
                    sr.SubAreaCode = 339
                Case 57 To 6099999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 340
                    sr.SubAreaCode = 340
                Case 61 To 6499999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 339
                    sr.SubAreaCode = 339
                Case 65 To 6899999D / 100000D
                    sr.SeismicRegion = 48
                    sr.GeoAreaCode = 713
                    sr.SubAreaCode = 713
                Case 69 To 7599999D / 100000D
                    sr.SeismicRegion = 48
                    sr.GeoAreaCode = 716
                    sr.SubAreaCode = 716
                ' Region 27 covers 76 through 110.99999 in four ranges, the widest being 80 to
                ' 94.99999.
                Case 76 To 7999999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 320
                    sr.SubAreaCode = 320
                Case 80 To 9499999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 321
                    sr.SubAreaCode = 321
                Case 95 To 9699999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 322
                    sr.SubAreaCode = 322
                Case 97 To 11099999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 323
                    sr.SubAreaCode = 323
                ' From 111 the region becomes 41 for three ranges, then 19 from 136 up to
                ' 149.99999.
                Case 111 To 12599999D / 100000D
                    sr.SeismicRegion = 41
                    sr.GeoAreaCode = 658
                    sr.SubAreaCode = 658
                Case 126 To 13099999D / 100000D
                    sr.SeismicRegion = 41
                    sr.GeoAreaCode = 659
                    sr.SubAreaCode = 659
                Case 131 To 13599999D / 100000D
                    sr.SeismicRegion = 41
                    sr.GeoAreaCode = 660
                    sr.SubAreaCode = 660
                Case 136 To 13899999D / 100000D
                    sr.SeismicRegion = 19
                    sr.GeoAreaCode = 223
                    sr.SubAreaCode = 223
                Case 139 To 14599999D / 100000D
                    sr.SeismicRegion = 19
                    sr.GeoAreaCode = 224
                    sr.SubAreaCode = 224
                Case 146 To 14999999D / 100000D
                    sr.SeismicRegion = 19
                    sr.GeoAreaCode = 225
                    sr.SubAreaCode = 225
                ' This case is open-ended: any Lon of 150 or more matches, including values above
                ' 180, since no upper bound is checked. It repeats the codes of the first case.
                Case Is >= 150
                    sr.SeismicRegion = 39
                    sr.GeoAreaCode = 611
                    sr.SubAreaCode = 611
            End Select
        Else
            ' GLRegions = True selects the long codes. Ranges and SeismicRegion values match the
            ' False table case for case. GeoAreaCode is the short code times ten, and SubAreaCode
            ' is that times ten plus one. For example, 611 becomes 6110 and 61101, and 34 becomes
            ' 340 and 3401.
            Select Case Lon
                ' Nothing in the code ties this table to the False table above. A change to a
                ' range or a code here needs the matching change there, or the two flag settings
                ' will disagree on boundaries.
                Case -180 To -13200001D / 100000D
                    sr.SeismicRegion = 39
                    sr.GeoAreaCode = 6110
                    sr.SubAreaCode = 61101
                Case -132 To -12500001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 340
                    sr.SubAreaCode = 3401
                Case -125 To -12400001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 350
                    sr.SubAreaCode = 3501
                Case -124 To -12000001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 360
                    sr.SubAreaCode = 3601
                Case -120 To -11400001D / 100000D
                    sr.SeismicRegion = 3
                    sr.GeoAreaCode = 370
                    sr.SubAreaCode = 3701
                Case -114 To -11100001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4780
                    sr.SubAreaCode = 47801
                Case -111 To -10400001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4600
                    sr.SubAreaCode = 46001
                Case -104 To -9600001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4630
                    sr.SubAreaCode = 46301
                Case -96 To -9100001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4650
                    sr.SubAreaCode = 46501
                Case -91 To -8700001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4670
                    sr.SubAreaCode = 46701
                Case -87 To -8500001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4690
                    sr.SubAreaCode = 46901
                Case -85 To -8000001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4710
                    sr.SubAreaCode = 47101
                Case -80 To -7500001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4730
                    sr.SubAreaCode = 47301
                Case -75 To -7300001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4720
                    sr.SubAreaCode = 47201
                Case -73 To -6900001D / 100000D
                    sr.SeismicRegion = 34
                    sr.GeoAreaCode = 4760
                    sr.SubAreaCode = 47601
                ' 4020 and 40201 are used for two separate ranges, mirroring the repeated 402 in
                ' the False table.
                Case -69 To -3500001D / 100000D
                    sr.SeismicRegion = 32
                    sr.GeoAreaCode = 4020
                    sr.SubAreaCode = 40201
                Case -35 To -2000001D / 100000D
                    sr.SeismicRegion = 32
                    sr.GeoAreaCode = 4040
                    sr.SubAreaCode = 40401
                Case -20 To -1000001D / 100000D
                    sr.SeismicRegion = 32
                    sr.GeoAreaCode = 4020
                    sr.SubAreaCode = 40201
                Case -10 To -600001D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3760
                    sr.SubAreaCode = 37601
                ' Worked example: Lon = 2.5 matches here because -6 <= 2.5 <= 3.99999. That gives
                ' region 31, area 3770 and sub-area 37701, which is short code 377 scaled by the
                ' rule above.
                Case -6 To 399999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3770
                    sr.SubAreaCode = 37701
                Case 4 To 799999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3870
                    sr.SubAreaCode = 38701
                Case 8 To 999999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3800
                    sr.SubAreaCode = 38001
                Case 10 To 1199999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3890
                    sr.SubAreaCode = 38901
                Case 12 To 1699999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3900
                    sr.SubAreaCode = 39001
                Case 17 To 1899999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3820
                    sr.SubAreaCode = 38201
                Case 19 To 2099999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3910
                    sr.SubAreaCode = 39101
                Case 21 To 2299999D / 100000D
                    sr.SeismicRegion = 31
                    sr.GeoAreaCode = 3830
                    sr.SubAreaCode = 38301
                Case 23 To 2699999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 3630
                    sr.SubAreaCode = 36301
                Case 27 To 4099999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 3660
                    sr.SubAreaCode = 36601
                Case 41 To 4399999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 3670
                    sr.SubAreaCode = 36701
                Case 44 To 4499999D / 100000D
                    sr.SeismicRegion = 30
                    sr.GeoAreaCode = 3620
                    sr.SubAreaCode = 36201
                Case 45 To 4899999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3370
                    sr.SubAreaCode = 33701
                Case 49 To 5199999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3380
                    sr.SubAreaCode = 33801
                Case 52 To 5499999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3400
                    sr.SubAreaCode = 34001
                Case 55 To 5599999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3360
                    sr.SubAreaCode = 33601
                Case 56 To 5699999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3390
                    sr.SubAreaCode = 33901
                Case 57 To 6099999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3400
                    sr.SubAreaCode = 34001
                ' 3390 and 33901 also appear at 56 to 56.99999, and 3400 and 34001 at both 52 and
                ' 57, following the same repeats as the short table.
                Case 61 To 6499999D / 100000D
                    sr.SeismicRegion = 29
                    sr.GeoAreaCode = 3390
                    sr.SubAreaCode = 33901
                Case 65 To 6899999D / 100000D
                    sr.SeismicRegion = 48
                    sr.GeoAreaCode = 7130
                    sr.SubAreaCode = 71301
                Case 69 To 7599999D / 100000D
                    sr.SeismicRegion = 48
                    sr.GeoAreaCode = 7160
                    sr.SubAreaCode = 71601
                Case 76 To 7999999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 3200
                    sr.SubAreaCode = 32001
                Case 80 To 9499999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 3210
                    sr.SubAreaCode = 32101
                Case 95 To 9699999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 3220
                    sr.SubAreaCode = 32201
                Case 97 To 11099999D / 100000D
                    sr.SeismicRegion = 27
                    sr.GeoAreaCode = 3230
                    sr.SubAreaCode = 32301
                Case 111 To 12599999D / 100000D
                    sr.SeismicRegion = 41
                    sr.GeoAreaCode = 6580
                    sr.SubAreaCode = 65801
                Case 126 To 13099999D / 100000D
                    sr.SeismicRegion = 41
                    sr.GeoAreaCode = 6590
                    sr.SubAreaCode = 65901
                Case 131 To 13599999D / 100000D
                    sr.SeismicRegion = 41
                    sr.GeoAreaCode = 6600
                    sr.SubAreaCode = 66001
                ' Region 19 holds for the last three bounded ranges, 136 through 149.99999, before
                ' the open-ended case.
                Case 136 To 13899999D / 100000D
                    sr.SeismicRegion = 19
                    sr.GeoAreaCode = 2230
                    sr.SubAreaCode = 22301
                Case 139 To 14599999D / 100000D
                    sr.SeismicRegion = 19
                    sr.GeoAreaCode = 2240
                    sr.SubAreaCode = 22401
                Case 146 To 14999999D / 100000D
                    sr.SeismicRegion = 19
                    sr.GeoAreaCode = 2250
                    sr.SubAreaCode = 22501
                ' As in the False table, Lon of 150 or more has no upper cut-off and yields the
                ' same codes as the first case, 6110 and 61101.
                Case Is >= 150
                    sr.SeismicRegion = 39
                    sr.GeoAreaCode = 6110
                    sr.SubAreaCode = 61101
            End Select
        End If
        ' The same sr object is returned on every path. An unmatched longitude raises no error or
        ' exception here, so callers must handle that case themselves.
        Return sr
    End Function

End Class
