' Maps a longitude to a seismic region number and two area codes by matching it against fixed
' longitude bands. The longitude is first floored to five decimal places. A flag then picks one of
' two parallel Select Case tables, and the first band that matches fills a fresh RegionCodes. Both
' tables use the same bands and give the same seismic region, so the flag only changes the width
' of the two area codes. Nothing is kept between calls, and no other call has to come first.
Partial Public Class MireZa

#Region "New EGL 100-110 & 1000-1050"

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region plus an area and sub-area code. GLRegions False
    ''' gives the short codes and GLRegions True the long codes. The bands do not overlap, so the order of
    ''' the cases only matters for reading. Each band starts on a whole degree and ends just under
    ''' the start of the next one.
    ''' </summary>
    Private Function N100To105(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is made on every call and is filled by at most one case, so a result
        ' handed back earlier does not change when the function runs again.
        Dim result As New RegionCodes
        ' Math.Floor rounds toward negative infinity. A positive value is cut: 12.345678 becomes
        ' 1234567.8, then 1234567, then 12.34567. A negative value moves away from zero. Lon is
        ' passed ByVal, so the caller's variable keeps its unrounded value. A magnitude above
        ' about 7.9E+23 makes the multiplication go past Decimal's range and throws
        ' OverflowException before any band is checked.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' False picks the short table. In every one of its cases GeoAreaCode and SubAreaCode get
        ' the same number.
        If Not GLRegions Then
            ' A To range includes both of its ends, and only the first matching case runs. For
            ' example, -93 lands in the -93 band (region 6, code 76). -93.000001 floors to
            ' -93.00001 and lands in the -100 band (region 5, code 63).
            Select Case Lon
                ' Nothing below -180 is listed, so a longitude under -180 matches no case in
                ' either table. Region 39 is used here and again for everything from 146 up, at
                ' the other end of the range.
                Case -180 To -120.00001D ' 9 LOL Above And below
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                Case -120 To -110.00001D  'Islands 
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 693
                    result.SubAreaCode = 693
                ' Code 63 is also used for -100 to -93.00001, with 730 in the band between. A code
                ' therefore does not name one unbroken span, and editing this band's code leaves
                ' the other one as it is.
                Case -110 To -106.00001D '1yy
                    result.SeismicRegion = 5
                    result.GeoAreaCode = 63
                    result.SubAreaCode = 63
                ' This band splits the two code-63 bands. Moving its bounds changes how far each
                ' of them reaches.
                Case -106 To -100.00001D 'NV Utah Co Ak Az WY Montana Also Islands
                    result.SeismicRegion = 5
                    result.GeoAreaCode = 730
                    result.SubAreaCode = 730
                Case -100 To -93.00001D 'Ks NE OK SO Dak   TX Tail
                    result.SeismicRegion = 5
                    result.GeoAreaCode = 63
                    result.SubAreaCode = 63
                ' Region 6 covers four bands in a row, from -93 up to just under -76. Each band
                ' has its own code, from 76 to 79.
                Case -93 To -88.00001D '2yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 76
                    result.SubAreaCode = 76
                Case -88 To -86.00001D '3yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 77
                    result.SubAreaCode = 77
                Case -86 To -83.00001D '4yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 78
                    result.SubAreaCode = 78
                Case -83 To -76.00001D  '5yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 79
                    result.SubAreaCode = 79

                ' The region changes from 6 to 7 at exactly -76. A value of -76.000001 floors to
                ' -76.00001 and stays in region 6.
                Case -76 To -74.00001D  '6yy
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 96
                    result.SubAreaCode = 96
                Case -74 To -73.00001D 'NY Cape Cod
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 99
                    result.SubAreaCode = 99
                ' Code 101 is used for this one-degree band and again for -71 to -69.00001. Code
                ' 100 sits in the single degree between them.
                Case -73 To -72.00001D ' Cape Cod 
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 101
                    result.SubAreaCode = 101
                ' For example, -71.5 floors to itself, skips the -73 band and matches here, giving
                ' 100. -70.5 gives 101.
                Case -72 To -71.00001D ' Cape Cod 
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 100
                    result.SubAreaCode = 100
                Case -71 To -69.00001D ' Cape Cod 
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 101
                    result.SubAreaCode = 101

                ' Region 7 runs from -76 up to just under -60 in seven bands.
                Case -69 To -62.00001D 'Southern gulf of st lawrence
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 97
                    result.SubAreaCode = 97
                Case -62 To -60.00001D
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 98
                    result.SubAreaCode = 98
                ' Code 402 is used here and again for -40 to -18.00001, with 403 in the five
                ' degrees between them. Region 32 covers all three bands.
                Case -60 To -45.00001D 'Gramland
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -45 To -40.00001D ' Greenland and Island whats with that 2digit
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403

                Case -40 To -18.00001D ' Iceland
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                ' Region 37 starts at -18 and, over its bands, reaches up to 46.99999 in the
                ' positive range.
                Case -18 To -8.00001D 'Faroe Shetland
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 747
                    result.SubAreaCode = 747
                Case -8 To -7.00001D 'UK
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 745
                    result.SubAreaCode = 745
                Case -7 To -6.00001D 'Faroe Shetland chanel
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 750
                    result.SubAreaCode = 750
                Case -6 To -3.00001D ' 7yy
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 751
                    result.SubAreaCode = 751

                ' Bounds stop at five decimal places, so the longitude is first rounded down to
                ' five places. For example, -0.000005 becomes -0.00001 and lands in this band,
                ' and 3.999995 becomes 3.99999 and lands in the 0 band.
                Case -3 To -0.00001D 'Celtic Sea
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 752
                    result.SubAreaCode = 752

                ' Any value from 0 up to just under 0.00001 floors to 0 and matches here. For
                ' example, 0.000009 becomes 0.9, then 0, then 0. The floor step leaves no value
                ' between the -0.00001 bound and 0.
                Case 0 To 3.99999D  'Atlantic Azores
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 753
                    result.SubAreaCode = 753
                ' On the positive side each band ends at x.99999. That bound is the largest
                ' five-place value under the next whole degree, so no floored longitude can fall
                ' between two bands.
                Case 4 To 11.99999D 'Barency east of Medvezhiy
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 755
                    result.SubAreaCode = 755
                Case 12 To 21.99999D 'West of Denmark 
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 556
                    result.SubAreaCode = 556
                    'Denmark to norway 8, all inclusive
                Case 22 To 22.99999D 'West of Denmark '8yy
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 564
                    result.SubAreaCode = 564
                Case 23 To 34.99999D 'COSTA GULF      'logtitude 24 76 39 267
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 557
                    result.SubAreaCode = 557
                Case 35 To 42.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 558 'sk
                    result.SubAreaCode = 558

                Case 43 To 46.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 560
                    result.SubAreaCode = 560

                ' The region changes from 37 to 33 at 47, and 33 holds through 74.99999.
                Case 47 To 51.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 419
                    result.SubAreaCode = 419
                Case 52 To 53.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 420
                Case 54 To 58.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 421
                    result.SubAreaCode = 421

                Case 59 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 417
                    result.SubAreaCode = 417
                Case 71 To 74.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 418
                    result.SubAreaCode = 418
                ' Region 26 covers 75 to 89.99999 in two bands, 314 and 319.
                Case 75 To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 314
                    result.SubAreaCode = 314
                Case 80 To 89.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 319
                    result.SubAreaCode = 319

                ' Region 46 covers 90 to 102.99999. Region 25 starts at 103.
                Case 90 To 97.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 703
                    result.SubAreaCode = 703
                Case 98 To 99.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 707
                    result.SubAreaCode = 707
                Case 100 To 102.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 708
                    result.SubAreaCode = 708
                Case 103 To 104.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 735
                    result.SubAreaCode = 735
                Case 105 To 109.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 736
                    result.SubAreaCode = 736
                Case 110 To 116.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 301
                    result.SubAreaCode = 301
                ' Code 248 is used for this one-degree band and again for 126 to 127.99999. Codes
                ' 252 to 256 sit between them, all in region 22.
                Case 117 To 117.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 248
                    result.SubAreaCode = 248
                Case 118 To 119.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 252
                    result.SubAreaCode = 252
                Case 120 To 120.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 253
                    result.SubAreaCode = 253
                Case 121 To 122.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 254
                    result.SubAreaCode = 254
                Case 123 To 123.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 255
                    result.SubAreaCode = 255
                Case 124 To 125.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 256
                    result.SubAreaCode = 256
                Case 126 To 127.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 248
                    result.SubAreaCode = 248

                ' The last band in region 22. Region 17 takes over at 131.
                Case 128 To 130.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 260
                    result.SubAreaCode = 260
                ' This is the widest band in region 17, at eleven degrees. 142 starts the next
                ' band, with code 210.
                Case 131 To 141.99999D
                    result.SeismicRegion = 17 'changed int not sure need to change all
                    'Disliad Kushiro can span 2
                    result.GeoAreaCode = 209
                    result.SubAreaCode = 209
                Case 142 To 145.99999D
                    result.SeismicRegion = 17
                    result.GeoAreaCode = 210
                    result.SubAreaCode = 210

                ' Region 39 holds from 146 upward through every band that follows, including the
                ' catch-all.
                Case 146 To 158.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 614
                    result.SubAreaCode = 614
                ' Code 615 is used here and again by the catch-all for 167 and above. Code 616 and
                ' 617 sit between them.
                Case 159 To 160.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 615
                    result.SubAreaCode = 615
                Case 161 To 163.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 616
                    result.SubAreaCode = 616
                Case 164 To 166.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 617
                    result.SubAreaCode = 617
                ' This case has no upper bound, so values past 180 land here as well. For example,
                ' 200 gives region 39 with code 615.
                Case Is >= 167
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 615
                    result.SubAreaCode = 615
            End Select
        Else '-999 To 999
            ' The bounds here repeat those of the short table. If a band moves in only one table,
            ' the flag changes the region as well as the code width for longitudes near that edge.
            Select Case Lon
                Case -180 To -120.00001D ' 9 LOL Above And below
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    ' 611 becomes 6110 for the area and 61101 for the sub-area.
                    result.SubAreaCode = 61101
                Case -120 To -110.00001D  'Islands 
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6930
                    result.SubAreaCode = 69301
                Case -110 To -106.00001D '1yy
                    result.SeismicRegion = 5
                    result.GeoAreaCode = 630
                    ' The 630 and 6301 pair repeats for -100 to -93.00001, mirroring the repeat of
                    ' 63 in the short table.
                    result.SubAreaCode = 6301
                Case -106 To -100.00001D 'NV Utah Co Ak Az WY Montana Also Islands
                    result.SeismicRegion = 5
                    result.GeoAreaCode = 7300
                    result.SubAreaCode = 73001
                Case -100 To -93.00001D 'Ks NE OK SO Dak   TX Tail
                    result.SeismicRegion = 5
                    result.GeoAreaCode = 630
                    result.SubAreaCode = 6301
                Case -93 To -88.00001D '2yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 760
                    result.SubAreaCode = 7601
                Case -88 To -86.00001D '3yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 770
                    result.SubAreaCode = 7701
                Case -86 To -83.00001D '4yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 780
                    result.SubAreaCode = 7801
                Case -83 To -76.00001D  '5yy
                    result.SeismicRegion = 6
                    result.GeoAreaCode = 790
                    ' Region 6 ends here in this table too, at just under -76.
                    result.SubAreaCode = 7901

                Case -76 To -74.00001D  '6yy
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 960
                    result.SubAreaCode = 9601
                Case -74 To -73.00001D 'NY Cape Cod
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 990
                    result.SubAreaCode = 9901
                Case -73 To -72.00001D ' Cape Cod 
                    result.SeismicRegion = 7
                    ' The 1010 and 1000 pattern mirrors 101 and 100 in the short table, so -72.5
                    ' gives 1010 and -71.5 gives 1000.
                    result.GeoAreaCode = 1010
                    result.SubAreaCode = 10101
                Case -72 To -71.00001D ' Cape Cod 
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 1000
                    result.SubAreaCode = 10001
                Case -71 To -69.00001D ' Cape Cod 
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 1010
                    result.SubAreaCode = 10101

                Case -69 To -62.00001D 'Southern gulf of st lawrence
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 970
                    result.SubAreaCode = 9701
                Case -62 To -60.00001D
                    result.SeismicRegion = 7
                    result.GeoAreaCode = 980
                    result.SubAreaCode = 9801
                Case -60 To -45.00001D 'Gramland
                    result.SeismicRegion = 32
                    ' 4020 and 40201 are used again for the -40 band, mirroring 402 in the short
                    ' table.
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -45 To -40.00001D ' Greenland and Island whats with that 2digit
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301

                Case -40 To -18.00001D ' Iceland
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -18 To -8.00001D 'Faroe Shetland
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7470
                    result.SubAreaCode = 74701
                Case -8 To -7.00001D 'UK
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7450
                    result.SubAreaCode = 74501
                Case -7 To -6.00001D 'Faroe Shetland chanel
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7500
                    result.SubAreaCode = 75001
                Case -6 To -3.00001D ' 7yy
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7510
                    result.SubAreaCode = 75101

                Case -3 To -0.00001D 'Celtic Sea
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7520
                    result.SubAreaCode = 75201

                ' As in the short table, 0.000009 floors to 0 and lands here, giving 7530 and
                ' 75301.
                Case 0 To 3.99999D  'Atlantic Azores
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7530
                    result.SubAreaCode = 75301
                Case 4 To 11.99999D 'Barency east of Medvezhiy
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 7550
                    result.SubAreaCode = 75501
                Case 12 To 21.99999D 'West of Denmark 
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5560
                    result.SubAreaCode = 55601
                    'Denmark to norway 8, all inclusive
                Case 22 To 22.99999D 'West of Denmark '8yy
                    result.SeismicRegion = 37
                    ' For example, 22.5 gives 5640 and 56401 here, and 564 for both fields in the
                    ' short table.
                    result.GeoAreaCode = 5640
                    result.SubAreaCode = 56401
                Case 23 To 34.99999D 'COSTA GULF      'logtitude 24 76 39 267
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5570
                    result.SubAreaCode = 55701
                Case 35 To 42.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5580
                    result.SubAreaCode = 55801

                Case 43 To 46.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5600
                    result.SubAreaCode = 56001

                Case 47 To 51.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4190
                    result.SubAreaCode = 41901
                Case 52 To 53.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4200
                    result.SubAreaCode = 42001
                Case 54 To 58.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4210
                    result.SubAreaCode = 42101

                ' Region 33 runs here from 47 through 74.99999, the same as in the short table.
                Case 59 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4170
                    result.SubAreaCode = 41701
                Case 71 To 74.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4180
                    result.SubAreaCode = 41801
                Case 75 To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3140
                    result.SubAreaCode = 31401
                Case 80 To 89.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3190
                    result.SubAreaCode = 31901

                Case 90 To 97.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7030
                    result.SubAreaCode = 70301
                Case 98 To 99.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7070
                    result.SubAreaCode = 70701
                Case 100 To 102.99999D
                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7080
                    result.SubAreaCode = 70801
                Case 103 To 104.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 7350
                    result.SubAreaCode = 73501
                Case 105 To 109.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 7360
                    result.SubAreaCode = 73601
                Case 110 To 116.99999D
                    result.SeismicRegion = 25
                    result.GeoAreaCode = 3010
                    result.SubAreaCode = 30101
                Case 117 To 117.99999D
                    result.SeismicRegion = 22
                    ' Code 2480 is used here and again for 126 to 127.99999, the long form of the
                    ' repeated 248.
                    result.GeoAreaCode = 2480
                    result.SubAreaCode = 24801
                Case 118 To 119.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2520
                    result.SubAreaCode = 25201
                Case 120 To 120.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2530
                    result.SubAreaCode = 25301
                Case 121 To 122.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2540
                    result.SubAreaCode = 25401
                Case 123 To 123.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2550
                    result.SubAreaCode = 25501
                Case 124 To 125.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2560
                    result.SubAreaCode = 25601
                Case 126 To 127.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2480
                    result.SubAreaCode = 24801

                Case 128 To 130.99999D
                    result.SeismicRegion = 22
                    result.GeoAreaCode = 2600
                    result.SubAreaCode = 26001
                ' The seismic region is 17, the same as in the short table's band, so only the
                ' area codes differ between the two tables.
                Case 131 To 141.99999D
                    result.SeismicRegion = 17 'dont change again
                    'Disliad Kushiro can span 2
                    result.GeoAreaCode = 2090
                    result.SubAreaCode = 20901
                Case 142 To 145.99999D
                    result.SeismicRegion = 17
                    result.GeoAreaCode = 2100
                    result.SubAreaCode = 21001

                Case 146 To 158.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6140
                    result.SubAreaCode = 61401
                ' 6150 and 61501 are used here and again by the catch-all below, mirroring 615 in
                ' the short table.
                Case 159 To 160.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6150
                    result.SubAreaCode = 61501
                Case 161 To 163.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6160
                    result.SubAreaCode = 61601
                Case 164 To 166.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6170
                    result.SubAreaCode = 61701
                ' No upper bound here either. 200 gives region 39 with 6150 and 61501. Values
                ' below -180 still match nothing, in this table as in the other.
                Case Is >= 167
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6150
                    result.SubAreaCode = 61501
            End Select
        End If
        ' A longitude that matched no case comes back with RegionCodes's fields left as the constructor
        ' set them, because no branch assigns anything outside a matching case.
        Return result
    End Function

#End Region

End Class
