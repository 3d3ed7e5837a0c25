' Converts a longitude into seismic region and area codes by truncating it to five decimals and
' finding which fixed longitude band it falls in. The method holds two Select Case tables, and the
' GLRegions flag picks one. Both tables use the same band edges and give the same SeismicRegion
' for each band. In the detailed table, GeoAreaCode is the short code times ten and SubAreaCode is
' that value times ten plus one. Only locals are used and a new RegionCodes is built on each call,
' so no state carries from one call to the next.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude, given as a Decimal in degrees, to seismic region and area codes for one
    ''' latitude band. When GLRegions is False it returns the short codes, and GeoAreaCode equals
    ''' SubAreaCode. When GLRegions is True the same bands give the detailed codes. SeismicRegion is the
    ''' same in both modes for any given longitude.
    ''' </summary>
    Private Function N330To335(ByVal Lon As Decimal, _
                           ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is made on every call. A longitude that matches no Case below is returned
        ' with the fields as the constructor left them.
        Dim result As New RegionCodes
        ' Lon is taken down to five decimals, so a value between one band's upper bound and the
        ' next band's start falls in the lower band.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' Decimal.Floor rounds toward negative infinity, so negative inputs move into the more
        ' negative band. For example, -2.000004 times 100000 is -200000.4, which floors to -200001
        ' and gives -2.00001; that lands in the -9 To -2.00001 band, not the band starting at -2.
        ' A positive input such as 7.999995 gives 799999.5, which floors to 799999 and gives
        ' 7.99999, so it stays in the -2 To 7.99999 band. A Lon above roughly 7.9E+23 in magnitude
        ' overflows the Decimal multiply and throws before any band is tested.
        If GLRegions = False Then
            ' Short table. Each band's upper bound sits exactly 0.00001 below the next band's
            ' start. Once Lon is truncated to five decimals, every value from -180 upward matches
            ' exactly one Case. Because no two bands overlap, the order of the Cases does not
            ' change the result.
            Select Case Lon
                ' An input below the table, such as -180.5, matches no Case in either table and
                ' comes back with only the constructor's values. This first band and the
                ' open-ended Is >= 148 band at the end give identical codes.
                Case -180.0000000000 To -127.00001
                    'Cascade Head--ERR
                    result.SeismicRegion = 39
                    ' Short codes such as 611 are the base that the detailed table scales. The
                    ' same band there gives 6110 and 61101.
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' Worked example: Lon -125.5 is already at five decimals and lies between -127 and
                ' -120.00001. It gives SeismicRegion 3 and code 38 here, and 380 and 3801 in the
                ' detailed table.
                Case -127.0000000000 To -120.00001
                    'Alaska--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 38
                    result.SubAreaCode = 38
                Case -120.000000000 To -115.00001
                    'Wyoming Reserve--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 43
                    result.SubAreaCode = 43
                Case -115.000000000 To -114.00001
                    'Arizona Strip--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 44
                    result.SubAreaCode = 44
                ' SeismicRegion 3 covers four consecutive bands from -127 to -112.00001. Each of
                ' them has its own area code: 38, 43, 44 and 42 in that order.
                Case -114.0000000000 To -112.00001
                    'Montana Reserve--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 42
                    result.SubAreaCode = 42
                ' SeismicRegion 34 starts here and runs through -69.00001 across eleven bands.
                ' Their codes run 495, 496, 498, 500, 501, 502, 505, 507, 509, 511 and 513.
                Case -112.0000000000 To -109.00001
                    'Yakima Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 495
                    result.SubAreaCode = 495
                Case -109.00000000 To -103.00001
                    'Spokane Reserve -- ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 496
                    result.SubAreaCode = 496
                Case -103.0000000000 To -100.00001
                    'Central Idaho Range Reserve -- ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 498
                    result.SubAreaCode = 498
                Case -100.000000000 To -95.00001
                    'Lake Pend Oreille Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 500
                    result.SubAreaCode = 500
                ' This band is one degree wide. A truncated -94.00001 still falls here, while
                ' -94.0 moves to the next Case.
                Case -95.000000000 To -94.00001
                    'Mt Adams --ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 501
                    result.SubAreaCode = 501
                Case -94.0000000000 To -91.00001
                    'Puget Lowland Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 502
                    result.SubAreaCode = 502
                Case -91.000000000 To -88.00001
                    'Northeastern Olympic Peninsula Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 505
                    result.SubAreaCode = 505
                Case -88.0000000000 To -85.00001
                    'Central Olympic Peninsula Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 507
                    result.SubAreaCode = 507
                Case -85.000000000 To -82.00001
                    'Northwestern Olympic Peninsula Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 509
                    result.SubAreaCode = 509
                Case -82.00000000000 To -78.00001
                    'Mt Rainier--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 511
                    result.SubAreaCode = 511
                Case -78.000000000 To -69.00001
                    'Mt. St Helens unmapped--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 513
                    result.SubAreaCode = 513
                ' Code 402 comes from two separate bands, -69 To -42.00001 and -30 To -22.00001,
                ' with code 403 between them. Changing 402 therefore means editing both Cases, in
                ' both tables.
                Case -69.000000000 To -42.00001
                    'LOOKOUT MOUNTAIN REGION--ERR
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -42.0000000000 To -30.00001
                    'COASTAL SIERRA (S. OREGON & N. CALIF.) -- ERR 
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403
                ' This is the second of the two bands that give 402; it must stay in step with the
                ' -69 To -42.00001 band above.
                Case -30.0000000000 To -22.00001
                    'LOOKOUT MOUNTAIN REGION--ERR
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -22.0000000000 To -10.00001
                    'BLUE MOUNTAINS (N.E.OREGON)--ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 393
                    result.SubAreaCode = 393
                ' Lon -9.5 times 100000 is exactly -950000, so truncation leaves it at -9.5. It
                ' falls in this one-degree band and gives 31 and 384.
                Case -10.00000000000 To -9.00001
                    'CENTRAL & SO. SIERRA (SO.CALIF.)-- ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 384
                    result.SubAreaCode = 384
                Case -9.00000000000 To -2.00001
                    'WESTERN SIERRA, CENTRAL CALIF-- ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 395
                    result.SubAreaCode = 395
                ' This band spans zero. Lon 0 gives SeismicRegion 31 and code 396. Lon -2.000001
                ' floors to -2.00001 and drops back to the previous band.
                Case -2.0000000000 To 7.99999
                    'CASCADES (N.CALIF,,CENTRAL OREGON)--ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 396
                    result.SubAreaCode = 396
                Case 8.0000000000 To 11.99999
                    ' N(E.OR AND WASH) --ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 397
                    result.SubAreaCode = 397
                Case 12.0000000 To 24.99999
                    'NORTHERN ROCKY MTNS (N.W.MONT , N. IDAHO)--ERR 
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 400
                    result.SubAreaCode = 400
                ' SeismicRegion 30 covers 25 through 44.99999 in three bands, with codes 371, 374
                ' and 375.
                Case 25.0000000000 To 34.99999
                    'UINTA (N.E.UTAH,W.COL)--ERR
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 371
                    result.SubAreaCode = 371
                Case 35.0000000 To 38.99999
                    'COLORADO (W.CENT. COLO)--ERR
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 374
                    result.SubAreaCode = 374
                Case 39.0000000 To 44.99999
                    'MONUMENT VALLEY (S.E.UTAH,SW.COL) --ERR
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 375
                    result.SubAreaCode = 375
                ' SeismicRegion 29 covers 45 through 64.99999 in four bands, with codes 346 to 349
                ' in longitude order.
                Case 45.0000000 To 46.99999
                    'COCONINO NF --ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 346
                    result.SubAreaCode = 346
                Case 47.0000000 To 49.99999
                    'CENTRAL ARIZ --ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 347
                    result.SubAreaCode = 347
                Case 50.0000000 To 60.99999
                    'NEW MEXICO --ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 348
                    result.SubAreaCode = 348
                Case 61.0000000 To 64.99999
                    'HUACHUCA & SANTA RITA MTNS--ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 349
                    result.SubAreaCode = 349
                ' SeismicRegion 47 covers 65 through 74.99999. The last of its three bands, 74 To
                ' 74.99999, is only one degree wide.
                Case 65.00000000000 To 69.99999
                    'GRAND CANYON--ERR
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 709
                    result.SubAreaCode = 709
                Case 70.00000000000 To 73.99999
                    'MOJAVE--ERR
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 710
                    result.SubAreaCode = 710
                Case 74.00000000000 To 74.99999
                    'CHUCKAWALLA--ERR
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 711
                    result.SubAreaCode = 711
                ' Code 302 comes from both 75 To 75.99999 and 77 To 77.99999, with 303 at 76
                ' between them. These one-degree bands must be edited together.
                Case 75.00000000000 To 75.99999
                    'COLUMBIA PLATEAU--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 302
                    result.SubAreaCode = 302
                Case 76.000000000 To 76.99999
                    'GREAT BASIN--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 303
                    result.SubAreaCode = 303
                Case 77.000000000 To 77.99999
                    'COLUMBIA PLATEAU--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 302
                    result.SubAreaCode = 302
                Case 78.00000000 To 79.99999
                    'SNAKE RIVER PLAIN --ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 304
                    result.SubAreaCode = 304
                Case 80.00000000 To 89.99999
                    '?--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 306
                    result.SubAreaCode = 306
                ' SeismicRegion 26 is not contiguous. It covers 75 to 89.99999 and again 102 To
                ' 102.99999. The bands 90 To 101.99999 and 103 To 105.99999 belong to
                ' SeismicRegion 27.
                Case 90.0000000000 To 101.99999
                    'USUAL RANGE--ERR
                    result.SeismicRegion = 27
                    result.GeoAreaCode = 325
                    result.SubAreaCode = 325
                ' Even this one-degree band needs its own Case: 102.5 gives 26 and 307, while
                ' 101.99999 still gives 27 and 325.
                Case 102.0000000000 To 102.99999
                    'GREAT BASIN--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 307
                    result.SubAreaCode = 307
                Case 103.0000000000 To 105.99999
                    '? --ERR
                    result.SeismicRegion = 27
                    result.GeoAreaCode = 322
                    result.SubAreaCode = 322
                ' SeismicRegion 41 covers 106 through 124.99999 in two bands, with codes 664 and
                ' 665.
                Case 106.0000000000 To 120.99999
                    'LLANOS . ATLANTIC PLAIN--ERR
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 664
                    result.SubAreaCode = 664
                Case 121.0000000000 To 124.99999
                    '? --ERR
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 665
                    result.SubAreaCode = 665
                ' SeismicRegion 20 covers 125 through 136.99999 in four bands. Their codes, 231,
                ' 235, 236 and 233, are not in longitude order.
                Case 125.0000000000 To 128.99999
                    'GULF COASTAL PLAIN --ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 231
                    result.SubAreaCode = 231
                Case 129.0000000000 To 131.99999
                    'SOUTHEASTERN COASTAL PLAIN--ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 235
                    result.SubAreaCode = 235
                Case 132.0000000000 To 134.99999
                    '? --ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 236
                    result.SubAreaCode = 236
                Case 135.0000000000 To 136.99999
                    ' ATLANTIC NORTHEASTERN SLOPE --ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 233
                    result.SubAreaCode = 233
                ' From 137 to 147.99999 the region goes 19, then 18, then 19 again. A
                ' SeismicRegion value alone therefore does not pick out a single band.
                Case 137.0000000000 To 137.99999
                    'COLONIAL NORTHERN--ERR
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 230
                    result.SubAreaCode = 230
                Case 138.0000000000 To 140.99999
                    'INTERNAL EASTERN --ERR
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 211
                    result.SubAreaCode = 211
                Case 141.0000000000 To 147.99999
                    'OZARK--ERR
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 229
                    result.SubAreaCode = 229
                ' Open-ended band: every Lon from 148 up lands here, including values past 180,
                ' such as 200. It gets the same codes as the -180 band, so neither table has an
                ' upper limit.
                Case Is >= 148.0000000000
                    'Cascade Head--ERR
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
            End Select

        Else
            ' Detailed table. It repeats the short table's band edges and SeismicRegion values
            ' case for case; only the area codes differ. For example, 611 becomes GeoAreaCode 6110
            ' and SubAreaCode 61101. A band edge changed in one table must be changed in the
            ' other, or the two modes will give different results for the same Lon.
            Select Case Lon
                ' As in the short table, inputs below -180 match no Case and come back with only
                ' the constructor's values.
                Case -180.0000000000 To -127.00001
                    'Cascade Head--ERR
                    result.SeismicRegion = 39
                    ' Lon -150 falls in this band. GeoAreaCode 6110 is 611 times 10, and
                    ' SubAreaCode 61101 is 6110 times 10 plus 1.
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                Case -127.0000000000 To -120.00001
                    'Alaska--ERR
                    result.SeismicRegion = 3
                    ' Lon -125.5 again: its short code 38 becomes 380 here and 3801 as the
                    ' sub-area code.
                    result.GeoAreaCode = 380
                    result.SubAreaCode = 3801
                Case -120.000000000 To -115.00001
                    'Wyoming Reserve--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 4301
                Case -115.000000000 To -114.00001
                    'Arizona Strip--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 440
                    result.SubAreaCode = 4401
                Case -114.0000000000 To -112.00001
                    'Montana Reserve--ERR
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 4201
                Case -112.0000000000 To -109.00001
                    'Yakima Reserve--ERR
                    result.SeismicRegion = 34
                    ' The eleven SeismicRegion 34 bands start here. Each detailed code is its
                    ' short code with a 0 appended, and the sub-area code appends a further 1.
                    result.GeoAreaCode = 4950
                    result.SubAreaCode = 49501
                Case -109.00000000 To -103.00001
                    'Spokane Reserve -- ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4960
                    result.SubAreaCode = 49601
                Case -103.0000000000 To -100.00001
                    'Central Idaho Range Reserve -- ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4980
                    result.SubAreaCode = 49801
                Case -100.000000000 To -95.00001
                    'Lake Pend Oreille Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5000
                    result.SubAreaCode = 50001
                Case -95.000000000 To -94.00001
                    'Mt Adams --ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5010
                    result.SubAreaCode = 50101
                Case -94.0000000000 To -91.00001
                    'Puget Lowland Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5020
                    result.SubAreaCode = 50201
                Case -91.000000000 To -88.00001
                    'Northeastern Olympic Peninsula Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5050
                    result.SubAreaCode = 50501
                Case -88.0000000000 To -85.00001
                    'Central Olympic Peninsula Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5070
                    result.SubAreaCode = 50701
                Case -85.000000000 To -82.00001
                    'Northwestern Olympic Peninsula Reserve--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5090
                    result.SubAreaCode = 50901
                Case -82.00000000000 To -78.00001
                    'Mt Rainier--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5110
                    result.SubAreaCode = 51101
                Case -78.000000000 To -69.00001
                    'Mt. St Helens unmapped--ERR
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5130
                    result.SubAreaCode = 51301
                Case -69.000000000 To -42.00001
                    'LOOKOUT MOUNTAIN REGION--ERR
                    result.SeismicRegion = 32
                    ' 4020 and 40201 appear here and again in the -30 To -22.00001 band. Both must
                    ' change together, as in the short table.
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -42.0000000000 To -30.00001
                    'COASTAL SIERRA (S. OREGON & N. CALIF.) -- ERR 
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301
                Case -30.0000000000 To -22.00001
                    'LOOKOUT MOUNTAIN REGION--ERR
                    result.SeismicRegion = 32
                    ' Second band giving 4020; the -69 To -42.00001 band carries the same codes.
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -22.0000000000 To -10.00001
                    'BLUE MOUNTAINS (N.E.OREGON)--ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3930
                    result.SubAreaCode = 39301
                Case -10.00000000000 To -9.00001
                    'CENTRAL & SO. SIERRA (SO.CALIF.)-- ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3840
                    result.SubAreaCode = 38401
                Case -9.00000000000 To -2.00001
                    'WESTERN SIERRA, CENTRAL CALIF-- ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3950
                    result.SubAreaCode = 39501
                Case -2.0000000000 To 7.99999
                    'CASCADES (N.CALIF,,CENTRAL OREGON)--ERR
                    result.SeismicRegion = 31
                    ' Lon 0 gives 3960 and 39601 here, the detailed form of short code 396.
                    result.GeoAreaCode = 3960
                    result.SubAreaCode = 39601
                Case 8.0000000000 To 11.99999
                    ' N(E.OR AND WASH) --ERR
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3970
                    result.SubAreaCode = 39701
                Case 12.0000000 To 24.99999
                    'NORTHERN ROCKY MTNS (N.W.MONT , N. IDAHO)--ERR 
                    result.SeismicRegion = 31
                    ' Lon 20.1234567 truncates to 20.12345 and falls in this band. It gives 4000,
                    ' which is 400 times ten, and 40001, which is 4000 times ten plus one.
                    result.GeoAreaCode = 4000
                    result.SubAreaCode = 40001
                Case 25.0000000000 To 34.99999
                    'UINTA (N.E.UTAH,W.COL)--ERR
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3710
                    result.SubAreaCode = 37101
                Case 35.0000000 To 38.99999
                    'COLORADO (W.CENT. COLO)--ERR
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3740
                    result.SubAreaCode = 37401
                Case 39.0000000 To 44.99999
                    'MONUMENT VALLEY (S.E.UTAH,SW.COL) --ERR
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3750
                    result.SubAreaCode = 37501
                Case 45.0000000 To 46.99999
                    'COCONINO NF --ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3460
                    result.SubAreaCode = 34601
                Case 47.0000000 To 49.99999
                    'CENTRAL ARIZ --ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3470
                    result.SubAreaCode = 34701
                Case 50.0000000 To 60.99999
                    'NEW MEXICO --ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3480
                    result.SubAreaCode = 34801
                Case 61.0000000 To 64.99999
                    'HUACHUCA & SANTA RITA MTNS--ERR
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3490
                    result.SubAreaCode = 34901
                Case 65.00000000000 To 69.99999
                    'GRAND CANYON--ERR
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7090
                    result.SubAreaCode = 70901
                Case 70.00000000000 To 73.99999
                    'MOJAVE--ERR
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7100
                    result.SubAreaCode = 71001
                Case 74.00000000000 To 74.99999
                    'CHUCKAWALLA--ERR
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7110
                    result.SubAreaCode = 71101
                Case 75.00000000000 To 75.99999
                    'COLUMBIA PLATEAU--ERR
                    result.SeismicRegion = 26
                    ' 3020 and 30201 appear here and again for 77 To 77.99999, with 3030 for 76
                    ' between them.
                    result.GeoAreaCode = 3020
                    result.SubAreaCode = 30201
                Case 76.000000000 To 76.99999
                    'GREAT BASIN--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3030
                    result.SubAreaCode = 30301
                Case 77.000000000 To 77.99999
                    'COLUMBIA PLATEAU--ERR
                    result.SeismicRegion = 26
                    ' Second band giving 3020; it must stay matched with the 75 To 75.99999 band.
                    result.GeoAreaCode = 3020
                    result.SubAreaCode = 30201
                Case 78.00000000 To 79.99999
                    'SNAKE RIVER PLAIN --ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3040
                    result.SubAreaCode = 30401
                Case 80.00000000 To 89.99999
                    '?--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3060
                    result.SubAreaCode = 30601
                Case 90.0000000000 To 101.99999
                    'USUAL RANGE--ERR
                    result.SeismicRegion = 27
                    ' SeismicRegion 27 here and in the 103 band splits SeismicRegion 26 into two
                    ' runs, exactly as in the short table.
                    result.GeoAreaCode = 3250
                    result.SubAreaCode = 32501
                Case 102.0000000000 To 102.99999
                    'GREAT BASIN--ERR
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3070
                    result.SubAreaCode = 30701
                Case 103.0000000000 To 105.99999
                    '? --ERR
                    result.SeismicRegion = 27
                    result.GeoAreaCode = 3220
                    result.SubAreaCode = 32201
                Case 106.0000000000 To 120.99999
                    'LLANOS . ATLANTIC PLAIN--ERR
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6640
                    result.SubAreaCode = 66401
                Case 121.0000000000 To 124.99999
                    '? --ERR
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6650
                    result.SubAreaCode = 66501
                Case 125.0000000000 To 128.99999
                    'GULF COASTAL PLAIN --ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2310
                    result.SubAreaCode = 23101
                Case 129.0000000000 To 131.99999
                    'SOUTHEASTERN COASTAL PLAIN--ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2350
                    result.SubAreaCode = 23501
                Case 132.0000000000 To 134.99999
                    '? --ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2360
                    result.SubAreaCode = 23601
                Case 135.0000000000 To 136.99999
                    ' ATLANTIC NORTHEASTERN SLOPE --ERR
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2330
                    result.SubAreaCode = 23301
                Case 137.0000000000 To 137.99999
                    'COLONIAL NORTHERN--ERR
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2300
                    result.SubAreaCode = 23001
                Case 138.0000000000 To 140.99999
                    'INTERNAL EASTERN --ERR
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 2110
                    result.SubAreaCode = 21101
                Case 141.0000000000 To 147.99999
                    'OZARK--ERR
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2290
                    result.SubAreaCode = 22901
                ' Same open-ended upper band as in the short table. Lon 148 or above, such as 200,
                ' gives the same 6110 and 61101 as the -180 band.
                Case Is >= 148.0000000000
                    'Cascade Head--ERR
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
            End Select

        End If
        ' Both branches return the same object. Since it is built afresh on each call, changes a
        ' caller makes to it do not reach later calls.
        Return result
    End Function

End Class
