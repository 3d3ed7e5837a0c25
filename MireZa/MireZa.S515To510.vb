' Converts a longitude into a RegionCodes value through fixed lookup tables, as one private
' function of the partial class MireZa. A Boolean argument picks one of two parallel Select Case
' tables, and each row of a table is a longitude interval that sets SeismicRegion, GeoAreaCode and
' SubAreaCode together. The function reads no fields and keeps no state between calls, so calls
' can come in any order. Every call builds and returns its own new RegionCodes instance.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to region, area and sub-area codes for one latitude band. When
    ''' GLRegions is False the older three-digit codes are used; when it is True the revised four-digit
    ''' area and five-digit sub-area codes are used. A Lon below -180 matches no row in either
    ''' table.
    ''' </summary>
    Private Function S515To510(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' One instance serves both tables and is the only value returned. Every Case sets all
        ' three fields, so a matched result never mixes values from two rows.
        Dim return_RSRV As New RegionCodes
        ' Both tables use the same longitude boundaries up to 150. Only the rows from 150 upward
        ' are split differently.
        If Not GLRegions Then
            ' Each Case X To Y range includes both of its ends. Every upper bound sits 0.00001
            ' below the next row's lower bound, so a longitude given to five decimal places
            ' matches exactly one row. For example, -170 falls in the second row and -170.00001 in
            ' the first.
            Select Case Lon
                ' Lon = -180 itself matches this row. Region 43 also appears in the -125 and -105
                ' rows below, each with its own area code, so the region alone does not tell the
                ' bands apart.
                Case -180D To -170.00001D                            '-180` <= Lon < -170`
                    return_RSRV.SeismicRegion = 43
                    return_RSRV.GeoAreaCode = 690
                    return_RSRV.SubAreaCode = 690
                Case -170D To -125.00001D                            '-170` <= Lon < -125`
                    return_RSRV.SeismicRegion = 39
                    return_RSRV.GeoAreaCode = 632
                    return_RSRV.SubAreaCode = 632
                Case -125D To -105.00001D                            '-125` <= Lon < -105`
                    return_RSRV.SeismicRegion = 43
                    return_RSRV.GeoAreaCode = 684
                    return_RSRV.SubAreaCode = 684
                Case -105D To -83.00001D                             '-105` <= Lon < -83`
                    return_RSRV.SeismicRegion = 43
                    return_RSRV.GeoAreaCode = 692
                    return_RSRV.SubAreaCode = 692
                Case -83D To -76.00001D                              '-83` <= Lon < -76`
                    return_RSRV.SeismicRegion = 9
                    return_RSRV.GeoAreaCode = 143
                    return_RSRV.SubAreaCode = 143
                Case -76D To -72.00001D                              '-76` <= Lon < -72`
                    return_RSRV.SeismicRegion = 9
                    return_RSRV.GeoAreaCode = 144
                    return_RSRV.SubAreaCode = 144
                ' The band here is only one degree wide. For example, Lon = -71.5 gives region 10
                ' with area and sub-area 145.
                Case -72D To -71.00001D                              '-72` <= Lon < -71`
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 145
                    return_RSRV.SubAreaCode = 145
                Case -71D To -68.00001D                              '-71` <= Lon < -68`
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 146
                    return_RSRV.SubAreaCode = 146
                ' Area 409 is given again in the -55 to -34 row. Because the -65 to -55 row with
                ' area 148 lies between them, one area code can stand for two separate longitude
                ' bands.
                Case -68D To -65.00001D                              '-68` <= Lon < -65`
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 409
                    return_RSRV.SubAreaCode = 409
                Case -65D To -55.00001D                              '-65` <= Lon < -55`
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 148
                    return_RSRV.SubAreaCode = 148
                Case -55D To -34.00001D                              '-55` <= Lon < -34`
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 409
                    return_RSRV.SubAreaCode = 409
                Case -34D To -26.00001D                              '-34` <= Lon < -26`
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 152
                    return_RSRV.SubAreaCode = 152
                Case -26D To -10.00001D                              '-26` <= Lon < -10`
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 156
                    return_RSRV.SubAreaCode = 156
                Case -10D To -2.00001D                               '-10` <= Lon < -2`
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 410
                    return_RSRV.SubAreaCode = 410
                ' This band spans zero, so Lon = 0 gives region 32 with area 412.
                Case -2D To 8.99999D                                 '-2` <= Lon < 9`
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 412
                    return_RSRV.SubAreaCode = 412
                Case 9D To 19.99999D                                 '9` <= Lon < 20`
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 413
                    return_RSRV.SubAreaCode = 413
                Case 20D To 31.99999D                                '20` <= Lon < 32`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 430
                    return_RSRV.SubAreaCode = 430
                Case 32D To 43.99999D                                '32` <= Lon < 44`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 431
                    return_RSRV.SubAreaCode = 431
                Case 44D To 56.99999D                                '44` <= Lon < 57`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 432
                    return_RSRV.SubAreaCode = 432
                ' Area 425 is reused by the 80 to 96 row further down, with the 436 band for 76 to
                ' 80 lying between the two.
                Case 57D To 62.99999D                                '57` <= Lon < 63`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 425
                    return_RSRV.SubAreaCode = 425
                Case 63D To 75.99999D                                '63` <= Lon < 76`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 433
                    return_RSRV.SubAreaCode = 433
                ' The row above ends at 75.99999, so this row gets all of 76 up to 79.99999 and
                ' the two rows do not overlap.
                Case 76D To 79.99999D                                '76` <= Lon < 80`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 436
                    return_RSRV.SubAreaCode = 436
                Case 80D To 95.99999D                                '80 <= Lon < 96`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 425
                    return_RSRV.SubAreaCode = 425
                Case 96D To 113.99999D                               '96` <= Lon < 114`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 435
                    return_RSRV.SubAreaCode = 435
                Case 114D To 141.99999D                              '114` <= Lon < 142`
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 742
                    return_RSRV.SubAreaCode = 742
                ' This is the only row in the older table that gives region 45.
                Case 142D To 149.99999D                              '142` <= Lon < 150`
                    return_RSRV.SeismicRegion = 45
                    return_RSRV.GeoAreaCode = 700
                    return_RSRV.SubAreaCode = 700
                ' Here the 165 band runs up to 161.99999. The revised table ends its matching band
                ' at 160.99999.
                Case 150D To 161.99999D                              '150` <= Lon < 162`
                    return_RSRV.SeismicRegion = 11
                    return_RSRV.GeoAreaCode = 165
                    return_RSRV.SubAreaCode = 165
                Case 162D To 169.99999D                              '162 ` <= Lon < 170`
                    return_RSRV.SeismicRegion = 11
                    return_RSRV.GeoAreaCode = 166
                    return_RSRV.SubAreaCode = 166
                ' This row has no upper bound, so any Lon of 170 or more maps here, including
                ' values above 180. For example, Lon = 185 gives region 11 with area 168.
                Case Is >= 170D                                                              '170` <= Lon < +180`
                    return_RSRV.SeismicRegion = 11
                    return_RSRV.GeoAreaCode = 168
                    return_RSRV.SubAreaCode = 168
            End Select
        Else
            ' For every row in this table, the area code is the older code times ten, and the
            ' sub-area is that area times ten plus one. For example, 690 becomes area 6900 and
            ' sub-area 69001.
            Select Case Lon
                ' This row keeps the same interval and region as the older table's first row. Only
                ' the codes change, to the four- and five-digit forms.
                Case -180D To -170.00001D                            '-180` <= Lon < -170`
                    return_RSRV.SeismicRegion = 43
                    return_RSRV.GeoAreaCode = 6900
                    return_RSRV.SubAreaCode = 69001
                Case -170D To -125.00001D                            '-170` <= Lon < -125`
                    return_RSRV.SeismicRegion = 39
                    return_RSRV.GeoAreaCode = 6320
                    return_RSRV.SubAreaCode = 63201
                Case -125D To -105.00001D                            '-125` <= Lon < -105`
                    return_RSRV.SeismicRegion = 43
                    return_RSRV.GeoAreaCode = 6840
                    return_RSRV.SubAreaCode = 68401
                Case -105D To -83.00001D                             '-105` <= Lon < -83`
                    return_RSRV.SeismicRegion = 43
                    return_RSRV.GeoAreaCode = 6920
                    return_RSRV.SubAreaCode = 69201
                Case -83D To -76.00001D                              '-83` <= Lon < -76`
                    return_RSRV.SeismicRegion = 9
                    return_RSRV.GeoAreaCode = 1430
                    return_RSRV.SubAreaCode = 14301
                ' Region 9 matches the older table for this band.
                Case -76D To -72.00001D                              '-76` <= Lon < -72`
                    return_RSRV.SeismicRegion = 9
                    return_RSRV.GeoAreaCode = 1440
                    return_RSRV.SubAreaCode = 14401
                ' From here through the -71 to -68 row, this table gives region 9, while the older
                ' table gives 10. For example, Lon = -70 returns region 10 when GLRegions is False
                ' and region 9 when it is True.
                Case -72D To -71.00001D                              '-72` <= Lon < -71`
                    return_RSRV.SeismicRegion = 9
                    return_RSRV.GeoAreaCode = 1450
                    return_RSRV.SubAreaCode = 14501
                Case -71D To -68.00001D                              '-71` <= Lon < -68`
                    return_RSRV.SeismicRegion = 9
                    return_RSRV.GeoAreaCode = 1460
                    return_RSRV.SubAreaCode = 14601
                ' Area 4090 and sub-area 40901 appear again in the -55 to -34 row. This mirrors
                ' how the older table reuses 409.
                Case -68D To -65.00001D                              '-68` <= Lon < -65`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 4090
                    return_RSRV.SubAreaCode = 40901

                Case -65D To -55.00001D                              '-65` <= Lon < -55`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 1480
                    return_RSRV.SubAreaCode = 14801
                ' This row has the same codes as the -68 to -65 row, so the sub-area alone cannot
                ' tell the two bands apart.
                Case -55D To -34.00001D                              '-55` <= Lon < -34`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 4090
                    return_RSRV.SubAreaCode = 40901
                Case -34D To -26.00001D                              '-34` <= Lon < -26`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 1520
                    return_RSRV.SubAreaCode = 15201
                Case -26D To -10.00001D                              '-26` <= Lon < -10`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 10
                    return_RSRV.GeoAreaCode = 1560
                    return_RSRV.SubAreaCode = 15601
                Case -10D To -2.00001D                               '-10` <= Lon < -2`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 4100
                    return_RSRV.SubAreaCode = 41001
                Case -2D To 8.99999D                                 '-2` <= Lon < 9`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 4120
                    return_RSRV.SubAreaCode = 41201
                Case 9D To 19.99999D                                 '9` <= Lon < 20`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 32
                    return_RSRV.GeoAreaCode = 4130
                    return_RSRV.SubAreaCode = 41301
                Case 20D To 31.99999D                                '20` <= Lon < 32`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4300
                    return_RSRV.SubAreaCode = 43001
                Case 32D To 43.99999D                                '32` <= Lon < 44`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4310
                    return_RSRV.SubAreaCode = 43101
                Case 44D To 56.99999D                                '44` <= Lon < 57`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4320
                    return_RSRV.SubAreaCode = 43201
                ' Area 4250 and sub-area 42501 are shared with the 80 to 96 row below.
                Case 57D To 62.99999D                                '57` <= Lon < 63`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4250
                    return_RSRV.SubAreaCode = 42501
                ' The upper bound is 75.99999, so this row does not overlap the 76 row, as in
                ' the older table.
                Case 63D To 75.99999D                                '63` <= Lon < 76`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4330
                    return_RSRV.SubAreaCode = 43301
                Case 76D To 79.99999D                                '76` <= Lon < 80`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4360
                    return_RSRV.SubAreaCode = 43601
                ' This row uses the same codes as the 57 to 63 row above.
                Case 80D To 95.99999D                                '80 <= Lon < 96`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4250
                    return_RSRV.SubAreaCode = 42501
                Case 96D To 113.99999D                               '96` <= Lon < 114`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 4350
                    return_RSRV.SubAreaCode = 43501
                ' This is the only row in this table that gives area 7420.
                Case 114D To 141.99999D                              '114` <= Lon < 142`
                    'Updated Code 4.0
                    return_RSRV.SeismicRegion = 33
                    return_RSRV.GeoAreaCode = 7420
                    return_RSRV.SubAreaCode = 74201
                ' This row gives region 45, as in the older table.
                Case 142D To 149.99999D                              '142` <= Lon < 150`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 45
                    return_RSRV.GeoAreaCode = 7000
                    return_RSRV.SubAreaCode = 70001
                ' This row ends one degree earlier than the older table's 150 row. For example,
                ' Lon = 161.5 gives area 165 in the older table but 1660 here, because 161.5 falls
                ' in the next row of this table.
                Case 150D To 160.99999D                              '150` <= Lon < 161`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 11
                    return_RSRV.GeoAreaCode = 1650
                    return_RSRV.SubAreaCode = 16501
                ' This band starts at 161 rather than 162 and runs to 170.49999 rather than
                ' stopping before 170. For example, Lon = 170.2 gives area 168 in the older table
                ' but area 1660 and sub-area 16601 here.
                Case 161D To 170.49999D                              '161`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 11
                    return_RSRV.GeoAreaCode = 1660
                    return_RSRV.SubAreaCode = 16601
                ' Like the older catch-all row, this row has no upper bound. Any Lon from 170.5
                ' upward, including values past 180, gives region 11 with area 1680 and sub-area
                ' 16801.
                Case Is >= 170.5D                                                     '170`30`` <= Lon < +180`
                'Updated Code 4.0
                    return_RSRV.SeismicRegion = 11
                    return_RSRV.GeoAreaCode = 1680
                    ' This is the last row of the revised table. The sub-area follows the same
                    ' rule as the other rows here: 1680 times ten plus one gives 16801.
                    return_RSRV.SubAreaCode = 16801
            End Select
        End If
        ' When no row matched, the RegionCodes is returned with whatever field values New RegionCodes gave it.
        Return return_RSRV
    End Function
End Class
