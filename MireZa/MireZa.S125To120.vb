Partial Public Class MireZa

#Region "Strategic Reserve Calculations"
    '''<exclude />
    Private Function S125To120(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Maps a longitude in degrees to a seismic region and two area codes. GLRegions picks the plain
        ' code set (False) or the detailed one (True). Both blocks use the same bands and the same
        ' seismic regions, so a band edited in one block must be edited the same way in the other.
        ' A Lon below -180 matches no case in either block, and the fields keep whatever New
        ' RegionCodes() gives them.
        Dim result As New RegionCodes()
        ' In the plain set GeoAreaCode and SubAreaCode are always equal.
        If Not GLRegions Then
            ' Each band starts at a whole degree and ends five decimal places short of where the
            ' next band starts. The bounds are Decimal literals, so they compare exactly against
            ' the Decimal Lon instead of going through Double. Bands do not overlap, so at most
            ' one case can match.
            Select Case Lon
                ' This band carries the same codes as the Case Is >= 173 band. Together they form
                ' one area running from 173 east across the antimeridian to -176.
                Case -180 To -176.00001D
                    ' Both ends of the range give the same answer. A Lon of exactly -180 is this
                    ' case's lower bound and lands here. A Lon of exactly 180 falls into the
                    ' open-ended case at the end of this block. Each gets region 13 and code 180.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 180
                Case -176 To -165.00001D
                    ' Region 12, like region 35 further east, has only one band in this table. Its
                    ' codes therefore identify the region without any other band to check against.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 169
                    result.SubAreaCode = 169
                Case -165 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 626
                    result.SubAreaCode = 626
                Case -157 To -148.00001D
                    ' Worked example: Lon -150.5 is at least -157 and no more than -148.00001, so
                    ' it matches this case. It gets region 39 with area code 620. The detailed
                    ' block turns that into 6200 and 62001. Region 39 runs over the bands from
                    ' -165 through -120.00001.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 620
                    result.SubAreaCode = 620
                Case -148 To -144.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -144 To -134.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 630
                    result.SubAreaCode = 630
                ' Code 632 also covers -148 to -144. Codes are not unique per band, and 409, 576,
                ' 425 and 183 likewise each appear for two separate bands. Merging bands or keying
                ' them by code would lose one of the ranges.
                Case -134 To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -120 To -117.00001D
                    ' In a VB To range the smaller value must come first, or the case never
                    ' matches. For the western bands that puts the more negative number on the
                    ' left, as in -120 To -117.00001. Typing the bounds the way the longitudes
                    ' read from east to west would silently empty the band.
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 693
                    result.SubAreaCode = 693
                Case -117 To -107.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 694
                    result.SubAreaCode = 694
                Case -107 To -92.00001D
                    ' Region 44 covers four bands from -120 through -82.00001. Here the area codes
                    ' 693, 694, 698 and 699 happen to rise from west to east.
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 698
                    result.SubAreaCode = 698
                Case -92 To -82.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 699
                    result.SubAreaCode = 699
                Case -82 To -78.00001D
                    ' Region 8 is split six ways between -82 and -62.00001. Its codes are not in
                    ' longitude order: 114, 115, 116, 118, 119, then 113 at the east end. Sorting
                    ' or interpolating by code would misplace the -64 to -62.00001 band.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 114
                    result.SubAreaCode = 114
                Case -78 To -76.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 115
                    result.SubAreaCode = 115
                Case -76 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 116
                    result.SubAreaCode = 116
                Case -69 To -68.00001D
                    ' This band is one degree wide, like 164 To 164.99999 in region 14. Lon -68.5
                    ' lands here. -68 itself starts the region 8 band that carries code 119.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 118
                    result.SubAreaCode = 118
                Case -68 To -64.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 119
                    result.SubAreaCode = 119
                Case -64 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 113
                    result.SubAreaCode = 113
                Case -62 To -37.00001D
                    ' Region 35 has this one band only. At 25 degrees, -62 To -37.00001 is the
                    ' second widest band, behind 71 To 104.99999 at 34 degrees.
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                Case -37 To -18.00001D
                    ' Worked example: Lon -20 is at least -37 and no more than -18.00001. It gets
                    ' region 32 and code 409, the same code as Lon 5 in the band that spans zero.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                ' This band spans zero and reuses code 409 from the -37 to -18 band, with 410
                ' lying between the two.
                Case -10 To 11.99999D
                    ' Lon 0 matches here and gives region 32 and code 409. The band ends at
                    ' 11.99999. Lon 12 belongs to region 37 with code 575.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 12 To 23.99999D
                    ' Region 37 covers eight bands from 12 through 50.99999. Its codes are 575,
                    ' 576, 567, 576, 577, 581, 574 and 583 in west-to-east order. They neither
                    ' rise steadily nor appear once each.
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 575
                    result.SubAreaCode = 575
                Case 24 To 27.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 576
                    result.SubAreaCode = 576
                Case 28 To 29.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 567
                    result.SubAreaCode = 567
                Case 30 To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 576
                    result.SubAreaCode = 576
                Case 33 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 577
                    result.SubAreaCode = 577
                Case 35 To 40.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 41 To 47.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 574
                    result.SubAreaCode = 574
                Case 48 To 50.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 583
                    result.SubAreaCode = 583
                Case 51 To 63.99999D
                    ' Region 33 covers 51 through 104.99999 in three bands coded 425, 429 and 425.
                    ' The 429 band from 64 to 70.99999 splits the two 425 stretches.
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 64 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 71 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 105 To 115.99999D
                    ' Lon 110 matches this case and gets region 38 with code 588. Region 38
                    ' returns at 129 with codes 591 to 595.
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 588
                    result.SubAreaCode = 588
                Case 116 To 118.99999D
                    ' Region 24 holds the three bands from 116 to 128.99999. Their codes 291, 292
                    ' and 293 rise with longitude.
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 291
                    result.SubAreaCode = 291
                Case 119 To 120.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 292
                    result.SubAreaCode = 292
                Case 121 To 128.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 293
                    result.SubAreaCode = 293
                ' Region 38 resumes here after the region 24 bands from 116 to 129, so a seismic
                ' region can also cover non-adjacent bands.
                Case 129 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 591
                    result.SubAreaCode = 591
                Case 138 To 140.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 593
                    result.SubAreaCode = 593
                Case 141 To 144.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                Case 145 To 150.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 595
                    result.SubAreaCode = 595
                Case 151 To 155.99999D
                    ' Region 15 covers 151 through 163.99999. Its codes run 194, 195, then 193, so
                    ' the lowest code sits furthest east.
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 194
                    result.SubAreaCode = 194
                Case 156 To 158.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 195
                    result.SubAreaCode = 195
                Case 159 To 163.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 193
                    result.SubAreaCode = 193
                Case 164 To 164.99999D
                    ' Region 14 covers 164 through 172.99999. Lon 164.5 and Lon 170 both get code
                    ' 183, while Lon 166 gets 184.
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 183
                    result.SubAreaCode = 183
                Case 165 To 167.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 184
                    result.SubAreaCode = 184
                Case 168 To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 183
                    result.SubAreaCode = 183
                ' Open-ended, so any Lon of 173 or more lands here, values above 180 included.
                Case Is >= 173
                    ' Select Case takes the first matching case. A band added for longitudes of
                    ' 173 or more must therefore go above this case, and this case's lower bound
                    ' must rise to match. A case placed after it, such as 178 To 179.99999, would
                    ' never be reached.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 180
            End Select
        Else
            ' In the detailed set GeoAreaCode is the plain code times ten, and SubAreaCode is that
            ' times ten plus one. For example, plain 626 becomes 6260 and 62601, and plain 180
            ' becomes 1800 and 18001. A band added here needs values in this form to stay
            ' consistent with the plain block.
            Select Case Lon
                Case -180 To -176.00001D
                    ' Only the two area codes change between the blocks. SeismicRegion keeps the
                    ' same number as the plain block, so Lon -179 gives region 13 in both sets.
                    ' The codes are 1800 and 18001 here, against 180 and 180 in the plain set.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1800
                    result.SubAreaCode = 18001
                Case -176 To -165.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1690
                    result.SubAreaCode = 16901
                Case -165 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6260
                    result.SubAreaCode = 62601
                Case -157 To -148.00001D
                    ' Worked example: Lon -150.5 matches this case as in the plain block. It gets
                    ' region 39, GeoAreaCode 6200 and SubAreaCode 62001.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6200
                    result.SubAreaCode = 62001
                Case -148 To -144.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -144 To -134.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6300
                    result.SubAreaCode = 63001
                Case -134 To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -120 To -117.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6930
                    result.SubAreaCode = 69301
                Case -117 To -107.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6940
                    result.SubAreaCode = 69401
                Case -107 To -92.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6980
                    result.SubAreaCode = 69801
                Case -92 To -82.00001D
                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6990
                    result.SubAreaCode = 69901
                Case -82 To -78.00001D
                    result.SeismicRegion = 8
                    ' The region 8 codes keep the plain block's order: 1140, 1150, 1160, 1180,
                    ' 1190, then 1130 at the east end. They do not rise from west to east.
                    result.GeoAreaCode = 1140
                    result.SubAreaCode = 11401
                Case -78 To -76.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1150
                    result.SubAreaCode = 11501
                Case -76 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1160
                    result.SubAreaCode = 11601
                Case -69 To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1180
                    result.SubAreaCode = 11801
                Case -68 To -64.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1190
                    result.SubAreaCode = 11901
                Case -64 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1130
                    result.SubAreaCode = 11301
                Case -62 To -37.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -37 To -18.00001D
                    result.SeismicRegion = 32
                    ' The repeats carry over into the detailed set. Here and in the -10 to
                    ' 11.99999 band both codes are 4090 and 40901. SubAreaCode does not separate
                    ' the two stretches any more than GeoAreaCode does.
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -10 To 11.99999D
                    result.SeismicRegion = 32
                    ' Lon 5 matches here and gives region 32, GeoAreaCode 4090 and SubAreaCode
                    ' 40901. Lon 12 moves to region 37 with 5750 and 57501.
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 12 To 23.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5750
                    result.SubAreaCode = 57501
                Case 24 To 27.99999D
                    result.SeismicRegion = 37
                    ' 5760 and 57601 come back at 30 to 32.99999, after the 5670 band between
                    ' them.
                    result.GeoAreaCode = 5760
                    result.SubAreaCode = 57601
                Case 28 To 29.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5670
                    result.SubAreaCode = 56701
                Case 30 To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5760
                    result.SubAreaCode = 57601
                Case 33 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5770
                    result.SubAreaCode = 57701
                Case 35 To 40.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 41 To 47.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5740
                    result.SubAreaCode = 57401
                Case 48 To 50.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5830
                    result.SubAreaCode = 58301
                Case 51 To 63.99999D
                    result.SeismicRegion = 33
                    ' 4250 and 42501 come back for 71 to 104.99999, on the far side of the 4290
                    ' band.
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 64 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 71 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105 To 115.99999D
                    result.SeismicRegion = 38
                    ' Lon 110 gets region 38 here, with 5880 and 58801. That matches the plain
                    ' block's 588 under the times-ten and times-hundred-plus-one pattern.
                    result.GeoAreaCode = 5880
                    result.SubAreaCode = 58801
                Case 116 To 118.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2910
                    result.SubAreaCode = 29101
                Case 119 To 120.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2920
                    result.SubAreaCode = 29201
                Case 121 To 128.99999D
                    result.SeismicRegion = 24
                    result.GeoAreaCode = 2930
                    result.SubAreaCode = 29301
                Case 129 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5910
                    result.SubAreaCode = 59101
                Case 138 To 140.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5930
                    result.SubAreaCode = 59301
                Case 141 To 144.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                Case 145 To 150.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5950
                    result.SubAreaCode = 59501
                Case 151 To 155.99999D
                    result.SeismicRegion = 15
                    ' The region 15 codes 1940, 1950 and 1930 keep the plain block's order, with
                    ' the lowest code furthest east.
                    result.GeoAreaCode = 1940
                    result.SubAreaCode = 19401
                Case 156 To 158.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1950
                    result.SubAreaCode = 19501
                Case 159 To 163.99999D
                    result.SeismicRegion = 15
                    result.GeoAreaCode = 1930
                    result.SubAreaCode = 19301
                Case 164 To 164.99999D
                    result.SeismicRegion = 14
                    ' 1830 and 18301 cover both 164 to 164.99999 and 168 to 172.99999. Lon 166
                    ' between them gets 1840 and 18401.
                    result.GeoAreaCode = 1830
                    result.SubAreaCode = 18301
                Case 165 To 167.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1840
                    result.SubAreaCode = 18401
                Case 168 To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1830
                    result.SubAreaCode = 18301
                ' Same wrap as in the plain block: 173 and up shares 1800 and 18001 with the -180
                ' to -176 band.
                Case Is >= 173
                    ' Worked example: Lon 200 is at least 173, so it lands here with region 13,
                    ' 1800 and 18001. That is the same result as Lon -180 at the top of this
                    ' block.
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1800
                    result.SubAreaCode = 18001
            End Select
        End If
        ' result is returned even when no case matched, so the caller never gets Nothing and has
        ' to recognise the unset fields itself.
        Return result
    End Function


#End Region
End Class
