' Classifies a longitude into a seismic region number plus a geographic area code and a sub-area
' code, returned together in one RegionCodes value. The function first floors the longitude to
' five decimal places. It then runs the result through one of two Select Case tables, chosen by
' the Boolean flag. Both tables use identical longitude bands and identical SeismicRegion values
' and differ only in how the two area codes are written. Nothing is kept between calls: the result
' is built in a local and returned, so calls may come in any order.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region and area codes. The GLRegions flag picks between the base
    ''' coding and the extended coding. A longitude that matches no Case returns the RegionCodes exactly as
    ''' New created it, with no fields assigned.
    ''' </summary>
    Private Function N275To280(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Only a floored Lon below -180 reaches the end with Geo untouched, because the bands in
        ' both tables run without gaps from -180 upward and the last band has no upper bound. For
        ' example, -180.000001 floors to -180.00001, just below the first band. The scaling on the
        ' next step is done in Decimal, so a Lon whose magnitude exceeds roughly 7.9E+23 makes Lon
        ' * 100000D overflow and throws OverflowException before any band is tested.
        Dim Geo As RegionCodes = New RegionCodes
        ' Lon is floored to five decimal places so a value between two ranges lands in the lower one.
        Lon = Floor(Lon * 100000D) / 100000D
        ' False selects the base table, where GeoAreaCode and SubAreaCode always hold the same
        ' code. True selects the extended table. In every band the extended GeoAreaCode is the
        ' base code times 10, and the extended SubAreaCode is the base code times 100 plus 1, so
        ' 526 becomes 5260 and 52601.
        If Not GLRegions Then

            ' Each Case runs from a whole degree up to 0.00001 short of the next boundary. On the
            ' negative side the upper bound is written as -160.00001, and on the positive side as
            ' 9.99999. Lon is floored to five places above, so a value such as -160.000005 or
            ' 9.999995 still lands in the range that ends just below the boundary. The
            ' ranges do not overlap, so their order does not decide the result.
            Select Case Lon
                ' The lower bound -180 is inclusive and is the lowest value either table accepts.
                ' This band and the open-ended band at 177 and above both yield 612, so the two
                ' ends of the longitude range share one code.
                Case CDec(-180.0) To CDec(-160.00001)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 612
                    Geo.SubAreaCode = 612
                ' Flooring pushes negative values away from zero: -121.000004 becomes -121.00001
                ' and is coded here as 611, not in the -121 band. Code 611 is also returned by the
                ' 145 to 176.99999 band further down.
                Case CDec(-160.0) To CDec(-121.00001)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 611
                    Geo.SubAreaCode = 611
                ' The bands of seismic region 4 start here and run up to -108.00001; -120.5 falls
                ' in this band and gives 47.
                Case CDec(-121.0) To CDec(-115.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 47
                    Geo.SubAreaCode = 47
                Case CDec(-115.0) To CDec(-112.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 48
                    Geo.SubAreaCode = 48
                Case CDec(-112.0) To CDec(-110.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 49
                    Geo.SubAreaCode = 49
                Case CDec(-110.0) To CDec(-108.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 50
                    Geo.SubAreaCode = 50
                ' Region 34 begins at -108 and covers every band up to -69.00001, with a different
                ' area code in each band.
                Case CDec(-108.0) To CDec(-106.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 521
                    Geo.SubAreaCode = 521
                Case CDec(-106.0) To CDec(-100.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 522
                    Geo.SubAreaCode = 522
                ' Three one-degree bands follow; -99.5 lands here and gives 518, while exactly -99
                ' moves on to 519.
                Case CDec(-100.0) To CDec(-99.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 518
                    Geo.SubAreaCode = 518
                Case CDec(-99.0) To CDec(-98.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 519
                    Geo.SubAreaCode = 519
                Case CDec(-98.0) To CDec(-97.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 520
                    Geo.SubAreaCode = 520
                ' This band is fourteen degrees wide, so -90 and -84 both give 526.
                Case CDec(-97.0) To CDec(-83.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 526
                    Geo.SubAreaCode = 526
                Case CDec(-83.0) To CDec(-80.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 514
                    Geo.SubAreaCode = 514
                Case CDec(-80.0) To CDec(-75.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 515
                    Geo.SubAreaCode = 515
                Case CDec(-75.0) To CDec(-69.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 513
                    Geo.SubAreaCode = 513
                ' Code 402 is split in two: this band and the -41 to -22.00001 band both give 402,
                ' with 403 only between -47 and -41.00001. For example, -50 gives 402, -44 gives
                ' 403 and -30 gives 402 again.
                Case CDec(-69.0) To CDec(-47.00001)
                    Geo.SeismicRegion = 32
                    Geo.GeoAreaCode = 402
                    Geo.SubAreaCode = 402
                Case CDec(-47.0) To CDec(-41.00001)
                    Geo.SeismicRegion = 32
                    Geo.GeoAreaCode = 403
                    Geo.SubAreaCode = 403
                Case CDec(-41.0) To CDec(-22.00001)
                    Geo.SeismicRegion = 32
                    Geo.GeoAreaCode = 402
                    Geo.SubAreaCode = 402
                ' Seismic region 31 has only this one band in the table; -18 gives 394.
                Case CDec(-22.0) To CDec(-14.00001)
                    Geo.SeismicRegion = 31
                    Geo.GeoAreaCode = 394
                    Geo.SubAreaCode = 394
                ' Region 37 starts at -14 and continues through 43.99999 across six bands.
                Case CDec(-14.0) To CDec(-9.00001)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 743
                    Geo.SubAreaCode = 743
                ' This band straddles zero: -8.5, 0 and 9.5 all give 551. From here on, the upper
                ' bounds on the positive side are written as the next boundary minus 0.00001.
                Case CDec(-9.0) To CDec(9.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 551
                    Geo.SubAreaCode = 551
                Case CDec(10.0) To CDec(24.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 552
                    Geo.SubAreaCode = 552
                Case CDec(25.0) To CDec(33.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 553
                    Geo.SubAreaCode = 553
                ' A one-degree band: 34.6 gives 554, lying between 553 and 555.
                Case CDec(34.0) To CDec(34.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 554
                    Geo.SubAreaCode = 554
                Case CDec(35.0) To CDec(43.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 555
                    Geo.SubAreaCode = 555
                ' Region 29 covers 44 to 64.99999 in four bands; 47.3 gives 351 and 51 gives 352.
                Case CDec(44.0) To CDec(49.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 351
                    Geo.SubAreaCode = 351
                Case CDec(50.0) To CDec(51.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 352
                    Geo.SubAreaCode = 352
                Case CDec(52.0) To CDec(62.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 353
                    Geo.SubAreaCode = 353
                Case CDec(63.0) To CDec(64.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 354
                    Geo.SubAreaCode = 354
                ' Region 47 has two bands spanning 65 to 71.99999.
                Case CDec(65.0) To CDec(68.99999)
                    Geo.SeismicRegion = 47
                    Geo.GeoAreaCode = 710
                    Geo.SubAreaCode = 710
                Case CDec(69.0) To CDec(71.99999)
                    Geo.SeismicRegion = 47
                    Geo.GeoAreaCode = 712
                    Geo.SubAreaCode = 712
                ' Region 26 runs from 72 to 94.99999, gives way to region 25 for 95 to 98.99999,
                ' then resumes from 99 to 104.99999.
                Case CDec(72.0) To CDec(80.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 308
                    Geo.SubAreaCode = 308
                Case CDec(81.0) To CDec(84.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 309
                    Geo.SubAreaCode = 309
                Case CDec(85.0) To CDec(87.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 310
                    Geo.SubAreaCode = 310
                ' A one-degree band: 88.4 gives 311, and 89 moves on to 312.
                Case CDec(88.0) To CDec(88.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 311
                    Geo.SubAreaCode = 311
                Case CDec(89.0) To CDec(91.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 312
                    Geo.SubAreaCode = 312
                Case CDec(92.0) To CDec(92.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 313
                    Geo.SubAreaCode = 313
                Case CDec(93.0) To CDec(94.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 317
                    Geo.SubAreaCode = 317
                ' Region 25 sits between two runs of region 26; 96 gives 294 and 98.5 gives 297.
                Case CDec(95.0) To CDec(97.99999)
                    Geo.SeismicRegion = 25
                    Geo.GeoAreaCode = 294
                    Geo.SubAreaCode = 294
                Case CDec(98.0) To CDec(98.99999)
                    Geo.SeismicRegion = 25
                    Geo.GeoAreaCode = 297
                    Geo.SubAreaCode = 297
                ' Code 318 is used twice, for 99 to 100.99999 and 103 to 104.99999, with 307 only
                ' for 101 to 102.99999. So 100.2 gives 318, 102 gives 307 and 104 gives 318.
                Case CDec(99.0) To CDec(100.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 318
                    Geo.SubAreaCode = 318
                Case CDec(101.0) To CDec(102.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 307
                    Geo.SubAreaCode = 307
                Case CDec(103.0) To CDec(104.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 318
                    Geo.SubAreaCode = 318
                ' Region 41 has this single thirteen-degree band; 110 gives 664.
                Case CDec(105.0) To CDec(117.99999)
                    Geo.SeismicRegion = 41
                    Geo.GeoAreaCode = 664
                    Geo.SubAreaCode = 664
                Case CDec(118.0) To CDec(121.99999)
                    Geo.SeismicRegion = 21
                    Geo.GeoAreaCode = 242
                    Geo.SubAreaCode = 242
                Case CDec(122.0) To CDec(122.99999)
                    Geo.SeismicRegion = 21
                    Geo.GeoAreaCode = 243
                    Geo.SubAreaCode = 243
                Case CDec(123.0) To CDec(125.99999)
                    Geo.SeismicRegion = 21
                    Geo.GeoAreaCode = 245
                    Geo.SubAreaCode = 245
                ' Region 20 begins at 126 and covers four bands up to 136.99999.
                Case CDec(126.0) To CDec(126.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 234
                    Geo.SubAreaCode = 234
                Case CDec(127.0) To CDec(130.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 238
                    Geo.SubAreaCode = 238
                Case CDec(131.0) To CDec(131.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 239
                    Geo.SubAreaCode = 239
                Case CDec(132.0) To CDec(136.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 240
                    Geo.SubAreaCode = 240
                ' Region 18 has this one band; 140 gives 212.
                Case CDec(137.0) To CDec(144.99999)
                    Geo.SeismicRegion = 18
                    Geo.GeoAreaCode = 212
                    Geo.SubAreaCode = 212
                ' Repeats the region and code of the -160 to -121.00001 band, 39 and 611.
                Case CDec(145.0) To CDec(176.99999)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 611
                    Geo.SubAreaCode = 611
                ' Is >= has no upper limit, so 177, 180 and any larger value all give 612. This is
                ' why values above 180 still return a filled Geo while values below -180 do not.
                Case Is >= CDec(177.0)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 612
                    Geo.SubAreaCode = 612
            End Select
        Else

            ' When adding or moving a boundary, mirror it in the base table above. A band present
            ' in only one table would leave Geo unassigned for that longitude under one flag value
            ' and filled under the other.
            Select Case Lon
                ' 612 in the base table becomes 6120 and 61201 here; the same pair returns for the
                ' open-ended band at 177 and above.
                Case CDec(-180.0) To CDec(-160.00001)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 6120
                    Geo.SubAreaCode = 61201
                Case CDec(-160.0) To CDec(-121.00001)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 6110
                    Geo.SubAreaCode = 61101
                ' Two-digit base codes follow the same rule: 47 becomes 470 and 4701.
                Case CDec(-121.0) To CDec(-115.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 470
                    Geo.SubAreaCode = 4701
                Case CDec(-115.0) To CDec(-112.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 480
                    Geo.SubAreaCode = 4801
                Case CDec(-112.0) To CDec(-110.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 490
                    Geo.SubAreaCode = 4901
                Case CDec(-110.0) To CDec(-108.00001)
                    Geo.SeismicRegion = 4
                    Geo.GeoAreaCode = 500
                    Geo.SubAreaCode = 5001
                Case CDec(-108.0) To CDec(-106.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5210
                    Geo.SubAreaCode = 52101
                Case CDec(-106.0) To CDec(-100.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5220
                    Geo.SubAreaCode = 52201
                Case CDec(-100.0) To CDec(-99.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5180
                    Geo.SubAreaCode = 51801
                Case CDec(-99.0) To CDec(-98.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5190
                    Geo.SubAreaCode = 51901
                Case CDec(-98.0) To CDec(-97.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5200
                    Geo.SubAreaCode = 52001
                Case CDec(-97.0) To CDec(-83.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5260
                    Geo.SubAreaCode = 52601
                Case CDec(-83.0) To CDec(-80.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5140
                    Geo.SubAreaCode = 51401
                Case CDec(-80.0) To CDec(-75.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5150
                    Geo.SubAreaCode = 51501
                Case CDec(-75.0) To CDec(-69.00001)
                    Geo.SeismicRegion = 34
                    Geo.GeoAreaCode = 5130
                    Geo.SubAreaCode = 51301
                ' 4020 and 40201 appear here and again for -41 to -22.00001, matching the split
                ' 402 in the base table.
                Case CDec(-69.0) To CDec(-47.00001)
                    Geo.SeismicRegion = 32
                    Geo.GeoAreaCode = 4020
                    Geo.SubAreaCode = 40201
                Case CDec(-47.0) To CDec(-41.00001)
                    Geo.SeismicRegion = 32
                    Geo.GeoAreaCode = 4030
                    Geo.SubAreaCode = 40301
                Case CDec(-41.0) To CDec(-22.00001)
                    Geo.SeismicRegion = 32
                    Geo.GeoAreaCode = 4020
                    Geo.SubAreaCode = 40201
                Case CDec(-22.0) To CDec(-14.00001)
                    Geo.SeismicRegion = 31
                    Geo.GeoAreaCode = 3940
                    Geo.SubAreaCode = 39401
                Case CDec(-14.0) To CDec(-9.00001)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 7430
                    Geo.SubAreaCode = 74301
                ' Under this flag, -5 gives 5510 and 55101, against 551 for both fields in the
                ' base table.
                Case CDec(-9.0) To CDec(9.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 5510
                    Geo.SubAreaCode = 55101
                Case CDec(10.0) To CDec(24.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 5520
                    Geo.SubAreaCode = 55201
                Case CDec(25.0) To CDec(33.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 5530
                    Geo.SubAreaCode = 55301
                Case CDec(34.0) To CDec(34.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 5540
                    Geo.SubAreaCode = 55401
                Case CDec(35.0) To CDec(43.99999)
                    Geo.SeismicRegion = 37
                    Geo.GeoAreaCode = 5550
                    Geo.SubAreaCode = 55501
                Case CDec(44.0) To CDec(49.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 3510
                    Geo.SubAreaCode = 35101
                Case CDec(50.0) To CDec(51.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 3520
                    Geo.SubAreaCode = 35201
                Case CDec(52.0) To CDec(62.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 3530
                    Geo.SubAreaCode = 35301
                Case CDec(63.0) To CDec(64.99999)
                    Geo.SeismicRegion = 29
                    Geo.GeoAreaCode = 3540
                    Geo.SubAreaCode = 35401
                Case CDec(65.0) To CDec(68.99999)
                    Geo.SeismicRegion = 47
                    Geo.GeoAreaCode = 7100
                    Geo.SubAreaCode = 71001
                Case CDec(69.0) To CDec(71.99999)
                    Geo.SeismicRegion = 47
                    Geo.GeoAreaCode = 7120
                    Geo.SubAreaCode = 71201
                Case CDec(72.0) To CDec(80.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3080
                    Geo.SubAreaCode = 30801
                Case CDec(81.0) To CDec(84.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3090
                    Geo.SubAreaCode = 30901
                Case CDec(85.0) To CDec(87.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3100
                    Geo.SubAreaCode = 31001
                Case CDec(88.0) To CDec(88.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3110
                    Geo.SubAreaCode = 31101
                Case CDec(89.0) To CDec(91.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3120
                    Geo.SubAreaCode = 31201
                Case CDec(92.0) To CDec(92.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3130
                    Geo.SubAreaCode = 31301
                Case CDec(93.0) To CDec(94.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3170
                    Geo.SubAreaCode = 31701
                Case CDec(95.0) To CDec(97.99999)
                    Geo.SeismicRegion = 25
                    Geo.GeoAreaCode = 2940
                    Geo.SubAreaCode = 29401
                Case CDec(98.0) To CDec(98.99999)
                    Geo.SeismicRegion = 25
                    Geo.GeoAreaCode = 2970
                    Geo.SubAreaCode = 29701
                ' 3180 and 31801 repeat for 103 to 104.99999, as 318 does in the base table.
                Case CDec(99.0) To CDec(100.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3180
                    Geo.SubAreaCode = 31801
                Case CDec(101.0) To CDec(102.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3070
                    Geo.SubAreaCode = 30701
                Case CDec(103.0) To CDec(104.99999)
                    Geo.SeismicRegion = 26
                    Geo.GeoAreaCode = 3180
                    Geo.SubAreaCode = 31801
                Case CDec(105.0) To CDec(117.99999)
                    Geo.SeismicRegion = 41
                    Geo.GeoAreaCode = 6640
                    Geo.SubAreaCode = 66401
                ' Region 21's three bands, 118 to 125.99999, carry 2420, 2430 and 2450 as area
                ' codes in this table.
                Case CDec(118.0) To CDec(121.99999)
                    Geo.SeismicRegion = 21
                    Geo.GeoAreaCode = 2420
                    Geo.SubAreaCode = 24201
                Case CDec(122.0) To CDec(122.99999)
                    Geo.SeismicRegion = 21
                    Geo.GeoAreaCode = 2430
                    Geo.SubAreaCode = 24301
                Case CDec(123.0) To CDec(125.99999)
                    Geo.SeismicRegion = 21
                    Geo.GeoAreaCode = 2450
                    Geo.SubAreaCode = 24501
                Case CDec(126.0) To CDec(126.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 2340
                    Geo.SubAreaCode = 23401
                Case CDec(127.0) To CDec(130.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 2380
                    Geo.SubAreaCode = 23801
                Case CDec(131.0) To CDec(131.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 2390
                    Geo.SubAreaCode = 23901
                Case CDec(132.0) To CDec(136.99999)
                    Geo.SeismicRegion = 20
                    Geo.GeoAreaCode = 2400
                    Geo.SubAreaCode = 24001
                Case CDec(137.0) To CDec(144.99999)
                    Geo.SeismicRegion = 18
                    Geo.GeoAreaCode = 2120
                    Geo.SubAreaCode = 21201
                ' 6110 and 61101 repeat from the -160 to -121.00001 band.
                Case CDec(145.0) To CDec(176.99999)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 6110
                    Geo.SubAreaCode = 61101
                ' Open-ended like the base table's last band, so any floored Lon of 177 or more
                ' gives 6120 and 61201.
                Case Is >= CDec(177.0)
                    Geo.SeismicRegion = 39
                    Geo.GeoAreaCode = 6120
                    Geo.SubAreaCode = 61201
            End Select
        End If

        ' Geo is returned whether or not any Case matched. A caller cannot tell an
        ' out-of-range longitude from a match except by looking at the unassigned fields.
        Return Geo

    End Function

End Class
