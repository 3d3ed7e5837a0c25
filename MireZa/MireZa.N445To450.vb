' Converts a longitude into a seismic region and two area codes by truncating it to five decimal
' places and matching it against a table of longitude bands. The table is written out twice as
' Select Case blocks, and the Boolean argument picks which block runs. An edit to one band's
' bounds or region has to be made in both blocks, or the two code formats will disagree. Each call
' works only on its arguments and a new RegionCodes, with no shared state and no required call
' order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, an area code and a sub-area code. Each band
    ''' starts at a whole degree and ends at five decimal places short of the next one, so -132
    ''' itself falls in the B1 band, not B. Both branches use the same bounds and seismic regions.
    ''' Only the format of the codes depends on GLRegions.
    ''' </summary>
    Private Function N445To450(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Every matching case assigns all three fields, SeismicRegion, GeoAreaCode and
        ' SubAreaCode, so a matched longitude never comes back with only part of the result filled
        ' in.
        Dim RSRV As New RegionCodes
        ' Truncates toward negative infinity at five decimal places so that in-between values
        ' still land in a band. For example, -132.000005 times 100000 is -13200000.5, which is
        ' floored to -13200001 and gives -132.00001, so it matches the B band rather than falling
        ' in the gap between -132.00001 and -132. Likewise 12.999995 becomes 12.99999 and stays in
        ' IV. Without this step such values would match no case. The multiplication throws an
        ' OverflowException for magnitudes above about 7.9E23, beyond the Decimal range.
        Lon = Math.Floor(Lon * 100000D) / 100000D


        ' When GLRegions is False, each band writes a single short code into both GeoAreaCode and
        ' SubAreaCode.
        If GLRegions = False Then    'changes based on GLRegions or fcr usage

            'GLRegions = false - 445
            'GLRegions = true - 450

            Select Case Lon
                ' No case in either branch matches a value below -180. Such input gets the RegionCodes
                ' back with the values it had when it was created at the top of the function.
                Case -180 To -132.00001D  'B West
                    ' Case a To b is inclusive at both ends, so -180 itself and the truncated
                    ' -132.00001 both match here. The bands continue without gaps from -180
                    ' upward, so after truncation any value of -180 or more matches exactly one
                    ' case.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611

                Case -132 To -125.00001D  'B1  West
                    ' SeismicRegion changes only at band edges, and one value covers runs of
                    ' neighbouring bands: 3 from -132 to -114.00001, 34 up to -62.00001, 32 up to
                    ' -5.00001, 36 up to 12.99999, 31 up to 21.99999, 30 up to 47.99999, 29 up to
                    ' 64.99999, 48 for 65 to 74.99999 only, 28 up to 111.99999, 41 up to 136.99999
                    ' and 19 up to 154.99999.
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 30

                Case -125 To -124.00001D  'BC West
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 31
                    RSRV.SubAreaCode = 31

                Case -124 To -117.00001D  'C  West (excludes N.A.B.)
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 32
                    RSRV.SubAreaCode = 32

                Case -117 To -114.00001D  'CN West
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 33
                    RSRV.SubAreaCode = 33

                Case -114 To -112.00001D  'G  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 457
                    RSRV.SubAreaCode = 457

                Case -112 To -111.00001D  'GH1 West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 458
                    RSRV.SubAreaCode = 458

                Case -111 To -109.00001D  'G1  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 459
                    RSRV.SubAreaCode = 459

                Case -109 To -104.00001D 'H1  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 460
                    RSRV.SubAreaCode = 460

                Case -104 To -97.00001D   'HI  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 462
                    RSRV.SubAreaCode = 462

                Case -97 To -92.00001D     'H   West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 464
                    RSRV.SubAreaCode = 464

                Case -92 To -87.00001D     'HS  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 466
                    RSRV.SubAreaCode = 466

                Case -87 To -82.00001D     'HQ  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 468
                    RSRV.SubAreaCode = 468

                Case -82 To -76.00001D     'E   West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 470
                    RSRV.SubAreaCode = 470

                Case -76 To -73.00001D     'HW  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 472
                    RSRV.SubAreaCode = 472

                Case -73 To -71.00001D     'ED  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 474
                    RSRV.SubAreaCode = 474

                Case -71 To -67.00001D     'EL  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 475
                    RSRV.SubAreaCode = 475

                Case -67 To -62.00001D     'E1  West
                    RSRV.SeismicRegion = 34
                    ' GeoAreaCode does not rise with longitude: E1 returns 452 after EL's 475, and
                    ' the table has many such jumps, so code order cannot be used to locate a
                    ' band.
                    RSRV.GeoAreaCode = 452
                    RSRV.SubAreaCode = 452

                Case -62 To -35.00001D     'N   West
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402

                Case -35 To -20.00001D     'NP  West
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403

                Case -20 To -5.00001D      'N1  West
                    ' N1 returns the same 402 as N, with NP's 403 between them, so -50 and -10
                    ' both give SeismicRegion 32 and code 402, and the result alone cannot tell
                    ' them apart.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402

                Case -5 To -2.00001D       'I1  West
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 539
                    RSRV.SubAreaCode = 539

                Case -2 To 6.99999D       'I   West
                    ' This band straddles zero. Small negative inputs are floored away from zero,
                    ' so -0.000004 becomes -0.00001 and still matches here, as does 6.999999 once
                    ' it is cut to 6.99999.
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 538
                    RSRV.SubAreaCode = 538

                Case 7 To 12.99999D        'IV  East
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 545
                    RSRV.SubAreaCode = 545

                Case 13 To 14.99999D       'V   East
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 382
                    RSRV.SubAreaCode = 382

                Case 15 To 21.99999D       'VI  East
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 383
                    RSRV.SubAreaCode = 383

                Case 22 To 28.99999D       'VII East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 358
                    RSRV.SubAreaCode = 358

                Case 29 To 32.99999D       'VIII East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 360
                    RSRV.SubAreaCode = 360

                Case 33 To 36.99999D       'VIIIE East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 361
                    RSRV.SubAreaCode = 361

                Case 37 To 43.99999D       'VIIIW East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 362
                    RSRV.SubAreaCode = 362

                Case 44 To 47.99999D       'VII East
                    ' This band carries the same VII label as the 22 to 28.99999 band but returns
                    ' 357 instead of 358, so the codes, not the trailing labels, separate the two.
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 357
                    RSRV.SubAreaCode = 357

                Case 48 To 49.99999D       'IX  East
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 338
                    RSRV.SubAreaCode = 338

                Case 50 To 55.99999D       'X   East
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336

                Case 56 To 60.99999D       'X1  East
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 339
                    RSRV.SubAreaCode = 339

                Case 61 To 64.99999D       'XI  East
                    ' XI repeats X's 336, with X1's 339 between them, so 53 and 62 give the same
                    ' result.
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336

                Case 65 To 74.99999D       'XII East
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 713
                    RSRV.SubAreaCode = 713

                Case 75 To 79.99999D       'XIIB East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 329
                    RSRV.SubAreaCode = 329

                Case 80 To 80.99999D       'XIIC East
                    ' This is the narrowest band, one degree wide: 80.999995 is cut to 80.99999
                    ' and stays here, while 81 moves to XIIF with code 332.
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 331
                    RSRV.SubAreaCode = 331

                Case 81 To 94.99999D       'XIIF East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 332
                    RSRV.SubAreaCode = 332

                Case 95 To 111.99999D      'XIIJ East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 334
                    RSRV.SubAreaCode = 334

                Case 112 To 129.99999D      'XIV  East
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 658
                    RSRV.SubAreaCode = 658

                Case 130 To 133.99999D      'XVA  East
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 657
                    RSRV.SubAreaCode = 657

                Case 134 To 136.99999D      'XVB  East
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 661
                    RSRV.SubAreaCode = 661

                Case 137 To 140.99999D      'XVII East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 223
                    RSRV.SubAreaCode = 223

                Case 141 To 145.99999D      'XVIIA East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 224
                    RSRV.SubAreaCode = 224

                Case 146 To 149.99999D       'XVIAB East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 221
                    RSRV.SubAreaCode = 221

                Case 150 To 154.99999D      'XVIAC East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 222
                    RSRV.SubAreaCode = 222

                ' Is >= 155 has no upper bound, so inputs past 180, such as 200 or 500, also land
                ' here. It gives the same 39 and 611 as the first case, so both ends of the
                ' longitude range share one result.
                Case Is >= 155                        'XVIIIE  East

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611

            End Select

        Else
            ' Each code in this block follows from the short code of the same band in the block
            ' above: GeoAreaCode is the short code times 10, and SubAreaCode is the short code
            ' times 100 plus 1. For example, B1's 30 becomes 300 and 3001, and G's 457 becomes
            ' 4570 and 45701. A band added or changed in one block needs the matching change in
            ' the other, keeping this rule.
            Select Case Lon
                Case -180 To -132.00001D       'B West

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101

                Case -132 To -125.00001D       'B1  West

                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 300
                    RSRV.SubAreaCode = 3001

                Case -125 To -124.00001D       'BC West
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 310
                    RSRV.SubAreaCode = 3101

                Case -124 To -117.00001D       'C  West
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 320
                    RSRV.SubAreaCode = 3201

                Case -117 To -114.00001D       'CN West
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 330
                    RSRV.SubAreaCode = 3301

                Case -114 To -112.00001D       'G  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4570
                    RSRV.SubAreaCode = 45701

                Case -112 To -111.00001D       'GH1 West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4580
                    RSRV.SubAreaCode = 45801

                Case -111 To -109.00001D       'G1  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4590
                    RSRV.SubAreaCode = 45901

                Case -109 To -104.00001D       'H1  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4600
                    RSRV.SubAreaCode = 46001

                Case -104 To -97.00001D        'HI  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4620
                    RSRV.SubAreaCode = 46201

                Case -97 To -92.00001D        'H   West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4640
                    RSRV.SubAreaCode = 46401

                Case -92 To -87.00001D        'HS  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4660
                    RSRV.SubAreaCode = 46601

                Case -87 To -82.00001D        'HQ  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4680
                    RSRV.SubAreaCode = 46801

                Case -82 To -76.00001D        'E   West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4700
                    RSRV.SubAreaCode = 47001

                Case -76 To -73.00001D     'HW  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4720
                    RSRV.SubAreaCode = 47201

                Case -73 To -71.00001D     'ED  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4740
                    RSRV.SubAreaCode = 47401

                Case -71 To -67.00001D     'EL  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4750
                    RSRV.SubAreaCode = 47501

                Case -67 To -62.00001D       'E1  West
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4520
                    RSRV.SubAreaCode = 45201

                Case -62 To -35.00001D       'N   West
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201

                Case -35 To -20.00001D     'NP  West
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301

                Case -20 To -5.00001D      'N1  West
                    ' As in the first block, N1 repeats N's codes, here 4020 and 40201.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201

                Case -5 To -2.00001D       'I1  West
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5390
                    RSRV.SubAreaCode = 53901

                Case -2 To 6.99999D       'I   West
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5380
                    RSRV.SubAreaCode = 53801

                Case 7 To 12.99999D        'IV  East
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5450
                    RSRV.SubAreaCode = 54501

                Case 13 To 14.99999D       'V   East
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3820
                    RSRV.SubAreaCode = 38201

                Case 15 To 21.99999D       'VI  East
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3830
                    RSRV.SubAreaCode = 38301

                Case 22 To 28.99999D       'VII East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3580
                    RSRV.SubAreaCode = 35801

                Case 29 To 32.99999D       'VIII East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3600
                    RSRV.SubAreaCode = 36001

                Case 33 To 36.99999D       'VIIIE East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3610
                    RSRV.SubAreaCode = 36101

                Case 37 To 43.99999D       'VIIIW East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3620
                    RSRV.SubAreaCode = 36201

                Case 44 To 47.99999D       'VII East
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3570
                    RSRV.SubAreaCode = 35701

                Case 48 To 49.99999D       'IX  East
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3380
                    RSRV.SubAreaCode = 33801

                Case 50 To 55.99999D       'X   East
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601

                Case 56 To 60.99999D       'X1  East
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3390
                    RSRV.SubAreaCode = 33901

                Case 61 To 64.99999D       'XI  East
                    ' XI repeats X's 3360 and 33601, matching the shared 336 of the first block.
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601

                Case 65 To 74.99999D       'XII East
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 7130
                    RSRV.SubAreaCode = 71301

                Case 75 To 79.99999D       'XIIB East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3290
                    RSRV.SubAreaCode = 32901

                Case 80 To 80.99999D       'XIIC East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3310
                    RSRV.SubAreaCode = 33101

                Case 81 To 94.99999D       'XIIF East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3320
                    RSRV.SubAreaCode = 33201

                Case 95 To 111.99999D      'XIIJ East
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3340
                    RSRV.SubAreaCode = 33401

                Case 112 To 129.99999D      'XIV  East
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6580
                    RSRV.SubAreaCode = 65801

                Case 130 To 133.99999D      'XVA  East
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6570
                    RSRV.SubAreaCode = 65701

                Case 134 To 136.99999D      'XVB  East
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6610
                    RSRV.SubAreaCode = 66101

                Case 137 To 140.99999D      'XVII East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2230
                    RSRV.SubAreaCode = 22301

                Case 141 To 145.99999D      'XVIIA East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2240
                    RSRV.SubAreaCode = 22401

                Case 146 To 149.99999D       'XVIAB East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2210
                    RSRV.SubAreaCode = 22101

                Case 150 To 154.99999D      'XVIAC East
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2220
                    RSRV.SubAreaCode = 22201

                Case Is >= 155                        'XVIIIE  East

                    ' Like its counterpart in the first block, this open-ended case also takes
                    ' longitudes above 180 and returns the same 6110 and 61101 as the B band that
                    ' starts at -180.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101

            End Select

        End If

        ' A new RegionCodes is built on every call, so a caller that changes the result does not affect
        ' later lookups.
        Return RSRV

    End Function


End Class
