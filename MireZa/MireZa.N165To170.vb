Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for longitude Lon within
    ''' this latitude band. GLRegions picks the code format: False gives short codes and True gives
    ''' extended codes. Lon is expected in -180 to 180 with west negative. A Lon below -180 matches
    ''' no case and comes back with none of the three codes assigned.
    ''' </summary>
    Private Function N165To170(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'Must convert Lon so that Western Longitude is negative.
        Dim RS As New RegionCodes
        ' Both branches list the same longitude bounds in the same order with the same seismic
        ' regions, and only the code format differs. A boundary moved in one block must be moved
        ' in the other, or the two formats will disagree on the area.
        Select Case GLRegions
            ' Select Case on a Boolean has exactly two outcomes, so one of the two inner lookups
            ' runs on every call. This False arm is the short-code table, and the True arm further
            ' down is the extended one.
            Case False
                ' Select Case tries its arms from the top and stops at the first match, and an arm
                ' written as a To b matches when a <= Lon <= b. No two bands here overlap, so the
                ' order of the arms does not change the result. They are kept west to east so each
                ' arm can be compared with the arm at the same position in the extended table.
                Select Case Lon
                    ' Each range ends 0.00001 below the start of the next one, so a whole-degree
                    ' longitude such as -172 belongs to the range that begins there, not the one
                    ' that ends there. The D suffix keeps the bounds Decimal, so comparing them
                    ' with Lon involves no floating-point rounding.
                    Case -180 To -172.00001D
                        ' In short form, GeoAreaCode and SubAreaCode are always given the same
                        ' value.
                        RS.SeismicRegion = 39
                        ' Example: Lon = -175.3 is at least -180 and at most -172.00001, so this
                        ' arm sets region 39 with area and sub-area 611. A Lon of exactly -172
                        ' fails this upper bound and is taken by the next arm, which gives 619.
                        RS.GeoAreaCode = 611
                        RS.SubAreaCode = 611
                    ' Region 39 holds unbroken from -180 to -120.00001 while the area code changes
                    ' three times beneath it. SeismicRegion alone therefore cannot tell these
                    ' bands apart, and a caller that needs the finer split has to read
                    ' GeoAreaCode.
                    Case -172 To -165.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 619
                        RS.SubAreaCode = 619
                    ' Example: Lon = -160 lies between -165 and -150.00001 and gives region 39,
                    ' area 612. Lon = -150 moves on to the next arm and gets 611.
                    Case -165 To -150.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 612
                        RS.SubAreaCode = 612
                    ' Code 611 appears here, at -180 to -172.00001, and again from 150 to
                    ' 158.99999. The same area covers longitude spans that are not adjacent, so
                    ' changing 611 means changing every range that uses it.
                    Case -150 To -120.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 611
                        RS.SubAreaCode = 611
                    ' At -120 the region changes from 39 to 44 for a single five-degree band.
                    ' Region 44 is set by no other arm in this method.
                    Case -120 To -115.00001D
                        RS.SeismicRegion = 44
                        RS.GeoAreaCode = 693
                        RS.SubAreaCode = 693
                    ' Example: Lon = -110 lies in -115 to -106.00001 and gives region 5, area 63.
                    ' Lon = -106 exactly fails this arm's upper bound and lands in the next arm,
                    ' which gives area 64.
                    Case -115 To -106.00001D
                        ' 05 is the integer 5, and the leading zero has no effect on the stored
                        ' value.
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 63
                        RS.SubAreaCode = 63
                    ' From -115 to -89.00001 the region stays 5 while the area steps through 63,
                    ' 64, 65, 58, 60, 61, 62 and 70. These numbers do not rise steadily from west
                    ' to east, so each arm's code has to be read as written and cannot be inferred
                    ' from its neighbours.
                    Case -106 To -103.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 64
                        RS.SubAreaCode = 64
                    ' This band is exactly one degree wide. -103 and -102.5 both match it and give
                    ' 65, while -102 moves on to the arm that gives 58.
                    Case -103 To -102.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 65
                        RS.SubAreaCode = 65
                    Case -102 To -98.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 58
                        RS.SubAreaCode = 58
                    Case -98 To -94.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 60
                        RS.SubAreaCode = 60
                    Case -94 To -92.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 61
                        RS.SubAreaCode = 61
                    Case -92 To -90.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 62
                        RS.SubAreaCode = 62
                    ' -90 to -89.00001 is the last region-5 band. It is one degree wide and is the
                    ' only arm that uses area 70.
                    Case -90 To -89.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 70
                        RS.SubAreaCode = 70
                    ' At -89 the region switches to 7 and stays 7 until -59.00001, covering areas
                    ' 93, 731, 94 and 92 over four arms.
                    Case -89 To -88.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 93
                        RS.SubAreaCode = 93
                    ' Example: Lon = -85 gives region 7, area 731. It is the only three-digit area
                    ' in the region-7 run, and it spans seven degrees.
                    Case -88 To -81.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 731
                        RS.SubAreaCode = 731
                    Case -81 To -64.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 94
                        RS.SubAreaCode = 94
                    Case -64 To -59.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 92
                        RS.SubAreaCode = 92
                    ' Code 402 is interrupted by the 403 range from -48 to -43.00001 and resumes
                    ' at -43.
                    Case -59 To -48.00001D
                        ' Region 32 covers -59 to -18.00001 across three arms. All three report
                        ' region 32, even though the area goes 402, 403, 402.
                        RS.SeismicRegion = 32
                        RS.GeoAreaCode = 402
                        RS.SubAreaCode = 402
                    ' Example: Lon = -45.5 gives 403, and Lon = -43 exactly gives 402 from the
                    ' next arm.
                    Case -48 To -43.00001D
                        RS.SeismicRegion = 32
                        RS.GeoAreaCode = 403
                        RS.SubAreaCode = 403
                    Case -43 To -18.00001D
                        RS.SeismicRegion = 32
                        RS.GeoAreaCode = 402
                        RS.SubAreaCode = 402
                    ' At -18 region 37 begins and runs until 47.99999. It is the longest
                    ' single-region stretch in this table and holds nine different area codes.
                    Case -18 To -14.00001D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 746
                        RS.SubAreaCode = 746
                    Case -14 To -5.00001D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 744
                        RS.SubAreaCode = 744
                    ' This range spans the prime meridian, so both -2.5 and 3.5 give region 37
                    ' with code 745.
                    Case -5 To 3.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 745
                        RS.SubAreaCode = 745
                    Case 4 To 11.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 754
                        RS.SubAreaCode = 754
                    Case 12 To 23.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 556
                        RS.SubAreaCode = 556
                    Case 24 To 36.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 557
                        RS.SubAreaCode = 557
                    ' Areas 556, 557 and 558 follow in rising order, then the codes drop back to
                    ' 554 at 40 and 555 at 42. The codes are not sorted by longitude.
                    Case 37 To 39.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 558
                        RS.SubAreaCode = 558
                    Case 40 To 41.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 554
                        RS.SubAreaCode = 554
                    Case 42 To 47.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 555
                        RS.SubAreaCode = 555
                    ' From 48 eastward the region changes often: 29 at 48, 33 at 56, 26 at 73, 25
                    ' at 94, 22 at 117, 20 at 131 and 18 at 137. It returns to 39 at 150.
                    Case 48 To 55.99999D
                        RS.SeismicRegion = 29
                        RS.GeoAreaCode = 351
                        RS.SubAreaCode = 351
                    ' Example: Lon = 60 is inside 56 to 60.99999 and gives region 33, area 740.
                    ' Lon = 61 keeps region 33 but gives area 417.
                    Case 56 To 60.99999D
                        RS.SeismicRegion = 33
                        RS.GeoAreaCode = 740
                        RS.SubAreaCode = 740
                    Case 61 To 72.99999D
                        RS.SeismicRegion = 33
                        RS.GeoAreaCode = 417
                        RS.SubAreaCode = 417
                    Case 73 To 82.99999D
                        RS.SeismicRegion = 26
                        RS.GeoAreaCode = 314
                        RS.SubAreaCode = 314
                    Case 83 To 93.99999D
                        RS.SeismicRegion = 26
                        RS.GeoAreaCode = 319
                        RS.SubAreaCode = 319
                    ' The region-25 run from 94 to 116.99999 holds five areas in this order: 298,
                    ' 733, 734, 736 and 301.
                    Case 94 To 98.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 298
                        RS.SubAreaCode = 298
                    Case 99 To 104.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 733
                        RS.SubAreaCode = 733
                    ' This band is two degrees wide, so 105.5 and 106.9 both give 734, while 107
                    ' moves on to 736.
                    Case 105 To 106.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 734
                        RS.SubAreaCode = 734
                    Case 107 To 109.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 736
                        RS.SubAreaCode = 736
                    Case 110 To 116.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 301
                        RS.SubAreaCode = 301
                    ' 248 applies on both sides of the 249 range, from 117 to 118.99999 and from
                    ' 123 to 125.99999.
                    Case 117 To 118.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 248
                        RS.SubAreaCode = 248
                    ' Example: Lon = 120.25 falls in 119 to 122.99999 and gives 249. Lon =
                    ' 118.99999 still gives 248, and Lon = 123 gives 248 again.
                    Case 119 To 122.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 249
                        RS.SubAreaCode = 249
                    Case 123 To 125.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 248
                        RS.SubAreaCode = 248
                    Case 126 To 130.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 260
                        RS.SubAreaCode = 260
                    ' Region 20 is set only by this 131 to 136.99999 arm.
                    Case 131 To 136.99999D
                        RS.SeismicRegion = 20
                        RS.GeoAreaCode = 241
                        RS.SubAreaCode = 241
                    ' Region 18 starts at 137 and holds for four arms, up to 149.99999.
                    Case 137 To 140.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 214
                        RS.SubAreaCode = 214
                    ' 215 likewise surrounds 216, covering 141 to 144.99999 and 147 to 149.99999.
                    Case 141 To 144.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 215
                        RS.SubAreaCode = 215
                    Case 145 To 146.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 216
                        RS.SubAreaCode = 216
                    Case 147 To 149.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 215
                        RS.SubAreaCode = 215
                    ' At 150 region 39 comes back with area 611, the same codes as the -180 to
                    ' -172.00001 and -150 to -120.00001 arms. Lon = 155 and Lon = -130 therefore
                    ' give identical results.
                    Case 150 To 158.99999D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 611
                        RS.SubAreaCode = 611
                    ' This case has no upper bound, so every Lon of 159 or more maps to 615,
                    ' including 180 and anything larger. A longitude given on a 0 to 360 scale,
                    ' such as 200 for 160 W, therefore lands here. It does not reach the western
                    ' range -165 to -150.00001, which gives 612.
                    Case Is >= 159
                        ' Example: Lon = 165 gives region 39, area 615. Lon = 158.99999 still
                        ' falls in the arm above and gives 611.
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 615
                        RS.SubAreaCode = 615
                End Select
            ' Extended codes follow from the short ones. GeoAreaCode is the short code times 10,
            ' and SubAreaCode is the short code times 100 plus 1. Short 611 gives 6110 and 61101,
            ' and short 63 gives 630 and 6301. SeismicRegion is the same in both forms.
            Case True
                ' This arm repeats every bound of the short table, and only the GeoAreaCode and
                ' SubAreaCode values differ. To check a change, compare each arm here with the arm
                ' at the same position above.
                Select Case Lon
                    Case -180 To -172.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 6110
                        RS.SubAreaCode = 61101
                    Case -172 To -165.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 6190
                        RS.SubAreaCode = 61901
                    ' Example: Lon = -160 gives 6120 and 61201, which come from short code 612.
                    Case -165 To -150.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 6120
                        RS.SubAreaCode = 61201
                    Case -150 To -120.00001D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 6110
                        RS.SubAreaCode = 61101
                    ' Region 44 is copied as 44; only the two area fields gain digits in the
                    ' extended form.
                    Case -120 To -115.00001D
                        RS.SeismicRegion = 44
                        RS.GeoAreaCode = 6930
                        RS.SubAreaCode = 69301
                    ' Two-digit short codes become three-digit GeoAreaCodes and four-digit
                    ' SubAreaCodes. Short 63 becomes 630 and 6301, so extended codes vary in width
                    ' just as the short ones do.
                    Case -115 To -106.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 630
                        RS.SubAreaCode = 6301
                    Case -106 To -103.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 640
                        RS.SubAreaCode = 6401
                    Case -103 To -102.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 650
                        RS.SubAreaCode = 6501
                    Case -102 To -98.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 580
                        RS.SubAreaCode = 5801
                    Case -98 To -94.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 600
                        RS.SubAreaCode = 6001
                    Case -94 To -92.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 610
                        RS.SubAreaCode = 6101
                    Case -92 To -90.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 620
                        RS.SubAreaCode = 6201
                    ' -90 to -89.00001 gives 700 and 7001, from short 70.
                    Case -90 To -89.00001D
                        RS.SeismicRegion = 05
                        RS.GeoAreaCode = 700
                        RS.SubAreaCode = 7001
                    Case -89 To -88.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 930
                        RS.SubAreaCode = 9301
                    ' Short 731 becomes 7310 and 73101, one digit longer in each field than the
                    ' neighbouring region-7 codes such as 930 and 9301.
                    Case -88 To -81.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 7310
                        RS.SubAreaCode = 73101
                    Case -81 To -64.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 940
                        RS.SubAreaCode = 9401
                    Case -64 To -59.00001D
                        RS.SeismicRegion = 07
                        RS.GeoAreaCode = 920
                        RS.SubAreaCode = 9201
                    Case -59 To -48.00001D
                        RS.SeismicRegion = 32
                        RS.GeoAreaCode = 4020
                        RS.SubAreaCode = 40201
                    ' Example: Lon = -45.5 gives 4030 and 40301 here, matching short code 403 for
                    ' the same longitude.
                    Case -48 To -43.00001D
                        RS.SeismicRegion = 32
                        RS.GeoAreaCode = 4030
                        RS.SubAreaCode = 40301
                    Case -43 To -18.00001D
                        RS.SeismicRegion = 32
                        RS.GeoAreaCode = 4020
                        RS.SubAreaCode = 40201
                    Case -18 To -14.00001D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 7460
                        RS.SubAreaCode = 74601
                    Case -14 To -5.00001D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 7440
                        RS.SubAreaCode = 74401
                    ' Example: Lon = 0 lies inside -5 to 3.99999 and gives 7450 and 74501.
                    Case -5 To 3.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 7450
                        RS.SubAreaCode = 74501
                    Case 4 To 11.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 7540
                        RS.SubAreaCode = 75401
                    Case 12 To 23.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 5560
                        RS.SubAreaCode = 55601
                    Case 24 To 36.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 5570
                        RS.SubAreaCode = 55701
                    Case 37 To 39.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 5580
                        RS.SubAreaCode = 55801
                    Case 40 To 41.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 5540
                        RS.SubAreaCode = 55401
                    Case 42 To 47.99999D
                        RS.SeismicRegion = 37
                        RS.GeoAreaCode = 5550
                        RS.SubAreaCode = 55501
                    Case 48 To 55.99999D
                        RS.SeismicRegion = 29
                        RS.GeoAreaCode = 3510
                        RS.SubAreaCode = 35101
                    Case 56 To 60.99999D
                        RS.SeismicRegion = 33
                        RS.GeoAreaCode = 7400
                        RS.SubAreaCode = 74001
                    Case 61 To 72.99999D
                        RS.SeismicRegion = 33
                        RS.GeoAreaCode = 4170
                        RS.SubAreaCode = 41701
                    Case 73 To 82.99999D
                        RS.SeismicRegion = 26
                        RS.GeoAreaCode = 3140
                        RS.SubAreaCode = 31401
                    Case 83 To 93.99999D
                        RS.SeismicRegion = 26
                        RS.GeoAreaCode = 3190
                        RS.SubAreaCode = 31901
                    ' Short 298 gives 2980 and 29801 for 94 to 98.99999.
                    Case 94 To 98.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 2980
                        RS.SubAreaCode = 29801
                    Case 99 To 104.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 7330
                        RS.SubAreaCode = 73301
                    Case 105 To 106.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 7340
                        RS.SubAreaCode = 73401
                    Case 107 To 109.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 7360
                        RS.SubAreaCode = 73601
                    Case 110 To 116.99999D
                        RS.SeismicRegion = 25
                        RS.GeoAreaCode = 3010
                        RS.SubAreaCode = 30101
                    ' The 2480 and 24801 pair is set at 117 and again at 123, mirroring the split
                    ' 248 spans of the short table around 249.
                    Case 117 To 118.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 2480
                        RS.SubAreaCode = 24801
                    Case 119 To 122.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 2490
                        RS.SubAreaCode = 24901
                    Case 123 To 125.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 2480
                        RS.SubAreaCode = 24801
                    Case 126 To 130.99999D
                        RS.SeismicRegion = 22
                        RS.GeoAreaCode = 2600
                        RS.SubAreaCode = 26001
                    Case 131 To 136.99999D
                        RS.SeismicRegion = 20
                        RS.GeoAreaCode = 2410
                        RS.SubAreaCode = 24101
                    Case 137 To 140.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 2140
                        RS.SubAreaCode = 21401
                    ' 2150 and 21501 are set twice, at 141 and at 147, on either side of 2160 and
                    ' 21601 for 145 to 146.99999.
                    Case 141 To 144.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 2150
                        RS.SubAreaCode = 21501
                    Case 145 To 146.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 2160
                        RS.SubAreaCode = 21601
                    Case 147 To 149.99999D
                        RS.SeismicRegion = 18
                        RS.GeoAreaCode = 2150
                        RS.SubAreaCode = 21501
                    ' At 150 the extended table returns to 6110 and 61101, the same pair set by
                    ' the -180 to -172.00001 and -150 to -120.00001 arms.
                    Case 150 To 158.99999D
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 6110
                        RS.SubAreaCode = 61101
                    ' As in the short block, there is no upper bound, so any Lon of 159 or more
                    ' gives 6150 and 61501.
                    Case Is >= 159
                        RS.SeismicRegion = 39
                        RS.GeoAreaCode = 6150
                        RS.SubAreaCode = 61501
                End Select
        End Select

        ' For a matched Lon, RS carries the three codes set by that range. For an unmatched Lon,
        ' it carries only the values a new RegionCodes starts with.
        Return RS
    End Function
End Class
