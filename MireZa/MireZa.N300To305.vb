Partial Public Class MireZa
    ''' <summary>
    ''' Picks one of two coding schemes for a longitude in degrees. When GLRegions is False it returns the
    ''' standard codes, and when True the detailed codes. Both schemes use the same band edges and
    ''' the same SeismicRegion for each band. Only the area codes differ.
    ''' </summary>
    Private Function N300To305(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no band, this instance is returned without this method setting any of its
        ' fields.
        Dim RSRVOut As New RegionCodes
        ' Lon is floored to five decimal places so that it always lands on or below a band's upper bound.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        '-------------- NFIP Criteria ----------------
        If Not GLRegions Then
            ' Select Case tests the bands top to bottom and stops at the first match. The bands
            ' don't overlap, so only the open-ended last case depends on its position. Every bound
            ' is a Decimal, so comparisons against Lon are exact and have no binary rounding at
            ' the edges.
            Select Case Lon
                ' Each band includes its lower whole degree. On the negative side it stops 0.00001
                ' below the next band. A value strictly inside that gap, such as -165.000005,
                ' is floored into the lower band. Anything below -180 matches no case and falls through unset.
                Case -180 To -165.00001@
                    'Northwestern Alaska
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 612
                    RSRVOut.SubAreaCode = 612
                Case -165 To -122.00001@
                    'Southwestern Alaska
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 611
                    RSRVOut.SubAreaCode = 611
                Case -122 To -117.00001@
                    'California 
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 47
                    RSRVOut.SubAreaCode = 47
                Case -117 To -115.00001@
                    'Narrow California and Nevada
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 48
                    RSRVOut.SubAreaCode = 48
                Case -115 To -113.00001@
                    'Narrow Nevada
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 49
                    RSRVOut.SubAreaCode = 49
                Case -113 To -109.00001@
                    'Western Utah and Eastern Nevada
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 50
                    RSRVOut.SubAreaCode = 50
                Case -109 To -106.00001@
                    'Western Colorado
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 521
                    RSRVOut.SubAreaCode = 521
                Case -106 To -104.00001@
                    'Eastern Colorado and northern New Mexico
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 518
                    RSRVOut.SubAreaCode = 518
                Case -104 To -100.00001@
                    'Western Kansas & Nebraska, North Dakota & Nebraska, South Dakota & Minnesota
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 498
                    RSRVOut.SubAreaCode = 498
                Case -100 To -95.00001@
                    'Eastern South Dakota and Nebraska, Most of Minnesota
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 500
                    RSRVOut.SubAreaCode = 500
                Case -95 To -94.00001@
                    'Most of Kansas
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 503
                    RSRVOut.SubAreaCode = 503
                Case -94 To -90.00001@
                    'Missouri, Minnesota, Eastern Oklahoma, Eastern Texas, Western Kentucky
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 504
                    RSRVOut.SubAreaCode = 504
                Case -90 To -88.00001@
                    'Eastern Minnesota, Iowa, Missouri, Arkansas, Louisiana, Mississippi, Georgia, Alabama, Tennessee, Kentucky, Illinois, Indiana, Delaware, NJ, NY, 
                    'Southeast Tennesse (Bradley County), Pennsylvania, Northern Georgia, Southwestern North Carolina, Northwestern South Carolina
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 505
                    RSRVOut.SubAreaCode = 505
                Case -88 To -83.00001@
                    'Wisconsin, Michigan, Indiana, Ohio
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 508
                    RSRVOut.SubAreaCode = 508
                Case -83 To -81.00001@
                    'Ohio, Western Pennsylvania
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 510
                    RSRVOut.SubAreaCode = 510
                Case -81 To -69.00001@
                    'East coast from Georgia to Main and Eastern Kentucky
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 513
                    RSRVOut.SubAreaCode = 513
                Case -69 To -46.00001@
                    'Maine, northern New Hampshire, and Vermont
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 402
                    RSRVOut.SubAreaCode = 402
                Case -46 To -36.00001@
                    'Massachusetts & Southern New Hampshire
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 403
                    RSRVOut.SubAreaCode = 403
                ' This band reuses 402, the same codes as the -69 To -46.00001 band. Two separate
                ' longitude ranges therefore map to one area.
                Case -36 To -22.00001@
                    'Southern Maine
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 402
                    RSRVOut.SubAreaCode = 402
                    'Gulf of Mexico , Texas, Louisiana, Misissippi, Alabama, Gulf Coast of Florida
                Case -22 To -10.00001@
                    'Gulf of Mexico, South Texas
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 394
                    RSRVOut.SubAreaCode = 394
                Case -10 To -3.00001@
                    'Gulf of Mexico, Mid Texas
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 395
                    RSRVOut.SubAreaCode = 395
                ' This band spans zero, so a Lon of exactly 0 lands here. From this point the
                ' upper bounds switch to the x.99999 form. Each still leaves a 0.00001 gap below
                ' the next whole degree: a value such as 8.999995 is floored to 8.99999.
                Case -3 To 8.99999@
                    'Gulf of Mexico, North Texas and Eastern Texas
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 396
                    RSRVOut.SubAreaCode = 396
                ' This band is a single degree wide. Only 9 up to 9.99999 maps to 397, and the
                ' same applies to the 49 and 65 bands.
                Case 9 To 9.99999@
                    'Western Louisiana
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 397
                    RSRVOut.SubAreaCode = 397
                Case 10 To 24.99999@
                    'Southeast Louisiana, Mississippi, Alabama, Florida
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 401
                    RSRVOut.SubAreaCode = 401
                Case 25 To 33.99999@
                    'Florida Keys and Straits
                    RSRVOut.SeismicRegion = 37
                    RSRVOut.GeoAreaCode = 553
                    RSRVOut.SubAreaCode = 553
                Case 34 To 36.99999@
                    'Southeast and South Florida
                    RSRVOut.SeismicRegion = 30
                    RSRVOut.GeoAreaCode = 373
                    RSRVOut.SubAreaCode = 373
                Case 37 To 42.99999@
                    'Northeast Florida and Georgia
                    RSRVOut.SeismicRegion = 30
                    RSRVOut.GeoAreaCode = 374
                    RSRVOut.SubAreaCode = 374
                Case 43 To 46.99999@
                    'Central and Western North Carolina
                    RSRVOut.SeismicRegion = 30
                    RSRVOut.GeoAreaCode = 375
                    RSRVOut.SubAreaCode = 375
                Case 47 To 48.99999@
                    'Northeast South Carolina and Southeast North Carolina
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 346
                    RSRVOut.SubAreaCode = 346
                Case 49 To 49.99999@
                    'Eastern South Carolina
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 347
                    RSRVOut.SubAreaCode = 347
                Case 50 To 60.99999@
                    'Virginia, West Virginia, Maryland
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 348
                    RSRVOut.SubAreaCode = 348
                Case 61 To 64.99999@
                    'Delaware, New Jersey
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 350
                    RSRVOut.SubAreaCode = 350
                Case 65 To 65.99999@
                    'Eastern New York
                    RSRVOut.SeismicRegion = 47
                    RSRVOut.GeoAreaCode = 709
                    RSRVOut.SubAreaCode = 709
                Case 66 To 72.99999@
                    'Long Island
                    RSRVOut.SeismicRegion = 47
                    RSRVOut.GeoAreaCode = 710
                    RSRVOut.SubAreaCode = 710
                Case 73 To 74.99999@
                    'Central New York
                    RSRVOut.SeismicRegion = 47
                    RSRVOut.GeoAreaCode = 712
                    RSRVOut.SubAreaCode = 712
                Case 75 To 78.99999@
                    'Western New York and Northwestern Pennsylvania
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 308
                    RSRVOut.SubAreaCode = 308
                Case 79 To 80.99999@
                    'Eastern Ohio and Western Pennsylvania
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 305
                    RSRVOut.SubAreaCode = 305
                Case 81 To 98.99999@
                    'Series of northwest states including Montana, Wyoming, Idaho, Washington, Oregon, and Northern California
                    'Northwestern North Dakota
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 306
                    RSRVOut.SubAreaCode = 306
                Case 99 To 108.99999@
                    'Northeastern North Dakota and Northwestern Minnesota
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 307
                    RSRVOut.SubAreaCode = 307
                Case 109 To 122.99999@
                    'Southern Texas to the Mexican Border
                    RSRVOut.SeismicRegion = 41
                    RSRVOut.GeoAreaCode = 664
                    RSRVOut.SubAreaCode = 664
                Case 123 To 125.99999@
                    'Border towns
                    RSRVOut.SeismicRegion = 41
                    RSRVOut.GeoAreaCode = 666
                    RSRVOut.SubAreaCode = 666
                Case 126 To 128.99999@
                    'Southern Arizona
                    RSRVOut.SeismicRegion = 20
                    RSRVOut.GeoAreaCode = 234
                    RSRVOut.SubAreaCode = 234
                Case 129 To 131.99999@
                    'Southeastern California and Western Arizona
                    RSRVOut.SeismicRegion = 20
                    RSRVOut.GeoAreaCode = 235
                    RSRVOut.SubAreaCode = 235
                Case 132 To 136.99999@
                    'Central California
                    RSRVOut.SeismicRegion = 20
                    RSRVOut.GeoAreaCode = 237
                    RSRVOut.SubAreaCode = 237
                Case 137 To 143.99999@
                    'Northern California
                    RSRVOut.SeismicRegion = 18
                    RSRVOut.GeoAreaCode = 211
                    RSRVOut.SubAreaCode = 211
                ' This reuses 611, the codes of the -165 To -122.00001 band, so both ends of the
                ' scale can produce the same area.
                Case 144 To 176.99999@
                    'Alaska Panhandle
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 611
                    RSRVOut.SubAreaCode = 611
                ' This case is open-ended, so any value of 177 or more, including values past 180,
                ' returns the 612 codes. Values between 176.99999 and 177 are floored into the band below. Keep this
                ' case last if bands are added after it.
                Case Is >= 177
                    'Western Aleutian Islands
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 612
                    RSRVOut.SubAreaCode = 612
            End Select
        Else
            'GLR Criteria 
            Select Case Lon
                ' The band edges are copied from the standard scheme. The same gaps below each
                ' whole degree apply, and so do the unset result for values below -180 and the
                ' open top case.
                Case -180 To -165.00001@
                    'Aleutian NW
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 6120
                    RSRVOut.SubAreaCode = 61201
                Case -165 To -122.00001@
                    'Aleutian SE
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 6110
                    RSRVOut.SubAreaCode = 61101
                Case -122 To -117.00001@
                    'West 
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 470
                    RSRVOut.SubAreaCode = 4701
                Case -117 To -115.00001@
                    'Southwest East
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 480
                    RSRVOut.SubAreaCode = 4801
                Case -115 To -113.00001@
                    'Southwest West 
                    RSRVOut.SeismicRegion = 4
                    RSRVOut.GeoAreaCode = 490
                    RSRVOut.SubAreaCode = 4901
                Case -113 To -109.00001@
                    'Central West-East
                    RSRVOut.SeismicRegion = 4
                    ' 500 here is the standard code 50 times 10. It is not the standard 500 of the
                    ' -100 band, which becomes 5000 below. The same number can mean different
                    ' bands in the two schemes.
                    RSRVOut.GeoAreaCode = 500
                    RSRVOut.SubAreaCode = 5001
                Case -109 To -106.00001@
                    'Central Southwest-East
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5210
                    RSRVOut.SubAreaCode = 52101
                Case -106 To -104.00001@
                    'Central Southeast-West
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5180
                    RSRVOut.SubAreaCode = 51801
                Case -104 To -100.00001@
                    'Central Southeast-East
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 4980
                    RSRVOut.SubAreaCode = 49801
                Case -100 To -95.00001@
                    'Central East-West 
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5000
                    RSRVOut.SubAreaCode = 50001
                Case -95 To -94.00001@
                    'Central Southwest-West 
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5030
                    RSRVOut.SubAreaCode = 50301
                Case -94 To -90.00001@
                    'Central West-West 
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5040
                    RSRVOut.SubAreaCode = 50401
                Case -90 To -88.00001@
                    'Central
                    'Eastern Central
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5050
                    RSRVOut.SubAreaCode = 50501
                Case -88 To -83.00001@
                    'Northern Central
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5080
                    RSRVOut.SubAreaCode = 50801
                Case -83 To -81.00001@
                    'Northeast Central-West
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5100
                    RSRVOut.SubAreaCode = 51001
                Case -81 To -69.00001@
                    'Northeast Central-East and Southeast
                    RSRVOut.SeismicRegion = 34
                    RSRVOut.GeoAreaCode = 5130
                    RSRVOut.SubAreaCode = 51301
                Case -69 To -46.00001@
                    'NorthWest-East
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 4020
                    RSRVOut.SubAreaCode = 40201
                Case -46 To -36.00001@
                    'NorthEast East-East
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 4030
                    RSRVOut.SubAreaCode = 40301
                Case -36 To -22.00001@
                    'NorthEast Central-East
                    RSRVOut.SeismicRegion = 32
                    ' This band repeats 4020 and 40201 from the -69 To -46.00001 band, matching
                    ' the reuse of 402 in the standard scheme.
                    RSRVOut.GeoAreaCode = 4020
                    RSRVOut.SubAreaCode = 40201
                    'Gulf of Mexico , Texas, Louisiana, Misissippi, Alabama, Gulf Coast of Florida
                Case -22 To -10.00001@
                    'South SE
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 3940
                    RSRVOut.SubAreaCode = 39401
                Case -10 To -3.00001@
                    'South NE
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 3950
                    RSRVOut.SubAreaCode = 39501
                Case -3 To 8.99999@
                    'South SW
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 3960
                    RSRVOut.SubAreaCode = 39601
                Case 9 To 9.99999@
                    'South NW'
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 3970
                    RSRVOut.SubAreaCode = 39701
                Case 10 To 24.99999@
                    'Southeast Central-East
                    RSRVOut.SeismicRegion = 31
                    RSRVOut.GeoAreaCode = 4010
                    RSRVOut.SubAreaCode = 40101
                Case 25 To 33.99999@
                    'Southeast Central-Southeast
                    RSRVOut.SeismicRegion = 37
                    RSRVOut.GeoAreaCode = 5530
                    RSRVOut.SubAreaCode = 55301
                Case 34 To 36.99999@
                    'Southeast Central-Center-East
                    RSRVOut.SeismicRegion = 30
                    RSRVOut.GeoAreaCode = 3730
                    RSRVOut.SubAreaCode = 37301
                Case 37 To 42.99999@
                    'Southeast Tallahassee
                    RSRVOut.SeismicRegion = 30
                    RSRVOut.GeoAreaCode = 3740
                    RSRVOut.SubAreaCode = 37401
                Case 43 To 46.99999@
                    'Southeast Central-Southwest
                    RSRVOut.SeismicRegion = 30
                    RSRVOut.GeoAreaCode = 3750
                    RSRVOut.SubAreaCode = 37501
                Case 47 To 48.99999@
                    'Savannah Central-Northwest
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 3460
                    RSRVOut.SubAreaCode = 34601
                Case 49 To 49.99999@
                    'Savannah Hampton Northeast
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 3470
                    RSRVOut.SubAreaCode = 34701
                Case 50 To 60.99999@
                    'Savannah Central-East
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 3480
                    RSRVOut.SubAreaCode = 34801
                Case 61 To 64.99999@
                    'Savannah Southwest-Northwest
                    RSRVOut.SeismicRegion = 29
                    RSRVOut.GeoAreaCode = 3500
                    RSRVOut.SubAreaCode = 35001
                Case 65 To 65.99999@
                    'Central New_York
                    RSRVOut.SeismicRegion = 47
                    RSRVOut.GeoAreaCode = 7090
                    RSRVOut.SubAreaCode = 70901
                Case 66 To 72.99999@
                    'Eastern New_York
                    RSRVOut.SeismicRegion = 47
                    RSRVOut.GeoAreaCode = 7100
                    RSRVOut.SubAreaCode = 71001
                Case 73 To 74.99999@
                    'Long Sland
                    RSRVOut.SeismicRegion = 47
                    RSRVOut.GeoAreaCode = 7120
                    RSRVOut.SubAreaCode = 71201
                Case 75 To 78.99999@
                    'Southwest New_York
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 3080
                    RSRVOut.SubAreaCode = 30801
                Case 79 To 80.99999@
                    'NorthEast Pennsylvania
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 3050
                    RSRVOut.SubAreaCode = 30501
                Case 81 To 98.99999@
                    'Northwest US 
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 3060
                    RSRVOut.SubAreaCode = 30601
                Case 99 To 108.99999@
                    'Northcentral US
                    RSRVOut.SeismicRegion = 26
                    RSRVOut.GeoAreaCode = 3070
                    RSRVOut.SubAreaCode = 30701
                Case 109 To 122.99999@
                    'Northcentral Texas to the Mexican Border
                    RSRVOut.SeismicRegion = 41
                    RSRVOut.GeoAreaCode = 6640
                    RSRVOut.SubAreaCode = 66401
                Case 123 To 125.99999@
                    'Northcentral Texas to the Mexican Border
                    RSRVOut.SeismicRegion = 41
                    RSRVOut.GeoAreaCode = 6660
                    RSRVOut.SubAreaCode = 66601
                Case 126 To 128.99999@
                    'Northwest Arizona
                    RSRVOut.SeismicRegion = 20
                    RSRVOut.GeoAreaCode = 2340
                    RSRVOut.SubAreaCode = 23401
                Case 129 To 131.99999@
                    'Northwest California & Southwest Arizona
                    RSRVOut.SeismicRegion = 20
                    RSRVOut.GeoAreaCode = 2350
                    RSRVOut.SubAreaCode = 23501
                Case 132 To 136.99999@
                    'Central California
                    RSRVOut.SeismicRegion = 20
                    RSRVOut.GeoAreaCode = 2370
                    RSRVOut.SubAreaCode = 23701
                Case 137 To 143.99999@
                    'Northernmost California
                    RSRVOut.SeismicRegion = 18
                    RSRVOut.GeoAreaCode = 2110
                    RSRVOut.SubAreaCode = 21101
                Case 144 To 176.99999@
                    'Aleutian East
                    RSRVOut.SeismicRegion = 39
                    ' This band repeats the 6110 and 61101 codes of the -165 To -122.00001 band.
                    RSRVOut.GeoAreaCode = 6110
                    RSRVOut.SubAreaCode = 61101
                ' This case is open-ended like its counterpart in the standard scheme. It catches
                ' every value of 177 or more and gives the 6120 and 61201 codes.
                Case Is >= 177
                    'Aleutian West
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 6120
                    RSRVOut.SubAreaCode = 61201
            End Select
        End If
        ' Lon reaches this return whether or not any band matched. A caller cannot tell a matched
        ' band from a miss unless the RegionCodes defaults differ from every code set here.
        Return RSRVOut
    End Function

End Class
