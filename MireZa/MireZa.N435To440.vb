Partial Public Class MireZa


#Region "N435To440"

    ''' <summary>
    ''' Classifies one longitude, Lon, into a seismic region, a geographic area code and a sub-area
    ''' code. Lon is the only coordinate this function looks at. When GLRegions is False it gives the
    ''' short codes; when GLRegions is True it gives the detailed codes. The two Select blocks must keep
    ''' exactly the same bands in the same places. If a band is added, moved or split in one block,
    ''' the other must change the same way, or the two forms will disagree for the same longitude.
    ''' </summary>
    Private Function N435To440(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes


        ' Every branch writes into this one instance, and it is returned because the function ends
        ' here. If no Case matches, it comes back with only the values RegionCodes gives on construction.
        ' That happens for any Lon below -180, because the first band starts at -180.
        N435To440 = New RegionCodes

        ' Lon is cut down toward the west to five decimals, so it always lies inside one band.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        'Seismic Region
        'Seismic Sub-region

        If GLRegions = False Then

            ' Each band runs from its whole-number start up to the next start less 0.00001, and
            ' both ends are inclusive. So a longitude that sits exactly on a boundary goes to the
            ' band east of it. For example, -125 gives area 31 rather than 30, and 3 gives 379
            ' rather than 538. In this form the area code and the sub-area code are always the
            ' same number.
            Select Case Lon
                ' The same region 39, area 611 is also given to everything at or above 153. Both
                ' ends of the longitude range therefore map to one area, and the two Cases must be
                ' changed together.
                Case -180 To -132.00001D  'Isolated Island
                    N435To440.SeismicRegion = 39
                    N435To440.GeoAreaCode = 611
                    N435To440.SubAreaCode = 611

                Case -132 To -125.00001D  'Alaska North Slope + Bering Sea
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 30
                    N435To440.SubAreaCode = 30

                Case -125 To -124.00001D  'Central Alaska
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 31
                    N435To440.SubAreaCode = 31

                Case -124 To -117.00001D  'California Offshore + North Alaska
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 32
                    N435To440.SubAreaCode = 32

                Case -117 To -114.00001D  'South California Offshore
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 33
                    N435To440.SubAreaCode = 33

                Case -114 To -111.00001D  'Alberta
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 457
                    N435To440.SubAreaCode = 457

                Case -111 To -104.00001D  'SW Saskatchewan 1
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 460
                    N435To440.SubAreaCode = 460

                Case -104 To -97.00001D  'SW Saskatchewan 2 + N Montana
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 462
                    N435To440.SubAreaCode = 462

                Case -97 To -91.00001D   'N Central Montana
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 464
                    N435To440.SubAreaCode = 464

                Case -91 To -87.00001D    'North Dakota + West Minnisota
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 466
                    N435To440.SubAreaCode = 466

                Case -87 To -82.00001D    'South East North Dakota + East South Dakota
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 468
                    N435To440.SubAreaCode = 468

                Case -82 To -79.00001D    'Wyoming + North Utah
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 470
                    N435To440.SubAreaCode = 470

                Case -79 To -73.00001D    'Colorado + Kansas + NE Utah
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 472
                    N435To440.SubAreaCode = 472

                Case -73 To -71.00001D    'New Mexico + Okalahoma West
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 474
                    N435To440.SubAreaCode = 474

                Case -71 To -70.00001D    'Okalahoma East
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 475
                    N435To440.SubAreaCode = 475

                Case -70 To -67.00001D    'N Texas Panhandle + S kansas
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 477
                    N435To440.SubAreaCode = 477

                Case -67 To -65.00001D    'Texas Northwest
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 452
                    N435To440.SubAreaCode = 452

                ' Area 402 is split in two by the 403 band at -35 to -20.00001, and it comes back
                ' at -20. If the 402 codes change, both Cases need the change.
                Case -65 To -35.00001D  'Texas Central
                    N435To440.SeismicRegion = 32
                    N435To440.GeoAreaCode = 402
                    N435To440.SubAreaCode = 402

                Case -35 To -20.00001D  'Kansas South + SE Colorado + Texas Southwest
                    N435To440.SeismicRegion = 32
                    N435To440.GeoAreaCode = 403
                    N435To440.SubAreaCode = 403

                ' This is the second part of area 402, after the 403 band. It must keep the same
                ' codes as the Case at -65.
                Case -20 To -10.00001D    'Texas Central
                    N435To440.SeismicRegion = 32
                    N435To440.GeoAreaCode = 402
                    N435To440.SubAreaCode = 402

                Case -10 To -2.00001D    'South Texas
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 377
                    N435To440.SubAreaCode = 377

                Case -2 To -0.00001D     'Mexico Border
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 378
                    N435To440.SubAreaCode = 378

                ' Zero starts this band. The band to the west ends at -0.00001, so exactly 0 gives
                ' region 36, area 538.
                Case 0 To 2.99999D           'Mexico
                    N435To440.SeismicRegion = 36
                    N435To440.GeoAreaCode = 538
                    N435To440.SubAreaCode = 538

                Case 3 To 7.99999D     'Bahamas or Nevada
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 379
                    N435To440.SubAreaCode = 379

                Case 8 To 9.99999D     'Puerto Rico
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 380
                    N435To440.SubAreaCode = 380

                Case 10 To 13.99999D     'Guatemala South
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 381
                    N435To440.SubAreaCode = 381

                Case 14 To 15.99999D     'Guatemala North
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 382
                    N435To440.SubAreaCode = 382

                Case 16 To 22.99999D   'Equador + E CUBA + N Peru
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 383
                    N435To440.SubAreaCode = 383

                Case 23 To 27.99999D   'Peru
                    N435To440.SeismicRegion = 30
                    N435To440.GeoAreaCode = 359
                    N435To440.SubAreaCode = 359

                Case 28 To 38.99999D   'South America
                    N435To440.SeismicRegion = 30
                    N435To440.GeoAreaCode = 360
                    N435To440.SubAreaCode = 360

                Case 39 To 44.99999D   'Chile
                    N435To440.SeismicRegion = 30
                    N435To440.GeoAreaCode = 362
                    N435To440.SubAreaCode = 362

                Case 45 To 47.99999D   'Argentina
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 337
                    N435To440.SubAreaCode = 337

                Case 48 To 50.99999D   'Argentina + Chile
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 338
                    N435To440.SubAreaCode = 338

                ' Area 336 is used here and again at 62 to 63.99999, with the 339 band between
                ' them.
                Case 51 To 55.99999D   'South Argentina
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 336
                    N435To440.SubAreaCode = 336

                ' Area 339 is used here and again at 64 to 64.99999, with a 336 band between them.
                ' The two areas alternate across 51 to 65, so a change to either code touches two
                ' Cases.
                Case 56 To 61.99999D   'South Brazil + Uruguay
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 339
                    N435To440.SubAreaCode = 339

                Case 62 To 63.99999D   'Argentina + Paraguay
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 336
                    N435To440.SubAreaCode = 336

                Case 64 To 64.99999D   'Paraguay
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 339
                    N435To440.SubAreaCode = 339

                Case 65 To 74.99999D   'Bolivia
                    N435To440.SeismicRegion = 48
                    N435To440.GeoAreaCode = 713
                    N435To440.SubAreaCode = 713

                Case 75 To 79.99999D   'Peru + N Bolivia
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 330
                    N435To440.SubAreaCode = 330

                Case 80 To 80.99999D   'South Peru
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 331
                    N435To440.SubAreaCode = 331

                Case 81 To 95.99999D   'Brazil East
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 332
                    N435To440.SubAreaCode = 332

                Case 96 To 111.99999D  'North Brazil + West Guyanas
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 334
                    N435To440.SubAreaCode = 334

                Case 112 To 129.99999D  'Libya
                    N435To440.SeismicRegion = 41
                    N435To440.GeoAreaCode = 658
                    N435To440.SubAreaCode = 658

                Case 130 To 131.99999D  'Southern Tunesia
                    N435To440.SeismicRegion = 41
                    N435To440.GeoAreaCode = 657
                    N435To440.SubAreaCode = 657

                Case 132 To 135.99999D  'North Central Libya
                    N435To440.SeismicRegion = 41
                    N435To440.GeoAreaCode = 661
                    N435To440.SubAreaCode = 661

                Case 136 To 139.99999D  'Australia West Offshore
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 223
                    N435To440.SubAreaCode = 223

                Case 140 To 145.99999D  'South West Australia Offshore
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 224
                    N435To440.SubAreaCode = 224

                Case 146 To 147.99999D  'South Australia Offshore
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 221
                    N435To440.SubAreaCode = 221

                Case 148 To 152.99999D  'Australia South East Inland
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 222
                    N435To440.SubAreaCode = 222

                ' This Case has no upper bound, so any Lon of 153 or more lands here, including
                ' values above 180.
                Case Is >= 153  'Isolated Island Offshore
                    N435To440.SeismicRegion = 39
                    N435To440.GeoAreaCode = 611
                    N435To440.SubAreaCode = 611

            End Select


        Else


            ' This is the detailed form. The seismic region is the same as in the short form for
            ' the same band. The area code is the short code times 10, and the sub-area code is
            ' the short code times 100 plus 1. For example, short 611 becomes area 6110 and
            ' sub-area 61101, and short 457 becomes 4570 and 45701.
            Select Case Lon

                ' This uses the same bounds as the short form. Boundary values still go to the
                ' band to the east, and Lon below -180 still matches nothing.
                Case -180 To -132.00001D  'Isolated Island
                    N435To440.SeismicRegion = 39
                    N435To440.GeoAreaCode = 6110
                    N435To440.SubAreaCode = 61101

                Case -132 To -125.00001D  'Alaska North Slope + Bering Sea
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 300
                    N435To440.SubAreaCode = 3001

                Case -125 To -124.00001D  'Central Alaska
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 310
                    N435To440.SubAreaCode = 3101

                Case -124 To -117.00001D  'California Offshore + North Alaska
                    N435To440.SeismicRegion = 3
                    N435To440.GeoAreaCode = 320
                    N435To440.SubAreaCode = 3201

                Case -117 To -114.00001D  'South California Offshore
                    N435To440.SeismicRegion = 3
                    ' The detailed area code here is 330. That is the same number the short form
                    ' gives as its area code for 75 to 79.99999. A code can only be read once you
                    ' know which form produced it.
                    N435To440.GeoAreaCode = 330
                    N435To440.SubAreaCode = 3301

                Case -114 To -111.00001D  'Alberta
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4570
                    N435To440.SubAreaCode = 45701

                Case -111 To -104.00001D  'SW Saskatchewan 1
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4600
                    N435To440.SubAreaCode = 46001

                Case -104 To -97.00001D  'SW Saskatchewan 2 + N Montana
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4620
                    N435To440.SubAreaCode = 46201

                Case -97 To -91.00001D   'N Central Montana
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4640
                    N435To440.SubAreaCode = 46401

                Case -91 To -87.00001D    'North Dakota + West Minnisota
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4660
                    N435To440.SubAreaCode = 46601

                Case -87 To -82.00001D    'South East North Dakota + East South Dakota
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4680
                    N435To440.SubAreaCode = 46801

                Case -82 To -79.00001D    'Wyoming + North Utah
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4700
                    N435To440.SubAreaCode = 47001

                Case -79 To -73.00001D    'Colorado + Kansas + NE Utah
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4720
                    N435To440.SubAreaCode = 47201

                Case -73 To -71.00001D    'New Mexico + Okalahoma West
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4740
                    N435To440.SubAreaCode = 47401

                Case -71 To -70.00001D    'Okalahoma East
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4750
                    N435To440.SubAreaCode = 47501

                Case -70 To -67.00001D    'N Texas Panhandle + S kansas
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4770
                    N435To440.SubAreaCode = 47701

                Case -67 To -65.00001D    'Texas Northwest
                    N435To440.SeismicRegion = 34
                    N435To440.GeoAreaCode = 4520
                    N435To440.SubAreaCode = 45201

                Case -65 To -35.00001D  'Texas Central
                    N435To440.SeismicRegion = 32
                    N435To440.GeoAreaCode = 4020
                    N435To440.SubAreaCode = 40201

                Case -35 To -20.00001D  'Kansas South + SE Colorado + Texas Southwest
                    N435To440.SeismicRegion = 32
                    N435To440.GeoAreaCode = 4030
                    N435To440.SubAreaCode = 40301

                ' This must match the detailed codes of the -65 Case, 4020 and 40201, just as the
                ' two short 402 Cases match.
                Case -20 To -10.00001D    'Texas Central
                    N435To440.SeismicRegion = 32
                    N435To440.GeoAreaCode = 4020
                    N435To440.SubAreaCode = 40201

                Case -10 To -2.00001D    'South Texas
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3770
                    N435To440.SubAreaCode = 37701

                Case -2 To -0.00001D     'Mexico Border
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3780
                    N435To440.SubAreaCode = 37801

                Case 0 To 2.99999D           'Mexico
                    N435To440.SeismicRegion = 36
                    N435To440.GeoAreaCode = 5380
                    N435To440.SubAreaCode = 53801

                Case 3 To 7.99999D     'Bahamas or Nevada
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3790
                    N435To440.SubAreaCode = 37901

                Case 8 To 9.99999D     'Puerto Rico
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3800
                    N435To440.SubAreaCode = 38001

                Case 10 To 13.99999D     'Guatemala South
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3810
                    N435To440.SubAreaCode = 38101

                Case 14 To 15.99999D     'Guatemala North
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3820
                    N435To440.SubAreaCode = 38201

                Case 16 To 22.99999D   'Equador + E CUBA + N Peru
                    N435To440.SeismicRegion = 31
                    N435To440.GeoAreaCode = 3830
                    N435To440.SubAreaCode = 38301

                Case 23 To 27.99999D   'Peru
                    N435To440.SeismicRegion = 30
                    N435To440.GeoAreaCode = 3590
                    N435To440.SubAreaCode = 35901

                Case 28 To 38.99999D   'South America
                    N435To440.SeismicRegion = 30
                    N435To440.GeoAreaCode = 3600
                    N435To440.SubAreaCode = 36001

                Case 39 To 44.99999D   'Chile
                    N435To440.SeismicRegion = 30
                    N435To440.GeoAreaCode = 3620
                    N435To440.SubAreaCode = 36201

                Case 45 To 47.99999D   'Argentina
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 3370
                    N435To440.SubAreaCode = 33701

                Case 48 To 50.99999D   'Argentina + Chile
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 3380
                    N435To440.SubAreaCode = 33801

                Case 51 To 55.99999D   'South Argentina
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 3360
                    N435To440.SubAreaCode = 33601

                Case 56 To 61.99999D   'South Brazil + Uruguay
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 3390
                    N435To440.SubAreaCode = 33901

                ' This repeats the detailed codes of the 51 Case, 3360 and 33601.
                Case 62 To 63.99999D   'Argentina + Paraguay
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 3360
                    N435To440.SubAreaCode = 33601

                ' This repeats the detailed codes of the 56 Case, 3390 and 33901.
                Case 64 To 64.99999D   'Paraguay
                    N435To440.SeismicRegion = 29
                    N435To440.GeoAreaCode = 3390
                    N435To440.SubAreaCode = 33901

                Case 65 To 74.99999D   'Bolivia
                    N435To440.SeismicRegion = 48
                    N435To440.GeoAreaCode = 7130
                    N435To440.SubAreaCode = 71301

                Case 75 To 79.99999D   'Peru + N Bolivia
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 3300
                    N435To440.SubAreaCode = 33001

                Case 80 To 80.99999D   'South Peru
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 3310
                    N435To440.SubAreaCode = 33101

                Case 81 To 95.99999D   'Brazil East
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 3320
                    N435To440.SubAreaCode = 33201

                Case 96 To 111.99999D  'North Brazil + West Guyanas
                    N435To440.SeismicRegion = 28
                    N435To440.GeoAreaCode = 3340
                    N435To440.SubAreaCode = 33401

                Case 112 To 129.99999D  'Libya
                    N435To440.SeismicRegion = 41
                    N435To440.GeoAreaCode = 6580
                    N435To440.SubAreaCode = 65801

                Case 130 To 131.99999D  'Southern Tunesia
                    N435To440.SeismicRegion = 41
                    N435To440.GeoAreaCode = 6570
                    N435To440.SubAreaCode = 65701

                Case 132 To 135.99999D  'North Central Libya
                    N435To440.SeismicRegion = 41
                    N435To440.GeoAreaCode = 6610
                    N435To440.SubAreaCode = 66101

                Case 136 To 139.99999D  'Australia West Offshore
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 2230
                    N435To440.SubAreaCode = 22301

                Case 140 To 145.99999D  'South West Australia Offshore
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 2240
                    N435To440.SubAreaCode = 22401

                Case 146 To 147.99999D  'South Australia Offshore
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 2210
                    N435To440.SubAreaCode = 22101

                Case 148 To 152.99999D  'Australia South East Inland
                    N435To440.SeismicRegion = 19
                    N435To440.GeoAreaCode = 2220
                    N435To440.SubAreaCode = 22201

                ' This is open-ended like the short form, and it must keep the same codes as the
                ' -180 Case, 6110 and 61101.
                Case Is >= 153  'Isolated Island Offshore
                    N435To440.SeismicRegion = 39
                    N435To440.GeoAreaCode = 6110
                    N435To440.SubAreaCode = 61101

            End Select


        End If

    End Function

#End Region

End Class
