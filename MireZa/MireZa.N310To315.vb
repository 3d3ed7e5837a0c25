' Maps a longitude to a seismic region number and two area codes by walking one of two parallel
' Select Case tables, each splitting the range from -180 upward into bands that start on whole
' degrees. GLRegions only chooses which table is read; both tables test the same bands in the same
' order, so they differ only in the area codes they write. The GLRegions table's codes follow a
' fixed pattern from the other table's codes, so an edit to one table needs the matching edit in
' the other. The function keeps no state and calls nothing else, so its result depends on its two
' arguments alone.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one latitude band by Lon and returns the seismic region, geographic area code and
    ''' sub-area code of the matching Case. GLRegions picks which code table is used; SeismicRegion and
    ''' the longitude bounds are the same in both tables.
    ''' </summary>
    Private Function N310To315(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' result is created before any branching so that a Lon matched by no Case still returns an
        ' object; for such a Lon none of the three fields is assigned here, and the caller gets
        ' whatever New RegionCodes holds. A Lon below -180, such as -181, is one such value in
        ' both tables.
        Dim result As New RegionCodes
        ' In the table below GLRegions is False, and each Case writes the same number to
        ' GeoAreaCode and SubAreaCode, so the two fields carry no separate information on this
        ' path.
        If GLRegions = False Then
            ' Each band runs from a whole degree N up to a Decimal bound 0.00001 below the next
            ' band's start, so a whole-degree Lon belongs to the band it opens. For example, Lon =
            ' -170 fails -180 To -170.00001 because it lies above that bound, then matches -170 To
            ' -122.00001.
            Select Case Lon
                ' -180 is the lowest value any Case accepts; this band and the Is >= 177 band at
                ' the bottom give the same codes, so both ends of the longitude range map to one
                ' area.
                Case -180 To -170.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 612
                    result.SubAreaCode = 612

                ' Code 611 appears again at 144 To 176.99999, so two bands far apart in Lon share
                ' one area code; a change to 611 here has to be weighed against that later band.
                Case -170 To -122.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611

                ' Worked trace: Lon = -117 lies above -117.00001, so it fails this Case and
                ' matches the next, giving SeismicRegion 4 with codes 48 and 48, while Lon =
                ' -117.5 stays here and gets 47 and 47.
                Case -122 To -117.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 47
                    result.SubAreaCode = 47

                Case -117 To -115.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 48
                    result.SubAreaCode = 48

                Case -115 To -113.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 49
                    result.SubAreaCode = 49

                ' This is the only band in the table with SeismicRegion 3, and it is one degree
                ' wide.
                Case -113 To -112.00001D
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 46
                    result.SubAreaCode = 46
                ' From -112 up to -69.00001 every band has SeismicRegion 34, but the area codes do
                ' not rise with Lon (516, 517, 518, then 498 up to 513), so band order cannot be
                ' inferred from code order.
                Case -112 To -109.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 516
                    result.SubAreaCode = 516

                Case -109 To -107.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 517
                    result.SubAreaCode = 517

                Case -107 To -105.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 518
                    result.SubAreaCode = 518

                Case -105 To -100.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 498
                    result.SubAreaCode = 498

                Case -100 To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 500
                    result.SubAreaCode = 500

                Case -95 To -94.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 503
                    result.SubAreaCode = 503

                Case -94 To -92.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 504
                    result.SubAreaCode = 504

                Case -92 To -88.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 505
                    result.SubAreaCode = 505

                Case -88 To -85.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 507
                    result.SubAreaCode = 507

                Case -85 To -81.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 509
                    result.SubAreaCode = 509

                Case -81 To -69.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 513
                    result.SubAreaCode = 513

                ' Code 402 is used for two bands split by the 403 band at -44 To -34.00001, so a
                ' Lon of -50 and a Lon of -30 both return 402 while -40 returns 403.
                Case -69 To -44.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402

                Case -44 To -34.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403

                Case -34 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402

                Case -22 To -10.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 393
                    result.SubAreaCode = 393

                Case -10 To -3.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 395
                    result.SubAreaCode = 395

                ' This band straddles zero, so Lon = 0 matches here and returns SeismicRegion 31
                ' with codes 396 and 396.
                Case -3 To 8.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 396
                    result.SubAreaCode = 396

                Case 9 To 9.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 397
                    result.SubAreaCode = 397

                ' Code 401 covers this band and 19 To 24.99999 with the one-degree 400 band
                ' between them, so Lon = 18.5 returns 400 and Lon = 17 or 20 returns 401.
                Case 10 To 17.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 401
                    result.SubAreaCode = 401
                Case 18 To 18.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 400
                    result.SubAreaCode = 400

                Case 19 To 24.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 401
                    result.SubAreaCode = 401

                ' 25 To 33.99999 is the only band with SeismicRegion 37.
                Case 25 To 33.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 553
                    result.SubAreaCode = 553

                Case 34 To 36.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 373
                    result.SubAreaCode = 373

                Case 37 To 40.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 374
                    result.SubAreaCode = 374

                Case 41 To 46.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 375
                    result.SubAreaCode = 375

                Case 47 To 47.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 346
                    result.SubAreaCode = 346

                Case 48 To 49.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 347
                    result.SubAreaCode = 347

                Case 50 To 60.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 348
                    result.SubAreaCode = 348

                Case 61 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 350
                    result.SubAreaCode = 350

                ' SeismicRegion 47 covers 65 through 74.99999 in three bands with codes 709, 710
                ' and 712.
                Case 65 To 67.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 709
                    result.SubAreaCode = 709

                Case 68 To 73.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 710
                    result.SubAreaCode = 710

                Case 74 To 74.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 712
                    result.SubAreaCode = 712

                Case 75 To 77.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 308
                    result.SubAreaCode = 308

                Case 78 To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 305
                    result.SubAreaCode = 305

                Case 80 To 98.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 306
                    result.SubAreaCode = 306

                Case 99 To 109.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 307
                    result.SubAreaCode = 307

                Case 110 To 121.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 664
                    result.SubAreaCode = 664

                Case 122 To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 666
                    result.SubAreaCode = 666

                Case 126 To 128.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 234
                    result.SubAreaCode = 234

                Case 129 To 131.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 235
                    result.SubAreaCode = 235

                Case 132 To 136.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 237
                    result.SubAreaCode = 237

                ' 137 To 143.99999 is the only band with SeismicRegion 18.
                Case 137 To 143.99999D
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 211
                    result.SubAreaCode = 211

                ' These codes repeat the -170 To -122.00001 band, so Lon = 150 and Lon = -150 give
                ' identical results.
                Case 144 To 176.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611

                ' This Case has no upper bound, so 180 and any larger Lon, such as 250, match it
                ' and return 39 with 612 and 612, unlike the low end, where nothing below -180
                ' matches.
                Case Is >= 177
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 612
                    result.SubAreaCode = 612
            End Select
        Else
            ' In this table each GeoAreaCode is the other table's code times 10 and each
            ' SubAreaCode is that code times 100 plus 1. For example, 612 becomes 6120 and 61201,
            ' and 47 becomes 470 and 4701.
            Select Case Lon
                ' Same band and SeismicRegion as the first Case of the other table; only the two
                ' codes are scaled.
                Case -180 To -170.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6120
                    result.SubAreaCode = 61201

                Case -170 To -122.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101

                ' Worked trace: Lon = -120 falls between -122 and -117.00001 and returns
                ' SeismicRegion 4, GeoAreaCode 470 and SubAreaCode 4701.
                Case -122 To -117.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 470
                    ' Because the base code here has two digits, SubAreaCode has four digits,
                    ' while most bands give five, so these codes are not a fixed width.
                    result.SubAreaCode = 4701

                Case -117 To -115.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 480
                    result.SubAreaCode = 4801

                Case -115 To -113.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 490
                    result.SubAreaCode = 4901

                Case -113 To -112.00001D
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 460
                    result.SubAreaCode = 4601
                ' As in the other table, every band from -112 to -69.00001 has SeismicRegion 34,
                ' and the codes 5160 through 5130 do not rise with Lon.
                Case -112 To -109.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5160
                    result.SubAreaCode = 51601

                Case -109 To -107.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5170
                    result.SubAreaCode = 51701

                Case -107 To -105.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5180
                    result.SubAreaCode = 51801

                Case -105 To -100.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4980
                    result.SubAreaCode = 49801

                Case -100 To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5000
                    result.SubAreaCode = 50001

                Case -95 To -94.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5030
                    result.SubAreaCode = 50301

                Case -94 To -92.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5040
                    result.SubAreaCode = 50401

                Case -92 To -88.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5050
                    result.SubAreaCode = 50501

                Case -88 To -85.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5070
                    result.SubAreaCode = 50701

                Case -85 To -81.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5090
                    result.SubAreaCode = 50901

                Case -81 To -69.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5130
                    result.SubAreaCode = 51301

                ' 4020 and 40201 appear here and again at -34 To -22.00001, with the 4030 band
                ' between them, matching the 402/403/402 layout of the other table.
                Case -69 To -44.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201

                Case -44 To -34.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301

                Case -34 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201

                Case -22 To -10.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3930
                    result.SubAreaCode = 39301

                Case -10 To -3.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3950
                    result.SubAreaCode = 39501

                ' Lon = 0 lands in this band and returns SeismicRegion 31 with GeoAreaCode 3960
                ' and SubAreaCode 39601.
                Case -3 To 8.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3960
                    result.SubAreaCode = 39601

                Case 9 To 9.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3970
                    result.SubAreaCode = 39701

                Case 10 To 17.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 4010
                    result.SubAreaCode = 40101
                ' This one-degree band returns 4000 and 40001, between two bands that both return
                ' 4010 and 40101.
                Case 18 To 18.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 4000
                    result.SubAreaCode = 40001

                Case 19 To 24.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 4010
                    result.SubAreaCode = 40101

                ' Lon = 30 matches here and returns SeismicRegion 37 with 5530 and 55301.
                Case 25 To 33.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5530
                    result.SubAreaCode = 55301

                Case 34 To 36.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3730
                    result.SubAreaCode = 37301

                Case 37 To 40.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3740
                    result.SubAreaCode = 37401

                Case 41 To 46.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3750
                    result.SubAreaCode = 37501

                Case 47 To 47.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3460
                    result.SubAreaCode = 34601

                Case 48 To 49.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3470
                    result.SubAreaCode = 34701

                Case 50 To 60.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3480
                    result.SubAreaCode = 34801

                Case 61 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3500
                    result.SubAreaCode = 35001

                Case 65 To 67.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7090
                    result.SubAreaCode = 70901

                Case 68 To 73.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7100
                    result.SubAreaCode = 71001

                Case 74 To 74.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7120
                    result.SubAreaCode = 71201

                ' The SeismicRegion 26 bands run 3080, 3050, 3060, 3070 as Lon rises, so here too
                ' the codes do not follow band order.
                Case 75 To 77.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3080
                    result.SubAreaCode = 30801

                Case 78 To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3050
                    result.SubAreaCode = 30501

                Case 80 To 98.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3060
                    result.SubAreaCode = 30601

                Case 99 To 109.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3070
                    result.SubAreaCode = 30701

                Case 110 To 121.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6640
                    result.SubAreaCode = 66401

                Case 122 To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6660
                    result.SubAreaCode = 66601

                Case 126 To 128.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2340
                    result.SubAreaCode = 23401

                Case 129 To 131.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2350
                    result.SubAreaCode = 23501

                Case 132 To 136.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2370
                    result.SubAreaCode = 23701

                ' Lon = 140 matches here and returns SeismicRegion 18 with 2110 and 21101.
                Case 137 To 143.99999D
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 2110
                    result.SubAreaCode = 21101

                ' These codes repeat the -170 To -122.00001 band of this table, so Lon = 150 and
                ' Lon = -150 give identical results here as well.
                Case 144 To 176.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101

                ' This Case is open-ended like its twin in the other table, so Lon = 180 and
                ' anything above it return 39, 6120 and 61201.
                Case Is >= 177
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6120
                    result.SubAreaCode = 61201
            End Select
        End If

        ' The Case that ran decides every field of result. GLRegions does not change which Case matches
        ' a given Lon.
        Return result

    End Function
End Class
