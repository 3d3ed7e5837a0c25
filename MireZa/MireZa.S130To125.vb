' Maps a longitude to a seismic region number, an area code and a sub-area code, and returns all
' three in one RegionCodes object through a single function of the partial class MireZa. The
' function uses one of two parallel Select Case tables, chosen by the GLRegions flag. Both tables
' split the circle into the same longitude bands and give each band the same SeismicRegion. They
' differ only in how the area codes are written, so a caller picks the code format without
' changing which band a point falls into. No state is kept between calls.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Math
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, area code and sub-area code for a longitude in degrees east
    ''' (negative is west) within this latitude band. Lon is Decimal, so cut-offs such as 11.99999
    ''' compare exactly, with no binary floating-point rounding. GLRegions chooses between two code sets
    ''' that split the longitudes at the same points.
    ''' </summary>
    Private Function S130To125(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The result object is created before any case is tested, so the function never returns
        ' Nothing. A longitude below -180 matches no case and comes back with whatever values New
        ' RegionCodes gives it.
        S130To125 = New RegionCodes

        ' With GLRegions False, GeoAreaCode and SubAreaCode always hold the same number. With GLRegions True,
        ' both come from the finer set in the Else branch. Both branches use the same ranges and
        ' the same SeismicRegion values, so any change to one range must be made in both.
        If GLRegions = False Then
            ' Select Case tests the cases from top to bottom and takes the first one that holds.
            ' Each band's upper end stops just short of the next whole degree, so a whole-degree
            ' value lands in the band that starts there. For example, Lon = -176 fails the first
            ' case because -176 is greater than -176.00001, and the second case takes it, giving
            ' region 12 and code 169.
            Select Case Lon
                ' The westmost band runs from -180 to just short of -176. Its values match the
                ' eastmost band (Case Is >= 173), so the area that straddles the 180th meridian
                ' gets region 13 and code 180 from either side.
                Case -180 To -176.00001D
                    S130To125.SeismicRegion = 13
                    S130To125.GeoAreaCode = 180
                    S130To125.SubAreaCode = 180
                Case -176 To -165.00001D
                    S130To125.SeismicRegion = 12
                    S130To125.GeoAreaCode = 169
                    S130To125.SubAreaCode = 169
                ' The bands from -165 to just short of -120 all share SeismicRegion 39 but carry
                ' four different area codes.
                Case -165 To -157.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 626
                    S130To125.SubAreaCode = 626
                Case -157 To -148.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 620
                    S130To125.SubAreaCode = 620
                ' Code 632 is used here and again for -134 to -120, with 630 between them. One
                ' area code can therefore cover two bands that are not next to each other, and a
                ' lookup by code alone does not give back a single longitude range.
                Case -148 To -144.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 632
                    S130To125.SubAreaCode = 632
                Case -144 To -134.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 630
                    S130To125.SubAreaCode = 630
                ' This is the second band with code 632. Any change to its edges must leave the
                ' 630 band between -144 and -134 intact.
                Case -134 To -120.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 632
                    S130To125.SubAreaCode = 632
                ' Region 44 covers -120 to just short of -82 in four bands, each with its own area
                ' code.
                Case -120 To -117.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 693
                    S130To125.SubAreaCode = 693
                Case -117 To -107.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 694
                    S130To125.SubAreaCode = 694
                ' Here -107 to -92 is one fifteen-degree band, so Lon = -92.00001 still gives 698
                ' while Lon = -92 gives 699.
                Case -107 To -92.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 698
                    S130To125.SubAreaCode = 698
                Case -92 To -82.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 699
                    S130To125.SubAreaCode = 699
                ' Region 8 spans -82 to just short of -62 in six narrow bands. The band starting
                ' at -69 is one degree wide, so Lon = -68.5 gives 118 while Lon = -68 moves to
                ' 119.
                Case -82 To -78.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 114
                    S130To125.SubAreaCode = 114
                Case -78 To -76.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 115
                    S130To125.SubAreaCode = 115
                Case -76 To -69.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 116
                    S130To125.SubAreaCode = 116
                Case -69 To -68.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 118
                    S130To125.SubAreaCode = 118
                Case -68 To -64.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 119
                    S130To125.SubAreaCode = 119
                ' Code 113 is the lowest code in region 8 but sits in that region's eastmost band,
                ' so the order of the codes does not follow the order of the longitudes.
                Case -64 To -62.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 113
                    S130To125.SubAreaCode = 113
                ' At twenty-five degrees, this is one of the widest single bands. Every Lon from
                ' -62 to -37.00001 gives region 35 and code 528.
                Case -62 To -37.00001D
                    S130To125.SeismicRegion = 35
                    S130To125.GeoAreaCode = 528
                    S130To125.SubAreaCode = 528
                ' Region 32 runs from -37 to just short of 12 in three bands. Code 410, for -18 to
                ' -10, sits between two bands that both use 409.
                Case -37 To -18.00001D
                    S130To125.SeismicRegion = 32
                    S130To125.GeoAreaCode = 409
                    S130To125.SubAreaCode = 409
                Case -18 To -10.00001D
                    S130To125.SeismicRegion = 32
                    S130To125.GeoAreaCode = 410
                    S130To125.SubAreaCode = 410
                ' This is the only band that crosses 0. It starts at -10 and stops at 11.99999, so
                ' Lon = 0 and Lon = 11.99999 both give 409, while Lon = 12 moves to region 37 and
                ' code 575.
                Case -10 To 11.99999D
                    S130To125.SeismicRegion = 32
                    S130To125.GeoAreaCode = 409
                    S130To125.SubAreaCode = 409
                ' From 12 eastward the upper ends are written with .99999 instead of .00001, but
                ' the rule is the same: each band ends just short of the next whole degree.
                Case 12 To 23.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 575
                    S130To125.SubAreaCode = 575
                Case 24 To 27.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 576
                    S130To125.SubAreaCode = 576
                ' The two-degree band from 28 to 30 gives 567, and the bands on both sides of it
                ' give 576. So Lon = 27.5 and Lon = 31 share a code while Lon = 29 does not.
                Case 28 To 29.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 567
                    S130To125.SubAreaCode = 567
                Case 30 To 32.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 576
                    S130To125.SubAreaCode = 576
                Case 33 To 34.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 577
                    S130To125.SubAreaCode = 577
                Case 35 To 40.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 581
                    S130To125.SubAreaCode = 581
                Case 41 To 47.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 574
                    S130To125.SubAreaCode = 574
                Case 48 To 50.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 583
                    S130To125.SubAreaCode = 583
                ' Region 33 covers 51 to just short of 105. Code 429, for 64 to 71, splits two
                ' bands that both give 425.
                Case 51 To 63.99999D
                    S130To125.SeismicRegion = 33
                    S130To125.GeoAreaCode = 425
                    S130To125.SubAreaCode = 425
                Case 64 To 70.99999D
                    S130To125.SeismicRegion = 33
                    S130To125.GeoAreaCode = 429
                    S130To125.SubAreaCode = 429
                Case 71 To 104.99999D
                    S130To125.SeismicRegion = 33
                    S130To125.GeoAreaCode = 425
                    S130To125.SubAreaCode = 425
                ' Region 38 appears here for 105 to 116 and again from 129 to just short of 151,
                ' with region 24 in between. One region number therefore does not mark one
                ' continuous span of longitude.
                Case 105 To 115.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 588
                    S130To125.SubAreaCode = 588
                ' Region 24 covers 116 to just short of 129, with codes 291, 292 and 293 rising
                ' from west to east.
                Case 116 To 118.99999D
                    S130To125.SeismicRegion = 24
                    S130To125.GeoAreaCode = 291
                    S130To125.SubAreaCode = 291
                Case 119 To 120.99999D
                    S130To125.SeismicRegion = 24
                    S130To125.GeoAreaCode = 292
                    S130To125.SubAreaCode = 292
                ' Lon = 128.99999 gives 293, and Lon = 129 switches to region 38 and code 591.
                Case 121 To 128.99999D
                    S130To125.SeismicRegion = 24
                    S130To125.GeoAreaCode = 293
                    S130To125.SubAreaCode = 293
                Case 129 To 137.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 591
                    S130To125.SubAreaCode = 591
                Case 138 To 140.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 593
                    S130To125.SubAreaCode = 593
                Case 141 To 144.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 594
                    S130To125.SubAreaCode = 594
                Case 145 To 150.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 595
                    S130To125.SubAreaCode = 595
                ' Region 15 covers 151 to just short of 164, with codes running 194, 195, 193, so
                ' the order of the codes again differs from the order of the bands.
                Case 151 To 155.99999D
                    S130To125.SeismicRegion = 15
                    S130To125.GeoAreaCode = 194
                    S130To125.SubAreaCode = 194
                Case 156 To 158.99999D
                    S130To125.SeismicRegion = 15
                    S130To125.GeoAreaCode = 195
                    S130To125.SubAreaCode = 195
                Case 159 To 163.99999D
                    S130To125.SeismicRegion = 15
                    S130To125.GeoAreaCode = 193
                    S130To125.SubAreaCode = 193
                ' The one-degree band from 164 to 164.99999 and the band from 168 to 172.99999
                ' both give 183, with 184 for 165 to 168 between them.
                Case 164 To 164.99999D
                    S130To125.SeismicRegion = 14
                    S130To125.GeoAreaCode = 183
                    S130To125.SubAreaCode = 183
                Case 165 To 167.99999D
                    S130To125.SeismicRegion = 14
                    S130To125.GeoAreaCode = 184
                    S130To125.SubAreaCode = 184
                Case 168 To 172.99999D
                    S130To125.SeismicRegion = 14
                    S130To125.GeoAreaCode = 183
                    S130To125.SubAreaCode = 183
                ' Is >= 173 has no upper bound, so any Lon of 173 or more, including values above
                ' 180, gets region 13 and code 180, the same as the westmost band.
                Case Is >= 173
                    S130To125.SeismicRegion = 13
                    S130To125.GeoAreaCode = 180
                    S130To125.SubAreaCode = 180
            End Select
        Else
            ' In this set GeoAreaCode is the first-set code times ten, and SubAreaCode is that
            ' product times ten plus one. For example, the band from -180 gives 180 in the first
            ' set and 1800 and 18001 here. A band added to both sets can follow the same pattern
            ' so that the two sets stay in step.
            Select Case Lon
                ' This block mirrors the GLRegions False branch row for row. Keep the ranges and order
                ' identical so that both code sets assign a given longitude to the same area.
                Case -180 To -176.00001D
                    ' Every SubAreaCode in this set ends in 1 and differs from its GeoAreaCode,
                    ' unlike the first set, where the two fields always carry the same number.
                    S130To125.SeismicRegion = 13
                    S130To125.GeoAreaCode = 1800
                    S130To125.SubAreaCode = 18001
                Case -176 To -165.00001D
                    S130To125.SeismicRegion = 12
                    S130To125.GeoAreaCode = 1690
                    S130To125.SubAreaCode = 16901
                Case -165 To -157.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 6260
                    S130To125.SubAreaCode = 62601
                Case -157 To -148.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 6200
                    S130To125.SubAreaCode = 62001
                Case -148 To -144.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 6320
                    S130To125.SubAreaCode = 63201
                Case -144 To -134.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 6300
                    S130To125.SubAreaCode = 63001
                ' This is the second use of 6320 and 63201, matching the repeated 632 in the first
                ' set for the same two bands.
                Case -134 To -120.00001D
                    S130To125.SeismicRegion = 39
                    S130To125.GeoAreaCode = 6320
                    S130To125.SubAreaCode = 63201
                Case -120 To -117.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 6930
                    S130To125.SubAreaCode = 69301
                Case -117 To -107.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 6940
                    S130To125.SubAreaCode = 69401
                Case -107 To -92.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 6980
                    S130To125.SubAreaCode = 69801
                Case -92 To -82.00001D
                    S130To125.SeismicRegion = 44
                    S130To125.GeoAreaCode = 6990
                    S130To125.SubAreaCode = 69901
                ' The region 8 codes in this set, 1140 through 1190 and then 1130, keep the same
                ' out-of-order sequence as in the first set.
                Case -82 To -78.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 1140
                    S130To125.SubAreaCode = 11401
                Case -78 To -76.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 1150
                    S130To125.SubAreaCode = 11501
                Case -76 To -69.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 1160
                    S130To125.SubAreaCode = 11601
                Case -69 To -68.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 1180
                    S130To125.SubAreaCode = 11801
                Case -68 To -64.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 1190
                    S130To125.SubAreaCode = 11901
                Case -64 To -62.00001D
                    S130To125.SeismicRegion = 8
                    S130To125.GeoAreaCode = 1130
                    S130To125.SubAreaCode = 11301
                Case -62 To -37.00001D
                    S130To125.SeismicRegion = 35
                    S130To125.GeoAreaCode = 5280
                    S130To125.SubAreaCode = 52801
                Case -37 To -18.00001D
                    S130To125.SeismicRegion = 32
                    S130To125.GeoAreaCode = 4090
                    S130To125.SubAreaCode = 40901
                Case -18 To -10.00001D
                    S130To125.SeismicRegion = 32
                    S130To125.GeoAreaCode = 4100
                    S130To125.SubAreaCode = 41001
                ' As in the first set, Lon = 0 gives region 32 here, now with 4090 and 40901.
                Case -10 To 11.99999D
                    S130To125.SeismicRegion = 32
                    S130To125.GeoAreaCode = 4090
                    S130To125.SubAreaCode = 40901
                Case 12 To 23.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5750
                    S130To125.SubAreaCode = 57501
                Case 24 To 27.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5760
                    S130To125.SubAreaCode = 57601
                ' Here 5670 sits between two bands that give 5760, the same split as 567 and 576
                ' in the first set.
                Case 28 To 29.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5670
                    S130To125.SubAreaCode = 56701
                Case 30 To 32.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5760
                    S130To125.SubAreaCode = 57601
                Case 33 To 34.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5770
                    S130To125.SubAreaCode = 57701
                Case 35 To 40.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5810
                    S130To125.SubAreaCode = 58101
                Case 41 To 47.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5740
                    S130To125.SubAreaCode = 57401
                Case 48 To 50.99999D
                    S130To125.SeismicRegion = 37
                    S130To125.GeoAreaCode = 5830
                    S130To125.SubAreaCode = 58301
                Case 51 To 63.99999D
                    S130To125.SeismicRegion = 33
                    S130To125.GeoAreaCode = 4250
                    S130To125.SubAreaCode = 42501
                Case 64 To 70.99999D
                    S130To125.SeismicRegion = 33
                    S130To125.GeoAreaCode = 4290
                    S130To125.SubAreaCode = 42901
                Case 71 To 104.99999D
                    S130To125.SeismicRegion = 33
                    S130To125.GeoAreaCode = 4250
                    S130To125.SubAreaCode = 42501
                ' Region 38 begins here with 5880 and resumes at 129 with 5910, after the three
                ' region 24 bands.
                Case 105 To 115.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 5880
                    S130To125.SubAreaCode = 58801
                Case 116 To 118.99999D
                    S130To125.SeismicRegion = 24
                    S130To125.GeoAreaCode = 2910
                    S130To125.SubAreaCode = 29101
                Case 119 To 120.99999D
                    S130To125.SeismicRegion = 24
                    S130To125.GeoAreaCode = 2920
                    S130To125.SubAreaCode = 29201
                Case 121 To 128.99999D
                    S130To125.SeismicRegion = 24
                    S130To125.GeoAreaCode = 2930
                    S130To125.SubAreaCode = 29301
                Case 129 To 137.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 5910
                    S130To125.SubAreaCode = 59101
                Case 138 To 140.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 5930
                    S130To125.SubAreaCode = 59301
                Case 141 To 144.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 5940
                    S130To125.SubAreaCode = 59401
                Case 145 To 150.99999D
                    S130To125.SeismicRegion = 38
                    S130To125.GeoAreaCode = 5950
                    S130To125.SubAreaCode = 59501
                Case 151 To 155.99999D
                    S130To125.SeismicRegion = 15
                    S130To125.GeoAreaCode = 1940
                    S130To125.SubAreaCode = 19401
                Case 156 To 158.99999D
                    S130To125.SeismicRegion = 15
                    S130To125.GeoAreaCode = 1950
                    S130To125.SubAreaCode = 19501
                Case 159 To 163.99999D
                    S130To125.SeismicRegion = 15
                    S130To125.GeoAreaCode = 1930
                    S130To125.SubAreaCode = 19301
                ' 1830 and 18301 cover both 164 to 165 and 168 to 173, with 1840 for 165 to 168
                ' between them.
                Case 164 To 164.99999D
                    S130To125.SeismicRegion = 14
                    S130To125.GeoAreaCode = 1830
                    S130To125.SubAreaCode = 18301
                Case 165 To 167.99999D
                    S130To125.SeismicRegion = 14
                    S130To125.GeoAreaCode = 1840
                    S130To125.SubAreaCode = 18401
                Case 168 To 172.99999D
                    S130To125.SeismicRegion = 14
                    S130To125.GeoAreaCode = 1830
                    S130To125.SubAreaCode = 18301
                ' As in the first set, the unbounded case and the westmost case give the same
                ' codes, 1800 and 18001, so the band across the 180th meridian is one area in this
                ' set too.
                Case Is >= 173
                    S130To125.SeismicRegion = 13
                    S130To125.GeoAreaCode = 1800
                    S130To125.SubAreaCode = 18001
            End Select
        End If

    End Function


End Class
