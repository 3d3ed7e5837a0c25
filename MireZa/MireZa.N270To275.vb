' Assigns a seismic region, a geographic area code and a sub-area code to a longitude by walking a
' fixed list of longitude intervals, with one list for each numbering scheme. The function reads
' only its two arguments and touches no shared state of the partial class, so calls need no
' particular order. Control runs from the five-place floor of the longitude, to the scheme branch,
' to the first interval that holds the value, and the filled RegionCodes goes back to the caller.
' In every interval the GL scheme keeps the seismic region of the plain scheme, multiplies its
' area code by ten, and forms the sub-area code as the plain code times one hundred plus one.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude in degrees to region codes for this one latitude band. Only Lon is
    ''' examined, so the caller must already have picked this band. The GLRegions flag chooses the
    ''' numbering scheme. Both Select blocks use the same longitude breaks in the same order, so a
    ''' break moved in one block must be moved in the other, or the two schemes will label the same
    ''' point as different places.
    ''' </summary>
    Private Function N270To275(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before either branch so that a longitude no Case accepts still yields an object;
        ' for example -180.5 floors to -180.5, lies below the first interval of both blocks, and
        ' leaves every field as RegionCodes starts it.
        Dim thisRSRV As New RegionCodes
        ' Case bounds have five decimal places, so Lon is floored to five places to fall in one.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' False selects the short codes, in which GeoAreaCode and SubAreaCode are equal in every
        ' row; True selects the longer GL codes in the Else block. Lon is passed ByVal, so the
        ' flooring above does not change the caller's value.
        If Not GLRegions Then 'old
            ' Cases are tested top to bottom and the first match wins. The intervals run west to
            ' east without overlap. With the floor, 9.999995 becomes 9.99999 and lands in -9 To
            ' 9.99999, while -9.000004 becomes -9.00001 and lands in -14 To -9.00001. The floor
            ' always moves toward minus infinity, so any value between two bounds goes to the
            ' interval on its west side, whatever its sign.
            Select Case Lon
                ' -180 itself is included, and after the floor this interval takes every value
                ' from -180 up to but not including -160. Its codes, 39 and 612, are the same as
                ' those of the open-ended last case, so both ends of the longitude range get the
                ' same area.
                Case -180 To -160.00001
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 612
                    thisRSRV.SubAreaCode = 612
                ' -160 opens this interval because the previous one stops at -160.00001. The same
                ' codes, 39 and 611, are given again to 145 To 176.99999 at the eastern end.
                Case -160 To -121.00001
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 611
                    thisRSRV.SubAreaCode = 611
                ' Seismic region 4 covers four adjacent intervals from -121 to -108.00001, and
                ' each has its own area code, 47 through 50 in order.
                Case -121 To -115.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 47
                    thisRSRV.SubAreaCode = 47
                Case -115 To -112.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 48
                    thisRSRV.SubAreaCode = 48
                Case -112 To -110.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 49
                    thisRSRV.SubAreaCode = 49
                Case -110 To -108.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 50
                    thisRSRV.SubAreaCode = 50
                ' Seismic region 34 runs from here through -69.00001 across nine intervals. Its
                ' area codes are not in longitude order (521, 522, 518, 519, 520, 526, 514, 515,
                ' 513), so a new break must copy the code of the intended row and cannot work it
                ' out from the neighbouring rows.
                Case -108 To -106.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 521
                    thisRSRV.SubAreaCode = 521
                Case -106 To -100.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 522
                    thisRSRV.SubAreaCode = 522
                Case -100 To -99.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 518
                    thisRSRV.SubAreaCode = 518
                Case -99 To -98.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 519
                    thisRSRV.SubAreaCode = 519
                Case -98 To -97.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 520
                    thisRSRV.SubAreaCode = 520
                ' At 14 degrees this is the widest interval of region 34; for example -90.25 is
                ' unchanged by the floor and gets 526.
                Case -97 To -83.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 526
                    thisRSRV.SubAreaCode = 526
                Case -83 To -80.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 514
                    thisRSRV.SubAreaCode = 514
                Case -80 To -75.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 515
                    thisRSRV.SubAreaCode = 515
                Case -75 To -69.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 513
                    thisRSRV.SubAreaCode = 513
                ' Area 402 is used here and again at -41 To -22.00001, with 403 between them, so
                ' this code does not match one unbroken span of longitude.
                Case -69 To -47.00001
                    thisRSRV.SeismicRegion = 32
                    thisRSRV.GeoAreaCode = 402
                    thisRSRV.SubAreaCode = 402
                Case -47 To -41.00001
                    thisRSRV.SeismicRegion = 32
                    thisRSRV.GeoAreaCode = 403
                    thisRSRV.SubAreaCode = 403
                Case -41 To -22.00001
                    thisRSRV.SeismicRegion = 32
                    thisRSRV.GeoAreaCode = 402
                    thisRSRV.SubAreaCode = 402
                Case -22 To -14.00001
                    thisRSRV.SeismicRegion = 31
                    thisRSRV.GeoAreaCode = 394
                    thisRSRV.SubAreaCode = 394
                ' Seismic region 37 starts at -14 and continues to 43.99999 across six intervals.
                Case -14 To -9.00001
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 743
                    thisRSRV.SubAreaCode = 743
                ' This interval spans zero. 0 stays 0, and a small negative value such as
                ' -0.000001 floors to -0.00001, so both land here with 551.
                Case -9 To 9.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 551
                    thisRSRV.SubAreaCode = 551
                Case 10 To 24.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 552
                    thisRSRV.SubAreaCode = 552
                Case 25 To 33.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 553
                    thisRSRV.SubAreaCode = 553
                ' A one-degree interval: only values from 34 up to 34.99999 after the floor get
                ' 554.
                Case 34 To 34.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 554
                    thisRSRV.SubAreaCode = 554
                Case 35 To 43.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 555
                    thisRSRV.SubAreaCode = 555
                ' Seismic region 29 covers four intervals from 44 to 64.99999, with area codes 351
                ' to 354 in longitude order.
                Case 44 To 49.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 351
                    thisRSRV.SubAreaCode = 351
                Case 50 To 51.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 352
                    thisRSRV.SubAreaCode = 352
                Case 52 To 62.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 353
                    thisRSRV.SubAreaCode = 353
                Case 63 To 64.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 354
                    thisRSRV.SubAreaCode = 354
                Case 65 To 68.99999
                    thisRSRV.SeismicRegion = 47
                    thisRSRV.GeoAreaCode = 710
                    thisRSRV.SubAreaCode = 710
                Case 69 To 71.99999
                    thisRSRV.SeismicRegion = 47
                    thisRSRV.GeoAreaCode = 712
                    thisRSRV.SubAreaCode = 712
                Case 72 To 80.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 308
                    thisRSRV.SubAreaCode = 308
                Case 81 To 84.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 309
                    thisRSRV.SubAreaCode = 309
                Case 85 To 87.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 310
                    thisRSRV.SubAreaCode = 310
                Case 88 To 88.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 311
                    thisRSRV.SubAreaCode = 311
                Case 89 To 91.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 312
                    thisRSRV.SubAreaCode = 312
                Case 92 To 92.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 313
                    thisRSRV.SubAreaCode = 313
                Case 93 To 94.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 317
                    thisRSRV.SubAreaCode = 317
                ' Region 25 holds only 95 To 97.99999 and 98 To 98.99999, and region 26 resumes at
                ' 99, so the seismic region does not change in one direction as longitude grows.
                Case 95 To 97.99999
                    thisRSRV.SeismicRegion = 25
                    thisRSRV.GeoAreaCode = 294
                    thisRSRV.SubAreaCode = 294
                Case 98 To 98.99999
                    thisRSRV.SeismicRegion = 25
                    thisRSRV.GeoAreaCode = 297
                    thisRSRV.SubAreaCode = 297
                ' Area 318 is used here and again at 103 To 104.99999, with 307 between them.
                Case 99 To 100.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 318
                    thisRSRV.SubAreaCode = 318
                Case 101 To 102.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 307
                    thisRSRV.SubAreaCode = 307
                Case 103 To 104.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 318
                    thisRSRV.SubAreaCode = 318
                Case 105 To 117.99999
                    thisRSRV.SeismicRegion = 41
                    thisRSRV.GeoAreaCode = 664
                    thisRSRV.SubAreaCode = 664
                ' The seismic region steps from 41 to 21 at 118, to 20 at 126 and to 18 at 137,
                ' then returns to 39 at 145.
                Case 118 To 121.99999
                    thisRSRV.SeismicRegion = 21
                    thisRSRV.GeoAreaCode = 242
                    thisRSRV.SubAreaCode = 242
                Case 122 To 122.99999
                    thisRSRV.SeismicRegion = 21
                    thisRSRV.GeoAreaCode = 243
                    thisRSRV.SubAreaCode = 243
                Case 123 To 125.99999
                    thisRSRV.SeismicRegion = 21
                    thisRSRV.GeoAreaCode = 245
                    thisRSRV.SubAreaCode = 245
                Case 126 To 126.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 234
                    thisRSRV.SubAreaCode = 234
                Case 127 To 130.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 238
                    thisRSRV.SubAreaCode = 238
                Case 131 To 131.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 239
                    thisRSRV.SubAreaCode = 239
                Case 132 To 136.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 240
                    thisRSRV.SubAreaCode = 240
                Case 137 To 144.99999
                    thisRSRV.SeismicRegion = 18
                    thisRSRV.GeoAreaCode = 212
                    thisRSRV.SubAreaCode = 212
                ' Same codes as -160 To -121.00001 at the western end.
                Case 145 To 176.99999
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 611
                    thisRSRV.SubAreaCode = 611
                ' This case has no upper bound, so 177, 180 and any larger value, even one above
                ' 180, take 612. No matching open-ended case exists below -180.
                Case Is >= 177
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 612
                    thisRSRV.SubAreaCode = 612
            End Select
        Else 'GLRegions
            ' The intervals are the same as in the block above, and only the area and sub-area
            ' codes differ. For example Lon 100.5 gives SeismicRegion 26 in both schemes, with
            ' GeoAreaCode 318 or 3180 and SubAreaCode 318 or 31801.
            Select Case Lon
                Case -180 To -160.00001
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 6120
                    ' The last digit of each GL sub-area code is 1 in every row of this block, so
                    ' within this function each GL area code pairs with exactly one sub-area code.
                    thisRSRV.SubAreaCode = 61201
                Case -160 To -121.00001
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 6110
                    thisRSRV.SubAreaCode = 61101
                Case -121 To -115.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 470
                    thisRSRV.SubAreaCode = 4701
                Case -115 To -112.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 480
                    thisRSRV.SubAreaCode = 4801
                Case -112 To -110.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 490
                    thisRSRV.SubAreaCode = 4901
                Case -110 To -108.00001
                    thisRSRV.SeismicRegion = 4
                    thisRSRV.GeoAreaCode = 500
                    thisRSRV.SubAreaCode = 5001
                Case -108 To -106.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5210
                    thisRSRV.SubAreaCode = 52101
                Case -106 To -100.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5220
                    thisRSRV.SubAreaCode = 52201
                Case -100 To -99.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5180
                    thisRSRV.SubAreaCode = 51801
                Case -99 To -98.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5190
                    thisRSRV.SubAreaCode = 51901
                Case -98 To -97.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5200
                    thisRSRV.SubAreaCode = 52001
                Case -97 To -83.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5260
                    thisRSRV.SubAreaCode = 52601
                Case -83 To -80.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5140
                    thisRSRV.SubAreaCode = 51401
                Case -80 To -75.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5150
                    thisRSRV.SubAreaCode = 51501
                Case -75 To -69.00001
                    thisRSRV.SeismicRegion = 34
                    thisRSRV.GeoAreaCode = 5130
                    thisRSRV.SubAreaCode = 51301
                Case -69 To -47.00001
                    thisRSRV.SeismicRegion = 32
                    thisRSRV.GeoAreaCode = 4020
                    thisRSRV.SubAreaCode = 40201
                Case -47 To -41.00001
                    thisRSRV.SeismicRegion = 32
                    thisRSRV.GeoAreaCode = 4030
                    thisRSRV.SubAreaCode = 40301
                ' 4020 with 40201 is used again here, as 402 is in the plain block, with 4030
                ' between the two spans.
                Case -41 To -22.00001
                    thisRSRV.SeismicRegion = 32
                    thisRSRV.GeoAreaCode = 4020
                    thisRSRV.SubAreaCode = 40201
                ' -22 To -14.00001 is the only interval with seismic region 31; in this scheme it
                ' gives 3940 and 39401.
                Case -22 To -14.00001
                    thisRSRV.SeismicRegion = 31
                    thisRSRV.GeoAreaCode = 3940
                    thisRSRV.SubAreaCode = 39401
                Case -14 To -9.00001
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 7430
                    thisRSRV.SubAreaCode = 74301
                Case -9 To 9.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 5510
                    thisRSRV.SubAreaCode = 55101
                Case 10 To 24.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 5520
                    thisRSRV.SubAreaCode = 55201
                Case 25 To 33.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 5530
                    thisRSRV.SubAreaCode = 55301
                Case 34 To 34.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 5540
                    thisRSRV.SubAreaCode = 55401
                Case 35 To 43.99999
                    thisRSRV.SeismicRegion = 37
                    thisRSRV.GeoAreaCode = 5550
                    thisRSRV.SubAreaCode = 55501
                Case 44 To 49.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 3510
                    thisRSRV.SubAreaCode = 35101
                Case 50 To 51.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 3520
                    thisRSRV.SubAreaCode = 35201
                Case 52 To 62.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 3530
                    thisRSRV.SubAreaCode = 35301
                Case 63 To 64.99999
                    thisRSRV.SeismicRegion = 29
                    thisRSRV.GeoAreaCode = 3540
                    thisRSRV.SubAreaCode = 35401
                Case 65 To 68.99999
                    thisRSRV.SeismicRegion = 47
                    thisRSRV.GeoAreaCode = 7100
                    thisRSRV.SubAreaCode = 71001
                Case 69 To 71.99999
                    thisRSRV.SeismicRegion = 47
                    thisRSRV.GeoAreaCode = 7120
                    thisRSRV.SubAreaCode = 71201
                Case 72 To 80.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3080
                    thisRSRV.SubAreaCode = 30801
                Case 81 To 84.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3090
                    thisRSRV.SubAreaCode = 30901
                Case 85 To 87.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3100
                    thisRSRV.SubAreaCode = 31001
                Case 88 To 88.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3110
                    thisRSRV.SubAreaCode = 31101
                Case 89 To 91.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3120
                    thisRSRV.SubAreaCode = 31201
                Case 92 To 92.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3130
                    thisRSRV.SubAreaCode = 31301
                Case 93 To 94.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3170
                    thisRSRV.SubAreaCode = 31701
                Case 95 To 97.99999
                    thisRSRV.SeismicRegion = 25
                    thisRSRV.GeoAreaCode = 2940
                    thisRSRV.SubAreaCode = 29401
                Case 98 To 98.99999
                    thisRSRV.SeismicRegion = 25
                    thisRSRV.GeoAreaCode = 2970
                    thisRSRV.SubAreaCode = 29701
                Case 99 To 100.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3180
                    thisRSRV.SubAreaCode = 31801
                Case 101 To 102.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3070
                    thisRSRV.SubAreaCode = 30701
                ' 3180 and 31801 repeat here, as 318 does at 103 To 104.99999 in the plain block.
                Case 103 To 104.99999
                    thisRSRV.SeismicRegion = 26
                    thisRSRV.GeoAreaCode = 3180
                    thisRSRV.SubAreaCode = 31801
                Case 105 To 117.99999
                    thisRSRV.SeismicRegion = 41
                    thisRSRV.GeoAreaCode = 6640
                    thisRSRV.SubAreaCode = 66401
                ' Example: Lon 120.123456 floors to 120.12345, lands here, and returns 21, 2420
                ' and 24201.
                Case 118 To 121.99999
                    thisRSRV.SeismicRegion = 21
                    thisRSRV.GeoAreaCode = 2420
                    thisRSRV.SubAreaCode = 24201
                Case 122 To 122.99999
                    thisRSRV.SeismicRegion = 21
                    thisRSRV.GeoAreaCode = 2430
                    thisRSRV.SubAreaCode = 24301
                Case 123 To 125.99999
                    thisRSRV.SeismicRegion = 21
                    thisRSRV.GeoAreaCode = 2450
                    thisRSRV.SubAreaCode = 24501
                Case 126 To 126.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 2340
                    thisRSRV.SubAreaCode = 23401
                Case 127 To 130.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 2380
                    thisRSRV.SubAreaCode = 23801
                Case 131 To 131.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 2390
                    thisRSRV.SubAreaCode = 23901
                Case 132 To 136.99999
                    thisRSRV.SeismicRegion = 20
                    thisRSRV.GeoAreaCode = 2400
                    thisRSRV.SubAreaCode = 24001
                Case 137 To 144.99999
                    thisRSRV.SeismicRegion = 18
                    thisRSRV.GeoAreaCode = 2120
                    thisRSRV.SubAreaCode = 21201
                ' The GL codes 6110 and 61101 match those of -160 To -121.00001 at the top of this
                ' block.
                Case 145 To 176.99999
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 6110
                    thisRSRV.SubAreaCode = 61101
                ' Same open-ended upper case as in the plain block. It gives 6120 and 61201 to 177
                ' and to any larger value, and it leaves values below -180 unmatched.
                Case Is >= 177
                    thisRSRV.SeismicRegion = 39
                    thisRSRV.GeoAreaCode = 6120
                    thisRSRV.SubAreaCode = 61201
            End Select
        End If
        ' This is always a new object, never Nothing, even when no Case matched. Callers cannot
        ' tell an unmatched longitude by a missing result, only by the field values left as RegionCodes
        ' sets them.
        Return thisRSRV
    End Function


End Class
