Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for the longitude band
    ''' that contains Lon. Lon is in degrees, checked from -180 upward. GLRegions picks the code table:
    ''' False gives the three-digit codes, True gives the longer codes of the second table. Both
    ''' branches use the same band limits and seismic regions, so a change to any band must be made
    ''' in both.
    ''' </summary>
    Private Function S220To215(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every Case in both tables sets all three fields of result together. The function reads
        ' nothing but its two parameters, so the codes depend only on Lon and GLRegions.
        Dim result As New RegionCodes
        ' Only the code table depends on GLRegions. For Lon 100, False gives region 33, area 425
        ' and sub-area 425, while True gives region 33, area 4250 and sub-area 42501.
        If GLRegions = False Then
            ' Select Case takes the first matching Case, but the bands do not overlap, so their
            ' order here only aids reading. Each band runs from a whole degree up to 0.00001 below
            ' the next whole degree.
            Select Case Lon
                ' A whole-degree boundary belongs to the band east of it: -176 itself falls in the
                ' next Case, not this one. Lon below -180 matches no Case at all.
                Case -180 To -176.00001D
                    ' A To range in Select Case includes both of its ends, so -180 itself lands
                    ' here, as does -178.5. The integer bound -180 widens to Decimal for the
                    ' comparison. The D suffix keeps -176.00001 a Decimal literal rather than a
                    ' Double, so the edge is compared exactly.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 181
                    result.SubAreaCode = 181
                ' Lon -176 exactly starts this band and gets region 12, area 173; Lon -174.5 gets
                ' the same codes.
                Case -176 To -173.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 173
                    result.SubAreaCode = 173
                ' Seismic region 12 is shared with the band before this one, so only the area code
                ' tells the two apart: Lon -170 gives area 174, while Lon -175 gives 173.
                Case -173 To -166.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 174
                    result.SubAreaCode = 174
                ' Region 39 spans four bands from -166 to -124.00001, with areas 627, 629, 631 and
                ' 632. The numbers are not consecutive, so the next band's code cannot be inferred
                ' from the previous one.
                Case -166 To -156.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 627
                    result.SubAreaCode = 627
                Case -156 To -145.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 629
                    result.SubAreaCode = 629
                Case -145 To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 631
                    result.SubAreaCode = 631
                Case -133 To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                ' Region 43 spans two bands whose areas fall as longitude rises: 684 for -124 to
                ' -107.00001, then 683 for -107 to -77.00001.
                Case -124 To -107.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684

                ' Example: Lon -90 falls in this band and gets region 43, area 683.
                Case -107 To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                ' Region 8 covers six bands from -77 to -58.00001, with areas rising from 121 to
                ' 126. Two of these bands are a single degree wide, so Lon -70.5 gives 122 and Lon
                ' -69.5 gives 123.
                Case -77 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 121
                    result.SubAreaCode = 121
                Case -71 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 122
                    result.SubAreaCode = 122
                Case -70 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 123
                    result.SubAreaCode = 123
                Case -69 To -67.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 124
                    result.SubAreaCode = 124
                Case -67 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 125
                    result.SubAreaCode = 125
                Case -62 To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 126
                    result.SubAreaCode = 126
                ' Region 35 has only this one band, 18 degrees wide; Lon -45 gives area 528.
                Case -58 To -40.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Region 32 runs from -40 through 12.99999 across three bands; Lon -25 lands here
                ' with area 409.
                Case -40 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                ' Example: Lon -15 gives region 32, area 410, the only band in that region with
                ' this code.
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                ' This band returns the same codes as the -40 to -18.00001 band. The -18 to
                ' -10.00001 band between them has its own code 410, so a code alone does not
                ' identify one band.
                Case -10 To 12.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                ' Region 37 covers six bands from 13 through 48.99999, and its area codes rise by
                ' one per band from 578 to 583. Lon 15 gives 578 and Lon 45 gives 583.
                Case 13 To 20.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 578
                    result.SubAreaCode = 578
                Case 21 To 27.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 579
                    result.SubAreaCode = 579
                Case 28 To 31.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 580
                    result.SubAreaCode = 580
                Case 32 To 35.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 36 To 41.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 582
                    result.SubAreaCode = 582
                Case 42 To 48.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 583
                    result.SubAreaCode = 583
                ' Region 33 covers 49 through 104.99999 in four bands: Lon 50 gives area 425, Lon
                ' 60 gives 427 and Lon 70 gives 429.
                Case 49 To 52.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 53 To 66.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 427
                    result.SubAreaCode = 427
                Case 67 To 71.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                ' Same codes as the 49 to 52.99999 band, with the 427 and 429 bands in between.
                Case 72 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                ' Region 38 covers six bands from 105 through 162.99999; Lon 120 gives area 590
                ' and Lon 140 gives 594.
                Case 105 To 112.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 588
                    result.SubAreaCode = 588
                Case 113 To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                Case 129 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 591
                    result.SubAreaCode = 591
                Case 138 To 151.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                ' The codes do not rise with longitude here: 605 lies between the bands for 594
                ' and 597, and further east 185 follows 189.
                Case 152 To 158.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 605
                    result.SubAreaCode = 605
                Case 159 To 162.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 597
                    result.SubAreaCode = 597
                ' Region 14 covers four bands from 163 through 174.99999, numbered 187, 188, 189
                ' and then 185; Lon 174 gives 185.
                Case 163 To 166.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 187
                    result.SubAreaCode = 187
                Case 167 To 168.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 188
                    result.SubAreaCode = 188
                Case 169 To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 189
                    result.SubAreaCode = 189
                Case 173 To 174.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 185
                    result.SubAreaCode = 185
                ' This Case has no upper limit, so 175, 180 and any larger Lon all map here.
                ' Seismic region 12 also covers -176 to -166.00001 at the western end.
                Case Is >= 175
                    ' Example: Lon 179.9 and Lon 180 both give region 12, area 171.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 171
                    result.SubAreaCode = 171
            End Select
        Else
            ' Each GeoAreaCode in this table is the matching three-digit code times 10, and each
            ' SubAreaCode is that value times 10 plus 1. For example, 181 becomes 1810 and 18101,
            ' and 605 becomes 6050 and 60501.
            Select Case Lon
                ' The band limits here must stay identical to those in the False table. Lon -178.5
                ' gives 13, 1810 and 18101 in this table and 13, 181 and 181 in the other.
                Case -180 To -176.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1810
                    result.SubAreaCode = 18101
                ' As in the other table, Lon -176 exactly starts this band: region 12, area 1730,
                ' sub-area 17301.
                Case -176 To -173.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1730
                    result.SubAreaCode = 17301
                Case -173 To -166.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1740
                    result.SubAreaCode = 17401
                ' The four region 39 bands carry areas 6270, 6290, 6310 and 6320, each being the
                ' matching three-digit code times 10.
                Case -166 To -156.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6270
                    result.SubAreaCode = 62701
                Case -156 To -145.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6290
                    result.SubAreaCode = 62901
                Case -145 To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6310
                    result.SubAreaCode = 63101
                Case -133 To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                ' Area 6840 comes before 6830 here, just as 684 comes before 683 in the other
                ' table, so in both tables the codes fall eastward across region 43.
                Case -124 To -107.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -107 To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                ' Lon -70.5 gives area 1220 and sub-area 12201 here, matching 122 in the
                ' three-digit table.
                Case -77 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1210
                    result.SubAreaCode = 12101
                Case -71 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1220
                    result.SubAreaCode = 12201
                Case -70 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1230
                    result.SubAreaCode = 12301
                Case -69 To -67.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1240
                    result.SubAreaCode = 12401
                Case -67 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1250
                    result.SubAreaCode = 12501
                Case -62 To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1260
                    result.SubAreaCode = 12601
                Case -58 To -40.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                ' Example: Lon -25 gives region 32, area 4090, sub-area 40901.
                Case -40 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                ' Lon 0 gives the same 4090 and 40901 as Lon -25, because this band repeats the
                ' codes of the -40 to -18.00001 band. Lon -15, which lies between them, gives
                ' 4100.
                Case -10 To 12.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                ' Example: Lon 15 gives region 37, area 5780, sub-area 57801, matching 578 in the
                ' three-digit table.
                Case 13 To 20.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5780
                    result.SubAreaCode = 57801
                Case 21 To 27.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5790
                    result.SubAreaCode = 57901
                Case 28 To 31.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5800
                    result.SubAreaCode = 58001
                Case 32 To 35.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 36 To 41.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5820
                    result.SubAreaCode = 58201
                Case 42 To 48.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5830
                    result.SubAreaCode = 58301
                Case 49 To 52.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 53 To 66.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4270
                    result.SubAreaCode = 42701
                Case 67 To 71.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                ' Lon 90 gives area 4250 and sub-area 42501, the same pair that Lon 50 gets in the
                ' 49 to 52.99999 band.
                Case 72 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105 To 112.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5880
                    result.SubAreaCode = 58801
                Case 113 To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5900
                    result.SubAreaCode = 59001
                Case 129 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5910
                    result.SubAreaCode = 59101
                Case 138 To 151.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                ' Lon 155 gives 6050 and 60501, which sit between the 5940 and 5970 bands, just as
                ' 605 sits between 594 and 597 in the three-digit table.
                Case 152 To 158.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6050
                    result.SubAreaCode = 60501
                Case 159 To 162.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5970
                    result.SubAreaCode = 59701
                Case 163 To 166.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1870
                    result.SubAreaCode = 18701
                Case 167 To 168.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1880
                    result.SubAreaCode = 18801
                Case 169 To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1890
                    result.SubAreaCode = 18901
                ' Here 1850 and 18501 follow 1890, keeping the same out-of-order step as 185 after
                ' 189 in the other table.
                Case 173 To 174.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1850
                    result.SubAreaCode = 18501
                ' Open-ended, as in the table above: every Lon of 175 or more lands here.
                Case Is >= 175
                    ' Lon 180 gives region 12, area 1710, sub-area 17101, and Lon 200 gives the
                    ' same, because nothing caps this Case.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1710
                    result.SubAreaCode = 17101
            End Select
        End If
        ' When no Case matched, which happens for any Lon below -180, result is returned as newly
        ' constructed, with none of the three fields set here.
        Return result
    End Function
End Class
