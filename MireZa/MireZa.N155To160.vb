Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees, within one northern latitude band, to a seismic region and area
    ''' codes. With GLRegions False the standard area code is returned and SubAreaCode repeats it. With
    ''' GLRegions True the extended codes are returned. Both branches use the same band edges and the same
    ''' SeismicRegion for each band, so a change to an edge or a region has to be made in both.
    ''' </summary>
    Private Function N155To160(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        '----------------------------------------------------------
        ' N155To160
        '----------------------------------------------------------
        Dim ret As New RegionCodes
        ' x holds Lon unchanged, and every test below compares against it.
        Dim x As Decimal
        ' Standard codes: GeoAreaCode and SubAreaCode are always given the same value in this
        ' branch.
        If Not GLRegions Then
            ' Lon is a Decimal, and every bound is either a Decimal literal or a whole number
            ' widened to Decimal, so each comparison is exact. A bound such as -172.00001D is held
            ' exactly as written, with no binary rounding that could move a value across an edge.
            x = Lon
            ' Bands are tested from west to east, and each one starts at a whole degree. Each
            ' upper bound stops 0.00001 short of the next band's start, so a longitude must have
            ' no more than five decimal places to fall into a band; a value such as -172.000005
            ' matches no band. A longitude below -180 also matches no band. In either case ret is
            ' returned as it was constructed.
            If x >= -180 AndAlso x <= -172.00001D Then
                ' Area 611 is split across three bands that are not adjacent: -180 to -172, -150
                ' to -120, and 150 to 159. Changing that area means editing all three bands, here
                ' and in the extended branch.
                ret.SeismicRegion = 39
                ' Worked example: Lon = -175.5 passes -175.5 >= -180 and -175.5 <= -172.00001, so
                ' this band returns SeismicRegion 39 and 611 in both code fields. Once one ElseIf
                ' matches, the later bands are not tested.
                ret.GeoAreaCode = 611
                ret.SubAreaCode = 611
            ElseIf x >= -172 AndAlso x <= -165.00001D Then
                ' A longitude of exactly -172 lands here and not in the band above, because -172
                ' is greater than that band's upper bound of -172.00001. Lon = -170 returns region
                ' 39 and area 619.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 619
                ret.SubAreaCode = 619
            ElseIf x >= -165 AndAlso x <= -150.00001D Then
                ' This band runs from -165 up to -150.00001. Exactly -150 is left for the next
                ' band, so the area changes from 612 to 611 at that point.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 612
                ret.SubAreaCode = 612
            ElseIf x >= -150 AndAlso x <= -120.00001D Then
                ' This band gives the same three values as the band that starts at -180. A caller
                ' that receives 611 therefore cannot tell which 611 band the longitude came from.
                ' Lon = -135 returns region 39 and area 611.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 611
                ret.SubAreaCode = 611
            ElseIf x >= -120 AndAlso x <= -115.00001D Then
                ' SeismicRegion 44 is set only in this band, in either branch, so it covers
                ' exactly -120 up to -115.00001 in this latitude band. Lon = -117 returns 44 and
                ' area 693.
                ret.SeismicRegion = 44
                ret.GeoAreaCode = 693
                ret.SubAreaCode = 693
            ElseIf x >= -115 AndAlso x <= -106.00001D Then
                ' SeismicRegion 5 is shared by seven adjacent bands from -115 up to -89.00001.
                ' Their area codes run 63, 64, 65, 66, 69, 62, 70 as longitude increases, so they
                ' are not in numeric order and cannot be computed from the longitude by
                ' arithmetic.
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 63
                ret.SubAreaCode = 63
            ElseIf x >= -106 AndAlso x <= -104.00001D Then
                ' Area 64 covers only two degrees, from -106 up to -104.00001. Lon = -105 returns
                ' region 5 and area 64, while Lon = -104 moves to area 65.
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 64
                ret.SubAreaCode = 64
            ElseIf x >= -104 AndAlso x <= -98.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 65
                ret.SubAreaCode = 65
            ElseIf x >= -98 AndAlso x <= -94.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 66
                ret.SubAreaCode = 66
            ElseIf x >= -94 AndAlso x <= -93.00001D Then
                ' This band is one degree wide. Lon = -93.5 satisfies -93.5 >= -94 and -93.5 <=
                ' -93.00001, so it returns area 69. Lon = -93 fails the upper bound and falls to
                ' area 62 in the next band.
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 69
                ret.SubAreaCode = 69
            ElseIf x >= -93 AndAlso x <= -91.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 62
                ret.SubAreaCode = 62
            ElseIf x >= -91 AndAlso x <= -89.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 70
                ret.SubAreaCode = 70
            ElseIf x >= -89 AndAlso x <= -83.00001D Then
                ' SeismicRegion 6 appears only in this band, from -89 up to -83.00001. It sits
                ' between the region 5 bands to the west and the region 7 bands to the east.
                ret.SeismicRegion = 6
                ret.GeoAreaCode = 72
                ret.SubAreaCode = 72
            ElseIf x >= -83 AndAlso x <= -64.00001D Then
                ' Region 7 covers two bands: -83 to -64 with area 94, and -64 to -59 with area 92.
                ' At -59 the region becomes 32.
                ret.SeismicRegion = 7
                ret.GeoAreaCode = 94
                ret.SubAreaCode = 94
            ElseIf x >= -64 AndAlso x <= -59.00001D Then
                ret.SeismicRegion = 7
                ret.GeoAreaCode = 92
                ret.SubAreaCode = 92
            ElseIf x >= -59 AndAlso x <= -48.00001D Then
                ' Area 402 lies on both sides of area 403, which covers -48 to -43, so it appears
                ' in two bands.
                ret.SeismicRegion = 32
                ret.GeoAreaCode = 402
                ret.SubAreaCode = 402
            ElseIf x >= -48 AndAlso x <= -43.00001D Then
                ret.SeismicRegion = 32
                ret.GeoAreaCode = 403
                ret.SubAreaCode = 403
            ElseIf x >= -43 AndAlso x <= -18.00001D Then
                ret.SeismicRegion = 32
                ret.GeoAreaCode = 402
                ret.SubAreaCode = 402
            ElseIf x >= -18 AndAlso x <= -13.00001D Then
                ' SeismicRegion 37 starts here and is kept across eleven adjacent bands up to
                ' 47.99999. That is more bands than any other unbroken run of one region in this
                ' function.
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 746
                ret.SubAreaCode = 746
            ElseIf x >= -13 AndAlso x <= -12.00001D Then
                ' Areas 744 and 745 alternate between -13 and 3 degrees. 744 covers -13 to -12 and
                ' -11 to -10, and 745 covers -12 to -11 and -10 to 3.
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 744
                ret.SubAreaCode = 744
            ElseIf x >= -12 AndAlso x <= -11.00001D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 745
                ret.SubAreaCode = 745
            ElseIf x >= -11 AndAlso x <= -10.00001D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 744
                ret.SubAreaCode = 744
            ElseIf x >= -10 AndAlso x <= 2.99999D Then
                ' From this band on, upper bounds are written as N.99999 rather than N.00001 below
                ' a negative whole degree. Both forms leave the same 0.00001 gap below the next
                ' band's start. Lon = 0 satisfies -10 <= 0 <= 2.99999 and returns 745, Lon =
                ' 2.99999 also returns 745, and Lon = 3 returns 754.
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 745
                ret.SubAreaCode = 745
            ElseIf x >= 3 AndAlso x <= 11.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 754
                ret.SubAreaCode = 754
            ElseIf x >= 12 AndAlso x <= 22.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 556
                ret.SubAreaCode = 556
            ElseIf x >= 23 AndAlso x <= 36.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 557
                ret.SubAreaCode = 557
            ElseIf x >= 37 AndAlso x <= 40.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 558
                ret.SubAreaCode = 558
            ElseIf x >= 41 AndAlso x <= 41.99999D Then
                ' Area 554 covers a single degree, from 41 up to 41.99999, between areas 558 and
                ' 555. Lon = 41.5 returns region 37 and area 554.
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 554
                ret.SubAreaCode = 554
            ElseIf x >= 42 AndAlso x <= 47.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 555
                ret.SubAreaCode = 555
            ElseIf x >= 48 AndAlso x <= 52.99999D Then
                ' The assignments below are not grouped by number. SeismicRegion changes from 37
                ' to 29, then 33, 26, 25, 22, 20 and 18 as longitude increases, and the last bands
                ' return to 39.
                ret.SeismicRegion = 29
                ' Region 29 is set only in this band. Lon = 50 returns region 29 and area 351.
                ret.GeoAreaCode = 351
                ret.SubAreaCode = 351
            ElseIf x >= 53 AndAlso x <= 60.99999D Then
                ret.SeismicRegion = 33
                ret.GeoAreaCode = 740
                ret.SubAreaCode = 740
            ElseIf x >= 61 AndAlso x <= 72.99999D Then
                ' Region 33 holds two bands: area 740 from 53 and area 417 from 61 up to 72.99999.
                ' Lon = 65 returns 33 and 417.
                ret.SeismicRegion = 33
                ret.GeoAreaCode = 417
                ret.SubAreaCode = 417
            ElseIf x >= 73 AndAlso x <= 80.99999D Then
                ret.SeismicRegion = 26
                ret.GeoAreaCode = 314
                ret.SubAreaCode = 314
            ElseIf x >= 81 AndAlso x <= 93.99999D Then
                ' Region 26 holds two bands: area 314 from 73 and area 319 from 81 up to 93.99999.
                ' Lon = 90 returns 26 and 319.
                ret.SeismicRegion = 26
                ret.GeoAreaCode = 319
                ret.SubAreaCode = 319
            ElseIf x >= 94 AndAlso x <= 98.99999D Then
                ' Region 25 spans five bands from 94 to 116.99999, with areas 298, 733, 734, 736
                ' and 301. The 734 band is one degree wide, so Lon = 106.5 returns 734 while Lon =
                ' 107 returns 736.
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 298
                ret.SubAreaCode = 298
            ElseIf x >= 99 AndAlso x <= 105.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 733
                ret.SubAreaCode = 733
            ElseIf x >= 106 AndAlso x <= 106.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 734
                ret.SubAreaCode = 734
            ElseIf x >= 107 AndAlso x <= 109.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 736
                ret.SubAreaCode = 736
            ElseIf x >= 110 AndAlso x <= 116.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 301
                ret.SubAreaCode = 301
            ElseIf x >= 117 AndAlso x <= 118.99999D Then
                ' Area 248 lies on both sides of area 249, which covers 119 to 122.
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 248
                ret.SubAreaCode = 248
            ElseIf x >= 119 AndAlso x <= 121.99999D Then
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 249
                ret.SubAreaCode = 249
            ElseIf x >= 122 AndAlso x <= 125.99999D Then
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 248
                ret.SubAreaCode = 248
            ElseIf x >= 126 AndAlso x <= 130.99999D Then
                ' Area 260 is the last band of region 22 and ends at 130.99999. Lon = 128 returns
                ' region 22 and area 260.
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 260
                ret.SubAreaCode = 260
            ElseIf x >= 131 AndAlso x <= 136.99999D Then
                ' Region 20 is set only in this band, from 131 up to 136.99999, with area 241.
                ret.SeismicRegion = 20
                ret.GeoAreaCode = 241
                ret.SubAreaCode = 241
            ElseIf x >= 137 AndAlso x <= 140.99999D Then
                ' Region 18 spans four bands from 137 to 149.99999, with areas 214, 215, 216 and
                ' 215 in that order.
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 214
                ret.SubAreaCode = 214
            ElseIf x >= 141 AndAlso x <= 144.99999D Then
                ' Area 215 lies on both sides of area 216, which covers 145 to 147.
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 215
                ret.SubAreaCode = 215
            ElseIf x >= 145 AndAlso x <= 146.99999D Then
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 216
                ret.SubAreaCode = 216
            ElseIf x >= 147 AndAlso x <= 149.99999D Then
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 215
                ret.SubAreaCode = 215
            ElseIf x >= 150 AndAlso x <= 158.99999D Then
                ' This is the third band that returns 611, after the bands starting at -180 and
                ' -150. Lon = 155 returns region 39 and 611, and Lon = 159 exactly moves to 615.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 611
                ret.SubAreaCode = 611
            ElseIf x >= 159 Then
                ' This last test has no upper bound, so every value from 159 upward returns 615,
                ' including any value above 180. There is no matching lower test, so values below
                ' -180 match nothing.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 615
                ret.SubAreaCode = 615
            End If

        Else
            ' Extended codes follow a fixed pattern: GeoAreaCode is the standard code times 10,
            ' and SubAreaCode is that value times 10 plus 1. For example, standard 611 becomes
            ' 6110 and 61101, and standard 63 becomes 630 and 6301. Every band in this branch has
            ' a single sub-area ending in 1.
            x = Lon
            ' The extended branch repeats each standard band test with the same bounds in the same
            ' order, so a given Lon reaches the band at the same position in both branches. Lon =
            ' -175.5 returns region 39 with 6110 and 61101 here, against 611 and 611 in the
            ' standard branch.
            If x >= -180 AndAlso x <= -172.00001D Then
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 6110
                ret.SubAreaCode = 61101
            ElseIf x >= -172 AndAlso x <= -165.00001D Then
                ret.SeismicRegion = 39
                ' Lon = -170 returns 6190 and 61901: 619 times 10 gives 6190, and 6190 times 10
                ' plus 1 gives 61901.
                ret.GeoAreaCode = 6190
                ret.SubAreaCode = 61901
            ElseIf x >= -165 AndAlso x <= -150.00001D Then
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 6120
                ret.SubAreaCode = 61201
            ElseIf x >= -150 AndAlso x <= -120.00001D Then
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 6110
                ret.SubAreaCode = 61101
            ElseIf x >= -120 AndAlso x <= -115.00001D Then
                ret.SeismicRegion = 44
                ' The region 44 band extends 693 to 6930 and 69301. It still covers only -120 up
                ' to -115.00001.
                ret.GeoAreaCode = 6930
                ret.SubAreaCode = 69301
            ElseIf x >= -115 AndAlso x <= -106.00001D Then
                ' The standard codes 62 to 72, 92 and 94 have two digits. Their extended
                ' GeoAreaCode therefore has three digits and SubAreaCode has four, so code lengths
                ' differ between bands.
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 630
                ' Lon = -110 returns region 5 with 630 and 6301. Code that checks the digit count
                ' will see three and four digits for these bands, but four and five for most
                ' others.
                ret.SubAreaCode = 6301
            ElseIf x >= -106 AndAlso x <= -104.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 640
                ret.SubAreaCode = 6401
            ElseIf x >= -104 AndAlso x <= -98.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 650
                ret.SubAreaCode = 6501
            ElseIf x >= -98 AndAlso x <= -94.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 660
                ret.SubAreaCode = 6601
            ElseIf x >= -94 AndAlso x <= -93.00001D Then
                ' This one-degree band keeps the standard order of 69 then 62. Lon = -93.5 returns
                ' 690 and 6901, and Lon = -92 returns 620 and 6201.
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 690
                ret.SubAreaCode = 6901
            ElseIf x >= -93 AndAlso x <= -91.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 620
                ret.SubAreaCode = 6201
            ElseIf x >= -91 AndAlso x <= -89.00001D Then
                ret.SeismicRegion = 5
                ret.GeoAreaCode = 700
                ret.SubAreaCode = 7001
            ElseIf x >= -89 AndAlso x <= -83.00001D Then
                ret.SeismicRegion = 6
                ret.GeoAreaCode = 720
                ret.SubAreaCode = 7201
            ElseIf x >= -83 AndAlso x <= -64.00001D Then
                ret.SeismicRegion = 7
                ret.GeoAreaCode = 940
                ret.SubAreaCode = 9401
            ElseIf x >= -64 AndAlso x <= -59.00001D Then
                ret.SeismicRegion = 7
                ret.GeoAreaCode = 920
                ret.SubAreaCode = 9201
            ElseIf x >= -59 AndAlso x <= -48.00001D Then
                ' The two 4020 bands and the 4030 band between them match the 402, 403, 402 split
                ' of the standard branch. Lon = -30 returns region 32, 4020 and 40201.
                ret.SeismicRegion = 32
                ret.GeoAreaCode = 4020
                ret.SubAreaCode = 40201
            ElseIf x >= -48 AndAlso x <= -43.00001D Then
                ret.SeismicRegion = 32
                ret.GeoAreaCode = 4030
                ret.SubAreaCode = 40301
            ElseIf x >= -43 AndAlso x <= -18.00001D Then
                ret.SeismicRegion = 32
                ret.GeoAreaCode = 4020
                ret.SubAreaCode = 40201
            ElseIf x >= -18 AndAlso x <= -13.00001D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 7460
                ret.SubAreaCode = 74601
            ElseIf x >= -13 AndAlso x <= -12.00001D Then
                ' The 744 and 745 alternation is kept here as 7440 and 7450, with sub-areas 74401
                ' and 74501, over the same four bands.
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 7440
                ret.SubAreaCode = 74401
            ElseIf x >= -12 AndAlso x <= -11.00001D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 7450
                ret.SubAreaCode = 74501
            ElseIf x >= -11 AndAlso x <= -10.00001D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 7440
                ret.SubAreaCode = 74401
            ElseIf x >= -10 AndAlso x <= 2.99999D Then
                ' Lon = 0 falls in this band and returns region 37, 7450 and 74501.
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 7450
                ret.SubAreaCode = 74501
            ElseIf x >= 3 AndAlso x <= 11.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 7540
                ret.SubAreaCode = 75401
            ElseIf x >= 12 AndAlso x <= 22.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 5560
                ret.SubAreaCode = 55601
            ElseIf x >= 23 AndAlso x <= 36.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 5570
                ret.SubAreaCode = 55701
            ElseIf x >= 37 AndAlso x <= 40.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 5580
                ret.SubAreaCode = 55801
            ElseIf x >= 41 AndAlso x <= 41.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 5540
                ret.SubAreaCode = 55401
            ElseIf x >= 42 AndAlso x <= 47.99999D Then
                ret.SeismicRegion = 37
                ret.GeoAreaCode = 5550
                ret.SubAreaCode = 55501
            ElseIf x >= 48 AndAlso x <= 52.99999D Then
                ret.SeismicRegion = 29
                ret.GeoAreaCode = 3510
                ret.SubAreaCode = 35101
            ElseIf x >= 53 AndAlso x <= 60.99999D Then
                ret.SeismicRegion = 33
                ' Standard code 740 already ends in zero, so its extended GeoAreaCode 7400 ends in
                ' two zeros and its SubAreaCode is 74001.
                ret.GeoAreaCode = 7400
                ret.SubAreaCode = 74001
            ElseIf x >= 61 AndAlso x <= 72.99999D Then
                ret.SeismicRegion = 33
                ret.GeoAreaCode = 4170
                ret.SubAreaCode = 41701
            ElseIf x >= 73 AndAlso x <= 80.99999D Then
                ret.SeismicRegion = 26
                ret.GeoAreaCode = 3140
                ret.SubAreaCode = 31401
            ElseIf x >= 81 AndAlso x <= 93.99999D Then
                ret.SeismicRegion = 26
                ret.GeoAreaCode = 3190
                ret.SubAreaCode = 31901
            ElseIf x >= 94 AndAlso x <= 98.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 2980
                ret.SubAreaCode = 29801
            ElseIf x >= 99 AndAlso x <= 105.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 7330
                ret.SubAreaCode = 73301
            ElseIf x >= 106 AndAlso x <= 106.99999D Then
                ' The one-degree band from 106 to 106.99999 returns 7340 and 73401, matching the
                ' 734 band of the standard branch.
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 7340
                ret.SubAreaCode = 73401
            ElseIf x >= 107 AndAlso x <= 109.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 7360
                ret.SubAreaCode = 73601
            ElseIf x >= 110 AndAlso x <= 116.99999D Then
                ret.SeismicRegion = 25
                ret.GeoAreaCode = 3010
                ret.SubAreaCode = 30101
            ElseIf x >= 117 AndAlso x <= 118.99999D Then
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 2480
                ret.SubAreaCode = 24801
            ElseIf x >= 119 AndAlso x <= 121.99999D Then
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 2490
                ret.SubAreaCode = 24901
            ElseIf x >= 122 AndAlso x <= 125.99999D Then
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 2480
                ret.SubAreaCode = 24801
            ElseIf x >= 126 AndAlso x <= 130.99999D Then
                ret.SeismicRegion = 22
                ret.GeoAreaCode = 2600
                ret.SubAreaCode = 26001
            ElseIf x >= 131 AndAlso x <= 136.99999D Then
                ret.SeismicRegion = 20
                ret.GeoAreaCode = 2410
                ret.SubAreaCode = 24101
            ElseIf x >= 137 AndAlso x <= 140.99999D Then
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 2140
                ret.SubAreaCode = 21401
            ElseIf x >= 141 AndAlso x <= 144.99999D Then
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 2150
                ret.SubAreaCode = 21501
            ElseIf x >= 145 AndAlso x <= 146.99999D Then
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 2160
                ret.SubAreaCode = 21601
            ElseIf x >= 147 AndAlso x <= 149.99999D Then
                ret.SeismicRegion = 18
                ret.GeoAreaCode = 2150
                ret.SubAreaCode = 21501
            ElseIf x >= 150 AndAlso x <= 158.99999D Then
                ' This is the third 6110 band here, matching the 611 band at 150 in the standard
                ' branch. Lon = 155 returns region 39, 6110 and 61101.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 6110
                ret.SubAreaCode = 61101
            ElseIf x >= 159 Then
                ' As in the standard branch, this test has no upper bound, so any Lon from 159
                ' upward, including values above 180, returns region 39, 6150 and 61501.
                ret.SeismicRegion = 39
                ret.GeoAreaCode = 6150
                ret.SubAreaCode = 61501
            End If
        End If

        ' ret is returned even when no band matched.
        Return ret

    End Function

End Class
