' Assigns a seismic region, a geographic area code and a sub-area code to a longitude by testing
' it against a fixed, ordered list of longitude ranges. The Boolean flag picks one of two parallel
' Select Case tables. Both tables split the longitude at the same boundaries and give the same
' SeismicRegion. The extended table writes each basic area code times ten as GeoAreaCode, and that
' basic code times a hundred plus one as SubAreaCode. The function keeps no state between calls
' and only fills fields of the RegionCodes it creates itself.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in one latitude band to a seismic region, a geographic area and a sub-area
    ''' code. When GLRegions is False it uses the basic numbering; when GLRegions is True it uses the extended
    ''' numbering. Every call builds and returns a new RegionCodes.
    ''' </summary>
    Private Function S200To195(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no case, R comes back with whatever defaults RegionCodes gives. That happens for
        ' any value below -180.
        Dim R As New RegionCodes
        ' False selects the basic table, where GeoAreaCode and SubAreaCode are always equal in
        ' every case; True selects the extended table. The two tables share every boundary and
        ' every SeismicRegion, so keeping them in step means editing the matching case in both
        ' branches.
        If Not GLRegions Then

            ' Cases are tested top to bottom and the first match wins. Each range starts at a
            ' whole degree, inclusive, and ends 0.00001 short of the next boundary, so -70 falls
            ' in the -70 To -69.00001 case, not the one before it. Decimals lying strictly inside
            ' those small gaps, such as -176.000005 or 11.999995, match no case and leave R at its
            ' defaults.
            Select Case Lon
                ' The lower bound -180 is itself included, so the lowest accepted longitude maps
                ' to region 13.
                Case -180 To -176.00001D
                    R.SeismicRegion = 13 : R.GeoAreaCode = 181 : R.SubAreaCode = 181
                Case -176 To -173.00001D
                    R.SeismicRegion = 12 : R.GeoAreaCode = 173 : R.SubAreaCode = 173
                Case -173 To -166.00001D
                    R.SeismicRegion = 12 : R.GeoAreaCode = 174 : R.SubAreaCode = 174
                Case -166 To -156.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 627 : R.SubAreaCode = 627
                Case -156 To -147.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 628 : R.SubAreaCode = 628
                Case -147 To -133.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 631 : R.SubAreaCode = 631
                Case -133 To -124.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 632 : R.SubAreaCode = 632
                Case -124 To -107.00001D
                    R.SeismicRegion = 43 : R.GeoAreaCode = 684 : R.SubAreaCode = 684
                Case -107 To -77.00001D
                    R.SeismicRegion = 43 : R.GeoAreaCode = 683 : R.SubAreaCode = 683
                Case -77 To -71.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 121 : R.SubAreaCode = 121
                ' Worked example: Lon = -70.5 lands here, giving region 8 and codes 122. In the
                ' extended table the same value gives 1220 and 12201. The cases from -71 up to -58
                ' are narrow, so small shifts in Lon change the area code while the region stays
                ' 8.
                Case -71 To -70.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 122 : R.SubAreaCode = 122
                Case -70 To -69.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 123 : R.SubAreaCode = 123
                Case -69 To -68.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 124 : R.SubAreaCode = 124
                Case -68 To -60.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 125 : R.SubAreaCode = 125
                Case -60 To -59.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 126 : R.SubAreaCode = 126
                Case -59 To -58.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 120 : R.SubAreaCode = 120
                ' The region changes from 8 to 35 at -58, so this boundary separates both the
                ' region and the area code.
                Case -58 To -39.00001D
                    R.SeismicRegion = 35 : R.GeoAreaCode = 528 : R.SubAreaCode = 528
                Case -39 To -18.00001D
                    R.SeismicRegion = 32 : R.GeoAreaCode = 409 : R.SubAreaCode = 409
                ' Area 410 sits between two ranges that both give 409, so an area code is not
                ' unique to one range. The range a longitude came from cannot be recovered from
                ' the code alone.
                Case -18 To -10.00001D
                    R.SeismicRegion = 32 : R.GeoAreaCode = 410 : R.SubAreaCode = 410
                ' This single range spans zero, from -10 up to just below 12, and repeats the
                ' codes of the -39 To -18.00001 case.
                Case -10 To 11.99999D
                    R.SeismicRegion = 32 : R.GeoAreaCode = 409 : R.SubAreaCode = 409
                Case 12 To 20.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 578 : R.SubAreaCode = 578
                Case 21 To 25.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 579 : R.SubAreaCode = 579
                Case 26 To 32.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 580 : R.SubAreaCode = 580
                Case 33 To 35.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 581 : R.SubAreaCode = 581
                Case 36 To 42.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 582 : R.SubAreaCode = 582
                Case 43 To 49.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 583 : R.SubAreaCode = 583
                Case 50 To 52.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 425 : R.SubAreaCode = 425
                Case 53 To 66.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 427 : R.SubAreaCode = 427
                Case 67 To 69.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 429 : R.SubAreaCode = 429
                ' Repeats area 425 from the 50 To 52.99999 case. Longitudes 53 to 69.99999 in
                ' between get 427 or 429 instead, all within region 33.
                Case 70 To 104.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 425 : R.SubAreaCode = 425
                Case 105 To 116.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 588 : R.SubAreaCode = 588
                Case 117 To 128.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 590 : R.SubAreaCode = 590
                Case 129 To 137.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 591 : R.SubAreaCode = 591
                Case 138 To 149.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 594 : R.SubAreaCode = 594
                Case 150 To 158.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 605 : R.SubAreaCode = 605
                Case 159 To 161.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 597 : R.SubAreaCode = 597



                ' Region 14 begins at 162 and covers four cases, from 162 up to just below 175.
                Case 162 To 164.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 187 : R.SubAreaCode = 187
                Case 165 To 167.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 185 : R.SubAreaCode = 185
                Case 168 To 170.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 186 : R.SubAreaCode = 186
                ' Area 185 appears again here after 186 interrupts it, mirroring the 165 To
                ' 167.99999 case.
                Case 171 To 174.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 185 : R.SubAreaCode = 185
                ' Everything from 175 upward lands here with region 12, including values beyond
                ' 180. The top of the scale therefore has no upper limit, unlike the bottom, which
                ' stops at -180.
                Case Is >= 175
                    R.SeismicRegion = 12 : R.GeoAreaCode = 171 : R.SubAreaCode = 171
            End Select

        Else
            ' Uses the same boundaries and regions as the basic table. For each case GeoAreaCode
            ' is the basic code times 10 and SubAreaCode is the basic code times 100 plus 1; for
            ' example 181 becomes 1810 and 18101, and 120 becomes 1200 and 12001.
            Select Case Lon
                ' The gaps just below each boundary exist here too, so values such as -176.000005
                ' also miss every case in the extended table.
                Case -180 To -176.00001D
                    R.SeismicRegion = 13 : R.GeoAreaCode = 1810 : R.SubAreaCode = 18101
                Case -176 To -173.00001D
                    R.SeismicRegion = 12 : R.GeoAreaCode = 1730 : R.SubAreaCode = 17301
                Case -173 To -166.00001D
                    R.SeismicRegion = 12 : R.GeoAreaCode = 1740 : R.SubAreaCode = 17401
                Case -166 To -156.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 6270 : R.SubAreaCode = 62701
                Case -156 To -147.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 6280 : R.SubAreaCode = 62801
                Case -147 To -133.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 6310 : R.SubAreaCode = 63101
                Case -133 To -124.00001D
                    R.SeismicRegion = 39 : R.GeoAreaCode = 6320 : R.SubAreaCode = 63201
                Case -124 To -107.00001D
                    R.SeismicRegion = 43 : R.GeoAreaCode = 6840 : R.SubAreaCode = 68401
                Case -107 To -77.00001D
                    R.SeismicRegion = 43 : R.GeoAreaCode = 6830 : R.SubAreaCode = 68301
                Case -77 To -71.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1210 : R.SubAreaCode = 12101
                Case -71 To -70.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1220 : R.SubAreaCode = 12201
                Case -70 To -69.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1230 : R.SubAreaCode = 12301
                Case -69 To -68.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1240 : R.SubAreaCode = 12401
                Case -68 To -60.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1250 : R.SubAreaCode = 12501
                Case -60 To -59.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1260 : R.SubAreaCode = 12601
                Case -59 To -58.00001D
                    R.SeismicRegion = 8 : R.GeoAreaCode = 1200 : R.SubAreaCode = 12001
                Case -58 To -39.00001D
                    R.SeismicRegion = 35 : R.GeoAreaCode = 5280 : R.SubAreaCode = 52801
                Case -39 To -18.00001D
                    R.SeismicRegion = 32 : R.GeoAreaCode = 4090 : R.SubAreaCode = 40901
                ' Like the basic table, 4100 is enclosed by two ranges that both give 4090 and
                ' 40901.
                Case -18 To -10.00001D
                    R.SeismicRegion = 32 : R.GeoAreaCode = 4100 : R.SubAreaCode = 41001
                Case -10 To 11.99999D
                    R.SeismicRegion = 32 : R.GeoAreaCode = 4090 : R.SubAreaCode = 40901
                Case 12 To 20.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 5780 : R.SubAreaCode = 57801
                Case 21 To 25.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 5790 : R.SubAreaCode = 57901
                Case 26 To 32.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 5800 : R.SubAreaCode = 58001
                Case 33 To 35.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 5810 : R.SubAreaCode = 58101
                Case 36 To 42.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 5820 : R.SubAreaCode = 58201
                Case 43 To 49.99999D
                    R.SeismicRegion = 37 : R.GeoAreaCode = 5830 : R.SubAreaCode = 58301
                Case 50 To 52.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 4250 : R.SubAreaCode = 42501
                Case 53 To 66.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 4270 : R.SubAreaCode = 42701
                Case 67 To 69.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 4290 : R.SubAreaCode = 42901
                ' Repeats 4250 and 42501 from the 50 To 52.99999 case, matching basic code 425.
                Case 70 To 104.99999D
                    R.SeismicRegion = 33 : R.GeoAreaCode = 4250 : R.SubAreaCode = 42501
                Case 105 To 116.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 5880 : R.SubAreaCode = 58801
                Case 117 To 128.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 5900 : R.SubAreaCode = 59001
                Case 129 To 137.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 5910 : R.SubAreaCode = 59101
                Case 138 To 149.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 5940 : R.SubAreaCode = 59401
                Case 150 To 158.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 6050 : R.SubAreaCode = 60501
                Case 159 To 161.99999D
                    R.SeismicRegion = 38 : R.GeoAreaCode = 5970 : R.SubAreaCode = 59701
                Case 162 To 164.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 1870 : R.SubAreaCode = 18701
                Case 165 To 167.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 1850 : R.SubAreaCode = 18501
                Case 168 To 170.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 1860 : R.SubAreaCode = 18601
                ' Repeats 1850 and 18501 from the 165 To 167.99999 case.
                Case 171 To 174.99999D
                    R.SeismicRegion = 14 : R.GeoAreaCode = 1850 : R.SubAreaCode = 18501
                ' Same open upper bound as the basic table: any Lon of 175 or more, even above
                ' 180, gives region 12 with 1710 and 17101.
                Case Is >= 175
                    R.SeismicRegion = 12 : R.GeoAreaCode = 1710 : R.SubAreaCode = 17101
            End Select
        End If
        ' R is returned whether or not a case matched. A miss raises no error and yields only the
        ' field values RegionCodes sets when it is constructed.
        Return R
    End Function

End Class
