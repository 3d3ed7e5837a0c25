Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in this latitude band to its seismic region, geographic area and sub-area.
    ''' When GLRegions is False the standard codes are returned, with SubAreaCode equal to GeoAreaCode.
    ''' When GLRegions is True the extended codes are returned. Ranges are checked from -180 eastward and
    ''' do not overlap.
    ''' </summary>
    Private Function N190To195(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'N190-N195
        Dim result As New RegionCodes
        ' Both Select blocks use the same longitude breaks and the same SeismicRegion for each
        ' break. A break moved or added in one block has to be mirrored in the other, or the two
        ' code sets will describe different areas for the same point.
        If Not GLRegions Then
            ' Select Case tests the cases top to bottom and runs only the first one that matches,
            ' and each To range includes both of its ends. Because the cases are listed in
            ' ascending order, a given Lon reaches at most one assignment line. For example, -110
            ' passes the -180, -150 and -120 cases and stops at -115 To -108.00001, giving region
            ' 5 and area 53.
            Select Case Lon
                ' Each upper bound sits 0.00001 below the next lower bound, so a whole-degree
                ' break belongs to the range that starts there. For example, -150 gives area 611
                ' and -150.00001 gives 612. The D suffix keeps these bounds Decimal, so they are
                ' compared against Lon as Decimal and not as Double.
                Case -180 To -150.00001D
                    ' The lower bound -180 is included, so a longitude of exactly -180 lands here
                    ' with region 39 and area 612. In both blocks every case sets all three fields
                    ' on one line with the colon separator, so a matched result never keeps a
                    ' field at its constructed value.
                    result.SeismicRegion = 39 : result.GeoAreaCode = 612 : result.SubAreaCode = 612
                Case -150 To -120.00001D
                    ' Region 39 covers this case and the one before it, so -160 and -130 share a
                    ' seismic region but differ in area: 612 against 611.
                    result.SeismicRegion = 39 : result.GeoAreaCode = 611 : result.SubAreaCode = 611
                Case -120 To -115.00001D
                    ' Region 44 appears only in this five-degree case in this method, from -120 up
                    ' to just below -115.
                    result.SeismicRegion = 44 : result.GeoAreaCode = 693 : result.SubAreaCode = 693
                Case -115 To -108.00001D
                    ' Region 5 is not continuous here. It covers -115 to just below -104, breaks
                    ' for the one-degree region 34 case at -104, and resumes from -103 to just
                    ' below -100. A point at -103.5 therefore gets region 34, area 524, while -102
                    ' gets region 5, area 57.
                    result.SeismicRegion = 5 : result.GeoAreaCode = 53 : result.SubAreaCode = 53
                Case -108 To -106.00001D
                    result.SeismicRegion = 5 : result.GeoAreaCode = 54 : result.SubAreaCode = 54
                Case -106 To -104.00001D
                    result.SeismicRegion = 5 : result.GeoAreaCode = 55 : result.SubAreaCode = 55
                Case -104 To -103.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 524 : result.SubAreaCode = 524
                Case -103 To -100.00001D
                    result.SeismicRegion = 5 : result.GeoAreaCode = 57 : result.SubAreaCode = 57
                Case -100 To -98.00001D
                    ' Region 34 picks up again here and runs through areas 525 and 527 until just
                    ' below -91. Together with the -104 case, it holds four areas: 524, 523, 525
                    ' and 527.
                    result.SeismicRegion = 34 : result.GeoAreaCode = 523 : result.SubAreaCode = 523
                Case -98 To -95.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 525 : result.SubAreaCode = 525
                Case -95 To -91.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 527 : result.SubAreaCode = 527
                Case -91 To -87.00001D
                    ' Region 7 starts at -91 and, apart from the single region 32 case at -69,
                    ' continues until just below -60, spanning areas 84, 731, 85, 87, 88 and 89 to
                    ' 92.
                    result.SeismicRegion = 7 : result.GeoAreaCode = 84 : result.SubAreaCode = 84
                Case -87 To -81.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 731 : result.SubAreaCode = 731
                Case -81 To -74.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 85 : result.SubAreaCode = 85
                Case -74 To -72.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 87 : result.SubAreaCode = 87
                Case -72 To -69.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 88 : result.SubAreaCode = 88
                ' Area 402 comes in three separate stretches: -69 to -68, -60 to -48 and -43 to
                ' -18. Areas 89 to 92 and 403 lie between them, so each stretch needs its own
                ' case.
                Case -69 To -68.00001D
                    result.SeismicRegion = 32 : result.GeoAreaCode = 402 : result.SubAreaCode = 402
                Case -68 To -67.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 89 : result.SubAreaCode = 89
                Case -67 To -65.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 90 : result.SubAreaCode = 90
                Case -65 To -64.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 91 : result.SubAreaCode = 91
                Case -64 To -60.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 92 : result.SubAreaCode = 92
                Case -60 To -48.00001D
                    ' This is the second stretch of area 402. A point at -55 lands here and gets
                    ' region 32 and area 402, the same result as -68.5 or -30.
                    result.SeismicRegion = 32 : result.GeoAreaCode = 402 : result.SubAreaCode = 402
                Case -48 To -43.00001D
                    result.SeismicRegion = 32 : result.GeoAreaCode = 403 : result.SubAreaCode = 403
                Case -43 To -18.00001D
                    result.SeismicRegion = 32 : result.GeoAreaCode = 402 : result.SubAreaCode = 402
                Case -18 To -6.00001D
                    ' Region 37 begins here at -18 and covers every case up to just below 48,
                    ' holding areas 744, 745, 551, 754, 556, 557, 554 and 555.
                    result.SeismicRegion = 37 : result.GeoAreaCode = 744 : result.SubAreaCode = 744
                ' From here east the upper bounds are written as x.99999. As on the west side,
                ' each whole-degree break falls into the case that begins at it. For example, 3
                ' gives area 551 and 2.99999 gives 745.
                Case -6 To 2.99999D
                    ' This case straddles zero, so 0 and small longitudes on either side of it,
                    ' such as -5 or 2.5, all give region 37 and area 745.
                    result.SeismicRegion = 37 : result.GeoAreaCode = 745 : result.SubAreaCode = 745
                Case 3 To 4.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 551 : result.SubAreaCode = 551
                Case 5 To 11.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 754 : result.SubAreaCode = 754
                Case 12 To 23.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 556 : result.SubAreaCode = 556
                Case 24 To 37.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 557 : result.SubAreaCode = 557
                Case 38 To 39.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 554 : result.SubAreaCode = 554
                Case 40 To 47.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 555 : result.SubAreaCode = 555
                Case 48 To 57.99999D
                    ' From 48 the seismic region runs in blocks: 29 for 48 to 58, 33 for 58 to 72,
                    ' 26 for 72 to 93 and 25 for 93 to 117.
                    result.SeismicRegion = 29 : result.GeoAreaCode = 351 : result.SubAreaCode = 351
                Case 58 To 62.99999D
                    result.SeismicRegion = 33 : result.GeoAreaCode = 740 : result.SubAreaCode = 740
                Case 63 To 71.99999D
                    result.SeismicRegion = 33 : result.GeoAreaCode = 417 : result.SubAreaCode = 417
                Case 72 To 86.99999D
                    result.SeismicRegion = 26 : result.GeoAreaCode = 314 : result.SubAreaCode = 314
                Case 87 To 92.99999D
                    result.SeismicRegion = 26 : result.GeoAreaCode = 319 : result.SubAreaCode = 319
                Case 93 To 97.99999D
                    ' Region 25 spans seven cases in a row, from 93 to just below 117, with areas
                    ' 296, 733, 734, 736, 737, 300 and 301.
                    result.SeismicRegion = 25 : result.GeoAreaCode = 296 : result.SubAreaCode = 296
                Case 98 To 100.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 733 : result.SubAreaCode = 733
                Case 101 To 103.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 734 : result.SubAreaCode = 734
                Case 104 To 105.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 736 : result.SubAreaCode = 736
                Case 106 To 107.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 737 : result.SubAreaCode = 737
                Case 108 To 111.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 300 : result.SubAreaCode = 300
                Case 112 To 116.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 301 : result.SubAreaCode = 301
                Case 117 To 125.99999D
                    ' Regions 22 and 20 follow. Region 22 covers 117 to just below 131 with areas
                    ' 248 and 260, and region 20 has the single case from 131 to just below 137.
                    result.SeismicRegion = 22 : result.GeoAreaCode = 248 : result.SubAreaCode = 248
                Case 126 To 130.99999D
                    result.SeismicRegion = 22 : result.GeoAreaCode = 260 : result.SubAreaCode = 260
                Case 131 To 136.99999D
                    result.SeismicRegion = 20 : result.GeoAreaCode = 241 : result.SubAreaCode = 241
                Case 137 To 140.99999D
                    ' Region 18 runs from 137 to just below 150 over four cases. A point at 145
                    ' gets area 216, while 142 and 148 both get 215.
                    result.SeismicRegion = 18 : result.GeoAreaCode = 214 : result.SubAreaCode = 214
                ' Area 215 appears on both sides of area 216, at 141 to 144 and again at 146 to
                ' 150. This leaves 144 to 146 as its own case.
                Case 141 To 143.99999D
                    result.SeismicRegion = 18 : result.GeoAreaCode = 215 : result.SubAreaCode = 215
                Case 144 To 145.99999D
                    result.SeismicRegion = 18 : result.GeoAreaCode = 216 : result.SubAreaCode = 216
                Case 146 To 149.99999D
                    result.SeismicRegion = 18 : result.GeoAreaCode = 215 : result.SubAreaCode = 215
                ' This case has no upper bound. Every longitude from 150 eastward, including any
                ' value above 180, lands in region 39, area 611. That is the same area as -150 to
                ' -120.
                Case Is >= 150
                    ' Is >= 150 includes 150 itself, so the break with the 146 case follows the
                    ' same rule as the other whole-degree breaks.
                    result.SeismicRegion = 39 : result.GeoAreaCode = 611 : result.SubAreaCode = 611
            End Select
        Else
            ' The extended codes follow from the standard ones. GeoAreaCode is the standard code
            ' times 10, and SubAreaCode is that times 10 plus 1. For example, 612 becomes 6120 and
            ' 61201, and 53 becomes 530 and 5301. SeismicRegion is the same in both blocks.
            Select Case Lon
                ' The extended block covers the same -180 to -150.00001 range as the first
                ' standard case. For example, -170 gives region 39 with 6120 and 61201 here,
                ' against 612 and 612 in the standard block.
                Case -180 To -150.00001D
                    result.SeismicRegion = 39 : result.GeoAreaCode = 6120 : result.SubAreaCode = 61201
                Case -150 To -120.00001D
                    result.SeismicRegion = 39 : result.GeoAreaCode = 6110 : result.SubAreaCode = 61101
                Case -120 To -115.00001D
                    result.SeismicRegion = 44 : result.GeoAreaCode = 6930 : result.SubAreaCode = 69301
                Case -115 To -108.00001D
                    ' Here -110 lands and gets 530 and 5301. Two-digit standard codes give
                    ' four-digit sub-area codes, and three-digit ones give five digits, so the
                    ' extended codes have no fixed width.
                    result.SeismicRegion = 5 : result.GeoAreaCode = 530 : result.SubAreaCode = 5301
                Case -108 To -106.00001D
                    result.SeismicRegion = 5 : result.GeoAreaCode = 540 : result.SubAreaCode = 5401
                Case -106 To -104.00001D
                    result.SeismicRegion = 5 : result.GeoAreaCode = 550 : result.SubAreaCode = 5501
                Case -104 To -103.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 5240 : result.SubAreaCode = 52401
                Case -103 To -100.00001D
                    result.SeismicRegion = 5 : result.GeoAreaCode = 570 : result.SubAreaCode = 5701
                Case -100 To -98.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 5230 : result.SubAreaCode = 52301
                Case -98 To -95.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 5250 : result.SubAreaCode = 52501
                Case -95 To -91.00001D
                    result.SeismicRegion = 34 : result.GeoAreaCode = 5270 : result.SubAreaCode = 52701
                Case -91 To -87.00001D
                    ' Region 7 starts here with 840 and 8401. The next case turns standard 731
                    ' into 7310 and 73101, so region 7 mixes four-digit and five-digit sub-area
                    ' codes.
                    result.SeismicRegion = 7 : result.GeoAreaCode = 840 : result.SubAreaCode = 8401
                Case -87 To -81.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 7310 : result.SubAreaCode = 73101
                Case -81 To -74.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 850 : result.SubAreaCode = 8501
                Case -74 To -72.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 870 : result.SubAreaCode = 8701
                Case -72 To -69.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 880 : result.SubAreaCode = 8801
                Case -69 To -68.00001D
                    ' This is the first area 402 stretch. All three stretches give 4020 and 40201,
                    ' so the extended codes, like the standard ones, do not tell the stretches
                    ' apart.
                    result.SeismicRegion = 32 : result.GeoAreaCode = 4020 : result.SubAreaCode = 40201
                Case -68 To -67.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 890 : result.SubAreaCode = 8901
                Case -67 To -65.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 900 : result.SubAreaCode = 9001
                Case -65 To -64.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 910 : result.SubAreaCode = 9101
                Case -64 To -60.00001D
                    result.SeismicRegion = 7 : result.GeoAreaCode = 920 : result.SubAreaCode = 9201
                Case -60 To -48.00001D
                    result.SeismicRegion = 32 : result.GeoAreaCode = 4020 : result.SubAreaCode = 40201
                Case -48 To -43.00001D
                    result.SeismicRegion = 32 : result.GeoAreaCode = 4030 : result.SubAreaCode = 40301
                Case -43 To -18.00001D
                    result.SeismicRegion = 32 : result.GeoAreaCode = 4020 : result.SubAreaCode = 40201
                Case -18 To -6.00001D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 7440 : result.SubAreaCode = 74401
                Case -6 To 2.99999D
                    ' A longitude of 0 lands here, giving region 37, 4-digit area 7450 and
                    ' sub-area 74501.
                    result.SeismicRegion = 37 : result.GeoAreaCode = 7450 : result.SubAreaCode = 74501
                Case 3 To 4.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 5510 : result.SubAreaCode = 55101
                Case 5 To 11.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 7540 : result.SubAreaCode = 75401
                Case 12 To 23.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 5560 : result.SubAreaCode = 55601
                Case 24 To 37.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 5570 : result.SubAreaCode = 55701
                Case 38 To 39.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 5540 : result.SubAreaCode = 55401
                Case 40 To 47.99999D
                    result.SeismicRegion = 37 : result.GeoAreaCode = 5550 : result.SubAreaCode = 55501
                Case 48 To 57.99999D
                    ' At 48 the region changes from 37 to 29. A point at 50 gives region 29 with
                    ' 3510 and 35101, while 47.99999 stays in region 37 with 5550 and 55501.
                    result.SeismicRegion = 29 : result.GeoAreaCode = 3510 : result.SubAreaCode = 35101
                Case 58 To 62.99999D
                    result.SeismicRegion = 33 : result.GeoAreaCode = 7400 : result.SubAreaCode = 74001
                Case 63 To 71.99999D
                    result.SeismicRegion = 33 : result.GeoAreaCode = 4170 : result.SubAreaCode = 41701
                Case 72 To 86.99999D
                    result.SeismicRegion = 26 : result.GeoAreaCode = 3140 : result.SubAreaCode = 31401
                Case 87 To 92.99999D
                    result.SeismicRegion = 26 : result.GeoAreaCode = 3190 : result.SubAreaCode = 31901
                Case 93 To 97.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 2960 : result.SubAreaCode = 29601
                Case 98 To 100.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 7330 : result.SubAreaCode = 73301
                Case 101 To 103.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 7340 : result.SubAreaCode = 73401
                Case 104 To 105.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 7360 : result.SubAreaCode = 73601
                Case 106 To 107.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 7370 : result.SubAreaCode = 73701
                Case 108 To 111.99999D
                    ' Area 300 already ends in 0, so it becomes 3000 and 30001. Getting the
                    ' standard code back from GeoAreaCode therefore means dividing by 10, not
                    ' stripping trailing zeros.
                    result.SeismicRegion = 25 : result.GeoAreaCode = 3000 : result.SubAreaCode = 30001
                Case 112 To 116.99999D
                    result.SeismicRegion = 25 : result.GeoAreaCode = 3010 : result.SubAreaCode = 30101
                Case 117 To 125.99999D
                    result.SeismicRegion = 22 : result.GeoAreaCode = 2480 : result.SubAreaCode = 24801
                Case 126 To 130.99999D
                    result.SeismicRegion = 22 : result.GeoAreaCode = 2600 : result.SubAreaCode = 26001
                Case 131 To 136.99999D
                    result.SeismicRegion = 20 : result.GeoAreaCode = 2410 : result.SubAreaCode = 24101
                Case 137 To 140.99999D
                    result.SeismicRegion = 18 : result.GeoAreaCode = 2140 : result.SubAreaCode = 21401
                Case 141 To 143.99999D
                    ' The two area 215 stretches on either side of the 144 to 145.99999 case both
                    ' yield 2150 and 21501, just as they both yield 215 in the standard block.
                    result.SeismicRegion = 18 : result.GeoAreaCode = 2150 : result.SubAreaCode = 21501
                Case 144 To 145.99999D
                    result.SeismicRegion = 18 : result.GeoAreaCode = 2160 : result.SubAreaCode = 21601
                Case 146 To 149.99999D
                    result.SeismicRegion = 18 : result.GeoAreaCode = 2150 : result.SubAreaCode = 21501
                Case Is >= 150
                    ' Values of 150 and above give 6110 and 61101, the same pair as the -150 to
                    ' -120.00001 case. Both ends of the band therefore share one extended sub-area
                    ' code.
                    result.SeismicRegion = 39 : result.GeoAreaCode = 6110 : result.SubAreaCode = 61101
            End Select
        End If
        ' A longitude below -180 matches no case. The RegionCodes then comes back as constructed, with
        ' none of its fields set by this method.
        Return result
    End Function
End Class
