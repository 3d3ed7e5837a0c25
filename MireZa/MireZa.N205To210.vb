Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to one band and fills an RegionCodes with that band's seismic region, geo area
    ''' code and sub area code. The GLRegions flag picks between two code schemes that share the same band
    ''' edges and the same seismic regions. Only the width of the area codes differs, so any change
    ''' to a band edge or a region must be made in both Select blocks.
    ''' </summary>
    Private Function N205To210(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The RegionCodes is created before any Case is tested. If no Case matches, it is returned as the
        ' constructor left it, with none of the three fields set here.
        Dim RSRV As New RegionCodes

        ' In this scheme GeoAreaCode and SubAreaCode always get the same three-digit-or-shorter
        ' value, e.g. 611 and 611.
        If GLRegions = False Then
            ' Bands are tested in order and do not overlap, so the first match is the only match.
            ' Lon is floored to whole degrees before testing, so a value just short of an edge,
            ' such as -175.000005 or 7.999995, falls in the band below that edge. Anything below
            ' -180 matches nothing.
            Select Case Math.Floor(Lon)
                ' Code 611 is used by three separate bands: this one, -150 to -120, and 150 and
                ' above. Changing 611 here means changing all three.
                Case -180D To -175.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             611
                    'GLR Sub Area Code:             611
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                Case -175D To -159.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             612
                    'GLR Sub Area Code:             612
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 612
                    RSRV.SubAreaCode = 612
                ' Band 613 sits between two 612 bands, from -175 to -159 and from -154 to -150, so
                ' 612 covers two separate ranges.
                Case -159D To -154.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             613
                    'GLR Sub Area Code:             613
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 613
                    RSRV.SubAreaCode = 613
                Case -154D To -150.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             612
                    'GLR Sub Area Code:             612
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 612
                    RSRV.SubAreaCode = 612
                Case -150D To -120.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             611
                    'GLR Sub Area Code:             611
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                Case -120D To -115.00001D
                    'GLR Seismic Zone:              44
                    'GLR Geo Area Code:             693
                    'GLR Sub Area Code:             693
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 693
                    RSRV.SubAreaCode = 693
                ' Seismic region changes here from 44 to 5, even though only the longitude decides
                ' the result.
                Case -115D To -108.00001D
                    'GLR Seismic Zone:              5
                    'GLR Geo Area Code:             53
                    'GLR Sub Area Code:             53
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 53
                    RSRV.SubAreaCode = 53
                Case -108D To -106.00001D
                    'GLR Seismic Zone:              5
                    'GLR Geo Area Code:             54
                    'GLR Sub Area Code:             54
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 54
                    RSRV.SubAreaCode = 54
                Case -106D To -105.00001D
                    'GLR Seismic Zone:              5
                    'GLR Geo Area Code:             55
                    'GLR Sub Area Code:             55
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 55
                    RSRV.SubAreaCode = 55
                Case -105D To -102.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             524
                    'GLR Sub Area Code:             524
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 524
                    RSRV.SubAreaCode = 524
                Case -102D To -99.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             523
                    'GLR Sub Area Code:             523
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 523
                    RSRV.SubAreaCode = 523
                Case -99D To -96.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             525
                    'GLR Sub Area Code:             525
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 525
                    RSRV.SubAreaCode = 525
                Case -96D To -91.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             527
                    'GLR Sub Area Code:             527
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 527
                    RSRV.SubAreaCode = 527
                Case -91D To -86.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             84
                    'GLR Sub Area Code:             84
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 84
                    RSRV.SubAreaCode = 84
                Case -86D To -74.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             85
                    'GLR Sub Area Code:             85
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 85
                    RSRV.SubAreaCode = 85
                Case -74D To -72.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             87
                    'GLR Sub Area Code:             87
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 87
                    RSRV.SubAreaCode = 87
                Case -72D To -69.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             88
                    'GLR Sub Area Code:             88
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 88
                    RSRV.SubAreaCode = 88
                Case -69D To -48.00001D
                    'GLR Seismic Zone:              32
                    'GLR Geo Area Code:             402
                    'GLR Sub Area Code:             402
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                ' Code 403 is set inside two 402 bands, from -69 to -48 and from -43 to -18.
                Case -48D To -43.00001D
                    'GLR Seismic Zone:              32
                    'GLR Geo Area Code:             403
                    'GLR Sub Area Code:             403
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -43D To -18.00001D
                    'GLR Seismic Zone:              32
                    'GLR Geo Area Code:             402
                    'GLR Sub Area Code:             402
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -18D To -6.00001D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             744
                    'GLR Sub Area Code:             744
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 744
                    RSRV.SubAreaCode = 744
                ' This band spans zero. It is also where the bound style switches: below it, upper
                ' ends are written as n.00001 short of the next edge, and from this band on they
                ' are written as .99999. A value of exactly 1 starts the next band.
                Case -6D To 0.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             745
                    'GLR Sub Area Code:             745
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 745
                    RSRV.SubAreaCode = 745
                Case 1D To 7.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             551
                    'GLR Sub Area Code:             551
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 551
                    RSRV.SubAreaCode = 551
                Case 8D To 11.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             754
                    'GLR Sub Area Code:             754
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 754
                    RSRV.SubAreaCode = 754
                Case 12D To 24.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             556
                    'GLR Sub Area Code:             556
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 556
                    RSRV.SubAreaCode = 556
                Case 25D To 37.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             557
                    'GLR Sub Area Code:             557
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 557
                    RSRV.SubAreaCode = 557
                Case 38D To 38.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             554
                    'GLR Sub Area Code:             554
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 554
                    RSRV.SubAreaCode = 554
                Case 39D To 44.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             555
                    'GLR Sub Area Code:             555
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 555
                    RSRV.SubAreaCode = 555
                Case 45D To 58.99999D
                    'GLR Seismic Zone:              29
                    'GLR Geo Area Code:             351
                    'GLR Sub Area Code:             351
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 351
                    RSRV.SubAreaCode = 351
                Case 59D To 62.99999D
                    'GLR Seismic Zone:              33
                    'GLR Geo Area Code:             740
                    'GLR Sub Area Code:             740
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 740
                    RSRV.SubAreaCode = 740
                Case 63D To 69.99999D
                    'GLR Seismic Zone:              33
                    'GLR Geo Area Code:             417
                    'GLR Sub Area Code:             417
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 417
                    RSRV.SubAreaCode = 417
                Case 70D To 86.99999D
                    'GLR Seismic Zone:              26
                    'GLR Geo Area Code:             314
                    'GLR Sub Area Code:             314
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 314
                    RSRV.SubAreaCode = 314
                Case 87D To 91.99999D
                    'GLR Seismic Zone:              26
                    'GLR Geo Area Code:             319
                    'GLR Sub Area Code:             319
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 319
                    RSRV.SubAreaCode = 319
                Case 92D To 99.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             296
                    'GLR Sub Area Code:             296
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 296
                    RSRV.SubAreaCode = 296
                Case 100D To 104.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             734
                    'GLR Sub Area Code:             734
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 734
                    RSRV.SubAreaCode = 734
                Case 105D To 106.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             736
                    'GLR Sub Area Code:             736
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 736
                    RSRV.SubAreaCode = 736
                Case 107D To 107.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             737
                    'GLR Sub Area Code:             737
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 737
                    RSRV.SubAreaCode = 737
                ' A zone-41 band (108 to 111.99999) interrupts the run of zone-25 bands on both
                ' sides, 100 to 107.99999 and 112 to 116.99999.
                Case 108D To 111.99999D
                    'GLR Seismic Zone:              41
                    'GLR Geo Area Code:             664
                    'GLR Sub Area Code:             664
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 664
                    RSRV.SubAreaCode = 664
                Case 112D To 116.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             301
                    'GLR Sub Area Code:             301
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 301
                    RSRV.SubAreaCode = 301
                Case 117D To 125.99999D
                    'GLR Seismic Zone:              22
                    'GLR Geo Area Code:             248
                    'GLR Sub Area Code:             248
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                Case 126D To 130.99999D
                    'GLR Seismic Zone:              22
                    'GLR Geo Area Code:             260
                    'GLR Sub Area Code:             260
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 260
                    RSRV.SubAreaCode = 260
                Case 131D To 136.99999D
                    'GLR Seismic Zone:              20
                    'GLR Geo Area Code:             241
                    'GLR Sub Area Code:             241
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 241
                    RSRV.SubAreaCode = 241
                Case 137D To 140.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             214
                    'GLR Sub Area Code:             214
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 214
                    RSRV.SubAreaCode = 214
                Case 141D To 143.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             215
                    'GLR Sub Area Code:             215
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 215
                    RSRV.SubAreaCode = 215
                ' Code 216 sits between two 215 bands, 141 to 143.99999 and 146 to 149.99999.
                Case 144D To 145.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             216
                    'GLR Sub Area Code:             216
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 216
                    RSRV.SubAreaCode = 216
                Case 146D To 149.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             215
                    'GLR Sub Area Code:             215
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 215
                    RSRV.SubAreaCode = 215
                ' This Case is open-ended upward, so every Lon of 150 or more, including values
                ' above 180, gets the same codes as the -180 band. There is no matching catch-all
                ' at the low end.
                Case Is >= 150D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             611
                    'GLR Sub Area Code:             611
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
            End Select
        Else
            ' In the GLRegions scheme, each geo area code is the short code times 10, and each sub area
            ' code is that geo code times 10 plus 1. For example, 611 gives 6110 and then 61101,
            ' and 53 gives 530 and then 5301. The seismic region for every band matches the one in
            ' the first block.
            Select Case Math.Floor(Lon)
                ' Codes 6110 and 61101 repeat for -150 to -120 and for 150 and above, mirroring
                ' 611 in the first block.
                Case -180D To -175.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             6110
                    'GLR Sub Area Code:             61101
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case -175D To -159.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             6120
                    'GLR Sub Area Code:             61201
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6120
                    RSRV.SubAreaCode = 61201
                Case -159D To -154.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             6130
                    'GLR Sub Area Code:             61301
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6130
                    RSRV.SubAreaCode = 61301
                ' The second 6120 band mirrors the split around 6130 in the first block.
                Case -154D To -150.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             6120
                    'GLR Sub Area Code:             61201
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6120
                    RSRV.SubAreaCode = 61201
                Case -150D To -120.00001D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             6110
                    'GLR Sub Area Code:             61101
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case -120D To -115.00001D
                    'GLR Seismic Zone:              44
                    'GLR Geo Area Code:             6930
                    'GLR Sub Area Code:             69301
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6930
                    RSRV.SubAreaCode = 69301
                ' Short codes of two digits give a three-digit geo code and a four-digit sub code
                ' here (530 and 5301), so widths are not fixed across bands.
                Case -115D To -108.00001D
                    'GLR Seismic Zone:              5
                    'GLR Geo Area Code:             530
                    'GLR Sub Area Code:             5301
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 530
                    RSRV.SubAreaCode = 5301
                Case -108D To -106.00001D
                    'GLR Seismic Zone:              5
                    'GLR Geo Area Code:             540
                    'GLR Sub Area Code:             5401
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 540
                    RSRV.SubAreaCode = 5401
                Case -106D To -105.00001D
                    'GLR Seismic Zone:              5
                    'GLR Geo Area Code:             550
                    'GLR Sub Area Code:             5501
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 550
                    RSRV.SubAreaCode = 5501
                Case -105D To -102.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             5240
                    'GLR Sub Area Code:             52401
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5240
                    RSRV.SubAreaCode = 52401
                Case -102D To -99.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             5230
                    'GLR Sub Area Code:             52301
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5230
                    RSRV.SubAreaCode = 52301
                Case -99D To -96.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             5250
                    'GLR Sub Area Code:             52501
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5250
                    RSRV.SubAreaCode = 52501
                Case -96D To -91.00001D
                    'GLR Seismic Zone:              34
                    'GLR Geo Area Code:             5270
                    'GLR Sub Area Code:             52701
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 5270
                    RSRV.SubAreaCode = 52701
                Case -91D To -86.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             840
                    'GLR Sub Area Code:             8401
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 840
                    RSRV.SubAreaCode = 8401
                Case -86D To -74.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             850
                    'GLR Sub Area Code:             8501
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 850
                    RSRV.SubAreaCode = 8501
                Case -74D To -72.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             870
                    'GLR Sub Area Code:             8701
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 870
                    RSRV.SubAreaCode = 8701
                Case -72D To -69.00001D
                    'GLR Seismic Zone:              7
                    'GLR Geo Area Code:             880
                    'GLR Sub Area Code:             8801
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 880
                    RSRV.SubAreaCode = 8801
                Case -69D To -48.00001D
                    'GLR Seismic Zone:              32
                    'GLR Geo Area Code:             4020
                    'GLR Sub Area Code:             40201
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                ' Code 4030 is set inside two 4020 bands, as 403 is set inside 402 in the first
                ' block.
                Case -48D To -43.00001D
                    'GLR Seismic Zone:              32
                    'GLR Geo Area Code:             4030
                    'GLR Sub Area Code:             40301
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -43D To -18.00001D
                    'GLR Seismic Zone:              32
                    'GLR Geo Area Code:             4020
                    'GLR Sub Area Code:             40201
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -18D To -6.00001D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             7440
                    'GLR Sub Area Code:             74401
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7440
                    RSRV.SubAreaCode = 74401
                ' The band that spans zero, with the same bound switch as in the first block.
                Case -6D To 0.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             7450
                    'GLR Sub Area Code:             74501
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7450
                    RSRV.SubAreaCode = 74501
                Case 1D To 7.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             5510
                    'GLR Sub Area Code:             55101
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5510
                    RSRV.SubAreaCode = 55101
                Case 8D To 11.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             7540
                    'GLR Sub Area Code:             75401
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7540
                    RSRV.SubAreaCode = 75401
                Case 12D To 24.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             5560
                    'GLR Sub Area Code:             55601
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5560
                    RSRV.SubAreaCode = 55601
                Case 25D To 37.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             5570
                    'GLR Sub Area Code:             55701
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5570
                    RSRV.SubAreaCode = 55701
                Case 38D To 38.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             5540
                    'GLR Sub Area Code:             55401
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5540
                    RSRV.SubAreaCode = 55401
                Case 39D To 44.99999D
                    'GLR Seismic Zone:              37
                    'GLR Geo Area Code:             5550
                    'GLR Sub Area Code:             55501
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5550
                    RSRV.SubAreaCode = 55501
                Case 45D To 58.99999D
                    'GLR Seismic Zone:              29
                    'GLR Geo Area Code:             3510
                    'GLR Sub Area Code:             35101
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3510
                    RSRV.SubAreaCode = 35101
                Case 59D To 62.99999D
                    'GLR Seismic Zone:              33
                    'GLR Geo Area Code:             7400
                    'GLR Sub Area Code:             74001
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 7400
                    RSRV.SubAreaCode = 74001
                Case 63D To 69.99999D
                    'GLR Seismic Zone:              33
                    'GLR Geo Area Code:             4170
                    'GLR Sub Area Code:             41701
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4170
                    RSRV.SubAreaCode = 41701
                Case 70D To 86.99999D
                    'GLR Seismic Zone:              26
                    'GLR Geo Area Code:             3140
                    'GLR Sub Area Code:             31401
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3140
                    RSRV.SubAreaCode = 31401
                Case 87D To 91.99999D
                    'GLR Seismic Zone:              26
                    'GLR Geo Area Code:             3190
                    'GLR Sub Area Code:             31901
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3190
                    RSRV.SubAreaCode = 31901
                Case 92D To 99.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             2960
                    'GLR Sub Area Code:             29601
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 2960
                    RSRV.SubAreaCode = 29601
                Case 100D To 104.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             7340
                    'GLR Sub Area Code:             73401
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7340
                    RSRV.SubAreaCode = 73401
                Case 105D To 106.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             7360
                    'GLR Sub Area Code:             73601
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7360
                    RSRV.SubAreaCode = 73601
                Case 107D To 107.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             7370
                    'GLR Sub Area Code:             73701
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7370
                    RSRV.SubAreaCode = 73701
                Case 108D To 111.99999D
                    'GLR Seismic Zone:              41
                    'GLR Geo Area Code:             6640
                    'GLR Sub Area Code:             66401
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6640
                    RSRV.SubAreaCode = 66401
                Case 112D To 116.99999D
                    'GLR Seismic Zone:              25
                    'GLR Geo Area Code:             3010
                    'GLR Sub Area Code:             30101
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 3010
                    RSRV.SubAreaCode = 30101
                Case 117D To 125.99999D
                    'GLR Seismic Zone:              22
                    'GLR Geo Area Code:             2480
                    'GLR Sub Area Code:             24801
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                Case 126D To 130.99999D
                    'GLR Seismic Zone:              22
                    'GLR Geo Area Code:             2600
                    'GLR Sub Area Code:             26001
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2600
                    RSRV.SubAreaCode = 26001
                Case 131D To 136.99999D
                    'GLR Seismic Zone:              20
                    'GLR Geo Area Code:             2410
                    'GLR Sub Area Code:             24101
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 2410
                    RSRV.SubAreaCode = 24101
                Case 137D To 140.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             2140
                    'GLR Sub Area Code:             21401
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2140
                    RSRV.SubAreaCode = 21401
                Case 141D To 143.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             2150
                    'GLR Sub Area Code:             21501
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2150
                    RSRV.SubAreaCode = 21501
                Case 144D To 145.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             2160
                    'GLR Sub Area Code:             21601
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2160
                    RSRV.SubAreaCode = 21601
                ' Code 21501 repeats after the 21601 band, as 215 repeats after 216 in the first
                ' block.
                Case 146D To 149.99999D
                    'GLR Seismic Zone:              18
                    'GLR Geo Area Code:             2150
                    'GLR Sub Area Code:             21501
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2150
                    RSRV.SubAreaCode = 21501
                ' The open upper end behaves as in the first block: any Lon of 150 or more gets
                ' the -180 band's codes.
                Case Is >= 150D
                    'GLR Seismic Zone:              39
                    'GLR Geo Area Code:             6110
                    'GLR Sub Area Code:             61101
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
            End Select
        End If

        ' A new RegionCodes is built on every call, so callers never share one instance through this
        ' method.
        Return RSRV
    End Function

End Class
