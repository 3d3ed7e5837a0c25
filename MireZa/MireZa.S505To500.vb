' Maps a longitude to a seismic region, a geographic area code and a sub-area code by finding the
' first longitude band that holds it, in one of two code tables picked by a flag. The one private
' function in this part of MireZa builds a fresh RegionCodes for each call, fills its three fields
' from the matching band, and returns it. It reads and writes no shared state, so calls can come
' in any order.
Imports MireZa.DateTime
Imports MireZa.UtilitiesLU

Partial Public Class MireZa

    '#########################################################################################
    '#########################################################################################
    '#########################################################################################
    '-----------------------------------------------------------------------------------------
    '
    ' RegionCodes Lookup Procedures
    '
    '#########################################################################################
    '#########################################################################################
    '#########################################################################################
    Private Function S505To500(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' Returns the codes of the first band in the chosen table that contains Lon. A Lon below
        ' -180 matches no band, and p is returned with its fields as New RegionCodes left them.
        Dim p As New RegionCodes
        ' When GLRegions is False, sub-area equals geo area. When True, geo area is ten times the False
        ' code and sub-area is geo area times ten plus one (690 becomes 6900 and 69001). Some band
        ' edges also differ between the tables.
        If GLRegions = False Then
            ' Bands run from west to east. Both ends of each band are inclusive. Each upper bound
            ' sits one hundred-thousandth below where the next band starts, so a whole-degree
            ' border such as -170 falls only in the band to its east.
            Select Case Lon
                Case -180 To -170.00001D
                    p.SeismicRegion = 43
                    p.GeoAreaCode = 690
                    p.SubAreaCode = 690
                ' This band is 45 degrees wide and has region 39, which no other band in either
                ' table uses. For example, -150 gives region 39 and area 632.
                Case -170 To -125.00001D
                    p.SeismicRegion = 39
                    p.GeoAreaCode = 632
                    p.SubAreaCode = 632
                Case -125 To -105.00001D
                    p.SeismicRegion = 43
                    p.GeoAreaCode = 684
                    p.SubAreaCode = 684
                Case -105 To -83.00001D
                    p.SeismicRegion = 43
                    p.GeoAreaCode = 692
                    p.SubAreaCode = 692

                ' Example: -80.25 lies between -83 and -76.00001, so it gives region 9 and area
                ' 143.
                Case -83 To -76.00001D
                    p.SeismicRegion = 9
                    p.GeoAreaCode = 143
                    p.SubAreaCode = 143
                Case -76 To -72.00001D
                    p.SeismicRegion = 9
                    p.GeoAreaCode = 144
                    p.SubAreaCode = 144
                ' This band covers only -72 up to just under -71. In the True table the matching
                ' band runs from -73, so -72.5 gives area 144 here but area 1450 there.
                Case -72 To -71.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 145
                    p.SubAreaCode = 145
                Case -71 To -68.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 146
                    p.SubAreaCode = 146
                ' Region 32 with area 409 comes back at -55 To -34.00001. The bands in between are
                ' not adjacent to it, so -60 falls between the two and gives region 10, area 148.
                Case -68 To -65.00001D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 409
                    p.SubAreaCode = 409
                Case -65 To -55.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 148
                    p.SubAreaCode = 148
                Case -55 To -34.00001D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 409
                    p.SubAreaCode = 409
                ' In the True table the 409 band reaches -32.00001, so a longitude of -33 gives
                ' area 152 here but area 4090 there.
                Case -34 To -26.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 152
                    p.SubAreaCode = 152
                Case -26 To -10.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 156
                    p.SubAreaCode = 156
                Case -10 To -2.00001D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 410
                    p.SubAreaCode = 410
                Case -2 To 8.99999D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 412
                    p.SubAreaCode = 412
                Case 9 To 19.99999D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 413
                    p.SubAreaCode = 413
                Case 20 To 31.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 430
                    p.SubAreaCode = 430
                Case 32 To 43.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 431
                    p.SubAreaCode = 431
                Case 44 To 56.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 432
                    p.SubAreaCode = 432
                ' Area 425 appears again at 80 To 95.99999. The longitudes between those two
                ' bands, 63 to 79.99999, map to 433 and 436 instead.
                Case 57 To 62.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 425
                    p.SubAreaCode = 425
                Case 63 To 75.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 433
                    p.SubAreaCode = 433
                ' Select Case takes the first matching case. The band above stops at 75.99999,
                ' so this band receives 76 up to 79.99999.
                Case 76 To 79.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 436
                    p.SubAreaCode = 436
                ' Example: 90 falls here and gives region 33, area 425, the same codes as 60 gets
                ' from the 57 band.
                Case 80 To 95.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 425
                    p.SubAreaCode = 425
                Case 96 To 113.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 435
                    p.SubAreaCode = 435
                Case 114 To 141.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 742
                    p.SubAreaCode = 742
                ' This is the only band with region 45, in both tables.
                Case 142 To 149.99999D
                    p.SeismicRegion = 45
                    p.GeoAreaCode = 700
                    p.SubAreaCode = 700
                Case 150 To 161.99999D
                    p.SeismicRegion = 11
                    p.GeoAreaCode = 165
                    p.SubAreaCode = 165
                Case 162 To 169.99999D
                    p.SeismicRegion = 11
                    p.GeoAreaCode = 166
                    p.SubAreaCode = 166
                ' The band has no upper bound, so any Lon of 170 or more gets region 11, area 168,
                ' and that includes values past 180. For example, 170.2 gives 168 here, but 1660
                ' in the True table, whose last band starts at 170.5.
                Case Is >= 170
                    p.SeismicRegion = 11
                    p.GeoAreaCode = 168
                    p.SubAreaCode = 168
            End Select
        Else
            ' The True table walks the same bands with ten-fold codes, but its edges differ at
            ' -73, -67, -32, -24, 161 and 170.5, where the False table uses -72, -68, -34, -26,
            ' 162 and 170.
            Select Case Lon
                Case -180 To -170.00001D
                    p.SeismicRegion = 43
                    p.GeoAreaCode = 6900
                    p.SubAreaCode = 69001
                Case -170 To -125.00001D
                    p.SeismicRegion = 39
                    p.GeoAreaCode = 6320
                    p.SubAreaCode = 63201
                Case -125 To -105.00001D
                    p.SeismicRegion = 43
                    p.GeoAreaCode = 6840
                    p.SubAreaCode = 68401
                Case -105 To -83.00001D
                    p.SeismicRegion = 43
                    p.GeoAreaCode = 6920
                    p.SubAreaCode = 69201

                Case -83 To -76.00001D
                    p.SeismicRegion = 9
                    p.GeoAreaCode = 1430
                    p.SubAreaCode = 14301
                ' This band ends at -73.00001 rather than -72.00001, so -72.5 moves on to the next
                ' band, area 1450.
                Case -76 To -73.00001D
                    p.SeismicRegion = 9
                    p.GeoAreaCode = 1440
                    p.SubAreaCode = 14401
                Case -73 To -71.00001D
                    p.SeismicRegion = 9
                    p.GeoAreaCode = 1450
                    p.SubAreaCode = 14501
                ' Here the region is 9 where the False table gives 10. For example, -69.5 gives
                ' region 9, area 1460 here and region 10, area 146 there. Also, -67.5 lands in
                ' this band, while the False table sends it to area 409.
                Case -71 To -67.00001D
                    p.SeismicRegion = 9
                    p.GeoAreaCode = 1460
                    p.SubAreaCode = 14601
                ' This 409-family band is one degree narrower than its False counterpart, so -67.5
                ' falls through to the band above and -66 lands here.
                Case -67 To -65.00001D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 4090
                    p.SubAreaCode = 40901
                Case -65 To -55.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 1480
                    p.SubAreaCode = 14801
                ' This band ends at -32.00001, two degrees further east than the -34 border in the
                ' False table. -33 and -32.5 therefore give area 4090 here.
                Case -55 To -32.00001D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 4090
                    p.SubAreaCode = 40901
                ' Because of the shift, this band covers -32 to -24.00001, so -25 gives area 1520
                ' here but area 156 in the False table.
                Case -32 To -24.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 1520
                    p.SubAreaCode = 15201
                Case -24 To -10.00001D
                    p.SeismicRegion = 10
                    p.GeoAreaCode = 1560
                    p.SubAreaCode = 15601
                Case -10 To -2.00001D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 4100
                    p.SubAreaCode = 41001
                Case -2 To 8.99999D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 4120
                    p.SubAreaCode = 41201
                Case 9 To 19.99999D
                    p.SeismicRegion = 32
                    p.GeoAreaCode = 4130
                    p.SubAreaCode = 41301
                Case 20 To 31.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4300
                    p.SubAreaCode = 43001
                Case 32 To 43.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4310
                    p.SubAreaCode = 43101
                Case 44 To 56.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4320
                    p.SubAreaCode = 43201
                Case 57 To 62.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4250
                    p.SubAreaCode = 42501
                ' This band ends at 75.99999, so 76 goes to 4360 here, as it goes to 436 in the
                ' False table.
                Case 63 To 75.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4330
                    p.SubAreaCode = 43301
                Case 76 To 79.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4360
                    p.SubAreaCode = 43601
                Case 80 To 95.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4250
                    p.SubAreaCode = 42501
                Case 96 To 113.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 4350
                    p.SubAreaCode = 43501
                Case 114 To 141.99999D
                    p.SeismicRegion = 33
                    p.GeoAreaCode = 7420
                    p.SubAreaCode = 74201
                Case 142 To 149.99999D
                    p.SeismicRegion = 45
                    p.GeoAreaCode = 7000
                    p.SubAreaCode = 70001
                ' This band ends one degree sooner than the False table's 150 To 161.99999.
                Case 150 To 160.99999D
                    p.SeismicRegion = 11
                    p.GeoAreaCode = 1650
                    p.SubAreaCode = 16501
                ' This band takes in 161 to 161.99999, which the False table maps to 165, and it
                ' extends to 170.49999. For example, 161.5 gives area 1660 here and area 165
                ' there.
                Case 161 To 170.49999D
                    p.SeismicRegion = 11
                    p.GeoAreaCode = 1660
                    p.SubAreaCode = 16601
                ' Like the open-ended False band, this one has no upper bound, but it starts half
                ' a degree later, at 170.5, so 170.5 and anything larger give area 1680.
                Case Is >= 170.5D
                    p.SeismicRegion = 11
                    p.GeoAreaCode = 1680
                    p.SubAreaCode = 16801
            End Select
        End If
        ' p is created anew on each call, so changes a caller makes to the result do not carry
        ' into later lookups.
        Return p
    End Function
End Class
