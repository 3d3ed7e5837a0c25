Option Strict Off
Option Explicit On

Imports System.Math
Imports BriteNia.CFEGL_vb_NET_Lib.CFEGLConversionLib
Imports BriteNia.CFEGL_vb_NET_Lib

Partial Public Class MireZa

    ''' <summary>
    ''' Maps one longitude to a region, geographic area and sub-area code for a single latitude
    ''' band. The GLRegions flag picks the extended code set. The seismic region and the longitude bands
    ''' are the same in both sets.
    ''' </summary>
    Private Function N175To180(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is always returned. If Lon matches no case below, this function sets none of
        ' its fields.
        Dim RSRV As New RegionCodes

        ' Both branches below must list the same bands in the same way. A change to a bound or a
        ' region in one branch has to be copied to the other, or the two code sets will disagree
        ' for the same point.
        If Not GLRegions Then

            ' Each Case range includes both of its ends. Each upper bound sits 0.00001 below the
            ' next band's lower bound, so a whole-degree boundary belongs to the band east of it.
            ' For example, -150.0 gives 611 and not 612. This layout assumes Lon has at most five
            ' decimal places. The bands never overlap, so the order of the cases does not change
            ' the result.
            Select Case Lon
                ' -180 is the lowest value handled. Anything west of it matches no case and gets
                ' an RegionCodes with no fields set here.
                Case -180D To -150.00001D
                    ' Example: -165.5 lies between -180 and -150.00001, so it lands here and gets
                    ' region 39 with 612 as both codes. In this plain set every case writes the
                    ' same number to GeoAreaCode and SubAreaCode, so an edit to one of them must
                    ' be made to the other as well.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 612
                    RSRV.SubAreaCode = 612
                ' A value with more than five decimal places can fall between two cases.
                ' -150.000005 is above -150.00001 and below -150.0, so neither range holds it and
                ' no field is set. The same happens just below each boundary in this function.
                Case -150.0D To -120.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
                ' Region 44 appears only in this five-degree band, from -120 to -115.00001. For
                ' example, -117 lands here and gets 693 for both codes.
                Case -120.0D To -115.00001D
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 693
                    RSRV.SubAreaCode = 693
                Case -115.0D To -108.00001D
                    ' Region 5 runs through nine adjacent bands from -115 to -89.00001. Their area
                    ' codes do not rise steadily with longitude: 64 sits between 54 and 56, and 55
                    ' and 57 are not used. So the codes cannot be used to order the bands from
                    ' west to east.
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 53
                    RSRV.SubAreaCode = 53
                Case -108.0D To -105.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 54
                    RSRV.SubAreaCode = 54
                ' This band is one degree wide. -104.5 gets 64, while -104.0 already belongs to
                ' the next band and gets 56.
                Case -105.0D To -104.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 64
                    RSRV.SubAreaCode = 64
                Case -104.0D To -102.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 56
                    RSRV.SubAreaCode = 56
                ' -102D has no decimal part written, but as a Decimal it equals -102.0. So this
                ' band still meets the one above with no gap: -102 gets 58 and -102.00001 gets 56.
                Case -102D To -101.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 58
                    RSRV.SubAreaCode = 58
                ' Example: -100 lies in -101.0 to -98.00001, so it gets region 5 and area 59.
                Case -101.0D To -98.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 59
                    RSRV.SubAreaCode = 59
                Case -98.0D To -95.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 60
                    RSRV.SubAreaCode = 60
                Case -95.0D To -92.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 61
                    RSRV.SubAreaCode = 61
                Case -92.0D To -89.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 62
                    RSRV.SubAreaCode = 62
                ' Region 7 begins here and covers nine bands up to -59.00001. This first band is
                ' only one degree wide, so -88.5 gets 93 and -88.0 moves on to 731.
                Case -89.0D To -88.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 93
                    RSRV.SubAreaCode = 93
                ' 731 is the only three-digit code among region 7's two-digit codes. -85 lands
                ' here, and so does -79.00001, while -79.0 gets 86.
                Case -88.0D To -79.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 731
                    RSRV.SubAreaCode = 731
                Case -79.0D To -75.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 86
                    RSRV.SubAreaCode = 86
                Case -75.0D To -72.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 87
                    RSRV.SubAreaCode = 87
                Case -72.0D To -69.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 88
                    RSRV.SubAreaCode = 88
                ' The bands from -69 to -64.00001 are two degrees, two degrees and then one degree
                ' wide. So -68 gets 89, -66 gets 90 and -64.5 gets 91.
                Case -69.0D To -67.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 89
                    RSRV.SubAreaCode = 89
                Case -67.0D To -65.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 90
                    RSRV.SubAreaCode = 90
                Case -65.0D To -64.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 91
                    RSRV.SubAreaCode = 91
                ' -60 lands in this last region-7 band and gets 92. -59.0 starts region 32 in the
                ' next case.
                Case -64.0D To -59.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 92
                    RSRV.SubAreaCode = 92
                ' Area 402 covers two separate bands, -59 to -48 and -43 to -18, with 403 between
                ' them. So an area code does not identify a single band. The same happens with 248
                ' around 249, 215 around 216, and 611 at both ends of the band.
                Case -59D To -48.00001D
                    ' Traced through the split: -50 gives 402, -45 gives 403 and -20 gives 402
                    ' again, all in region 32.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -48.0D To -43.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -43.0D To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                ' Region 37 spans eight bands from -18 to 47.99999. Its area codes also jump
                ' about: 744, 745, 754, then 556, 557, 558, 554 and 555.
                Case -18.0D To -6.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 744
                    RSRV.SubAreaCode = 744
                ' This band crosses the prime meridian, so 0 itself gets 745.
                Case -6.0D To 3.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 745
                    RSRV.SubAreaCode = 745
                Case 4.0D To 11.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 754
                    RSRV.SubAreaCode = 754
                Case 12.0D To 23.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 556
                    RSRV.SubAreaCode = 556
                Case 24.0D To 37.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 557
                    RSRV.SubAreaCode = 557
                ' This band is only one degree wide. 38.5 gets 558, and 39.0 falls to the next
                ' case with 554, a lower code than this one.
                Case 38.0D To 38.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 558
                    RSRV.SubAreaCode = 558
                Case 39.0D To 40.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 554
                    RSRV.SubAreaCode = 554
                Case 41.0D To 47.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 555
                    RSRV.SubAreaCode = 555
                ' Region 29 has this single band, 48 to 56.99999. For example, 50 gets area 351.
                Case 48.0D To 56.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 351
                    RSRV.SubAreaCode = 351
                ' Region 33 covers two bands: 57 to 61.99999 gives 740 and 62 to 71.99999 gives
                ' 417. So 60 gets 740 and 65 gets 417.
                Case 57.0D To 61.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 740
                    RSRV.SubAreaCode = 740
                Case 62.0D To 71.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 417
                    RSRV.SubAreaCode = 417
                ' Region 26 also covers two bands, 314 up to 83.99999 and 319 from 84 on. For
                ' example, 90 gets 319.
                Case 72.0D To 83.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 314
                    RSRV.SubAreaCode = 314
                Case 84.0D To 93.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 319
                    RSRV.SubAreaCode = 319
                ' Region 25 spans six bands from 94 to 116.99999, with codes 296, 733, 734, 736,
                ' 737 and 301. 735 does not appear, and the 105 and 106 bands are each one degree
                ' wide.
                Case 94.0D To 97.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 296
                    RSRV.SubAreaCode = 296
                Case 98.0D To 104.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 733
                    RSRV.SubAreaCode = 733
                Case 105.0D To 105.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 734
                    RSRV.SubAreaCode = 734
                Case 106.0D To 106.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 736
                    RSRV.SubAreaCode = 736
                Case 107.0D To 109.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 737
                    RSRV.SubAreaCode = 737
                Case 110.0D To 116.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 301
                    RSRV.SubAreaCode = 301
                ' Region 22 uses 248 on both sides of 249: 118 gives 248, 121 gives 249 and 124
                ' gives 248 again. After that, 126 to 130.99999 gives 260.
                Case 117.0D To 119.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                Case 120.0D To 122.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 249
                    RSRV.SubAreaCode = 249
                Case 123.0D To 125.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 248
                    RSRV.SubAreaCode = 248
                Case 126.0D To 130.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 260
                    RSRV.SubAreaCode = 260
                ' Region 20 has only this band. For example, 135 gets 241.
                Case 131.0D To 136.99999D
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 241
                    RSRV.SubAreaCode = 241
                ' Region 18 spans 137 to 149.99999, with 215 on both sides of 216. 143 gives 215,
                ' 146 gives 216 and 148 gives 215.
                Case 137.0D To 140.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 214
                    RSRV.SubAreaCode = 214
                Case 141.0D To 144.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 215
                    RSRV.SubAreaCode = 215
                Case 145.0D To 146.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 216
                    RSRV.SubAreaCode = 216
                Case 147.0D To 149.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 215
                    RSRV.SubAreaCode = 215
                ' This case has no upper limit, so anything from 150 upward gets region 39 and
                ' area 611. That includes 180 and anything above it. The same area 611 is used for
                ' -150 to -120.00001, so the band wraps across the antimeridian. Note that 180
                ' gives 611 while -180 gives 612.
                Case Is >= 150
                    ' The bound here is the integer 150 and not a Decimal literal. Lon is Decimal,
                    ' so the comparison is still made as Decimal and 150.0 matches. Example: 165
                    ' gets region 39 and 611, the same result as -135.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 611
                    RSRV.SubAreaCode = 611
            End Select

        Else ' GLRegions

            ' In the extended set, the area code is the plain area code times ten. The sub-area
            ' code is that value times ten plus one. For example, plain 612 becomes area 6120 and
            ' sub-area 61201, and plain 53 becomes 530 and 5301. Every band here has only sub-area
            ' 1.
            Select Case Lon
                ' Same bounds as the plain set above, including the lower limit at -180.
                Case -180D To -150.00001D
                    ' Example: -165.5 again gets region 39, now with area 6120 and sub-area 61201.
                    ' So a point's plain code is its extended area code divided by ten.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6120
                    RSRV.SubAreaCode = 61201
                Case -150.0D To -120.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
                Case -120.0D To -115.00001D
                    ' Region 44 keeps its single band here, with 6930 and 69301.
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6930
                    RSRV.SubAreaCode = 69301
                Case -115.0D To -108.00001D
                    ' The nine region-5 bands keep their uneven order: 530, 540, 640, 560, 580 and
                    ' so on, mirroring 53, 54, 64, 56 and 58 in the plain set.
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 530
                    RSRV.SubAreaCode = 5301
                Case -108.0D To -105.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 540
                    RSRV.SubAreaCode = 5401
                Case -105.0D To -104.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 640
                    RSRV.SubAreaCode = 6401
                Case -104.0D To -102.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 560
                    RSRV.SubAreaCode = 5601
                ' Here the lower bound is written -102.0D, while the plain set writes -102D. Both
                ' are the same Decimal value, so the two sets still split at the same point.
                Case -102.0D To -101.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 580
                    RSRV.SubAreaCode = 5801
                Case -101.0D To -98.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 590
                    RSRV.SubAreaCode = 5901
                Case -98.0D To -95.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 600
                    RSRV.SubAreaCode = 6001
                Case -95.0D To -92.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 610
                    RSRV.SubAreaCode = 6101
                Case -92.0D To -89.00001D
                    RSRV.SeismicRegion = 5
                    RSRV.GeoAreaCode = 620
                    RSRV.SubAreaCode = 6201
                ' A two-digit plain code works like this: 93 times ten is 930, and 930 times ten
                ' plus one is 9301. So -88.5 gets 930 and 9301. Area codes in this set have three
                ' or four digits, and sub-area codes have four or five.
                Case -89.0D To -88.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 930
                    RSRV.SubAreaCode = 9301
                ' 731 becomes 7310 and 73101. For example, -85 lands here.
                Case -88.0D To -79.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 7310
                    RSRV.SubAreaCode = 73101
                Case -79.0D To -75.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 860
                    RSRV.SubAreaCode = 8601
                Case -75.0D To -72.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 870
                    RSRV.SubAreaCode = 8701
                Case -72.0D To -69.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 880
                    RSRV.SubAreaCode = 8801
                Case -69.0D To -67.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 890
                    RSRV.SubAreaCode = 8901
                Case -67.0D To -65.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 900
                    RSRV.SubAreaCode = 9001
                Case -65.0D To -64.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 910
                    RSRV.SubAreaCode = 9101
                Case -64.0D To -59.00001D
                    RSRV.SeismicRegion = 7
                    RSRV.GeoAreaCode = 920
                    RSRV.SubAreaCode = 9201
                ' 4020 again covers both -59 to -48 and -43 to -18, with 4030 between them, just
                ' as in the plain set.
                Case -59.0D To -48.00001D
                    ' Here the bound is -59.0D, where the plain set writes -59D; they are the same
                    ' value. -50 gives 4020 and 40201, -45 gives 4030 and 40301, and -20 gives
                    ' 4020 and 40201 again.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -48.0D To -43.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -43.0D To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                ' Region 37 keeps its eight bands here. For example, -10 gets 7440 and 74401.
                Case -18.0D To -6.00001D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7440
                    RSRV.SubAreaCode = 74401
                ' This band crosses the prime meridian, so 0 gets 7450.
                Case -6.0D To 3.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7450
                    RSRV.SubAreaCode = 74501
                Case 4.0D To 11.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 7540
                    RSRV.SubAreaCode = 75401
                Case 12.0D To 23.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5560
                    RSRV.SubAreaCode = 55601
                Case 24.0D To 37.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5570
                    RSRV.SubAreaCode = 55701
                ' 38.5 gets 5580 and 55801, and 39.0 moves on to 5540.
                Case 38.0D To 38.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5580
                    RSRV.SubAreaCode = 55801
                Case 39.0D To 40.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5540
                    RSRV.SubAreaCode = 55401
                Case 41.0D To 47.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5550
                    RSRV.SubAreaCode = 55501
                Case 48.0D To 56.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3510
                    RSRV.SubAreaCode = 35101
                ' 7400 here and 7440 in the -18 band are close in value but belong to different
                ' regions, 33 and 37. For example, 60 gets 7400 and 74001.
                Case 57.0D To 61.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 7400
                    RSRV.SubAreaCode = 74001
                Case 62.0D To 71.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4170
                    RSRV.SubAreaCode = 41701
                Case 72.0D To 83.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3140
                    RSRV.SubAreaCode = 31401
                Case 84.0D To 93.99999D
                    RSRV.SeismicRegion = 26
                    RSRV.GeoAreaCode = 3190
                    RSRV.SubAreaCode = 31901
                Case 94.0D To 97.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 2960
                    RSRV.SubAreaCode = 29601
                Case 98.0D To 104.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7330
                    RSRV.SubAreaCode = 73301
                Case 105.0D To 105.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7340
                    RSRV.SubAreaCode = 73401
                Case 106.0D To 106.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7360
                    RSRV.SubAreaCode = 73601
                Case 107.0D To 109.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 7370
                    RSRV.SubAreaCode = 73701
                Case 110.0D To 116.99999D
                    RSRV.SeismicRegion = 25
                    RSRV.GeoAreaCode = 3010
                    RSRV.SubAreaCode = 30101
                ' 2480 and 24801 appear for both 117 to 119.99999 and 123 to 125.99999, just as
                ' 248 does in the plain set. 121 gets 2490 in between.
                Case 117.0D To 119.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                Case 120.0D To 122.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2490
                    RSRV.SubAreaCode = 24901
                Case 123.0D To 125.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2480
                    RSRV.SubAreaCode = 24801
                Case 126.0D To 130.99999D
                    RSRV.SeismicRegion = 22
                    RSRV.GeoAreaCode = 2600
                    RSRV.SubAreaCode = 26001
                Case 131.0D To 136.99999D
                    RSRV.SeismicRegion = 20
                    RSRV.GeoAreaCode = 2410
                    RSRV.SubAreaCode = 24101
                Case 137.0D To 140.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2140
                    RSRV.SubAreaCode = 21401
                Case 141.0D To 144.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2150
                    RSRV.SubAreaCode = 21501
                ' 146 gets 2160 and 21601, with 2150 on either side.
                Case 145.0D To 146.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2160
                    RSRV.SubAreaCode = 21601
                Case 147.0D To 149.99999D
                    RSRV.SeismicRegion = 18
                    RSRV.GeoAreaCode = 2150
                    RSRV.SubAreaCode = 21501
                ' This case has no upper limit, just like the plain set, so 180 and above give
                ' 6110 and 61101. That matches the -150 band.
                Case Is >= 150D
                    ' Here the bound is the Decimal 150D, where the plain set uses the integer
                    ' 150; both compare the same way. 165 gets 6110 and 61101, the same codes as
                    ' -135.
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6110
                    RSRV.SubAreaCode = 61101
            End Select
        End If
        ' Returned whether or not a case matched. The caller cannot tell from the return alone
        ' that Lon fell outside every band.
        Return RSRV
    End Function

End Class
