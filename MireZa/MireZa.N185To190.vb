Imports System.Math

Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to a SeismicRegion, GeoAreaCode and SubAreaCode using a fixed
    ''' table of bands from -180 eastward. Only longitude is tested. GLRegions chooses between the short
    ''' and the extended code set. The bands do not overlap, so at most one branch can match.
    ''' </summary>
    Private Function N185To190(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'This routine gives CFEGL/INSETS Longitude Seismic Region Zone Subzone given the longitude for CelticSea and regions outside the UKCS
        'So it gives Seismic Region Zones Subzones 185 to 190
        Dim Result As RegionCodes
        ' Result is created before the chain, so every path returns an object, never Nothing. When
        ' no band matches, its fields keep whatever the RegionCodes constructor gives them.
        Result = New RegionCodes()
        ' When GLRegions is False the short codes are used, and GeoAreaCode equals SubAreaCode. When it
        ' is True the extended codes in the Else part are used. Both parts list the same bands in
        ' the same order with the same SeismicRegion. A band edited in one part must be edited the
        ' same way in the other, or the two schemes will give different areas for the same
        ' longitude.
        If (GLRegions = False) Then
            If Lon >= -180 And Lon <= -150.00001D Then                          'Atlantic June 08
                ' Each band starts at a whole degree and stops just short of the next band's
                ' start. The west side writes the top as the next bound minus 0.00001 and the east
                ' side as the whole degree plus 0.99999. So -150 falls in the 611 band, while
                ' -150.00001 stays here with 612. Lon and the D literals are both Decimal, so
                ' these bounds compare exactly. A value with more than five decimals that lies
                ' between a top and the next whole degree, such as -150.000005 or 3.999995,
                ' matches no branch and returns Result as it was built. The same holds for
                ' anything below -180.
                Result.SeismicRegion = 39
                Result.GeoAreaCode = 612
                Result.SubAreaCode = 612
            ElseIf Lon >= -150 And Lon <= -120.00001D Then                      'Atlantic  June 08
                Result.SeismicRegion = 39
                Result.GeoAreaCode = 611
                Result.SubAreaCode = 611
            ElseIf Lon >= -120 And Lon <= -115.00001D Then                      'Alaska June 08
                Result.SeismicRegion = 44
                Result.GeoAreaCode = 693
                Result.SubAreaCode = 693
            ElseIf Lon >= -115 And Lon <= -108.00001D Then                      'US 190 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 53
                Result.SubAreaCode = 53
            ElseIf Lon >= -108 And Lon <= -105.00001D Then                      'US 189 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 54
                Result.SubAreaCode = 54
            ElseIf Lon >= -105 And Lon <= -104.00001D Then                      'US 188 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 55
                ' The bands from -105 to -102 are one degree wide each. A small shift in longitude
                ' here changes the area code.
                Result.SubAreaCode = 55
            ElseIf Lon >= -104 And Lon <= -103.00001D Then                      'US 187 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 56
                Result.SubAreaCode = 56
            ElseIf Lon >= -103 And Lon <= -102.00001D Then                      'US 186 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 57
                Result.SubAreaCode = 57
            ElseIf Lon >= -102 And Lon <= -99.00001D Then                       'US 185 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 59
                Result.SubAreaCode = 59
                'US Gulf of Mexico July 08
            ElseIf Lon >= -99 And Lon <= -97.00001D Then
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 523
                Result.SubAreaCode = 523
            ElseIf Lon >= -97 And Lon <= -95.00001D Then
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 525
                Result.SubAreaCode = 525
                'US Atlantic July 08
            ElseIf Lon >= -95 And Lon <= -91.00001D Then
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 527
                Result.SubAreaCode = 527
            ElseIf Lon >= -91 And Lon <= -87.00001D Then
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 84
                Result.SubAreaCode = 84
            ElseIf Lon >= -87 And Lon <= -79.00001D Then
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 731
                Result.SubAreaCode = 731

            ElseIf Lon >= -79 And Lon <= -75.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 86
                Result.SubAreaCode = 86
            ElseIf Lon >= -75 And Lon <= -72.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 87
                Result.SubAreaCode = 87
            ElseIf Lon >= -72 And Lon <= -69.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 88
                Result.SubAreaCode = 88
            ElseIf Lon >= -69 And Lon <= -67.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 89
                Result.SubAreaCode = 89
            ElseIf Lon >= -67 And Lon <= -65.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 90
                Result.SubAreaCode = 90
            ElseIf Lon >= -65 And Lon <= -64.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 91
                Result.SubAreaCode = 91
            ElseIf Lon >= -64 And Lon <= -60.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 92
                Result.SubAreaCode = 92
            ElseIf Lon >= -60 And Lon <= -48.00001D Then                        'Arab Gulf July 08
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 402
                Result.SubAreaCode = 402
            ElseIf Lon >= -48 And Lon <= -43.00001D Then                        'India West October 08
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 403
                Result.SubAreaCode = 403
            ElseIf Lon >= -43 And Lon <= -18.00001D Then                        'Arab Gulf October 08
                ' 402 is used again here with the 402 band from -60 to -48, and 403 sits between
                ' them. One code can cover bands that are not next to each other, so a code cannot
                ' be turned back into a single longitude range.
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 402
                Result.SubAreaCode = 402
            ElseIf Lon >= -18 And Lon <= -6.00001D Then                         'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 744
                Result.SubAreaCode = 744
            ElseIf Lon >= -6 And Lon <= 3.99999D Then                           'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 745
                Result.SubAreaCode = 745
            ElseIf Lon >= 4 And Lon <= 11.99999D Then                           'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 754
                Result.SubAreaCode = 754
            ElseIf Lon >= 12 And Lon <= 23.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 556
                Result.SubAreaCode = 556
            ElseIf Lon >= 24 And Lon <= 38.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 557
                Result.SubAreaCode = 557
            ElseIf Lon >= 39 And Lon <= 40.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 554
                Result.SubAreaCode = 554
            ElseIf Lon >= 41 And Lon <= 47.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 555
                Result.SubAreaCode = 555
            ElseIf Lon >= 48 And Lon <= 57.99999D Then                          'India West Oct 08
                Result.SeismicRegion = 29
                Result.GeoAreaCode = 351
                Result.SubAreaCode = 351
            ElseIf Lon >= 58 And Lon <= 61.99999D Then                          'Norway North Density / Offshore Density 08
                Result.SeismicRegion = 33
                Result.GeoAreaCode = 740
                Result.SubAreaCode = 740
            ElseIf Lon >= 62 And Lon <= 71.99999D Then                          'Norway South Depth  08
                Result.SeismicRegion = 33
                Result.GeoAreaCode = 417
                Result.SubAreaCode = 417
            ElseIf Lon >= 72 And Lon <= 84.99999D Then                          'East Africa 164, 310 etc
                ' From 72 east the codes are no longer sorted by longitude. Do not assume a higher
                ' code means a band further east when adding or searching bands.
                Result.SeismicRegion = 26
                Result.GeoAreaCode = 314
                Result.SubAreaCode = 314
            ElseIf Lon >= 85 And Lon <= 92.99999D Then                          'East Africa 164, 310 etc
                Result.SeismicRegion = 26
                Result.GeoAreaCode = 319
                Result.SubAreaCode = 319
            ElseIf Lon >= 93 And Lon <= 97.99999D Then                          'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 296
                Result.SubAreaCode = 296
            ElseIf Lon >= 98 And Lon <= 100.99999D Then                         'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 733
                Result.SubAreaCode = 733
            ElseIf Lon >= 101 And Lon <= 104.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 734
                Result.SubAreaCode = 734
            ElseIf Lon >= 105 And Lon <= 106.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 736
                Result.SubAreaCode = 736
            ElseIf Lon >= 107 And Lon <= 107.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 737
                Result.SubAreaCode = 737
            ElseIf Lon >= 108 And Lon <= 111.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 300
                Result.SubAreaCode = 300
            ElseIf Lon >= 112 And Lon <= 116.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 301
                Result.SubAreaCode = 301
            ElseIf Lon >= 117 And Lon <= 119.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 248
                Result.SubAreaCode = 248
            ElseIf Lon >= 120 And Lon <= 122.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 249
                Result.SubAreaCode = 249
            ElseIf Lon >= 123 And Lon <= 125.99999D Then                        'Asia 164, 227 Depth etc
                ' 248 repeats the 117 to 120 band, with 249 between them. A lookup by code gives
                ' two separate ranges.
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 248
                Result.SubAreaCode = 248
            ElseIf Lon >= 126 And Lon <= 130.99999D Then                        'Global New May 08
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 260
                Result.SubAreaCode = 260
            ElseIf Lon >= 131 And Lon <= 136.99999D Then                        'Global New May 08
                Result.SeismicRegion = 20
                Result.GeoAreaCode = 241
                Result.SubAreaCode = 241
            ElseIf Lon >= 137 And Lon <= 140.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 214
                Result.SubAreaCode = 214
            ElseIf Lon >= 141 And Lon <= 143.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 215
                Result.SubAreaCode = 215
            ElseIf Lon >= 144 And Lon <= 146.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 216
                Result.SubAreaCode = 216
            ElseIf Lon >= 147 And Lon <= 149.99999D Then                        'Global New May 08
                ' 215 repeats the 141 to 144 band, with 216 between them.
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 215
                Result.SubAreaCode = 215
            ElseIf Lon >= 150 Then                                              'Atlantic June 08
                ' This band has no upper limit, so every longitude from 150 east, including 180
                ' and anything above it, gets 611. The -150 to -120 band gives the same code. As a
                ' result, 180 returns 611 while -180 returns 612 from the first band, so the two
                ' ends of the date line do not agree.
                Result.SeismicRegion = 39
                Result.GeoAreaCode = 611
                Result.SubAreaCode = 611

            End If
        Else
            'Greenwich Code
            If Lon >= -180 And Lon <= -150.00001D Then                          'Atlantic June 08
                ' The extended codes are built from the short ones by a fixed rule: GeoAreaCode is
                ' the short code times 10, and SubAreaCode is that times 10 plus 1. For example
                ' 612 gives 6120 and 61201, and the two-digit 53 gives 530 and 5301. Keep to this
                ' rule when adding a band, so both schemes can still be converted between each
                ' other.
                Result.SeismicRegion = 39
                Result.GeoAreaCode = 6120
                Result.SubAreaCode = 61201
            ElseIf Lon >= -150 And Lon <= -120.00001D Then                      'Atlantic  June 08
                Result.SeismicRegion = 39
                Result.GeoAreaCode = 6110
                Result.SubAreaCode = 61101
            ElseIf Lon >= -120 And Lon <= -115.00001D Then                      'Alaska June 08
                Result.SeismicRegion = 44
                Result.GeoAreaCode = 6930
                Result.SubAreaCode = 69301
            ElseIf Lon >= -115 And Lon <= -108.00001D Then                      'US 190 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 530
                Result.SubAreaCode = 5301
            ElseIf Lon >= -108 And Lon <= -105.00001D Then                      'US 189 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 540
                Result.SubAreaCode = 5401
            ElseIf Lon >= -105 And Lon <= -104.00001D Then                      'US 188 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 550
                Result.SubAreaCode = 5501
            ElseIf Lon >= -104 And Lon <= -103.00001D Then                      'US 187 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 560
                Result.SubAreaCode = 5601
            ElseIf Lon >= -103 And Lon <= -102.00001D Then                      'US 186 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 570
                Result.SubAreaCode = 5701
            ElseIf Lon >= -102 And Lon <= -99.00001D Then                       'US 185 July 08
                Result.SeismicRegion = 5
                Result.GeoAreaCode = 590
                Result.SubAreaCode = 5901
                'US Gulf of Mexico July 08
            ElseIf Lon >= -99 And Lon <= -97.00001D Then
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 5230
                Result.SubAreaCode = 52301
            ElseIf Lon >= -97 And Lon <= -95.00001D Then
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 5250
                Result.SubAreaCode = 52501
                'US Atlantic July 08
            ElseIf Lon >= -95 And Lon <= -91.00001D Then
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 5270
                Result.SubAreaCode = 52701
            ElseIf Lon >= -91 And Lon <= -87.00001D Then
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 840
                Result.SubAreaCode = 8401
            ElseIf Lon >= -87 And Lon <= -79.00001D Then
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 7310
                Result.SubAreaCode = 73101

            ElseIf Lon >= -79 And Lon <= -75.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 860
                Result.SubAreaCode = 8601
            ElseIf Lon >= -75 And Lon <= -72.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 870
                Result.SubAreaCode = 8701
            ElseIf Lon >= -72 And Lon <= -69.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 880
                Result.SubAreaCode = 8801
            ElseIf Lon >= -69 And Lon <= -67.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 890
                Result.SubAreaCode = 8901
            ElseIf Lon >= -67 And Lon <= -65.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 900
                Result.SubAreaCode = 9001
            ElseIf Lon >= -65 And Lon <= -64.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 910
                Result.SubAreaCode = 9101
            ElseIf Lon >= -64 And Lon <= -60.00001D Then                        'Canada Pacific July 08
                Result.SeismicRegion = 7
                Result.GeoAreaCode = 920
                Result.SubAreaCode = 9201
            ElseIf Lon >= -60 And Lon <= -48.00001D Then                        'Arab Gulf July 08
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 4020
                Result.SubAreaCode = 40201
            ElseIf Lon >= -48 And Lon <= -43.00001D Then                        'India West October 08
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 4030
                Result.SubAreaCode = 40301
            ElseIf Lon >= -43 And Lon <= -18.00001D Then                        'Arab Gulf October 08
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 4020
                Result.SubAreaCode = 40201
            ElseIf Lon >= -18 And Lon <= -6.00001D Then                         'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 7440
                Result.SubAreaCode = 74401
            ElseIf Lon >= -6 And Lon <= 3.99999D Then                           'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 7450
                Result.SubAreaCode = 74501
            ElseIf Lon >= 4 And Lon <= 11.99999D Then                           'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 7540
                Result.SubAreaCode = 75401
            ElseIf Lon >= 12 And Lon <= 23.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 5560
                Result.SubAreaCode = 55601
            ElseIf Lon >= 24 And Lon <= 38.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 5570
                Result.SubAreaCode = 55701
            ElseIf Lon >= 39 And Lon <= 40.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 5540
                Result.SubAreaCode = 55401
            ElseIf Lon >= 41 And Lon <= 47.99999D Then                          'Africa West October 08
                Result.SeismicRegion = 37
                Result.GeoAreaCode = 5550
                Result.SubAreaCode = 55501
            ElseIf Lon >= 48 And Lon <= 57.99999D Then                          'India West Oct 08
                Result.SeismicRegion = 29
                Result.GeoAreaCode = 3510
                Result.SubAreaCode = 35101
            ElseIf Lon >= 58 And Lon <= 61.99999D Then                          'Norway North Density / Offshore Density 08
                Result.SeismicRegion = 33
                Result.GeoAreaCode = 7400
                Result.SubAreaCode = 74001
            ElseIf Lon >= 62 And Lon <= 71.99999D Then                          'Norway South Depth  08
                Result.SeismicRegion = 33
                Result.GeoAreaCode = 4170
                Result.SubAreaCode = 41701
            ElseIf Lon >= 72 And Lon <= 84.99999D Then                          'East Africa 164, 310 etc
                Result.SeismicRegion = 26
                Result.GeoAreaCode = 3140
                Result.SubAreaCode = 31401
            ElseIf Lon >= 85 And Lon <= 92.99999D Then                          'East Africa 164, 310 etc
                Result.SeismicRegion = 26
                Result.GeoAreaCode = 3190
                Result.SubAreaCode = 31901
            ElseIf Lon >= 93 And Lon <= 97.99999D Then                          'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 2960
                Result.SubAreaCode = 29601
            ElseIf Lon >= 98 And Lon <= 100.99999D Then                         'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 7330
                Result.SubAreaCode = 73301
            ElseIf Lon >= 101 And Lon <= 104.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 7340
                Result.SubAreaCode = 73401
            ElseIf Lon >= 105 And Lon <= 106.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 7360
                Result.SubAreaCode = 73601
            ElseIf Lon >= 107 And Lon <= 107.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 7370
                Result.SubAreaCode = 73701
            ElseIf Lon >= 108 And Lon <= 111.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 3000
                Result.SubAreaCode = 30001
            ElseIf Lon >= 112 And Lon <= 116.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 25
                Result.GeoAreaCode = 3010
                Result.SubAreaCode = 30101
            ElseIf Lon >= 117 And Lon <= 119.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 2480
                Result.SubAreaCode = 24801
            ElseIf Lon >= 120 And Lon <= 122.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 2490
                Result.SubAreaCode = 24901
            ElseIf Lon >= 123 And Lon <= 125.99999D Then                        'Asia 164, 227 Depth etc
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 2480
                Result.SubAreaCode = 24801
            ElseIf Lon >= 126 And Lon <= 130.99999D Then                        'Global New May 08
                Result.SeismicRegion = 22
                Result.GeoAreaCode = 2600
                Result.SubAreaCode = 26001
            ElseIf Lon >= 131 And Lon <= 136.99999D Then                        'Global New May 08
                Result.SeismicRegion = 20
                Result.GeoAreaCode = 2410
                Result.SubAreaCode = 24101
            ElseIf Lon >= 137 And Lon <= 140.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 2140
                Result.SubAreaCode = 21401
            ElseIf Lon >= 141 And Lon <= 143.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 2150
                Result.SubAreaCode = 21501
            ElseIf Lon >= 144 And Lon <= 146.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 2160
                Result.SubAreaCode = 21601
            ElseIf Lon >= 147 And Lon <= 149.99999D Then                        'Global New May 08
                Result.SeismicRegion = 18
                Result.GeoAreaCode = 2150
                Result.SubAreaCode = 21501
            ElseIf Lon >= 150 Then                                              'Atlantic June 08
                Result.SeismicRegion = 39
                Result.GeoAreaCode = 6110
                Result.SubAreaCode = 61101
            End If
        End If

        ' A new RegionCodes is made on every call, so changing the returned value does not affect any
        ' other call.
        Return Result

    End Function
End Class
