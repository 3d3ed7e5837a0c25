' Classifies a decimal longitude into a RegionCodes record holding a seismic region, a geographic
' area code and a sub-area code. The method picks one of two longitude tables by the GLRegions
' flag, tests that table's bands in order and fills a new record from the first band that contains
' Lon. Both tables give each band the same seismic region. The GLRegions table multiplies each
' area code by ten and builds the sub-area as that value times ten plus one, so plain code 679
' becomes 6790 and 67901. Nothing is shared between calls, so calls may come in any order.
Imports System.Math


Partial Public Class MireZa

    'This is called for lat and lon locations defined in "l182.gsp" where the county if coded 600-pacific, trust ter, 605-offshore atlantic
    Private Function N600To605(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Both tables use the same longitude band edges and seismic regions, so a band edge moved
        ' in one must be moved in the other. A Lon below -180 matches no case and returns the RegionCodes
        ' exactly as its constructor left it.
        Dim RSRV As New RegionCodes
        ' Without GLRegions, each band's area and sub-area codes are equal.
        If Not GLRegions Then
            ' Select Case tests the cases top to bottom and stops at the first match. Each band
            ' runs from a whole-degree edge up to 0.00001 below the next edge, so a whole-number
            ' Lon such as -168 falls in the band that starts at it.
            Select Case Lon
                ' For example, Lon = -170 is at least -180 and at most -168.00001, so it lands
                ' here and yields seismic region 1 with area and sub-area 3.
                Case -180 To -168.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 3
                    RSRV.SubAreaCode = 3
                Case -168 To -152.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 2
                    RSRV.SubAreaCode = 2
                Case -152 To -148.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 14
                    RSRV.SubAreaCode = 14
                ' Area 2 covers two separate ranges, -168 to -152 and -148 to -142, with area 14
                ' between them; Lon = -150 therefore gets 14, while -145 gets 2 again.
                Case -148 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 2
                    RSRV.SubAreaCode = 2
                Case -142 To -139.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 19
                    RSRV.SubAreaCode = 19
                Case -139 To -124.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 18
                    RSRV.SubAreaCode = 18
                ' Seismic region 42 is not one contiguous range: it appears here, again at -49 to
                ' -42 and again at 130 to 173, each time with a different area code.
                Case -124 To -94.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 679
                    RSRV.SubAreaCode = 679
                Case -94 To -78.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 440
                    RSRV.SubAreaCode = 440
                Case -78 To -69.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 443
                    RSRV.SubAreaCode = 443
                Case -69 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 442
                    RSRV.SubAreaCode = 442
                Case -65 To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 445
                    RSRV.SubAreaCode = 445
                Case -64 To -49.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 444
                    RSRV.SubAreaCode = 444
                Case -49 To -42.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 680
                    RSRV.SubAreaCode = 680
                Case -42 To -31.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -31 To -27.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 738
                    RSRV.SubAreaCode = 738
                ' Area 402 resumes here after the area 738 band, so -35 and -10 both yield region
                ' 32 and area 402.
                Case -27 To -4.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -4 To -0.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 533
                    RSRV.SubAreaCode = 533
                ' From zero upward the upper bounds are written ending in .99999 rather than as
                ' the next edge minus 0.00001; Lon = 0 matches here and 4 moves on to the next
                ' band.
                Case 0 To 3.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 534
                    RSRV.SubAreaCode = 534
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 535
                    RSRV.SubAreaCode = 535
                Case 12 To 18.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 536
                    RSRV.SubAreaCode = 536
                Case 19 To 26.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 721
                    RSRV.SubAreaCode = 721
                Case 27 To 28.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 723
                    RSRV.SubAreaCode = 723
                Case 29 To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 724
                    RSRV.SubAreaCode = 724
                ' Only this band, 55 up to 63, uses seismic region 29, breaking the run of region
                ' 49 bands on either side.
                Case 55 To 62.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 335
                    RSRV.SubAreaCode = 335
                Case 63 To 84.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 725
                    RSRV.SubAreaCode = 725
                Case 85 To 129.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 726
                    RSRV.SubAreaCode = 726
                Case 130 To 172.99999D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 671
                    RSRV.SubAreaCode = 671
                ' This case has no upper limit, so every Lon of 173 or more, including values past
                ' 180, gets the same codes as the band starting at -180; 175 and -175 both give
                ' region 1 with area 3.
                Case Is >= 173
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 3
                    RSRV.SubAreaCode = 3
            End Select
        Else
            ' Same bands as above with expanded codes; for Lon = -150 this table yields region 1,
            ' area 140 and sub-area 1401, where the other table gives 14 and 14.
            Select Case Lon
                Case -180 To -168.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 301
                Case -168 To -152.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 20
                    RSRV.SubAreaCode = 201
                Case -152 To -148.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 140
                    RSRV.SubAreaCode = 1401
                Case -148 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 20
                    RSRV.SubAreaCode = 201
                Case -142 To -139.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 190
                    RSRV.SubAreaCode = 1901
                Case -139 To -124.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 180
                    RSRV.SubAreaCode = 1801
                ' Plain area 679 becomes 6790 and 67901 here, the pattern every band in this table
                ' follows, so a new band's codes here can be derived from its plain-table code.
                Case -124 To -94.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6790
                    RSRV.SubAreaCode = 67901
                Case -94 To -78.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4400
                    RSRV.SubAreaCode = 44001
                Case -78 To -69.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4430
                    RSRV.SubAreaCode = 44301
                Case -69 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4420
                    RSRV.SubAreaCode = 44201
                Case -65 To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4450
                    RSRV.SubAreaCode = 44501
                Case -64 To -49.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4440
                    RSRV.SubAreaCode = 44401
                Case -49 To -42.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6800
                    RSRV.SubAreaCode = 68001
                Case -42 To -31.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -31 To -27.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 7380
                    RSRV.SubAreaCode = 73801
                Case -27 To -4.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -4 To -0.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5330
                    RSRV.SubAreaCode = 53301
                Case 0 To 3.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5340
                    RSRV.SubAreaCode = 53401
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5350
                    RSRV.SubAreaCode = 53501
                Case 12 To 18.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5360
                    RSRV.SubAreaCode = 53601
                Case 19 To 26.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7210
                    RSRV.SubAreaCode = 72101
                Case 27 To 28.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7230
                    RSRV.SubAreaCode = 72301
                Case 29 To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7240
                    RSRV.SubAreaCode = 72401
                ' Region 29 is again confined to this one band, with area 3350 and sub-area 33501.
                Case 55 To 62.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3350
                    RSRV.SubAreaCode = 33501
                Case 63 To 84.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7250
                    RSRV.SubAreaCode = 72501
                Case 85 To 129.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7260
                    RSRV.SubAreaCode = 72601
                Case 130 To 172.99999D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6710
                    RSRV.SubAreaCode = 67101
                ' Open-ended like its twin in the plain table, so longitudes from 173 on wrap to
                ' the -180 band's codes 30 and 301.
                Case Is >= 173
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 301
            End Select
        End If
        ' Each call sets values from only one table, chosen by GLRegions.
        Return RSRV
    End Function

End Class
