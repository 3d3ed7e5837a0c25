Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in decimal degrees to a seismic region, geographic area code and sub-area
    ''' code. Latitude is not an argument, so the caller must choose this function for the latitude
    ''' band it covers. Each cell's lower bound is a whole degree and is inclusive. For example, Lon
    ''' = -165 falls in the -165 To -161.00001D case (area 620), while -165.00001 still falls in the
    ''' first case (area 611).
    ''' </summary>
    Private Function N045To050(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude below -180 matches no case in either branch. In that case this object is
        ' returned as constructed, and none of the three fields is assigned here.
        Dim RetVal As New RegionCodes()
        ' Both branches use the same breakpoints and seismic regions and differ only in the form
        ' of the codes. A breakpoint moved in one branch must be moved in the other, or the two
        ' schemes will classify the same point differently.
        If Not GLRegions Then
            ' Select Case takes the first matching case. The ranges ascend and do not overlap, so
            ' reordering would not change results. Keeping them ascending makes an overlap easy to
            ' spot when a breakpoint is edited.
            Select Case Lon
                ' Seismic region 39 appears at both ends of the table, from -180 to -120 and from
                ' 142 upward, so the region spans the antimeridian.
                Case -180 To -165.00001D
                    ' Lon = -170 is at least -180 and at most -165.00001, so it lands here. In
                    ' this branch every case writes the same number to GeoAreaCode and
                    ' SubAreaCode, so the sub-area adds nothing beyond the area code.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 611
                    RetVal.SubAreaCode = 611
                ' Area 620 is interrupted by area 622 from -161 to -156 and resumes at -156. An
                ' area code can therefore cover several separate longitude intervals.
                Case -165 To -161.00001D
                    ' Lon = -163.2 is at least -165 and at most -161.00001, so it gets area 620.
                    ' The region stays 39 across the five cells from -180 to -120.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 620
                    RetVal.SubAreaCode = 620
                Case -161 To -156.00001D
                    ' Area 622 holds the five degrees from -161 to -156. For example, Lon = -158
                    ' gives 622, while -156 moves on to the next case and gets 620.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 622
                    RetVal.SubAreaCode = 622
                Case -156 To -153.00001D
                    ' This case writes the same three values as the -165 To -161.00001D case. A
                    ' change to area 620 has to be made in both places, and in both matching cases
                    ' of the other branch.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 620
                    RetVal.SubAreaCode = 620
                ' Area 611 recurs here after first appearing at -180 To -165.00001D. Code that
                ' maps an area code back to a longitude range must allow for more than one
                ' interval.
                Case -153 To -120.00001D
                    ' This 33-degree cell is the widest in the table. Lon = -140 and Lon =
                    ' -120.00001 both land here. Lon = -120 does not, because it is the inclusive
                    ' lower bound of the next case.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 611
                    RetVal.SubAreaCode = 611
                Case -120 To -106.00001D
                    ' The seismic region changes from 39 to 44 at exactly -120. Region 44 runs in
                    ' three cells up to -89.00001.
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 693
                    RetVal.SubAreaCode = 693
                Case -106 To -100.00001D
                    ' Area 757 is a six-degree slice inside region 44. For example, Lon = -103
                    ' gives 757, and -100 returns to 693.
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 757
                    RetVal.SubAreaCode = 757
                ' Area 693 resumes here after area 757 takes -106 to -100.
                Case -100 To -89.00001D
                    ' Lon = -95 gives region 44 and area 693, the same values as the -120 To
                    ' -106.00001D case.
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 693
                    RetVal.SubAreaCode = 693
                Case -89 To -83.00001D
                    ' Region 6 covers two cells from -89 to -78. Its two-digit codes 76 and 83 are
                    ' the only coarse codes under 100 in the table.
                    RetVal.SeismicRegion = 6
                    RetVal.GeoAreaCode = 76
                    RetVal.SubAreaCode = 76
                Case -83 To -78.00001D
                    RetVal.SeismicRegion = 6
                    RetVal.GeoAreaCode = 83
                    RetVal.SubAreaCode = 83
                Case -78 To -77.00001D
                    ' This cell holds only one degree. For example, Lon = -77.5 gives area 102,
                    ' while -77 starts area 103. Both cells belong to region 8.
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 102
                    RetVal.SubAreaCode = 102
                Case -77 To -68.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 103
                    RetVal.SubAreaCode = 103
                Case -68 To -61.00001D
                    ' Region 7 appears only in this single cell, from -68 to -61. Lon = -65 gives
                    ' area 101.
                    RetVal.SeismicRegion = 7
                    RetVal.GeoAreaCode = 101
                    RetVal.SubAreaCode = 101
                Case -61 To -60.00001D
                    ' Region 35 runs from -61 to -50 in four cells with the consecutive codes 528,
                    ' 529, 530 and 531. Lon = -60.5 lands in this one-degree cell.
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 528
                    RetVal.SubAreaCode = 528
                Case -60 To -58.00001D
                    ' Lon = -59 gives area 529. The next case starts at -58 with area 530.
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 529
                    RetVal.SubAreaCode = 529
                Case -58 To -54.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 530
                    RetVal.SubAreaCode = 530
                Case -54 To -50.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 531
                    RetVal.SubAreaCode = 531
                Case -50 To -36.00001D
                    ' Region 32 covers -50 to -18. Area 402 is split by area 406, which runs from
                    ' -36 to -28, so Lon = -40 and Lon = -20 both give 402.
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 402
                    RetVal.SubAreaCode = 402
                Case -36 To -28.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 406
                    RetVal.SubAreaCode = 406
                Case -28 To -18.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 402
                    RetVal.SubAreaCode = 402
                Case -18 To -13.00001D
                    ' Region 37 starts here and runs without a break up to 46.99999, which makes
                    ' it the longest run of a single region in this table.
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 561
                    RetVal.SubAreaCode = 561
                Case -13 To -7.00001D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 749
                    RetVal.SubAreaCode = 749
                Case -7 To -3.00001D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 750
                    RetVal.SubAreaCode = 750
                ' This cell straddles the prime meridian, so Lon = 0 gets area 752.
                Case -3 To 0.99999D
                    ' Lon = -0.5, 0 and 0.99999 all give area 752. Lon = 1 moves on to area 753.
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 752
                    RetVal.SubAreaCode = 752
                Case 1 To 2.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 753
                    RetVal.SubAreaCode = 753
                Case 3 To 9.99999D
                    ' Lon = 7.25 is at least 3 and at most 9.99999, so it gets area 755. Lon = 10
                    ' starts area 562, and the region is still 37.
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 755
                    RetVal.SubAreaCode = 755
                Case 10 To 14.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 562
                    RetVal.SubAreaCode = 562
                Case 15 To 18.99999D
                    ' Area 564 first covers 15 to 18.99999. It resumes at 20 after the one-degree
                    ' cell of area 567.
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 564
                    RetVal.SubAreaCode = 564
                ' This one-degree cell sits between two cells of area 564, and area 567 appears
                ' again at 23. For example, Lon = 19.5 gives 567, while 20 gives 564.
                Case 19 To 19.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 567
                    RetVal.SubAreaCode = 567
                Case 20 To 22.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 564
                    RetVal.SubAreaCode = 564
                Case 23 To 27.99999D
                    RetVal.SeismicRegion = 37
                    ' Lon = 25 gives area 567, the same codes as Lon = 19.5 in the earlier
                    ' one-degree cell.
                    RetVal.GeoAreaCode = 567
                    RetVal.SubAreaCode = 567
                Case 28 To 34.99999D
                    RetVal.SeismicRegion = 37
                    ' Lon = 30 gives area 557. Areas 557 and 558 are separated by the one-degree
                    ' cell of area 570 at 35.
                    RetVal.GeoAreaCode = 557
                    RetVal.SubAreaCode = 557
                Case 35 To 35.99999D
                    RetVal.SeismicRegion = 37
                    ' Only longitudes from 35 through 35.99999 get area 570.
                    RetVal.GeoAreaCode = 570
                    RetVal.SubAreaCode = 570
                Case 36 To 42.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 558
                    RetVal.SubAreaCode = 558
                Case 43 To 46.99999D
                    RetVal.SeismicRegion = 37
                    ' This is the last region-37 cell. Lon = 47 moves to region 33.
                    RetVal.GeoAreaCode = 571
                    RetVal.SubAreaCode = 571
                Case 47 To 48.99999D
                    RetVal.SeismicRegion = 33
                    ' Region 33 runs from 47 to 89.99999. Its codes 419 to 423 are laid out out of
                    ' order along the axis, with 420 repeated.
                    RetVal.GeoAreaCode = 419
                    RetVal.SubAreaCode = 419
                Case 49 To 57.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 420
                    RetVal.SubAreaCode = 420
                Case 58 To 67.99999D
                    RetVal.SeismicRegion = 33
                    ' Lon = 60 gives area 421. Area 420 sits on both sides of this cell.
                    RetVal.GeoAreaCode = 421
                    RetVal.SubAreaCode = 421
                Case 68 To 69.99999D
                    RetVal.SeismicRegion = 33
                    ' This two-degree piece of area 420 writes the same values as the 49 To
                    ' 57.99999D and 80 To 89.99999D cases.
                    RetVal.GeoAreaCode = 420
                    RetVal.SubAreaCode = 420
                Case 70 To 74.99999D
                    RetVal.SeismicRegion = 33
                    ' Lon = 72 gives area 422, and Lon = 77 falls in the next case with area 423.
                    RetVal.GeoAreaCode = 422
                    RetVal.SubAreaCode = 422
                Case 75 To 79.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 423
                    RetVal.SubAreaCode = 423
                ' Area 420 covers three separate intervals: 49 to 58, 68 to 70 and 80 to 90.
                Case 80 To 89.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 420
                    RetVal.SubAreaCode = 420
                Case 90 To 94.99999D
                    ' Region 46 covers 90 to 103.99999 in three cells with the consecutive codes
                    ' 705, 706 and 707.
                    RetVal.SeismicRegion = 46
                    RetVal.GeoAreaCode = 705
                    RetVal.SubAreaCode = 705
                Case 95 To 99.99999D
                    RetVal.SeismicRegion = 46
                    RetVal.GeoAreaCode = 706
                    RetVal.SubAreaCode = 706
                Case 100 To 103.99999D
                    RetVal.SeismicRegion = 46
                    RetVal.GeoAreaCode = 707
                    RetVal.SubAreaCode = 707
                Case 104 To 113.99999D
                    ' Region 25 appears only in this ten-degree cell. Lon = 110 gives area 301.
                    RetVal.SeismicRegion = 25
                    RetVal.GeoAreaCode = 301
                    RetVal.SubAreaCode = 301
                Case 114 To 118.99999D
                    ' Region 23 codes run 261 to 264 in order along the axis. Area 258 of region
                    ' 22 sits between 261 and 262.
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 261
                    RetVal.SubAreaCode = 261
                ' Seismic region 22 sits between cells of region 23, so seismic regions are not
                ' contiguous along the longitude axis either.
                Case 119 To 120.99999D
                    ' Lon = 120 gives region 22 and area 258, and Lon = 121 returns to region 23
                    ' with area 262.
                    RetVal.SeismicRegion = 22
                    RetVal.GeoAreaCode = 258
                    RetVal.SubAreaCode = 258
                Case 121 To 124.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 262
                    RetVal.SubAreaCode = 262
                Case 125 To 127.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 263
                    RetVal.SubAreaCode = 263
                Case 128 To 130.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 264
                    RetVal.SubAreaCode = 264
                Case 131 To 141.99999D
                    ' Region 17 appears only in this cell, from 131 to 141.99999. Lon = 135 gives
                    ' area 209.
                    RetVal.SeismicRegion = 17
                    RetVal.GeoAreaCode = 209
                    RetVal.SubAreaCode = 209
                Case 142 To 164.99999D
                    ' Region 39 returns at 142 and keeps every longitude from here upward. Lon =
                    ' 150 gives area 614.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 614
                    RetVal.SubAreaCode = 614
                Case 165 To 170.99999D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 615
                    RetVal.SubAreaCode = 615
                ' This case is open-ended. Any longitude from 171 upward, including values above
                ' 180, gets area 618, because Lon is not wrapped or normalised before the match.
                Case Is >= 171
                    ' Lon = 175 gives area 618, and so do Lon = 180 and Lon = 200.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 618
                    RetVal.SubAreaCode = 618
            End Select
        Else
            ' In this scheme GeoAreaCode is the coarse area code times ten, and SubAreaCode is the
            ' coarse code times one hundred plus one. For example, 611 becomes 6110 and 61101. A
            ' new cell added here should follow the same derivation from its coarse-branch
            ' counterpart.
            Select Case Lon
                Case -180 To -165.00001D
                    RetVal.SeismicRegion = 39
                    ' Lon = -170 gives 6110 and 61101 here, against 611 and 611 in the other
                    ' branch. Every sub-area code in this branch ends in 01.
                    RetVal.GeoAreaCode = 6110
                    RetVal.SubAreaCode = 61101
                Case -165 To -161.00001D
                    RetVal.SeismicRegion = 39
                    ' The pair 6200 and 62001 is written here and again in the -156 To -153.00001D
                    ' case, just as 620 is written twice in the coarse branch.
                    RetVal.GeoAreaCode = 6200
                    RetVal.SubAreaCode = 62001
                Case -161 To -156.00001D
                    RetVal.SeismicRegion = 39
                    ' Area 6220 is 622 times ten, and sub-area 62201 is 622 times one hundred plus
                    ' one.
                    RetVal.GeoAreaCode = 6220
                    RetVal.SubAreaCode = 62201
                Case -156 To -153.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6200
                    RetVal.SubAreaCode = 62001
                Case -153 To -120.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6110
                    RetVal.SubAreaCode = 61101
                Case -120 To -106.00001D
                    RetVal.SeismicRegion = 44
                    ' Region 44 keeps the same three cells as in the coarse branch, with 6930 on
                    ' both sides of 7570.
                    RetVal.GeoAreaCode = 6930
                    RetVal.SubAreaCode = 69301
                Case -106 To -100.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 7570
                    RetVal.SubAreaCode = 75701
                Case -100 To -89.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 6930
                    RetVal.SubAreaCode = 69301
                ' The two-digit coarse codes 76 and 83 give three-digit area codes and four-digit
                ' sub-area codes here, such as 760 and 7601. Codes in this scheme are not all the
                ' same width.
                Case -89 To -83.00001D
                    RetVal.SeismicRegion = 6
                    ' Lon = -85 gives area 760 and sub-area 7601, four and five digits shorter in
                    ' total than the neighbouring region-44 codes.
                    RetVal.GeoAreaCode = 760
                    RetVal.SubAreaCode = 7601
                Case -83 To -78.00001D
                    RetVal.SeismicRegion = 6
                    RetVal.GeoAreaCode = 830
                    RetVal.SubAreaCode = 8301
                Case -78 To -77.00001D
                    RetVal.SeismicRegion = 8
                    ' Coarse code 102 becomes 1020 and 10201. Every coarse code from 100 upward
                    ' gives a four-digit area and a five-digit sub-area.
                    RetVal.GeoAreaCode = 1020
                    RetVal.SubAreaCode = 10201
                Case -77 To -68.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1030
                    RetVal.SubAreaCode = 10301
                Case -68 To -61.00001D
                    RetVal.SeismicRegion = 7
                    RetVal.GeoAreaCode = 1010
                    RetVal.SubAreaCode = 10101
                Case -61 To -60.00001D
                    RetVal.SeismicRegion = 35
                    ' Region 35 codes step by ten, from 5280 to 5310, and the sub-area codes step
                    ' by one hundred, from 52801 to 53101.
                    RetVal.GeoAreaCode = 5280
                    RetVal.SubAreaCode = 52801
                Case -60 To -58.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 5290
                    RetVal.SubAreaCode = 52901
                Case -58 To -54.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 5300
                    RetVal.SubAreaCode = 53001
                Case -54 To -50.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 5310
                    RetVal.SubAreaCode = 53101
                Case -50 To -36.00001D
                    RetVal.SeismicRegion = 32
                    ' The pair 4020 and 40201 appears in two cells, on either side of the 4060
                    ' cell.
                    RetVal.GeoAreaCode = 4020
                    RetVal.SubAreaCode = 40201
                Case -36 To -28.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4060
                    RetVal.SubAreaCode = 40601
                Case -28 To -18.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4020
                    RetVal.SubAreaCode = 40201
                Case -18 To -13.00001D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5610
                    RetVal.SubAreaCode = 56101
                Case -13 To -7.00001D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 7490
                    RetVal.SubAreaCode = 74901
                Case -7 To -3.00001D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 7500
                    RetVal.SubAreaCode = 75001
                Case -3 To 0.99999D
                    RetVal.SeismicRegion = 37
                    ' Lon = 0 gives 7520 and 75201 here, matching area 752 in the other branch.
                    RetVal.GeoAreaCode = 7520
                    RetVal.SubAreaCode = 75201
                Case 1 To 2.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 7530
                    RetVal.SubAreaCode = 75301
                Case 3 To 9.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 7550
                    RetVal.SubAreaCode = 75501
                Case 10 To 14.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5620
                    RetVal.SubAreaCode = 56201
                Case 15 To 18.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5640
                    RetVal.SubAreaCode = 56401
                Case 19 To 19.99999D
                    RetVal.SeismicRegion = 37
                    ' The pair 5670 and 56701 is also written for the 23 To 27.99999D case.
                    RetVal.GeoAreaCode = 5670
                    RetVal.SubAreaCode = 56701
                Case 20 To 22.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5640
                    RetVal.SubAreaCode = 56401
                Case 23 To 27.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5670
                    RetVal.SubAreaCode = 56701
                Case 28 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5570
                    RetVal.SubAreaCode = 55701
                Case 35 To 35.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5700
                    RetVal.SubAreaCode = 57001
                Case 36 To 42.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5580
                    RetVal.SubAreaCode = 55801
                Case 43 To 46.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5710
                    RetVal.SubAreaCode = 57101
                Case 47 To 48.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4190
                    RetVal.SubAreaCode = 41901
                Case 49 To 57.99999D
                    RetVal.SeismicRegion = 33
                    ' The pair 4200 and 42001 covers three intervals, 49 to 58, 68 to 70 and 80 to
                    ' 90, like 420 in the coarse branch.
                    RetVal.GeoAreaCode = 4200
                    RetVal.SubAreaCode = 42001
                Case 58 To 67.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4210
                    RetVal.SubAreaCode = 42101
                Case 68 To 69.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4200
                    RetVal.SubAreaCode = 42001
                Case 70 To 74.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4220
                    RetVal.SubAreaCode = 42201
                Case 75 To 79.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4230
                    RetVal.SubAreaCode = 42301
                Case 80 To 89.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4200
                    RetVal.SubAreaCode = 42001
                Case 90 To 94.99999D
                    ' Region 46 codes are 7050, 7060 and 7070 across its three cells.
                    RetVal.SeismicRegion = 46
                    RetVal.GeoAreaCode = 7050
                    RetVal.SubAreaCode = 70501
                Case 95 To 99.99999D
                    RetVal.SeismicRegion = 46
                    RetVal.GeoAreaCode = 7060
                    RetVal.SubAreaCode = 70601
                Case 100 To 103.99999D
                    RetVal.SeismicRegion = 46
                    RetVal.GeoAreaCode = 7070
                    RetVal.SubAreaCode = 70701
                Case 104 To 113.99999D
                    RetVal.SeismicRegion = 25
                    RetVal.GeoAreaCode = 3010
                    RetVal.SubAreaCode = 30101
                Case 114 To 118.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2610
                    RetVal.SubAreaCode = 26101
                Case 119 To 120.99999D
                    ' Region 22 keeps its single cell here, with 2580 and 25801, between cells of
                    ' region 23.
                    RetVal.SeismicRegion = 22
                    RetVal.GeoAreaCode = 2580
                    RetVal.SubAreaCode = 25801
                Case 121 To 124.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2620
                    RetVal.SubAreaCode = 26201
                Case 125 To 127.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2630
                    RetVal.SubAreaCode = 26301
                Case 128 To 130.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2640
                    RetVal.SubAreaCode = 26401
                Case 131 To 141.99999D
                    RetVal.SeismicRegion = 17
                    RetVal.GeoAreaCode = 2090
                    RetVal.SubAreaCode = 20901
                Case 142 To 164.99999D
                    ' Lon = 150 gives 6140 and 61401. Region 39 keeps the rest of the axis from
                    ' 142 upward, as in the coarse branch.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6140
                    RetVal.SubAreaCode = 61401
                Case 165 To 170.99999D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6150
                    RetVal.SubAreaCode = 61501
                ' This upper bound is as open as the one in the coarse branch. Values above 180
                ' get area 6180 and sub-area 61801.
                Case Is >= 171
                    ' Lon = 171 and every larger value get 6180 and 61801.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6180
                    RetVal.SubAreaCode = 61801
            End Select
        End If
        ' The seismic region does not depend on GLRegions, because both branches assign it the
        ' same value for the same Lon. Switching the flag changes only the two code fields.
        Return RetVal
    End Function

End Class
