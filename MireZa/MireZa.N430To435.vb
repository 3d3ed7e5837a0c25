' Maps a decimal longitude to three codes, a seismic region number, a geographic area code and a
' sub-area code, by matching it against an ordered chain of non-overlapping longitude ranges.
' MireZa is a partial class, and this part adds one private lookup, N430To435, which reads nothing
' but its two arguments and a fresh local RegionCodes. A Boolean flag picks one of two parallel
' Select blocks. The matching case fills all three fields, and the filled object is returned. The
' two blocks give the same region for every band and differ only in the area and sub-area codes,
' which the second block writes in a longer form derived from the first.
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationSettings

Partial Public Class MireZa

    ''' <summary>
    ''' Returns the region and area codes for a longitude within this method's latitude band. When
    ''' GLRegions is False it gives the standard codes, and when True the extended area and sub-area
    ''' codes. Both branches split longitude at the same boundaries, so a boundary moved in one
    ''' Select must be moved in the other.
    ''' </summary>
    Private Function N430To435(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every case below sets all three fields. A longitude below -180 matches no case, so the
        ' caller gets this RegionCodes exactly as its constructor left it.
        Dim RSRV As New RegionCodes
        ' The flag only chooses which of the two Select blocks runs. Both blocks test Lon the same
        ' way and write the same three fields of RSRV, so nothing after End If depends on which
        ' path was taken.
        If Not GLRegions Then
            ' Lon is a Decimal, so each range test is an exact decimal comparison with inclusive
            ' ends. Select Case takes the first case that matches, checking from top to bottom.
            ' The ranges step upward from west to east without overlapping, so reordering the
            ' bounded cases would not change which one matches, but the open-ended Is >= 153 case
            ' must stay last.
            Select Case Lon
                ' Each upper bound is written as the next boundary minus 0.00001, so a
                ' whole-degree boundary belongs to the range it opens. For example, Lon = -132
                ' skips this case and lands in the next one, giving region 3 and code 30, while
                ' Lon = -132.00001 stays here and gives region 39 and code 611.
                Case -180 To -132.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                ' Region 3 covers four consecutive bands from -132 up to -114, each with its own
                ' area code (30, 31, 32, 33). Only the area code changes across them, and the
                ' sub-area code equals the area code in every case of this branch.
                Case -132 To -125.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 30
                Case -125 To -124.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 31
                    RSRV.SubAreaCode = 31
                Case -124 To -117.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 32
                    RSRV.SubAreaCode = 32
                Case -117 To -114.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 33
                    RSRV.SubAreaCode = 33
                ' From -114 the region switches to 34 and stays there for twelve bands up to -65,
                ' each with its own area code. The last of these bands, -67 to -65, drops back to
                ' 452 instead of continuing the rising run that ends at 477.
                Case -114 To -111.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 457
                    RSRV.SubAreaCode = 457
                Case -111 To -104.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 460
                    RSRV.SubAreaCode = 460
                ' Worked example: Lon = -100.5 is at least -104 and at most -97.00001, so it
                ' matches here and returns region 34 with area and sub-area 462. The extended
                ' branch turns the same input into 34, 4620 and 46201.
                Case -104 To -97.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 462
                    RSRV.SubAreaCode = 462
                Case -97 To -91.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 464
                    RSRV.SubAreaCode = 464
                Case -91 To -87.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 466
                    RSRV.SubAreaCode = 466
                Case -87 To -82.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 468
                    RSRV.SubAreaCode = 468
                Case -82 To -79.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 470
                    RSRV.SubAreaCode = 470
                Case -79 To -73.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 472
                    RSRV.SubAreaCode = 472
                Case -73 To -71.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 474
                    RSRV.SubAreaCode = 474
                Case -71 To -70.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 475
                    RSRV.SubAreaCode = 475
                Case -70 To -67.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 477
                    RSRV.SubAreaCode = 477
                Case -67 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 452
                    RSRV.SubAreaCode = 452
                ' Area code 402 is used for two separate bands, -65 to -35 and -20 to -10, with
                ' 403 between them. The same split-and-repeat appears further east for 336 and
                ' 339, so a code does not stand for a single contiguous band.
                Case -65 To -35.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -35 To -20.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -20 To -10.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -10 To -2.00001D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 377
                    RSRV.SubAreaCode = 377
                ' The last negative band ends at -0.00001, so a longitude of -0.00001 returns
                ' region 31 and code 378. Exactly 0 goes to the next case and returns region 36
                ' and code 538.
                Case -2 To -0.00001D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 378
                    RSRV.SubAreaCode = 378
                ' From zero eastward each upper bound is the next whole degree minus 0.00001, for
                ' example 2.99999, mirroring the negative side. A value of 3 therefore falls to
                ' the following case, with region 31 and code 379.
                Case 0 To 2.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 538
                    RSRV.SubAreaCode = 538
                Case 3 To 7.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 379
                    RSRV.SubAreaCode = 379
                Case 8 To 9.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 380
                    RSRV.SubAreaCode = 380
                Case 10 To 13.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 381
                    RSRV.SubAreaCode = 381
                Case 14 To 15.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 382
                    RSRV.SubAreaCode = 382
                Case 16 To 22.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 383
                    RSRV.SubAreaCode = 383
                Case 23 To 27.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 359
                    RSRV.SubAreaCode = 359
                Case 28 To 38.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 360
                    RSRV.SubAreaCode = 360
                Case 39 To 44.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 362
                    RSRV.SubAreaCode = 362
                ' Region 29 takes six bands from 45 to 64.99999, and their area codes alternate
                ' rather than rise: 337, 338, 336, 339, 336, 339. Lon = 63 returns 336 and Lon =
                ' 64.5 returns 339, the same codes as the 51 and 56 bands.
                Case 45 To 47.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 337
                    RSRV.SubAreaCode = 337
                Case 48 To 50.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 338
                    RSRV.SubAreaCode = 338
                Case 51 To 55.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336
                Case 56 To 61.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 339
                    RSRV.SubAreaCode = 339
                Case 62 To 63.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336
                Case 64 To 64.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 339
                    RSRV.SubAreaCode = 339
                ' Region 48 with code 713 appears in only this one band in the method. The band is
                ' ten degrees wide, from 65 to 74.99999, and sits between region 29 to the west
                ' and region 28 to the east.
                Case 65 To 74.99999D
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 713
                    RSRV.SubAreaCode = 713
                Case 75 To 79.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 330
                    RSRV.SubAreaCode = 330
                Case 80 To 80.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 331
                    RSRV.SubAreaCode = 331
                Case 81 To 95.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 332
                    RSRV.SubAreaCode = 332
                Case 96 To 111.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 334
                    RSRV.SubAreaCode = 334
                ' Region 41 is used for three bands from 112 to 135.99999, but its codes are not
                ' in longitude order: 658 comes first, then 657, then 661.
                Case 112 To 129.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 658
                    RSRV.SubAreaCode = 658
                Case 130 To 131.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 657
                    RSRV.SubAreaCode = 657
                Case 132 To 135.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 661
                    RSRV.SubAreaCode = 661
                ' Region 19 covers 136 to 152.99999 in four bands with codes 223, 224, 221 and
                ' 222. Lon = 152.99999 returns 19 and 222, while 153 moves on to the final case.
                Case 136 To 139.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 223
                    RSRV.SubAreaCode = 223
                Case 140 To 145.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 224
                    RSRV.SubAreaCode = 224
                Case 146 To 147.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 221
                    RSRV.SubAreaCode = 221
                Case 148 To 152.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 222
                    RSRV.SubAreaCode = 222
                ' This open-ended case repeats the first case's values, region 39 and code 611, so
                ' the westmost band from -180 and everything from 153 eastward return the same
                ' codes. It has no upper limit, so any Lon at or above 153 matches here, including
                ' values above 180.
                Case Is >= 153
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
            End Select
        Else
            ' This block uses the same boundaries and SeismicRegion values as the standard branch,
            ' and only the two codes differ. In every case GeoAreaCode is the standard area code
            ' times ten, and SubAreaCode is the standard code times one hundred plus one. For
            ' example, standard 30 becomes 300 and 3001, and 611 becomes 6110 and 61101. An edit
            ' to either table can therefore be checked against the other case by case.
            Select Case Lon
                ' Lon = -150 matches here in both branches: region 39 with 611 and 611 in the
                ' standard table, and 6110 and 61101 in this one.
                Case -180 To -132.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case -132 To -125.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 300
                    RSRV.SubAreaCode = 3001
                Case -125 To -124.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 310
                    RSRV.SubAreaCode = 3101
                Case -124 To -117.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 320
                    RSRV.SubAreaCode = 3201
                Case -117 To -114.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 330
                    RSRV.SubAreaCode = 3301
                Case -114 To -111.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4570
                    RSRV.SubAreaCode = 45701
                Case -111 To -104.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4600
                    RSRV.SubAreaCode = 46001
                Case -104 To -97.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4620
                    RSRV.SubAreaCode = 46201
                Case -97 To -91.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4640
                    RSRV.SubAreaCode = 46401
                Case -91 To -87.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4660
                    RSRV.SubAreaCode = 46601
                Case -87 To -82.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4680
                    RSRV.SubAreaCode = 46801
                Case -82 To -79.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4700
                    RSRV.SubAreaCode = 47001
                Case -79 To -73.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4720
                    RSRV.SubAreaCode = 47201
                Case -73 To -71.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4740
                    RSRV.SubAreaCode = 47401
                Case -71 To -70.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4750
                    RSRV.SubAreaCode = 47501
                Case -70 To -67.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4770
                    RSRV.SubAreaCode = 47701
                Case -67 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4520
                    RSRV.SubAreaCode = 45201
                ' As in the standard table, 4020 and 40201 are returned for both -65 to -35 and
                ' -20 to -10, with 4030 and 40301 for the band between them.
                Case -65 To -35.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -35 To -20.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -20 To -10.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -10 To -2.00001D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3770
                    RSRV.SubAreaCode = 37701
                Case -2 To -0.00001D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3780
                    RSRV.SubAreaCode = 37801
                ' Lon = 0 lands here and returns region 36 with 5380 and 53801, the extended form
                ' of standard code 538.
                Case 0 To 2.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5380
                    RSRV.SubAreaCode = 53801
                Case 3 To 7.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3790
                    RSRV.SubAreaCode = 37901
                Case 8 To 9.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3800
                    RSRV.SubAreaCode = 38001
                Case 10 To 13.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3810
                    RSRV.SubAreaCode = 38101
                Case 14 To 15.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3820
                    RSRV.SubAreaCode = 38201
                Case 16 To 22.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3830
                    RSRV.SubAreaCode = 38301
                Case 23 To 27.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3590
                    RSRV.SubAreaCode = 35901
                Case 28 To 38.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3600
                    RSRV.SubAreaCode = 36001
                Case 39 To 44.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3620
                    RSRV.SubAreaCode = 36201
                ' The alternating pattern of the standard table carries over: 3360/33601 and
                ' 3390/33901 each appear twice among region 29's bands.
                Case 45 To 47.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3370
                    RSRV.SubAreaCode = 33701
                Case 48 To 50.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3380
                    RSRV.SubAreaCode = 33801
                Case 51 To 55.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601
                Case 56 To 61.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3390
                    RSRV.SubAreaCode = 33901
                Case 62 To 63.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601
                Case 64 To 64.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3390
                    RSRV.SubAreaCode = 33901
                Case 65 To 74.99999D
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 7130
                    RSRV.SubAreaCode = 71301
                Case 75 To 79.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3300
                    RSRV.SubAreaCode = 33001
                Case 80 To 80.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3310
                    RSRV.SubAreaCode = 33101
                Case 81 To 95.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3320
                    RSRV.SubAreaCode = 33201
                Case 96 To 111.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3340
                    RSRV.SubAreaCode = 33401
                Case 112 To 129.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6580
                    RSRV.SubAreaCode = 65801
                Case 130 To 131.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6570
                    RSRV.SubAreaCode = 65701
                Case 132 To 135.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6610
                    RSRV.SubAreaCode = 66101
                Case 136 To 139.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2230
                    RSRV.SubAreaCode = 22301
                Case 140 To 145.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2240
                    RSRV.SubAreaCode = 22401
                Case 146 To 147.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2210
                    RSRV.SubAreaCode = 22101
                Case 148 To 152.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2220
                    RSRV.SubAreaCode = 22201
                ' Like its standard counterpart, this catch-all for 153 and above returns the same
                ' values as the first case, region 39 with 6110 and 61101, and it has no upper
                ' limit.
                Case Is >= 153
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
            End Select
        End If
        ' Exactly one RegionCodes is returned per call, and no case throws. A longitude that falls in no
        ' case still comes back as an RegionCodes.
        Return RSRV
    End Function

End Class
