' Translates a Decimal longitude into three integer codes by checking it against a fixed, ordered
' list of longitude slices and copying that slice's constants into a new RegionCodes record. A
' Boolean flag picks one of two parallel tables. Both tables use the same slice boundaries and the
' same seismic region numbers and differ only in how the area codes are formatted. In the short
' table both area codes are equal. In the extended table GeoAreaCode is the short code times ten,
' and SubAreaCode is that value times ten plus one. No state is kept between calls and no other
' class member is touched.
Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for one longitude in
    ''' this latitude band. When GLRegions is False the short codes are returned; when GLRegions is True the
    ''' extended codes are returned. A new record is built on every call, so callers never share
    ''' one instance.
    ''' </summary>
    Private Function N125To130(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' The record starts with whatever values a new RegionCodes holds. A longitude that no Case
        ' below matches is returned with those values untouched, because neither Select has a Case
        ' Else.
        Dim RsrvRec As New RegionCodes

        ' False selects the short-code table. Both branches must be edited together: they list the
        ' same longitude breakpoints and the same SeismicRegion values in the same order, and only
        ' the two area-code columns differ.
        If Not GLRegions Then
            ' Lon is a Decimal and every bound carries the D suffix, so comparisons are exact and
            ' free of binary rounding. Cases are tested top to bottom, the first match wins, and
            ' each "a To b" range includes both of its ends.
            Select Case Lon
                ' Each slice runs from its own whole-degree start up to five decimal places below
                ' the next slice's start, so a whole degree belongs to the slice it opens: -120
                ' falls in the next Case, not this one. Longitudes below -180 match nothing. A
                ' value with more than five decimals that lies strictly between two slices, such
                ' as -120.000005, also matches no Case.
                Case -180D To -120.00001D
                    RsrvRec.SeismicRegion = 39
                    ' The same code appears again for 150 through 158.99999. Area codes are not
                    ' unique to one contiguous slice; 63, 94, 402, 746, 248 and 615 also repeat in
                    ' separate slices.
                    RsrvRec.GeoAreaCode = 611
                    RsrvRec.SubAreaCode = 611
                Case -120D To -113.00001D
                    RsrvRec.SeismicRegion = 44
                    RsrvRec.GeoAreaCode = 693
                    RsrvRec.SubAreaCode = 693
                Case -113D To -106.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 63
                    RsrvRec.SubAreaCode = 63
                ' This slice sits between two slices that both give 63. Lon = -103 yields 730,
                ' while -110 and -98 both yield 63.
                Case -106D To -100.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 730
                    RsrvRec.SubAreaCode = 730
                ' Together with the -113 slice above, this brackets the 730 slice. Merging the two
                ' 63 slices would require removing or moving the 730 slice first.
                Case -100D To -96.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 63
                    RsrvRec.SubAreaCode = 63
                Case -96D To -93.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 68
                    RsrvRec.SubAreaCode = 68
                Case -93D To -88.00001D
                    RsrvRec.SeismicRegion = 6
                    RsrvRec.GeoAreaCode = 76
                    RsrvRec.SubAreaCode = 76
                ' A one-degree slice. -88 through -87.00001 gives 74, while -87 itself moves on to
                ' the next Case and gives 75.
                Case -88D To -87.00001D
                    RsrvRec.SeismicRegion = 6
                    RsrvRec.GeoAreaCode = 74
                    RsrvRec.SubAreaCode = 74
                Case -87D To -83.00001D
                    RsrvRec.SeismicRegion = 6
                    RsrvRec.GeoAreaCode = 75
                    RsrvRec.SubAreaCode = 75
                Case -83D To -73.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 94
                    RsrvRec.SubAreaCode = 94
                Case -73D To -71.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 96
                    RsrvRec.SubAreaCode = 96
                Case -71D To -69.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 97
                    RsrvRec.SubAreaCode = 97
                ' Second 94 slice. -83 through -73.00001 also gives 94, and the 96 and 97 slices
                ' sit between the two.
                Case -69D To -63.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 94
                    RsrvRec.SubAreaCode = 94
                Case -63D To -59.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 95
                    RsrvRec.SubAreaCode = 95
                Case -59D To -47.00001D
                    RsrvRec.SeismicRegion = 32
                    RsrvRec.GeoAreaCode = 402
                    RsrvRec.SubAreaCode = 402
                Case -47D To -43.00001D
                    RsrvRec.SeismicRegion = 32
                    RsrvRec.GeoAreaCode = 403
                    RsrvRec.SubAreaCode = 403
                ' Same codes as the -59 slice. The -47 to -43.00001 slice with 403 splits what
                ' would otherwise be one 402 span from -59 to -18.00001.
                Case -43D To -18.00001D
                    RsrvRec.SeismicRegion = 32
                    RsrvRec.GeoAreaCode = 402
                    RsrvRec.SubAreaCode = 402
                Case -18D To -16.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 746
                    RsrvRec.SubAreaCode = 746
                Case -16D To -13.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 747
                    RsrvRec.SubAreaCode = 747
                ' -13.0D compares equal to -13D. The trailing zero changes only the literal's
                ' scale, not which longitudes the range admits.
                Case -13.0D To -11.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 746
                    RsrvRec.SubAreaCode = 746
                Case -11.0D To -4.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 745
                    RsrvRec.SubAreaCode = 745
                ' This is the only slice that contains zero, so Lon = 0 returns region 37 with
                ' 751. From here on the upper bounds are written as x.99999 instead of -x.00001,
                ' but the rule is the same: five decimals below the next slice's start.
                Case -4.0D To 1.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 751
                    RsrvRec.SubAreaCode = 751
                Case 2.0D To 3.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 754
                    RsrvRec.SubAreaCode = 754
                Case 4.0D To 11.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 755
                    RsrvRec.SubAreaCode = 755
                ' Region 37 continues unchanged from -18 through 46.99999 while the area code
                ' changes nine times. The region number alone therefore does not identify the
                ' slice.
                Case 12D To 21.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 556
                    RsrvRec.SubAreaCode = 556
                Case 22D To 35.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 557
                    RsrvRec.SubAreaCode = 557
                Case 36D To 42.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 558
                    RsrvRec.SubAreaCode = 558
                Case 43D To 44.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 555
                    RsrvRec.SubAreaCode = 555
                Case 45D To 46.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 559
                    RsrvRec.SubAreaCode = 559
                ' Region changes from 37 to 33 here. A longitude of 46.99999 still returns 37 with
                ' 559, and 47 returns 33 with 415.
                Case 47D To 51.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 415
                    RsrvRec.SubAreaCode = 415
                Case 52D To 56.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 416
                    RsrvRec.SubAreaCode = 416
                ' Short code 740 here and short code 74 at -88 become 7400 and 740 in the extended
                ' table. A code value alone does not say which table produced it, so callers must
                ' keep track of the flag they passed.
                Case 57D To 59.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 740
                    RsrvRec.SubAreaCode = 740
                Case 60D To 70.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 417
                    RsrvRec.SubAreaCode = 417
                Case 71D To 73.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 418
                    RsrvRec.SubAreaCode = 418
                ' 74 through 89.99999 is split at 81. For example, Lon = 80.5 gives 314 and Lon =
                ' 81 gives 319, both with region 26.
                Case 74D To 80.99999D
                    RsrvRec.SeismicRegion = 26
                    RsrvRec.GeoAreaCode = 314
                    RsrvRec.SubAreaCode = 314
                Case 81D To 89.99999D
                    RsrvRec.SeismicRegion = 26
                    RsrvRec.GeoAreaCode = 319
                    RsrvRec.SubAreaCode = 319
                Case 90D To 97.99999D
                    RsrvRec.SeismicRegion = 46
                    RsrvRec.GeoAreaCode = 703
                    RsrvRec.SubAreaCode = 703
                Case 98D To 99.99999D
                    RsrvRec.SeismicRegion = 46
                    RsrvRec.GeoAreaCode = 707
                    RsrvRec.SubAreaCode = 707
                Case 100D To 102.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 733
                    RsrvRec.SubAreaCode = 733
                Case 103D To 106.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 735
                    RsrvRec.SubAreaCode = 735
                Case 107D To 109.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 736
                    RsrvRec.SubAreaCode = 736
                Case 110D To 116.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 301
                    RsrvRec.SubAreaCode = 301
                Case 117D To 119.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 248
                    RsrvRec.SubAreaCode = 248
                ' 117 through 127.99999 alternates between 248 and other codes in two-degree
                ' steps: 248, 250, 249, 251, then 248 again.
                Case 120D To 121.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 250
                    RsrvRec.SubAreaCode = 250
                Case 122D To 123.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 249
                    RsrvRec.SubAreaCode = 249
                Case 124D To 125.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 251
                    RsrvRec.SubAreaCode = 251
                Case 126D To 127.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 248
                    RsrvRec.SubAreaCode = 248
                ' The last slice for region 22 is three degrees wide, from 128 to 130.99999. Lon =
                ' 131 moves to region 17.
                Case 128D To 130.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 260
                    RsrvRec.SubAreaCode = 260
                Case 131D To 140.99999D
                    RsrvRec.SeismicRegion = 17
                    RsrvRec.GeoAreaCode = 209
                    RsrvRec.SubAreaCode = 209
                Case 141D To 147.99999D
                    RsrvRec.SeismicRegion = 17
                    RsrvRec.GeoAreaCode = 210
                    RsrvRec.SubAreaCode = 210
                ' The only slice with region 18, two degrees wide.
                Case 148D To 149.99999D
                    RsrvRec.SeismicRegion = 18
                    RsrvRec.GeoAreaCode = 215
                    RsrvRec.SubAreaCode = 215
                ' From 150 the region returns to 39, the value used for the first slice at -180.
                ' 159 through 160.99999 and the open-ended last Case both give 615.
                Case 150D To 158.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 611
                    RsrvRec.SubAreaCode = 611
                Case 159D To 160.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 615
                    RsrvRec.SubAreaCode = 615
                Case 161D To 163.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 616
                    RsrvRec.SubAreaCode = 616
                Case 164D To 166.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 617
                    RsrvRec.SubAreaCode = 617
                ' Open-ended: any Lon of 167 or more matches, including values above 180. Unlike
                ' the lower end, this side never falls through with the record's initial values.
                Case Is >= 167.0D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 615
                    RsrvRec.SubAreaCode = 615
            End Select
        Else
            ' Extended table. For example, Lon = 100 gives 733 in the short branch and 7330 with
            ' 73301 here. The same slice-by-slice relation (times ten, then times ten plus one)
            ' holds for every Case in this Select.
            Select Case Lon
                ' Same bounds as the short branch, so the same unmatched range below -180 and the
                ' same sub-0.00001 gaps apply. This slice mirrors the short code 611.
                Case -180D To -120.00001D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 6110
                    RsrvRec.SubAreaCode = 61101
                Case -120D To -113.00001D
                    RsrvRec.SeismicRegion = 44
                    RsrvRec.GeoAreaCode = 6930
                    RsrvRec.SubAreaCode = 69301
                Case -113D To -106.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 630
                    RsrvRec.SubAreaCode = 6301
                ' Two-digit short codes such as 63 become 630 and 6301 here, so extended codes do
                ' not have a fixed width. 630 is three digits, while 6110 is four.
                Case -106D To -100.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 7300
                    RsrvRec.SubAreaCode = 73001
                Case -100D To -96.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 630
                    RsrvRec.SubAreaCode = 6301
                Case -96D To -93.00001D
                    RsrvRec.SeismicRegion = 5
                    RsrvRec.GeoAreaCode = 680
                    RsrvRec.SubAreaCode = 6801
                Case -93D To -88.00001D
                    RsrvRec.SeismicRegion = 6
                    RsrvRec.GeoAreaCode = 760
                    RsrvRec.SubAreaCode = 7601
                Case -88D To -87.00001D
                    RsrvRec.SeismicRegion = 6
                    RsrvRec.GeoAreaCode = 740
                    RsrvRec.SubAreaCode = 7401
                Case -87D To -83.00001D
                    RsrvRec.SeismicRegion = 6
                    RsrvRec.GeoAreaCode = 750
                    RsrvRec.SubAreaCode = 7501
                Case -83D To -73.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 940
                    RsrvRec.SubAreaCode = 9401
                Case -73D To -71.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 960
                    RsrvRec.SubAreaCode = 9601
                Case -71D To -69.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 970
                    RsrvRec.SubAreaCode = 9701
                Case -69D To -63.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 940
                    RsrvRec.SubAreaCode = 9401
                Case -63D To -59.00001D
                    RsrvRec.SeismicRegion = 7
                    RsrvRec.GeoAreaCode = 950
                    RsrvRec.SubAreaCode = 9501
                Case -59D To -47.00001D
                    RsrvRec.SeismicRegion = 32
                    RsrvRec.GeoAreaCode = 4020
                    RsrvRec.SubAreaCode = 40201
                Case -47D To -43.00001D
                    RsrvRec.SeismicRegion = 32
                    RsrvRec.GeoAreaCode = 4030
                    RsrvRec.SubAreaCode = 40301
                Case -43D To -18.00001D
                    RsrvRec.SeismicRegion = 32
                    RsrvRec.GeoAreaCode = 4020
                    RsrvRec.SubAreaCode = 40201
                Case -18D To -16.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7460
                    RsrvRec.SubAreaCode = 74601
                Case -16D To -13.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7470
                    RsrvRec.SubAreaCode = 74701
                Case -13.0D To -11.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7460
                    RsrvRec.SubAreaCode = 74601
                Case -11.0D To -4.00001D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7450
                    RsrvRec.SubAreaCode = 74501
                Case -4.0D To 1.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7510
                    RsrvRec.SubAreaCode = 75101
                Case 2.0D To 3.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7540
                    RsrvRec.SubAreaCode = 75401
                Case 4.0D To 11.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 7550
                    RsrvRec.SubAreaCode = 75501
                ' Short codes in the 555 to 559 range keep their order: 5560, 5570, 5580, 5550,
                ' 5590. This matches the short branch exactly.
                Case 12D To 21.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 5560
                    RsrvRec.SubAreaCode = 55601
                Case 22D To 35.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 5570
                    RsrvRec.SubAreaCode = 55701
                Case 36D To 42.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 5580
                    RsrvRec.SubAreaCode = 55801
                Case 43D To 44.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 5550
                    RsrvRec.SubAreaCode = 55501
                Case 45D To 46.99999D
                    RsrvRec.SeismicRegion = 37
                    RsrvRec.GeoAreaCode = 5590
                    RsrvRec.SubAreaCode = 55901
                Case 47D To 51.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 4150
                    RsrvRec.SubAreaCode = 41501
                Case 52D To 56.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 4160
                    RsrvRec.SubAreaCode = 41601
                Case 57D To 59.99999D
                    RsrvRec.SeismicRegion = 33
                    ' 7400 and 74001 come from short code 740. Compare 740 and 7401 at -88, which
                    ' come from short code 74.
                    RsrvRec.GeoAreaCode = 7400
                    RsrvRec.SubAreaCode = 74001
                Case 60D To 70.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 4170
                    RsrvRec.SubAreaCode = 41701
                Case 71D To 73.99999D
                    RsrvRec.SeismicRegion = 33
                    RsrvRec.GeoAreaCode = 4180
                    RsrvRec.SubAreaCode = 41801
                Case 74D To 80.99999D
                    RsrvRec.SeismicRegion = 26
                    RsrvRec.GeoAreaCode = 3140
                    RsrvRec.SubAreaCode = 31401
                Case 81D To 89.99999D
                    RsrvRec.SeismicRegion = 26
                    RsrvRec.GeoAreaCode = 3190
                    RsrvRec.SubAreaCode = 31901
                Case 90D To 97.99999D
                    RsrvRec.SeismicRegion = 46
                    RsrvRec.GeoAreaCode = 7030
                    RsrvRec.SubAreaCode = 70301
                Case 98D To 99.99999D
                    RsrvRec.SeismicRegion = 46
                    RsrvRec.GeoAreaCode = 7070
                    RsrvRec.SubAreaCode = 70701
                ' Region 25 spans 100 through 116.99999 in four slices, the same as in the short
                ' branch.
                Case 100D To 102.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 7330
                    RsrvRec.SubAreaCode = 73301
                Case 103D To 106.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 7350
                    RsrvRec.SubAreaCode = 73501
                Case 107D To 109.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 7360
                    RsrvRec.SubAreaCode = 73601
                Case 110D To 116.99999D
                    RsrvRec.SeismicRegion = 25
                    RsrvRec.GeoAreaCode = 3010
                    RsrvRec.SubAreaCode = 30101
                Case 117D To 119.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 2480
                    RsrvRec.SubAreaCode = 24801
                Case 120D To 121.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 2500
                    RsrvRec.SubAreaCode = 25001
                Case 122D To 123.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 2490
                    RsrvRec.SubAreaCode = 24901
                Case 124D To 125.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 2510
                    RsrvRec.SubAreaCode = 25101
                Case 126D To 127.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 2480
                    RsrvRec.SubAreaCode = 24801
                Case 128D To 130.99999D
                    RsrvRec.SeismicRegion = 22
                    RsrvRec.GeoAreaCode = 2600
                    RsrvRec.SubAreaCode = 26001
                Case 131D To 140.99999D
                    RsrvRec.SeismicRegion = 17
                    RsrvRec.GeoAreaCode = 2090
                    RsrvRec.SubAreaCode = 20901
                Case 141D To 147.99999D
                    RsrvRec.SeismicRegion = 17
                    RsrvRec.GeoAreaCode = 2100
                    RsrvRec.SubAreaCode = 21001
                Case 148D To 149.99999D
                    RsrvRec.SeismicRegion = 18
                    RsrvRec.GeoAreaCode = 2150
                    RsrvRec.SubAreaCode = 21501
                ' Region 39 again, with the same pair as the first extended slice at -180.
                Case 150D To 158.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 6110
                    RsrvRec.SubAreaCode = 61101
                Case 159D To 160.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 6150
                    RsrvRec.SubAreaCode = 61501
                Case 161D To 163.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 6160
                    RsrvRec.SubAreaCode = 61601
                Case 164D To 166.99999D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 6170
                    RsrvRec.SubAreaCode = 61701
                ' Mirrors the short branch's final Case: 167 and above, with no upper limit, give
                ' 6150 and 61501, the same pair as 159 through 160.99999.
                Case Is >= 167.0D
                    RsrvRec.SeismicRegion = 39
                    RsrvRec.GeoAreaCode = 6150
                    RsrvRec.SubAreaCode = 61501
            End Select
        End If
        ' Returned whether or not a Case matched. A Lon outside every slice comes back with only
        ' the values a new RegionCodes starts with.
        Return RsrvRec
    End Function
End Class
