' Maps a longitude in degrees to a seismic region number, a geo area code and a sub area code, and
' returns them in a new RegionCodes object. The function first floors the longitude to five
' decimal places, then uses the GLRegions flag to choose one of two Select Case tables. Both
' tables use the same longitude breaks and the same SeismicRegion values, and differ only in the
' form of the area codes. Nothing is kept between calls, so each result depends only on the two
' arguments.
Partial Public Class MireZa


    ''' <summary>
    ''' Covers one fixed latitude band and tests only longitude, in degrees. The result is created
    ''' before the Select Case, so a longitude that matches no Case comes back with the fields
    ''' exactly as New RegionCodes leaves them.
    ''' </summary>
    Private Function S235To230(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'LongonCrit - Main Program - To Determine Seismic Region
        S235To230 = New RegionCodes
        'Geo Area 171 Sub Area 171
        'Geo Area 174 Sub Area 174
        'Geo Area 627 Sub Area 627
        'Geo Area 629 Sub Area 629
        'Geo Area 631 Sub Area 631
        'Geo Area 632 Sub Area 632
        'Geo Area 684 Sub Area 684
        'Geo Area 685 Sub Area 685
        'Geo Area 683 Sub Area 683
        'Geo Area 121 Sub Area 121
        'Geo Area 122 Sub Area 122
        'Geo Area 123 Sub Area 123
        'Geo Area 127 Sub Area 127
        'Geo Area 128 Sub Area 128
        'Geo Area 129 Sub Area 129
        'Geo Area 126 Sub Area 126
        'Geo Area 528 Sub Area 528
        'Geo Area 409 Sub Area 409
        'Geo Area 410 Sub Area 410
        'Geo Area 578 Sub Area 578
        'Geo Area 579 Sub Area 579
        'Geo Area 584 Sub Area 584
        'Geo Area 581 Sub Area 581
        'Geo Area 582 Sub Area 582
        'Geo Area 583 Sub Area 583
        'Geo Area 425 Sub Area 425
        'Geo Area 427 Sub Area 427
        'Geo Area 429 Sub Area 429
        'Geo Area 426 Sub Area 426
        'Geo Area 589 Sub Area 589
        'Geo Area 590 Sub Area 590
        'Geo Area 591 Sub Area 591
        'Geo Area 594 Sub Area 594
        'Geo Area 605 Sub Area 605
        'Geo Area 597 Sub Area 597
        'Geo Area 187 Sub Area 187
        'Geo Area 189 Sub Area 189
        'Geo Area 171 Sub Area 171
        ' Round Lon down to five places so that every value falls inside one of the Cases below.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' With GLRegions False the short three-digit codes are used, and GeoAreaCode always equals
        ' SubAreaCode. With True the Else table runs, where each band's geo code is the short code
        ' times ten and its sub code is that value times ten plus one, so 171 becomes 1710 and
        ' 17101. Either way, a given longitude gets the same SeismicRegion.
        If Not GLRegions Then
            ' Each Case starts at a whole degree and stops 0.00001 below the next start. The bands
            ' never overlap, so reordering the Cases does not change the result. Lon has already
            ' been rounded down to five places, so a value such as -176.000005 or 13.999995 lands
            ' in the band just below the break.
            Select Case Lon
                ' The lowest band starts at exactly -180, so -180 itself is matched. A floored
                ' value below -180 fits no Case and keeps the field values New RegionCodes gave
                ' it. For example, -179.5 lands here and gives region 12, area 171.
                Case -180 To -176.00001D
                    ' Every matching Case writes all three fields, so a matched result never mixes
                    ' table values with the defaults from New RegionCodes.
                    S235To230.SeismicRegion = 12
                    S235To230.GeoAreaCode = 171
                    S235To230.SubAreaCode = 171
                Case -176 To -166.00001D
                    S235To230.SeismicRegion = 12
                    S235To230.GeoAreaCode = 174
                    S235To230.SubAreaCode = 174
                Case -166 To -156.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 627
                    S235To230.SubAreaCode = 627
                Case -156 To -145.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 629
                    S235To230.SubAreaCode = 629
                Case -145 To -133.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 631
                    S235To230.SubAreaCode = 631
                Case -133 To -124.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 632
                    S235To230.SubAreaCode = 632
                Case -124 To -115.00001D
                    S235To230.SeismicRegion = 43
                    S235To230.GeoAreaCode = 684
                    S235To230.SubAreaCode = 684
                Case -115 To -102.00001D
                    S235To230.SeismicRegion = 43
                    S235To230.GeoAreaCode = 685
                    S235To230.SubAreaCode = 685
                Case -102 To -77.00001D
                    S235To230.SeismicRegion = 43
                    S235To230.GeoAreaCode = 683
                    S235To230.SubAreaCode = 683
                Case -77 To -71.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 121
                    S235To230.SubAreaCode = 121
                ' A one-degree band, where the negative-side rounding matters. -70.5 is unchanged
                ' by flooring and falls here, giving region 8, area 122. -70.000003 times 100000
                ' is -7000000.3, Decimal.Floor gives -7000001, and dividing back gives -70.00001,
                ' which also falls here and not in the -70 band below.
                Case -71 To -70.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 122
                    S235To230.SubAreaCode = 122
                Case -70 To -68.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 123
                    S235To230.SubAreaCode = 123
                Case -68 To -67.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 127
                    S235To230.SubAreaCode = 127
                Case -67 To -64.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 128
                    S235To230.SubAreaCode = 128
                Case -64 To -62.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 129
                    S235To230.SubAreaCode = 129
                Case -62 To -55.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 126
                    S235To230.SubAreaCode = 126
                Case -55 To -41.00001D
                    S235To230.SeismicRegion = 35
                    S235To230.GeoAreaCode = 528
                    S235To230.SubAreaCode = 528
                ' Area 409 belongs to two separate bands, -41 to -18 and -10 to just under 14,
                ' with area 410 between them. Longitudes that are not next to each other can
                ' therefore give identical codes, and moving one 409 band's limits does not move
                ' the other.
                Case -41 To -18.00001D 'Removed / added for Id 67 when replacing S230 lookup
                    S235To230.SeismicRegion = 32
                    S235To230.GeoAreaCode = 409
                    S235To230.SubAreaCode = 409
                Case -18 To -10.00001D
                    S235To230.SeismicRegion = 32
                    S235To230.GeoAreaCode = 410
                    S235To230.SubAreaCode = 410
                ' At the break at 14, 13.999996 times 100000 is 1399999.6, Floor gives 1399999,
                ' and dividing back gives 13.99999, which this Case includes. 14.000004 floors to
                ' exactly 14 and goes to area 578 in region 37.
                Case -10 To 13.99999D
                    S235To230.SeismicRegion = 32
                    S235To230.GeoAreaCode = 409
                    S235To230.SubAreaCode = 409
                Case 14 To 19.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 578
                    S235To230.SubAreaCode = 578
                Case 20 To 26.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 579
                    S235To230.SubAreaCode = 579
                Case 27 To 31.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 584
                    S235To230.SubAreaCode = 584
                Case 32 To 35.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 581
                    S235To230.SubAreaCode = 581
                Case 36 To 41.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 582
                    S235To230.SubAreaCode = 582
                Case 42 To 48.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 583
                    S235To230.SubAreaCode = 583
                Case 49 To 52.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 425
                    S235To230.SubAreaCode = 425
                Case 53 To 66.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 427
                    S235To230.SubAreaCode = 427
                Case 67 To 73.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 429
                    S235To230.SubAreaCode = 429
                ' Area 425 comes back here after 427 and 429 and covers 74 to just under 105. So
                ' 100 gives region 33, area 425, the same result as 50.
                Case 74 To 104.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 425
                    S235To230.SubAreaCode = 425
                Case 105 To 111.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 589
                    S235To230.SubAreaCode = 589
                Case 112 To 128.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 590
                    S235To230.SubAreaCode = 590
                Case 129 To 137.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 591
                    S235To230.SubAreaCode = 591
                Case 138 To 152.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 594
                    S235To230.SubAreaCode = 594
                Case 153 To 160.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 605
                    S235To230.SubAreaCode = 605
                Case 161 To 164.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 597
                    S235To230.SubAreaCode = 597
                ' Region 14 covers only the two bands from 165 to just under 175. From 175 upward
                ' the codes switch back to region 12.
                Case 165 To 168.99999D
                    S235To230.SeismicRegion = 14
                    S235To230.GeoAreaCode = 187
                    S235To230.SubAreaCode = 187
                Case 169 To 174.99999D
                    S235To230.SeismicRegion = 14
                    S235To230.GeoAreaCode = 189
                    S235To230.SubAreaCode = 189
                ' Is >= 175 has no upper limit, so 180 and any larger floored value also land
                ' here. It returns the same region 12 and area 171 as the band that starts at
                ' -180, so longitudes just east and just west of the 180 degree line get the same
                ' codes.
                Case Is >= 175
                    S235To230.SeismicRegion = 12
                    S235To230.GeoAreaCode = 171
                    S235To230.SubAreaCode = 171
            End Select
        Else
            ' Uses the same breaks in the same order as the first table. A limit changed there
            ' needs the same change here, or the two code sets will put a longitude in different
            ' bands.
            Select Case Lon
                ' For example, -179.5 with GLRegions True gives region 12, geo area 1710 and sub
                ' area 17101.
                Case -180 To -176.00001D
                    S235To230.SeismicRegion = 12
                    S235To230.GeoAreaCode = 1710
                    S235To230.SubAreaCode = 17101
                Case -176 To -166.00001D
                    S235To230.SeismicRegion = 12
                    S235To230.GeoAreaCode = 1740
                    S235To230.SubAreaCode = 17401
                Case -166 To -156.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 6270
                    S235To230.SubAreaCode = 62701
                Case -156 To -145.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 6290
                    S235To230.SubAreaCode = 62901
                Case -145 To -133.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 6310
                    S235To230.SubAreaCode = 63101
                Case -133 To -124.00001D
                    S235To230.SeismicRegion = 39
                    S235To230.GeoAreaCode = 6320
                    S235To230.SubAreaCode = 63201
                Case -124 To -115.00001D
                    S235To230.SeismicRegion = 43
                    S235To230.GeoAreaCode = 6840
                    S235To230.SubAreaCode = 68401
                Case -115 To -102.00001D
                    S235To230.SeismicRegion = 43
                    S235To230.GeoAreaCode = 6850
                    S235To230.SubAreaCode = 68501
                Case -102 To -77.00001D
                    S235To230.SeismicRegion = 43
                    S235To230.GeoAreaCode = 6830
                    S235To230.SubAreaCode = 68301
                Case -77 To -71.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1210
                    S235To230.SubAreaCode = 12101
                Case -71 To -70.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1220
                    S235To230.SubAreaCode = 12201
                Case -70 To -68.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1230
                    S235To230.SubAreaCode = 12301
                Case -68 To -67.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1270
                    S235To230.SubAreaCode = 12701
                Case -67 To -64.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1280
                    S235To230.SubAreaCode = 12801
                Case -64 To -62.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1290
                    S235To230.SubAreaCode = 12901
                Case -62 To -55.00001D
                    S235To230.SeismicRegion = 8
                    S235To230.GeoAreaCode = 1260
                    S235To230.SubAreaCode = 12601
                Case -55 To -41.00001D
                    S235To230.SeismicRegion = 35
                    S235To230.GeoAreaCode = 5280
                    S235To230.SubAreaCode = 52801
                ' As in the first table, 4090 and 40901 serve both the -41 band and the -10 band,
                ' with 4100 and 41001 between them.
                Case -41 To -18.00001D 'Removed / added for Id 67 when replacing S230 lookup
                    S235To230.SeismicRegion = 32
                    S235To230.GeoAreaCode = 4090
                    S235To230.SubAreaCode = 40901
                Case -18 To -10.00001D
                    S235To230.SeismicRegion = 32
                    S235To230.GeoAreaCode = 4100
                    S235To230.SubAreaCode = 41001
                Case -10 To 13.99999D
                    S235To230.SeismicRegion = 32
                    S235To230.GeoAreaCode = 4090
                    S235To230.SubAreaCode = 40901
                Case 14 To 19.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 5780
                    S235To230.SubAreaCode = 57801
                Case 20 To 26.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 5790
                    S235To230.SubAreaCode = 57901
                Case 27 To 31.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 5840
                    S235To230.SubAreaCode = 58401
                Case 32 To 35.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 5810
                    S235To230.SubAreaCode = 58101
                Case 36 To 41.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 5820
                    S235To230.SubAreaCode = 58201
                Case 42 To 48.99999D
                    S235To230.SeismicRegion = 37
                    S235To230.GeoAreaCode = 5830
                    S235To230.SubAreaCode = 58301
                ' 4250 and 42501 appear in two bands, from 49 and from 74, matching the two 425
                ' bands in the first table.
                Case 49 To 52.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 4250
                    S235To230.SubAreaCode = 42501
                Case 53 To 66.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 4270
                    S235To230.SubAreaCode = 42701
                Case 67 To 73.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 4290
                    S235To230.SubAreaCode = 42901
                Case 74 To 104.99999D
                    S235To230.SeismicRegion = 33
                    S235To230.GeoAreaCode = 4250
                    S235To230.SubAreaCode = 42501
                Case 105 To 111.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 5890
                    S235To230.SubAreaCode = 58901
                Case 112 To 128.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 5900
                    S235To230.SubAreaCode = 59001
                Case 129 To 137.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 5910
                    S235To230.SubAreaCode = 59101
                Case 138 To 152.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 5940
                    S235To230.SubAreaCode = 59401
                Case 153 To 160.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 6050
                    S235To230.SubAreaCode = 60501
                Case 161 To 164.99999D
                    S235To230.SeismicRegion = 38
                    S235To230.GeoAreaCode = 5970
                    S235To230.SubAreaCode = 59701
                Case 165 To 168.99999D
                    S235To230.SeismicRegion = 14
                    S235To230.GeoAreaCode = 1870
                    S235To230.SubAreaCode = 18701
                Case 169 To 174.99999D
                    S235To230.SeismicRegion = 14
                    S235To230.GeoAreaCode = 1890
                    S235To230.SubAreaCode = 18901
                ' Like the first table, this Case has an open upper end and returns 1710 and
                ' 17101, the same codes as the -180 band. Every sub area code this table sets ends
                ' in the digit 1.
                Case Is >= 175
                    S235To230.SeismicRegion = 12
                    S235To230.GeoAreaCode = 1710
                    S235To230.SubAreaCode = 17101
            End Select
        End If
    End Function

End Class
