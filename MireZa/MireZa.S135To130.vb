Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math

Partial Public Class MireZa

#Region "Private Functions"

    ''' <summary>
    ''' Maps Lon to a seismic region, a geographic area code and a sub-area code from fixed
    ''' longitude ranges. Both branches use the same range bounds and give the same SeismicRegion
    ''' for each range. Only the code numbering differs, so a bound moved in one table must also be
    ''' moved in the other.
    ''' </summary>
    Private Function S135To130(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no case, for example any value below -180, this object is returned as
        ' constructed. None of the three fields are assigned here in that case.
        Dim rsrv As New RegionCodes
        ' Round down to five decimal places so that every value lands in one of the cases below.
        Lon = Floor(Lon * 100000D) / 100000D
        ' When GLRegions is False the basic codes are returned, and SubAreaCode always equals
        ' GeoAreaCode.
        If Not GLRegions Then
            ' Each Case range is inclusive at both ends, and the next range starts 0.00001 above
            ' the previous upper bound. So any longitude from -180 upward with at most five
            ' decimal places lands in exactly one case. The ranges do not overlap, so reordering
            ' the cases does not change the result.
            Select Case Lon
                ' This range and the final open-ended case both give region 13 and area 181, so
                ' the area runs across the 180 meridian. For example, -178 and 175 return the same
                ' codes.
                Case CType(-180.0, Decimal) To CType(-176.00001, Decimal)
                    ' A Lon of -179.5 lands here. Flooring works toward negative infinity, so
                    ' -180.000001 becomes -180.00001, which is below -180. That value then matches
                    ' no case and leaves all three fields unset.
                    rsrv.SeismicRegion = 13
                    rsrv.GeoAreaCode = 181
                    rsrv.SubAreaCode = 181
                ' Area 169 covers two ranges, -176 to -173 and -168 to -165, with area 170 between
                ' them, so the two cases cannot be merged into one.
                Case CType(-176.0, Decimal) To CType(-173.00001, Decimal)
                    ' Worked example: -173.000004 times 100000 is -17300000.4. Floor gives
                    ' -17300001, and dividing back gives -173.00001. That value falls in this case
                    ' (area 169) rather than the next (area 170), because flooring pushes negative
                    ' values away from zero.
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 169
                    rsrv.SubAreaCode = 169
                Case CType(-173.0, Decimal) To CType(-168.00001, Decimal)
                    ' The lower bound is inclusive, so -173 exactly lands here and returns area
                    ' 170 in region 12.
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 170
                    rsrv.SubAreaCode = 170
                Case CType(-168.0, Decimal) To CType(-165.00001, Decimal)
                    ' A Lon of -166 lands here and gets the same codes as -175 from two cases
                    ' earlier. A caller cannot tell which of the two 169 ranges produced the
                    ' result.
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 169
                    rsrv.SubAreaCode = 169
                Case CType(-165.0, Decimal) To CType(-157.00001, Decimal)
                    ' Region 39 starts at -165 and runs through four consecutive ranges up to
                    ' -120.00001. So -165.00001 still gives region 12, while -165 gives region 39.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 626
                    rsrv.SubAreaCode = 626
                Case CType(-157.0, Decimal) To CType(-149.00001, Decimal)
                    ' A Lon of -150.5 lands in this eight-degree range and returns area 628.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 628
                    rsrv.SubAreaCode = 628
                Case CType(-149.0, Decimal) To CType(-133.00001, Decimal)
                    ' This is the widest range in region 39, sixteen degrees wide. For example,
                    ' -140 returns area 631.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 631
                    rsrv.SubAreaCode = 631
                Case CType(-133.0, Decimal) To CType(-120.00001, Decimal)
                    ' -120.000004 floors to -120.00001 and stays here with region 39 and area 632.
                    ' -120 itself moves to region 44.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case CType(-120.0, Decimal) To CType(-119.00001, Decimal)
                    ' This range is only one degree wide, from -120 to -119.00001. A Lon of -119.5
                    ' returns area 693.
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 693
                    rsrv.SubAreaCode = 693
                Case CType(-119.0, Decimal) To CType(-107.00001, Decimal)
                    ' A Lon of -110 lands here and returns area 694 in region 44.
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 694
                    rsrv.SubAreaCode = 694
                Case CType(-107.0, Decimal) To CType(-92.00001, Decimal)
                    ' A Lon of -100 lands in this range and returns area 698.
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 698
                    rsrv.SubAreaCode = 698
                Case CType(-92.0, Decimal) To CType(-81.00001, Decimal)
                    ' Area 699 is the last range of region 44. -81.000001 floors to -81.00001 and
                    ' still returns 699, not region 8.
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 699
                    rsrv.SubAreaCode = 699
                Case CType(-81.0, Decimal) To CType(-77.00001, Decimal)
                    ' Region 8 covers five ranges from -81 to -61.00001. Its codes are 114, 115,
                    ' 116, 118 and 119, and no case returns 117. So a code cannot be worked out
                    ' from a range's position in the list.
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 114
                    rsrv.SubAreaCode = 114
                Case CType(-77.0, Decimal) To CType(-76.00001, Decimal)
                    ' This is another one-degree range. -76.5 returns 115, and -76 moves on to
                    ' 116.
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 115
                    rsrv.SubAreaCode = 115
                Case CType(-76.0, Decimal) To CType(-70.00001, Decimal)
                    ' A Lon of -73 lands here and returns area 116.
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 116
                    rsrv.SubAreaCode = 116
                Case CType(-70.0, Decimal) To CType(-68.00001, Decimal)
                    ' A Lon of -69 falls in this two-degree range and returns area 118.
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 118
                    rsrv.SubAreaCode = 118
                Case CType(-68.0, Decimal) To CType(-61.00001, Decimal)
                    ' A Lon of -65 returns area 119, the last code of region 8.
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 119
                    rsrv.SubAreaCode = 119
                Case CType(-61.0, Decimal) To CType(-38.00001, Decimal)
                    ' Region 35 has only this one range, 23 degrees wide. For example, -50 returns
                    ' area 528.
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 528
                    rsrv.SubAreaCode = 528
                ' Area 409 likewise covers two ranges, -38 to -18 and -10 to 12, with area 410
                ' between them.
                Case CType(-38.0, Decimal) To CType(-18.00001, Decimal)
                    ' The lower bound is inclusive, so -38 exactly returns region 32 and area 409.
                    ' -38.000001 floors to -38.00001 and stays in region 35.
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                Case CType(-18.0, Decimal) To CType(-10.00001, Decimal)
                    ' A Lon of -15 returns area 410, the range that splits area 409 in two.
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 410
                    rsrv.SubAreaCode = 410
                Case CType(-10.0, Decimal) To CType(11.99999, Decimal)
                    ' This range spans zero. -0.000001 times 100000 is -0.1, which floors to -1
                    ' and gives -0.00001, so it stays here. At the top, 11.999999 floors to
                    ' 11.99999 and also stays here.
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                Case CType(12.0, Decimal) To CType(21.99999, Decimal)
                    ' From here on the upper bounds end in .99999, the largest five-place value
                    ' below the next whole degree. Flooring a positive value moves it toward zero,
                    ' so 21.999999 still returns 575. Region 37 spans six ranges from 12 to
                    ' 50.99999.
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 575
                    rsrv.SubAreaCode = 575
                Case CType(22.0, Decimal) To CType(32.99999, Decimal)
                    ' A Lon of 30 lands here and returns area 576.
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 576
                    rsrv.SubAreaCode = 576
                Case CType(33.0, Decimal) To CType(34.99999, Decimal)
                    ' This range is two degrees wide. A Lon of 34 returns 577.
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 577
                    rsrv.SubAreaCode = 577
                Case CType(35.0, Decimal) To CType(40.99999, Decimal)
                    ' A Lon of 38 returns 581. The next range returns the lower code 574, so codes
                    ' do not rise with longitude.
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 581
                    rsrv.SubAreaCode = 581
                Case CType(41.0, Decimal) To CType(46.99999, Decimal)
                    ' A Lon of 44 returns 574, even though it sits east of the 581 range.
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 574
                    rsrv.SubAreaCode = 574
                Case CType(47.0, Decimal) To CType(50.99999, Decimal)
                    ' Area 583 is the last of region 37. A Lon of 50.999999 floors to 50.99999 and
                    ' stays here.
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 583
                    rsrv.SubAreaCode = 583
                Case CType(51.0, Decimal) To CType(63.99999, Decimal)
                    ' Region 33 spans three ranges from 51 to 104.99999. 63.999999 floors to
                    ' 63.99999 and returns 425, while 64 moves to 429.
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                ' Area 429 sits inside area 425, which covers 51 to 64 and 70 to 105.
                Case CType(64.0, Decimal) To CType(69.99999, Decimal)
                    ' A Lon of 67 returns area 429 in region 33.
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 429
                    rsrv.SubAreaCode = 429
                Case CType(70.0, Decimal) To CType(104.99999, Decimal)
                    ' 70 exactly returns 425 again, the same codes as 55 does.
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                Case CType(105.0, Decimal) To CType(124.99999, Decimal)
                    ' Region 38 covers six consecutive ranges from 105 to 150.99999. For example,
                    ' 110 returns area 588.
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 588
                    rsrv.SubAreaCode = 588
                Case CType(125.0, Decimal) To CType(128.99999, Decimal)
                    ' A Lon of 127 returns 590. No case returns 589, so the codes here are not
                    ' consecutive either.
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 590
                    rsrv.SubAreaCode = 590
                Case CType(129.0, Decimal) To CType(136.99999, Decimal)
                    ' A Lon of 133 returns area 591.
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 591
                    rsrv.SubAreaCode = 591
                Case CType(137.0, Decimal) To CType(140.99999, Decimal)
                    ' A Lon of 139 returns 593, skipping 592.
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 593
                    rsrv.SubAreaCode = 593
                Case CType(141.0, Decimal) To CType(145.99999, Decimal)
                    ' A Lon of 143 returns area 594.
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 594
                    rsrv.SubAreaCode = 594
                Case CType(146.0, Decimal) To CType(150.99999, Decimal)
                    ' Area 595 is the last range of region 38. A Lon of 150.999999 floors to
                    ' 150.99999 and stays here.
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 595
                    rsrv.SubAreaCode = 595
                Case CType(151.0, Decimal) To CType(155.99999, Decimal)
                    ' Region 15 has two ranges, 151 to 161.99999. For example, 153 returns area
                    ' 194.
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 194
                    rsrv.SubAreaCode = 194
                Case CType(156.0, Decimal) To CType(161.99999, Decimal)
                    ' A Lon of 160 returns area 195.
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 195
                    rsrv.SubAreaCode = 195
                ' Area 185 covers 162 to 165 and 169 to 173, with area 186 between them.
                Case CType(162.0, Decimal) To CType(164.99999, Decimal)
                    ' Region 14 spans 162 to 172.99999. A Lon of 163 returns area 185.
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 185
                    rsrv.SubAreaCode = 185
                Case CType(165.0, Decimal) To CType(168.99999, Decimal)
                    ' A Lon of 167 returns 186, the range that splits area 185.
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 186
                    rsrv.SubAreaCode = 186
                Case CType(169.0, Decimal) To CType(172.99999, Decimal)
                    ' A Lon of 170 returns 185 again, the same codes as 163 does.
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 185
                    rsrv.SubAreaCode = 185
                ' This case has no upper limit: any Lon of 173 or more, including values above
                ' 180, gets region 13 and area 181.
                Case Is >= CType(173.0, Decimal)
                    ' 173 exactly lands here. So does 180.5, which no other case accepts, and it
                    ' returns the same codes as -179.
                    rsrv.SeismicRegion = 13
                    rsrv.GeoAreaCode = 181
                    rsrv.SubAreaCode = 181
            End Select
        Else
            ' In the finer code set, GeoAreaCode is the basic code times 10 and SubAreaCode is the
            ' basic code times 100 plus 1. For example, 181 becomes 1810 and 18101. Seismic
            ' regions are the same as in the basic table.
            Select Case Lon
                ' Uses the same range layout as the basic table, and together with the last case,
                ' area 1810 also wraps across the 180 meridian.
                Case CType(-180.0, Decimal) To CType(-176.00001, Decimal)
                    ' A Lon of -179.5 returns region 13 with 1810 and 18101.
                    rsrv.SeismicRegion = 13
                    rsrv.GeoAreaCode = 1810
                    rsrv.SubAreaCode = 18101
                Case CType(-176.0, Decimal) To CType(-173.00001, Decimal)
                    ' A Lon of -175 returns 1690 and 16901. The basic table returns 169 for the
                    ' same Lon.
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1690
                    rsrv.SubAreaCode = 16901
                Case CType(-173.0, Decimal) To CType(-168.00001, Decimal)
                    ' A Lon of -170 returns 1700 and 17001.
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1700
                    rsrv.SubAreaCode = 17001
                ' As in the basic table, area 1690 is split around 1700, and 4090, 4250 and 1850
                ' are split the same way further on.
                Case CType(-168.0, Decimal) To CType(-165.00001, Decimal)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1690
                    rsrv.SubAreaCode = 16901
                Case CType(-165.0, Decimal) To CType(-157.00001, Decimal)
                    ' -165 exactly returns region 39 with 6260 and 62601, and -165.000001 stays in
                    ' region 12.
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6260
                    rsrv.SubAreaCode = 62601
                Case CType(-157.0, Decimal) To CType(-149.00001, Decimal)
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6280
                    rsrv.SubAreaCode = 62801
                Case CType(-149.0, Decimal) To CType(-133.00001, Decimal)
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6310
                    rsrv.SubAreaCode = 63101
                Case CType(-133.0, Decimal) To CType(-120.00001, Decimal)
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case CType(-120.0, Decimal) To CType(-119.00001, Decimal)
                    ' This one-degree range mirrors the basic table. -119.5 returns 6930 and
                    ' 69301.
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6930
                    rsrv.SubAreaCode = 69301
                Case CType(-119.0, Decimal) To CType(-107.00001, Decimal)
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6940
                    rsrv.SubAreaCode = 69401
                Case CType(-107.0, Decimal) To CType(-92.00001, Decimal)
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6980
                    rsrv.SubAreaCode = 69801
                Case CType(-92.0, Decimal) To CType(-81.00001, Decimal)
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6990
                    rsrv.SubAreaCode = 69901
                Case CType(-81.0, Decimal) To CType(-77.00001, Decimal)
                    ' Region 8 again skips a code here. No case returns 1170 or 11701.
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1140
                    rsrv.SubAreaCode = 11401
                Case CType(-77.0, Decimal) To CType(-76.00001, Decimal)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1150
                    rsrv.SubAreaCode = 11501
                Case CType(-76.0, Decimal) To CType(-70.00001, Decimal)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1160
                    rsrv.SubAreaCode = 11601
                Case CType(-70.0, Decimal) To CType(-68.00001, Decimal)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1180
                    rsrv.SubAreaCode = 11801
                Case CType(-68.0, Decimal) To CType(-61.00001, Decimal)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1190
                    rsrv.SubAreaCode = 11901
                Case CType(-61.0, Decimal) To CType(-38.00001, Decimal)
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 5280
                    rsrv.SubAreaCode = 52801
                Case CType(-38.0, Decimal) To CType(-18.00001, Decimal)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case CType(-18.0, Decimal) To CType(-10.00001, Decimal)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4100
                    rsrv.SubAreaCode = 41001
                ' This range spans zero here too. -0.000001 floors to -0.00001 and returns 4090
                ' and 40901.
                Case CType(-10.0, Decimal) To CType(11.99999, Decimal)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                ' 12 exactly returns 5750 and 57501. 11.999999 floors to 11.99999 and stays at
                ' 4090.
                Case CType(12.0, Decimal) To CType(21.99999, Decimal)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5750
                    rsrv.SubAreaCode = 57501
                Case CType(22.0, Decimal) To CType(32.99999, Decimal)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5760
                    rsrv.SubAreaCode = 57601
                Case CType(33.0, Decimal) To CType(34.99999, Decimal)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5770
                    rsrv.SubAreaCode = 57701
                Case CType(35.0, Decimal) To CType(40.99999, Decimal)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5810
                    rsrv.SubAreaCode = 58101
                ' As in the basic table, this range returns a lower code than the one before it.
                Case CType(41.0, Decimal) To CType(46.99999, Decimal)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5740
                    rsrv.SubAreaCode = 57401
                Case CType(47.0, Decimal) To CType(50.99999, Decimal)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5830
                    rsrv.SubAreaCode = 58301
                Case CType(51.0, Decimal) To CType(63.99999, Decimal)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                ' A Lon of 67 returns 4290 and 42901, between the two 4250 ranges.
                Case CType(64.0, Decimal) To CType(69.99999, Decimal)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4290
                    rsrv.SubAreaCode = 42901
                Case CType(70.0, Decimal) To CType(104.99999, Decimal)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case CType(105.0, Decimal) To CType(124.99999, Decimal)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5880
                    rsrv.SubAreaCode = 58801
                Case CType(125.0, Decimal) To CType(128.99999, Decimal)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5900
                    rsrv.SubAreaCode = 59001
                Case CType(129.0, Decimal) To CType(136.99999, Decimal)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5910
                    rsrv.SubAreaCode = 59101
                Case CType(137.0, Decimal) To CType(140.99999, Decimal)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5930
                    rsrv.SubAreaCode = 59301
                Case CType(141.0, Decimal) To CType(145.99999, Decimal)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5940
                    rsrv.SubAreaCode = 59401
                Case CType(146.0, Decimal) To CType(150.99999, Decimal)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5950
                    rsrv.SubAreaCode = 59501
                ' A Lon of 153 returns 1940 and 19401 in region 15.
                Case CType(151.0, Decimal) To CType(155.99999, Decimal)
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1940
                    rsrv.SubAreaCode = 19401
                Case CType(156.0, Decimal) To CType(161.99999, Decimal)
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1950
                    rsrv.SubAreaCode = 19501
                Case CType(162.0, Decimal) To CType(164.99999, Decimal)
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1850
                    rsrv.SubAreaCode = 18501
                Case CType(165.0, Decimal) To CType(168.99999, Decimal)
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1860
                    rsrv.SubAreaCode = 18601
                ' A Lon of 170 returns 1850 and 18501, the same codes as 163.
                Case CType(169.0, Decimal) To CType(172.99999, Decimal)
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1850
                    rsrv.SubAreaCode = 18501
                ' Open-ended above like the basic table, so a Lon over 180 still gets 1810 and
                ' 18101.
                Case Is >= CType(173.0, Decimal)
                    ' 173 exactly lands here, and so does 180.5.
                    rsrv.SeismicRegion = 13
                    rsrv.GeoAreaCode = 1810
                    rsrv.SubAreaCode = 18101
            End Select
        End If

        ' Nothing here signals that no case matched. For a Lon below -180, the caller gets the
        ' object with whatever values it had when constructed.
        Return rsrv
    End Function

#End Region

End Class
