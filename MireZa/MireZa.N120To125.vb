Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees, within this latitude band, to a seismic region and area codes.
    ''' Each case runs from its whole-degree lower bound up to just below the next case's lower
    ''' bound, so a value exactly on a boundary belongs to the case that starts there. For example,
    ''' Lon = -120 gives region 44, not 39, and Lon = 2 gives area 754, not 751.
    ''' </summary>
    Private Function N120To125(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call, so each caller gets its own result. A Lon that
        ' matches no case, such as one below -180, comes back with only the values RegionCodes has when
        ' constructed.
        Dim RSRV As New RegionCodes

        ' When GLRegions is False the basic codes are used. When it is True the extended form with finer
        ' area and sub-area numbers is used. Both blocks must keep the same boundaries and the
        ' same seismic regions; only the area codes differ.
        If GLRegions = False Then

            ' In the basic form SubAreaCode is always set equal to GeoAreaCode, so this form
            ' carries no finer subdivision.
            Select Case Lon
                ' Region 39 wraps across the antimeridian. This range and the ranges from 150 and
                ' from 167 upward all give region 39, so a point at -170 gets area 611 while one
                ' at 170 gets 615.
                Case -180 To -120.00001D
                    ' The lower bound -180 is an Integer literal, while the upper bound carries
                    ' the D suffix. VB widens the Integer to Decimal before comparing with Lon, so
                    ' the range stays exact and -180 itself matches.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                ' Region 44 ends at -113.00001 in this band, whereas in N115To120 it runs to
                ' -110.00001. So Lon = -112 returns region 44 there but region 5 here.
                Case -120 To -113.00001D
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 693
                    RSRV.SubAreaCode = 693
                Case -113 To -106.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 63
                    RSRV.SubAreaCode = 63
                ' Lon = -103 returns region 5 with 730 in both fields.
                Case -106 To -100.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 730
                    RSRV.SubAreaCode = 730
                ' Area 63 appears again here after the 730 range, so one area code can cover
                ' several separate longitude spans. The same holds for 94, 402, 746, 248, 611 and
                ' 615, and a code does not imply one contiguous span.
                Case -100 To -96.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 63
                    RSRV.SubAreaCode = 63
                ' Area 68 covers -96 to -93.00001 here, while in N115To120 those longitudes still
                ' belong to area 63.
                Case -96 To -93.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 68
                    RSRV.SubAreaCode = 68
                ' Region 6 here runs only from -93 to -83.00001, and region 7 begins at -83. In
                ' N115To120 region 6 continues to -76.00001.
                Case -93 To -88.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 76
                    RSRV.SubAreaCode = 76
                ' This one-degree range has area 74, which is separate from area 740 used from 57
                ' to just under 60. The extended form keeps them apart as 740 and 7400.
                Case -88 To -87.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 74
                    RSRV.SubAreaCode = 74
                ' Lon = -85 returns region 6 with 75 in both fields.
                Case -87 To -83.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 75
                    RSRV.SubAreaCode = 75
                ' Lon = -75 and Lon = -65 both return 94, because they fall on either side of the
                ' 96 and 97 ranges. Lon = -70 returns 97.
                Case -83 To -73.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 94
                    RSRV.SubAreaCode = 94
                Case -73 To -71.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 96
                    RSRV.SubAreaCode = 96
                Case -71 To -69.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 97
                    RSRV.SubAreaCode = 97
                Case -69 To -63.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 94
                    RSRV.SubAreaCode = 94
                ' Region 32 starts at -59 in this band, one degree east of the -60 boundary used
                ' in N115To120.
                Case -63 To -59.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 95
                    RSRV.SubAreaCode = 95
                Case -59 To -47.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                ' Lon = -45 returns region 32 with 403 in both fields.
                Case -47 To -43.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -43 To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                ' Area 746 surrounds area 747: it covers -18 to -16.00001, 747 covers -16 to
                ' -13.00001, and 746 resumes to -11.00001. Lon = -14 returns 747 and Lon = -12
                ' returns 746.
                Case -18 To -16.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 746
                    RSRV.SubAreaCode = 746
                Case -16 To -13.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 747
                    RSRV.SubAreaCode = 747
                Case -13 To -11.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 746
                    RSRV.SubAreaCode = 746
                ' Lon = -11 exactly starts this range and returns 745, while -11.00001 still
                ' returns 746.
                Case -11 To -4.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 745
                    RSRV.SubAreaCode = 745
                ' This range straddles the prime meridian, so longitudes from -4 to just under 2
                ' share area 751 here and 7510 in the extended form.
                Case -4 To 1.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 751
                    RSRV.SubAreaCode = 751
                ' Area 754 covers 2 to 3.99999 here. The same longitudes return 753 in N115To120.
                Case 2 To 3.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 754
                    RSRV.SubAreaCode = 754
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 755
                    RSRV.SubAreaCode = 755
                Case 12 To 21.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 556
                    RSRV.SubAreaCode = 556
                Case 22 To 35.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 557
                    RSRV.SubAreaCode = 557
                Case 36 To 42.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 558
                    RSRV.SubAreaCode = 558
                ' Area 555 lies between the 558 and 559 ranges and covers 43 to 44.99999.
                ' N115To120 sets no 555 at all.
                Case 43 To 44.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 555
                    RSRV.SubAreaCode = 555
                Case 45 To 46.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 559
                    RSRV.SubAreaCode = 559
                ' Region 33 starts at 47 and covers 47 to 73.99999. Here 47 to 51.99999 is a
                ' single area 415, whereas N115To120 splits it into 415 and 419.
                Case 47 To 51.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 415
                    RSRV.SubAreaCode = 415
                Case 52 To 56.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 416
                    RSRV.SubAreaCode = 416
                Case 57 To 59.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 740
                    RSRV.SubAreaCode = 740
                Case 60 To 70.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 417
                    RSRV.SubAreaCode = 417
                Case 71 To 73.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 418
                    RSRV.SubAreaCode = 418
                ' Region 26 begins at 74 here, one degree west of its start at 75 in N115To120.
                ' Lon = 74.5 returns region 26 with 314 in both fields.
                Case 74 To 80.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 314
                    RSRV.SubAreaCode = 314
                Case 81 To 89.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 319
                    RSRV.SubAreaCode = 319
                Case 90 To 97.99999D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 703
                    RSRV.SubAreaCode = 703
                Case 98 To 99.99999D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 707
                    RSRV.SubAreaCode = 707
                ' At 100 the region switches straight to 25, so region 46 covers only 90 to
                ' 99.99999 in this band.
                Case 100 To 102.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 733
                    RSRV.SubAreaCode = 733
                Case 103 To 106.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 735
                    RSRV.SubAreaCode = 735
                Case 107 To 109.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 736
                    RSRV.SubAreaCode = 736
                Case 110 To 116.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 301
                    RSRV.SubAreaCode = 301
                ' Lon = 118 returns region 22 with 248 in both fields, as does Lon = 127.
                Case 117 To 119.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                ' Here 250 is followed by 249 going east, so area numbers in region 22 do not
                ' follow longitude order.
                Case 120 To 121.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 250
                    RSRV.SubAreaCode = 250
                Case 122 To 123.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 249
                    RSRV.SubAreaCode = 249
                Case 124 To 125.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 251
                    RSRV.SubAreaCode = 251
                Case 126 To 127.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                Case 128 To 130.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 260
                    RSRV.SubAreaCode = 260
                Case 131 To 140.99999D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 209
                    RSRV.SubAreaCode = 209
                Case 141 To 147.99999D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 210
                    RSRV.SubAreaCode = 210
                ' Region 18 is set by this range alone in this block. Lon = 149 returns region 18
                ' with 215, whereas N115To120 returns region 39 for the same longitude.
                Case 148 To 149.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 215
                    RSRV.SubAreaCode = 215
                Case 150 To 158.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                Case 159 To 160.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 615
                    RSRV.SubAreaCode = 615
                ' Lon = 162 returns region 39 with 616 in both fields.
                Case 161 To 163.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 616
                    RSRV.SubAreaCode = 616
                Case 164 To 166.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 617
                    RSRV.SubAreaCode = 617
                ' Everything from 167 up is caught here with no upper bound. A Lon above 180 is
                ' not wrapped and still lands in area 615.
                Case Is >= 167
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 615
                    RSRV.SubAreaCode = 615

            End Select

        Else

            ' In the extended form each GeoAreaCode is the basic code times ten, and each
            ' SubAreaCode is that value times ten plus one. For example, basic 611 becomes 6110
            ' and 61101, and basic 63 becomes 630 and 6301. Ranges and regions match the basic
            ' block case for case, so a change to one block must be made in the other.
            Select Case Lon
                ' Lon = -150 returns region 39, area 6110 and sub-area 61101.
                Case -180 To -120.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case -120 To -113.00001D
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6930
                    RSRV.SubAreaCode = 69301
                Case -113 To -106.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 630
                    RSRV.SubAreaCode = 6301
                Case -106 To -100.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 7300
                    RSRV.SubAreaCode = 73001
                ' Lon = -98 returns region 5, area 630 and sub-area 6301, the same as Lon = -110.
                Case -100 To -96.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 630
                    RSRV.SubAreaCode = 6301
                ' Area 680 follows from basic 68 by the times-ten rule, and sub-area 6801 is 680 *
                ' 10 + 1.
                Case -96 To -93.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 680
                    RSRV.SubAreaCode = 6801
                Case -93 To -88.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 760
                    RSRV.SubAreaCode = 7601
                ' Extended area 740 here comes from basic 74. The 7400 used from 57 east comes
                ' from basic 740, so the two stay distinct after scaling.
                Case -88 To -87.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 740
                    RSRV.SubAreaCode = 7401
                Case -87 To -83.00001D
                    RSRV.SeismicRegion = 6
                    RSRV.GeoAreaCode = 750
                    RSRV.SubAreaCode = 7501
                ' Lon = -80 returns region 7, area 940 and sub-area 9401.
                Case -83 To -73.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 940
                    RSRV.SubAreaCode = 9401
                Case -73 To -71.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 960
                    RSRV.SubAreaCode = 9601
                Case -71 To -69.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 970
                    RSRV.SubAreaCode = 9701
                Case -69 To -63.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 940
                    RSRV.SubAreaCode = 9401
                Case -63 To -59.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 950
                    RSRV.SubAreaCode = 9501
                Case -59 To -47.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -47 To -43.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -43 To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                ' Lon = -17 returns 7460 and 74601, Lon = -14 returns 7470 and 74701, and Lon =
                ' -12 returns 7460 and 74601 again.
                Case -18 To -16.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7460
                    RSRV.SubAreaCode = 74601
                Case -16 To -13.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7470
                    RSRV.SubAreaCode = 74701
                Case -13 To -11.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7460
                    RSRV.SubAreaCode = 74601
                Case -11 To -4.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7450
                    RSRV.SubAreaCode = 74501
                Case -4 To 1.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7510
                    RSRV.SubAreaCode = 75101
                ' Lon = 3 returns region 37, area 7540 and sub-area 75401.
                Case 2 To 3.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7540
                    RSRV.SubAreaCode = 75401
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7550
                    RSRV.SubAreaCode = 75501
                Case 12 To 21.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5560
                    RSRV.SubAreaCode = 55601
                Case 22 To 35.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5570
                    RSRV.SubAreaCode = 55701
                Case 36 To 42.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5580
                    RSRV.SubAreaCode = 55801
                ' Lon = 44 returns region 37, area 5550 and sub-area 55501.
                Case 43 To 44.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5550
                    RSRV.SubAreaCode = 55501
                Case 45 To 46.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5590
                    RSRV.SubAreaCode = 55901
                Case 47 To 51.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4150
                    RSRV.SubAreaCode = 41501
                Case 52 To 56.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4160
                    RSRV.SubAreaCode = 41601
                ' Lon = 58 returns region 33, area 7400 and sub-area 74001.
                Case 57 To 59.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 7400
                    RSRV.SubAreaCode = 74001
                Case 60 To 70.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4170
                    RSRV.SubAreaCode = 41701
                Case 71 To 73.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4180
                    RSRV.SubAreaCode = 41801
                Case 74 To 80.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3140
                    RSRV.SubAreaCode = 31401
                Case 81 To 89.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3190
                    RSRV.SubAreaCode = 31901
                Case 90 To 97.99999D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 7030
                    RSRV.SubAreaCode = 70301
                Case 98 To 99.99999D
                    RSRV.SeismicRegion = 46
                    RSRV.GeoAreaCode = 7070
                    RSRV.SubAreaCode = 70701
                ' Lon = 101 returns region 25 with 7330 and 73301 here, but region 46 with 7080
                ' and 70801 in N115To120.
                Case 100 To 102.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7330
                    RSRV.SubAreaCode = 73301
                Case 103 To 106.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7350
                    RSRV.SubAreaCode = 73501
                Case 107 To 109.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7360
                    RSRV.SubAreaCode = 73601
                Case 110 To 116.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 3010
                    RSRV.SubAreaCode = 30101
                Case 117 To 119.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                ' 2500 is basic 250 times ten and 25001 is 2500 * 10 + 1. The 2490 in the next
                ' range follows the same rule from basic 249.
                Case 120 To 121.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2500
                    RSRV.SubAreaCode = 25001
                Case 122 To 123.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2490
                    RSRV.SubAreaCode = 24901
                Case 124 To 125.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2510
                    RSRV.SubAreaCode = 25101
                Case 126 To 127.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                Case 128 To 130.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2600
                    RSRV.SubAreaCode = 26001
                Case 131 To 140.99999D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 2090
                    RSRV.SubAreaCode = 20901
                Case 141 To 147.99999D
                    RSRV.SeismicRegion = 17
                    RSRV.GeoAreaCode = 2100
                    RSRV.SubAreaCode = 21001
                ' Lon = 148.5 returns region 18, area 2150 and sub-area 21501.
                Case 148 To 149.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2150
                    RSRV.SubAreaCode = 21501
                Case 150 To 158.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case 159 To 160.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6150
                    RSRV.SubAreaCode = 61501
                Case 161 To 163.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6160
                    RSRV.SubAreaCode = 61601
                Case 164 To 166.99999D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6170
                    RSRV.SubAreaCode = 61701
                ' As in the basic block, this open-ended case takes every Lon from 167 up,
                ' including values past 180.
                Case Is >= 167

                    ' Lon = 175 returns region 39, area 6150 and sub-area 61501, the same result
                    ' as Lon = 160.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6150
                    RSRV.SubAreaCode = 61501

            End Select


        End If

        ' The result is returned as built. If no case in the chosen block matched, its fields keep
        ' their initial values.
        Return RSRV

    End Function

End Class
