' Maps a longitude to a seismic region, a geographic area code and a sub-area code using two
' parallel Select Case tables, chosen by the GLRegions flag. Both tables use the same longitude
' boundaries and the same seismic regions; they differ only in how the two area codes are written.
' Each arm runs from one whole degree up to just below the next listed degree, so the arms do not
' overlap and at most one can match a given value. The function reads only its arguments and fills
' a fresh RegionCodes, keeping no state between calls.
Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in the
    ''' N295 - N300 band. When GLRegions is False the basic codes are returned; when it is True the
    ''' extended codes are returned. The seismic region is the same in both modes for any given
    ''' longitude.
    ''' </summary>
    Private Function N295To300(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        'N295 - N300

        Dim result As RegionCodes = New RegionCodes()

        ' Both branches must be edited together: moving a boundary in one table without the other
        ' would make the two modes disagree about which area a longitude belongs to, even though
        ' the seismic region is meant to be identical in both.
        If Not GLRegions Then
            ' Each upper bound sits 0.00001 below the next arm's whole-degree start, so a
            ' whole-degree longitude belongs to the arm that starts there. For example, Lon = -165
            ' fails the first arm, whose limit is -165.00001, and lands in the second, giving
            ' 39/611/611.
            Select Case Lon
                ' This arm and the Case Is >= 177 arm at the end both yield region 39 with code
                ' 612, so the area wraps across the ±180 line. Lon = -170 and Lon = 179 give the
                ' same result.
                Case -180 To -165.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 612
                    result.SubAreaCode = 612
                ' Code 611 also appears in the 144 to 176.99999 arm, on the other side of the 612
                ' wrap, so a GeoAreaCode alone does not identify a single longitude span.
                Case -165 To -122.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' The four arms from -122 to -109.00001 all give seismic region 4 and differ only
                ' in area code (47, 48, 49, 50). Splitting or merging them changes the area codes
                ' but leaves the region unchanged.
                Case -122 To -116.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 47
                    result.SubAreaCode = 47
                Case -116 To -114.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 48
                    result.SubAreaCode = 48
                Case -114 To -112.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 49
                    result.SubAreaCode = 49
                Case -112 To -109.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 50
                    result.SubAreaCode = 50
                ' Seismic region 34 covers every arm from -109 to -69.00001. The area codes in
                ' this run follow the table order, not any numeric order (521, 518, 500, 503, 504,
                ' 526, 508, 514, 513).
                Case -109 To -105.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 521
                    result.SubAreaCode = 521
                Case -105 To -100.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 518
                    result.SubAreaCode = 518
                Case -100 To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 500
                    result.SubAreaCode = 500
                Case -95 To -94.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 503
                    result.SubAreaCode = 503
                Case -94 To -89.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 504
                    result.SubAreaCode = 504
                Case -89 To -86.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 526
                    result.SubAreaCode = 526
                Case -86 To -83.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 508
                    result.SubAreaCode = 508
                Case -83 To -80.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 514
                    result.SubAreaCode = 514
                Case -80 To -69.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 513
                    result.SubAreaCode = 513
                ' Code 402 is used twice, here and again from -38 to -22.00001, with 403 between
                ' them from -47 to -38.00001. Lon = -50 and Lon = -30 both return 32/402/402,
                ' while Lon = -40 returns 32/403/403.
                Case -69 To -47.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -47 To -38.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403
                Case -38 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -22 To -11.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 394
                    result.SubAreaCode = 394
                Case -11 To -5.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 395
                    result.SubAreaCode = 395
                Case -5 To 9.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 396
                    result.SubAreaCode = 396
                ' At whole degrees the arm above takes over: Lon = 9.99999 still returns
                ' 31/396/396, but Lon = 10 returns 37/552/552.
                Case 10 To 24.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 552
                    result.SubAreaCode = 552
                Case 25 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 553
                    result.SubAreaCode = 553
                Case 35 To 43.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 555
                    result.SubAreaCode = 555
                ' Example: Lon = 45.5 falls in 44 to 46.99999 and returns seismic region 30 with
                ' GeoAreaCode and SubAreaCode both 375. In this basic table the sub-area code
                ' always equals the area code.
                Case 44 To 46.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 375
                    result.SubAreaCode = 375
                Case 47 To 48.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 351
                    result.SubAreaCode = 351
                Case 49 To 49.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 352
                    result.SubAreaCode = 352
                Case 50 To 60.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 353
                    result.SubAreaCode = 353
                Case 61 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 354
                    result.SubAreaCode = 354
                Case 65 To 71.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 710
                    result.SubAreaCode = 710
                Case 72 To 73.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 712
                    result.SubAreaCode = 712
                Case 74 To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 308
                    result.SubAreaCode = 308
                Case 80 To 80.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 309
                    result.SubAreaCode = 309
                Case 81 To 83.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 310
                    result.SubAreaCode = 310
                ' Code 306 appears here and again from 97 to 98.99999, with 313 in between for 94
                ' to 96.99999. Every arm from 74 through 108.99999 keeps seismic region 26.
                Case 84 To 93.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 306
                    result.SubAreaCode = 306
                Case 94 To 96.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 313
                    result.SubAreaCode = 313
                Case 97 To 98.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 306
                    result.SubAreaCode = 306
                Case 99 To 108.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 307
                    result.SubAreaCode = 307
                Case 109 To 122.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 664
                    result.SubAreaCode = 664
                Case 123 To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 666
                    result.SubAreaCode = 666
                Case 126 To 128.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 234
                    result.SubAreaCode = 234
                Case 129 To 130.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 238
                    result.SubAreaCode = 238
                Case 131 To 131.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 239
                    result.SubAreaCode = 239
                Case 132 To 136.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 237
                    result.SubAreaCode = 237
                Case 137 To 143.99999D
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 211
                    result.SubAreaCode = 211
                ' This arm repeats the 39/611 pair first used from -165 to -122.00001.
                Case 144 To 176.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' This arm has no upper limit, so a value above 180 still returns 39/612/612.
                ' Below -180 there is no matching arm at all.
                Case Is >= 177
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 612
                    result.SubAreaCode = 612
            End Select
        Else
            ' Each extended code is derived from the basic code of the same arm: GeoAreaCode is
            ' the basic code times 10, and SubAreaCode is the basic code times 100 plus 1. For
            ' example, basic 375 becomes 3750 and 37501.
            Select Case Lon
                ' Example in extended mode: Lon = -170 returns 39, 6120, 61201, compared with 39,
                ' 612, 612 from the basic table for the same longitude.
                Case -180 To -165.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6120
                    result.SubAreaCode = 61201
                Case -165 To -122.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                Case -122 To -116.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 470
                    result.SubAreaCode = 4701
                Case -116 To -114.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 480
                    result.SubAreaCode = 4801
                Case -114 To -112.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 490
                    result.SubAreaCode = 4901
                ' The extended GeoAreaCode 500 here has the same value as the basic code 500 that
                ' the -100 to -95.00001 arm returns in basic mode. A stored code is therefore only
                ' meaningful together with the GLRegions value that produced it.
                Case -112 To -109.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 500
                    result.SubAreaCode = 5001
                Case -109 To -105.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5210
                    result.SubAreaCode = 52101
                Case -105 To -100.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5180
                    result.SubAreaCode = 51801
                Case -100 To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5000
                    result.SubAreaCode = 50001
                Case -95 To -94.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5030
                    result.SubAreaCode = 50301
                Case -94 To -89.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5040
                    result.SubAreaCode = 50401
                Case -89 To -86.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5260
                    result.SubAreaCode = 52601
                Case -86 To -83.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5080
                    result.SubAreaCode = 50801
                Case -83 To -80.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5140
                    result.SubAreaCode = 51401
                Case -80 To -69.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5130
                    result.SubAreaCode = 51301
                Case -69 To -47.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -47 To -38.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301
                Case -38 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -22 To -11.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3940
                    result.SubAreaCode = 39401
                Case -11 To -5.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3950
                    result.SubAreaCode = 39501
                ' The -5 to 9.99999 span contains Lon = 0, so longitude zero returns 31, 3960,
                ' 39601 in extended mode.
                Case -5 To 9.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3960
                    result.SubAreaCode = 39601
                Case 10 To 24.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5520
                    result.SubAreaCode = 55201
                Case 25 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5530
                    result.SubAreaCode = 55301
                Case 35 To 43.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5550
                    result.SubAreaCode = 55501
                ' Lon = 45.5 in extended mode returns 30, 3750, 37501, the basic 375 scaled by the
                ' rule stated above.
                Case 44 To 46.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3750
                    result.SubAreaCode = 37501
                Case 47 To 48.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3510
                    result.SubAreaCode = 35101
                Case 49 To 49.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3520
                    result.SubAreaCode = 35201
                Case 50 To 60.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3530
                    result.SubAreaCode = 35301
                Case 61 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3540
                    result.SubAreaCode = 35401
                Case 65 To 71.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7100
                    result.SubAreaCode = 71001
                Case 72 To 73.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7120
                    result.SubAreaCode = 71201
                Case 74 To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3080
                    result.SubAreaCode = 30801
                Case 80 To 80.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3090
                    result.SubAreaCode = 30901
                Case 81 To 83.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3100
                    result.SubAreaCode = 31001
                ' 3060/30601 is repeated in the 97 to 98.99999 arm, mirroring the basic table's
                ' two 306 spans around 313.
                Case 84 To 93.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3060
                    result.SubAreaCode = 30601
                Case 94 To 96.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3130
                    result.SubAreaCode = 31301
                Case 97 To 98.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3060
                    result.SubAreaCode = 30601
                Case 99 To 108.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3070
                    result.SubAreaCode = 30701
                Case 109 To 122.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6640
                    result.SubAreaCode = 66401
                Case 123 To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6660
                    result.SubAreaCode = 66601
                Case 126 To 128.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2340
                    result.SubAreaCode = 23401
                Case 129 To 130.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2380
                    result.SubAreaCode = 23801
                Case 131 To 131.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2390
                    result.SubAreaCode = 23901
                Case 132 To 136.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2370
                    result.SubAreaCode = 23701
                Case 137 To 143.99999D
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 2110
                    result.SubAreaCode = 21101
                Case 144 To 176.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                ' Like its basic counterpart, this open-ended arm closes the wrap back to the
                ' 6120/61201 pair used from -180 to -165.00001.
                Case Is >= 177
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6120
                    result.SubAreaCode = 61201
            End Select
        End If

        ' When no arm matched, the result is returned with every field as New RegionCodes() left it. A
        ' caller cannot distinguish this from a real match unless those defaults differ from every
        ' code assigned above.
        Return result

    End Function

End Class
