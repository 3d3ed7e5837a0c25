' Looks up a longitude in a fixed table of longitude bands and returns the seismic region,
' geographic area and sub-area codes for that band. One private function holds two parallel Select
' Case tables, picks one with a Boolean flag, and fills a single new RegionCodes object that it
' returns. The bands run west to east from -180 in the order they are listed, and the last band
' has no upper limit. Both tables use the same bands and seismic regions; only the numbering of
' the area and sub-area codes differs.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in this band to seismic region, geographic area and sub-area codes. With
    ''' GLRegions False the standard codes are returned and the sub-area always equals the area. With GLRegions
    ''' True the extended codes are returned. Lon is a Decimal, so band edges such as -176.00001D
    ''' are compared exactly, without binary floating-point rounding.
    ''' </summary>
    Private Function S215To210(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Every matching case sets all three fields, so once a band matches, nothing from
        ' construction is left in the result.
        Dim RSRV As New RegionCodes

        ' Only the numbering changes with GLRegions; the band edges and seismic regions are the same in
        ' both branches.
        If GLRegions = False Then

            ' Select Case tests the cases from top to bottom and takes the first match. The ranges
            ' don't overlap, so any longitude matches at most one case. For example, Lon = -176 is
            ' not at or below -176.00001, so it skips the first case and matches the second:
            ' region 12, area 173.
            Select Case Lon

                ' The whole-degree lower bound is widened to Decimal before the comparison. Lon =
                ' -178.5 lies between -180 and -176.00001, so it gets region 13 and area 181.
                Case -180 To -176.00001D

                    RSRV.SeismicRegion = 13
                    RSRV.GeoAreaCode = 181
                    RSRV.SubAreaCode = 181

                ' For inputs given to five decimal places, each band runs from its whole-degree
                ' start up to just below the next band's start. -176.00001 still belongs to the
                ' band above, and -176 begins this one.
                Case -176 To -173.00001D

                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 173
                    RSRV.SubAreaCode = 173

                Case -173 To -166.00001D

                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 174
                    RSRV.SubAreaCode = 174

                Case -166 To -156.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 627
                    RSRV.SubAreaCode = 627

                Case -156 To -145.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 629
                    RSRV.SubAreaCode = 629

                Case -145 To -133.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 631
                    RSRV.SubAreaCode = 631

                Case -133 To -124.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 632
                    RSRV.SubAreaCode = 632

                Case -124 To -107.00001D

                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 684
                    RSRV.SubAreaCode = 684

                Case -107 To -77.00001D

                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 683
                    RSRV.SubAreaCode = 683

                Case -77 To -71.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 121
                    RSRV.SubAreaCode = 121

                ' This band and the next are each one degree wide. Lon = -70.5 gives area 122,
                ' while Lon = -70 moves on to area 123.
                Case -71 To -70.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 122
                    RSRV.SubAreaCode = 122

                Case -70 To -69.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 123
                    RSRV.SubAreaCode = 123

                Case -69 To -67.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 124
                    RSRV.SubAreaCode = 124

                Case -67 To -62.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 125
                    RSRV.SubAreaCode = 125

                Case -62 To -58.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 126
                    RSRV.SubAreaCode = 126

                ' Seismic region 35 is used by this band only, in both tables.
                Case -58 To -40.00001D

                    RSRV.SeismicRegion = 35
                    RSRV.GeoAreaCode = 528
                    RSRV.SubAreaCode = 528

                Case -40 To -18.00001D

                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 409
                    RSRV.SubAreaCode = 409


                ' Area 410 sits between two bands that both give area 409. Lon = -20 and Lon = 5
                ' both return 409, and Lon = -15 returns 410. An area code therefore doesn't
                ' identify a single band.
                Case -18 To -10.00001D

                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 410
                    RSRV.SubAreaCode = 410

                ' This is the band that crosses zero. From here on, upper bounds are written as
                ' X.99999 rather than -X.00001, and both forms mean just below the next whole
                ' degree. Lon = 12.99999 returns area 409, and Lon = 13 returns area 578.
                Case -10 To 12.99999D

                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 409
                    RSRV.SubAreaCode = 409

                Case 13 To 20.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 578
                    RSRV.SubAreaCode = 578

                Case 21 To 27.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 579
                    RSRV.SubAreaCode = 579

                Case 28 To 31.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 580
                    RSRV.SubAreaCode = 580


                Case 32 To 35.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 581
                    RSRV.SubAreaCode = 581

                Case 36 To 41.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 582
                    RSRV.SubAreaCode = 582

                Case 42 To 48.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 583
                    RSRV.SubAreaCode = 583

                ' Area 425 is given here and again to the wider band from 72 to 104.99999, with
                ' areas 427 and 429 in between. Lon = 50 and Lon = 90 both return 425.
                Case 49 To 52.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425

                Case 53 To 66.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 427
                    RSRV.SubAreaCode = 427

                Case 67 To 71.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 429
                    RSRV.SubAreaCode = 429

                Case 72 To 104.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425

                Case 105 To 112.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 588
                    RSRV.SubAreaCode = 588

                Case 113 To 128.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 590
                    RSRV.SubAreaCode = 590

                Case 129 To 137.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 591
                    RSRV.SubAreaCode = 591

                Case 138 To 151.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 594
                    RSRV.SubAreaCode = 594


                ' Area codes don't rise steadily with longitude. This band gives 605 between the
                ' bands giving 594 and 597, so the codes can't be used to sort or compare
                ' positions.
                Case 152 To 158.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 605
                    RSRV.SubAreaCode = 605

                Case 159 To 162.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 597
                    RSRV.SubAreaCode = 597

                ' Seismic region 14 covers the four bands from 163 up to just below 175.
                Case 163 To 166.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 187
                    RSRV.SubAreaCode = 187

                Case 167 To 168.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 188
                    RSRV.SubAreaCode = 188

                Case 169 To 172.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 189
                    RSRV.SubAreaCode = 189

                Case 173 To 174.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 185
                    RSRV.SubAreaCode = 185

                ' Unlike the other cases, this one has no upper limit. 175, 180 and any larger
                ' value, such as 190, all return region 12 and area 171. Region 12 is also used
                ' from -176 up to just below -166, so it appears on both sides of the ±180 line.
                ' The band from -180 to just below -176, between them, is region 13.
                Case Is >= 175

                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 171
                    RSRV.SubAreaCode = 171

            End Select

        Else

            ' Each extended area code is the standard code times ten, and each sub-area code is
            ' the standard code times one hundred plus one. For example, standard area 181 becomes
            ' area 1810 and sub-area 18101. Any band added to one table needs a matching case here
            ' with the same bounds and seismic region.
            Select Case Lon

                ' Lon = -178.5 returns region 13, area 1810 and sub-area 18101. The standard table
                ' gives 181 for all three of the area fields for the same input.
                Case -180 To -176.00001D

                    RSRV.SeismicRegion = 13
                    RSRV.GeoAreaCode = 1810
                    RSRV.SubAreaCode = 18101

                Case -176 To -173.00001D

                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1730
                    RSRV.SubAreaCode = 17301

                Case -173 To -166.00001D

                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1740
                    RSRV.SubAreaCode = 17401

                Case -166 To -156.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6270
                    RSRV.SubAreaCode = 62701

                Case -156 To -145.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6290
                    RSRV.SubAreaCode = 62901

                Case -145 To -133.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6310
                    RSRV.SubAreaCode = 63101

                Case -133 To -124.00001D

                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6320
                    RSRV.SubAreaCode = 63201

                Case -124 To -107.00001D

                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6840
                    RSRV.SubAreaCode = 68401

                Case -107 To -77.00001D

                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6830
                    RSRV.SubAreaCode = 68301

                Case -77 To -71.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1210
                    RSRV.SubAreaCode = 12101

                ' The one-degree bands keep the same pattern: Lon = -70.5 gives 1220 and 12201,
                ' and Lon = -70 gives 1230 and 12301.
                Case -71 To -70.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1220
                    RSRV.SubAreaCode = 12201

                Case -70 To -69.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1230
                    RSRV.SubAreaCode = 12301

                Case -69 To -67.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1240
                    RSRV.SubAreaCode = 12401

                Case -67 To -62.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1250
                    RSRV.SubAreaCode = 12501

                Case -62 To -58.00001D

                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1260
                    RSRV.SubAreaCode = 12601

                Case -58 To -40.00001D

                    RSRV.SeismicRegion = 35
                    RSRV.GeoAreaCode = 5280
                    RSRV.SubAreaCode = 52801

                Case -40 To -18.00001D

                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4090
                    RSRV.SubAreaCode = 40901

                Case -18 To -10.00001D

                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4100
                    RSRV.SubAreaCode = 41001

                ' As in the standard table, this band shares 4090 and 40901 with the band from -40
                ' to just below -18. The band between them gives 4100 and 41001.
                Case -10 To 12.99999D

                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4090
                    RSRV.SubAreaCode = 40901

                Case 13 To 20.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5780
                    RSRV.SubAreaCode = 57801

                Case 21 To 27.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5790
                    RSRV.SubAreaCode = 57901

                Case 28 To 31.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5800
                    RSRV.SubAreaCode = 58001

                Case 32 To 35.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5810
                    RSRV.SubAreaCode = 58101

                Case 36 To 41.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5820
                    RSRV.SubAreaCode = 58201

                Case 42 To 48.99999D

                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5830
                    RSRV.SubAreaCode = 58301

                Case 49 To 52.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4250
                    RSRV.SubAreaCode = 42501

                Case 53 To 66.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4270
                    RSRV.SubAreaCode = 42701

                Case 67 To 71.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4290
                    RSRV.SubAreaCode = 42901

                ' This band repeats 4250 and 42501 from the band at 49 to just below 53, so equal
                ' sub-area codes don't mean neighbouring bands.
                Case 72 To 104.99999D

                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4250
                    RSRV.SubAreaCode = 42501

                Case 105 To 112.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5880
                    RSRV.SubAreaCode = 58801

                Case 113 To 128.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5900
                    RSRV.SubAreaCode = 59001

                Case 129 To 137.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5910
                    RSRV.SubAreaCode = 59101

                Case 138 To 151.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5940
                    RSRV.SubAreaCode = 59401

                ' Standard area 605 becomes 6050 and sub-area 60501. Like the standard table, this
                ' one breaks the rising order between 5940 and 5970.
                Case 152 To 158.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 6050
                    RSRV.SubAreaCode = 60501

                Case 159 To 162.99999D

                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5970
                    RSRV.SubAreaCode = 59701

                Case 163 To 166.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1870
                    RSRV.SubAreaCode = 18701

                Case 167 To 168.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1880
                    RSRV.SubAreaCode = 18801

                Case 169 To 172.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1890
                    RSRV.SubAreaCode = 18901

                Case 173 To 174.99999D

                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1850
                    RSRV.SubAreaCode = 18501

                ' Like the standard table, this case is open-ended: any Lon of 175 or more,
                ' including values above 180, returns region 12, area 1710 and sub-area 17101.
                Case Is >= 175

                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1710
                    RSRV.SubAreaCode = 17101

            End Select

        End If


        ' A longitude below -180 matches no case in either branch. The fields then keep whatever
        ' New RegionCodes gave them, and that object is returned without an error.
        Return RSRV

    End Function


End Class
