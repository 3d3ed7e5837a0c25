Imports System.Data.OleDb

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geographic area and a sub-area. The bands
    ''' run west to east and do not overlap, so the order of the cases does not change the result.
    ''' Lon is Decimal and every bound carries the D suffix, so edges compare exactly with no binary
    ''' rounding.
    ''' </summary>
    Private Function S155To150(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude below -180 matches no case, so this object is returned without any code
        ' assigned by this function.
        Dim SubArea As New RegionCodes()
        ' Lon is taken down to five decimals so that a value between a band's upper bound and the
        ' next band's start falls in the band to the west of the edge.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' When GLRegions is False, the area and sub-area codes are the plain three-digit codes and are
        ' always equal to each other.
        If GLRegions = False Then
            Select Case Lon
                ' Case ranges include both ends. Each upper bound sits 0.00001 below the next
                ' band's start, so a longitude exactly on a whole-degree edge goes to the band
                ' east of it. For example, -176 gives area 173, not 181.
                Case -180 To -176.00001D
                    SubArea.SeismicRegion = 13
                    SubArea.GeoAreaCode = 181
                    SubArea.SubAreaCode = 181
                Case -176 To -173.00001D
                    SubArea.SeismicRegion = 12
                    SubArea.GeoAreaCode = 173
                    SubArea.SubAreaCode = 173
                Case -173 To -165.00001D
                    SubArea.SeismicRegion = 12
                    SubArea.GeoAreaCode = 169
                    SubArea.SubAreaCode = 169
                Case -165 To -157.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 627
                    SubArea.SubAreaCode = 627
                Case -157 To -149.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 628
                    SubArea.SubAreaCode = 628
                Case -149 To -133.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 631
                    SubArea.SubAreaCode = 631
                Case -133 To -120.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 632
                    SubArea.SubAreaCode = 632
                Case -120 To -107.00001D
                    SubArea.SeismicRegion = 43
                    SubArea.GeoAreaCode = 684
                    SubArea.SubAreaCode = 684
                Case -107 To -80.00001D
                    SubArea.SeismicRegion = 43
                    SubArea.GeoAreaCode = 683
                    SubArea.SubAreaCode = 683
                Case -80 To -76.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 114
                    SubArea.SubAreaCode = 114
                Case -76 To -74.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 115
                    SubArea.SubAreaCode = 115
                Case -74 To -70.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 117
                    SubArea.SubAreaCode = 117
                Case -70 To -69.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 118
                    SubArea.SubAreaCode = 118
                Case -69 To -60.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 120
                    SubArea.SubAreaCode = 120
                Case -60 To -38.00001D
                    SubArea.SeismicRegion = 35
                    SubArea.GeoAreaCode = 528
                    SubArea.SubAreaCode = 528
                ' Area 409 also covers -10 to just under 11, so it appears on both sides of area
                ' 410. Bands are keyed by longitude, not by area, so two stretches with one code
                ' stay separate cases and must not be merged.
                Case -38 To -18.00001D
                    SubArea.SeismicRegion = 32
                    SubArea.GeoAreaCode = 409
                    SubArea.SubAreaCode = 409
                Case -18 To -10.00001D
                    SubArea.SeismicRegion = 32
                    SubArea.GeoAreaCode = 410
                    SubArea.SubAreaCode = 410
                ' 11 - 0.00001D is a constant expression equal to 10.99999D. It has the same
                ' meaning as the negative bounds, which are written as single literals.
                Case -10 To 11 - 0.00001D
                    SubArea.SeismicRegion = 32
                    SubArea.GeoAreaCode = 409
                    SubArea.SubAreaCode = 409
                Case 11 To 22 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 575
                    SubArea.SubAreaCode = 575
                Case 22 To 30 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 576
                    SubArea.SubAreaCode = 576
                ' Area 581 recurs from 36 to just under 41, on both sides of area 577. Area 425
                ' does the same around 429, and 185 around 186.
                Case 30 To 34 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 581
                    SubArea.SubAreaCode = 581
                Case 34 To 36 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 577
                    SubArea.SubAreaCode = 577
                Case 36 To 41 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 581
                    SubArea.SubAreaCode = 581
                Case 41 To 45 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 582
                    SubArea.SubAreaCode = 582
                Case 45 To 51 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 583
                    SubArea.SubAreaCode = 583
                Case 51 To 64 - 0.00001D
                    SubArea.SeismicRegion = 33
                    SubArea.GeoAreaCode = 425
                    SubArea.SubAreaCode = 425
                Case 64 To 70 - 0.00001D
                    SubArea.SeismicRegion = 33
                    SubArea.GeoAreaCode = 429
                    SubArea.SubAreaCode = 429
                Case 70 To 105 - 0.00001D
                    SubArea.SeismicRegion = 33
                    SubArea.GeoAreaCode = 425
                    SubArea.SubAreaCode = 425
                Case 105 To 123 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 588
                    SubArea.SubAreaCode = 588
                Case 123 To 129 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 590
                    SubArea.SubAreaCode = 590
                Case 129 To 138 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 591
                    SubArea.SubAreaCode = 591
                Case 138 To 141 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 593
                    SubArea.SubAreaCode = 593
                Case 141 To 147 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 594
                    SubArea.SubAreaCode = 594
                Case 147 To 156 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 595
                    SubArea.SubAreaCode = 595
                Case 156 To 162 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 596
                    SubArea.SubAreaCode = 596
                Case 162 To 165 - 0.00001D
                    SubArea.SeismicRegion = 14
                    SubArea.GeoAreaCode = 185
                    SubArea.SubAreaCode = 185
                Case 165 To 170 - 0.00001D
                    SubArea.SeismicRegion = 14
                    SubArea.GeoAreaCode = 186
                    SubArea.SubAreaCode = 186
                Case 170 To 173 - 0.00001D
                    SubArea.SeismicRegion = 14
                    SubArea.GeoAreaCode = 185
                    SubArea.SubAreaCode = 185
                ' Region 13 with area 181 appears at both ends of the longitude range: here and in
                ' the band from -180 to just under -176.
                Case 173 To 177 - 0.00001D
                    SubArea.SeismicRegion = 13
                    SubArea.GeoAreaCode = 181
                    SubArea.SubAreaCode = 181
                ' This case is open-ended, so 177 through 180 and any larger value all give area
                ' 182. No upper limit on Lon is checked.
                Case Is >= 177
                    SubArea.SeismicRegion = 13
                    SubArea.GeoAreaCode = 182
                    SubArea.SubAreaCode = 182
            End Select

        Else
            ' Extended codes: GeoAreaCode is the plain area times ten, and SubAreaCode is that
            ' value followed by 01. For example, area 181 gives 1810 and 18101. The band edges and
            ' seismic regions here must stay identical to the plain branch above, since only the
            ' codes differ.
            Select Case Lon
                Case -180 To -176.00001D
                    SubArea.SeismicRegion = 13
                    SubArea.GeoAreaCode = 1810
                    SubArea.SubAreaCode = 18101
                Case -176 To -173.00001D
                    SubArea.SeismicRegion = 12
                    SubArea.GeoAreaCode = 1730
                    SubArea.SubAreaCode = 17301
                Case -173 To -165.00001D
                    SubArea.SeismicRegion = 12
                    SubArea.GeoAreaCode = 1690
                    SubArea.SubAreaCode = 16901
                Case -165 To -157.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 6270
                    SubArea.SubAreaCode = 62701
                Case -157 To -149.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 6280
                    SubArea.SubAreaCode = 62801
                Case -149 To -133.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 6310
                    SubArea.SubAreaCode = 63101
                Case -133 To -120.00001D
                    SubArea.SeismicRegion = 39
                    SubArea.GeoAreaCode = 6320
                    SubArea.SubAreaCode = 63201
                Case -120 To -107.00001D
                    SubArea.SeismicRegion = 43
                    SubArea.GeoAreaCode = 6840
                    SubArea.SubAreaCode = 68401
                Case -107 To -80.00001D
                    SubArea.SeismicRegion = 43
                    SubArea.GeoAreaCode = 6830
                    SubArea.SubAreaCode = 68301
                Case -80 To -76.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 1140
                    SubArea.SubAreaCode = 11401
                Case -76 To -74.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 1150
                    SubArea.SubAreaCode = 11501
                Case -74 To -70.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 1170
                    SubArea.SubAreaCode = 11701
                Case -70 To -69.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 1180
                    SubArea.SubAreaCode = 11801
                Case -69 To -60.00001D
                    SubArea.SeismicRegion = 8
                    SubArea.GeoAreaCode = 1200
                    SubArea.SubAreaCode = 12001
                Case -60 To -38.00001D
                    SubArea.SeismicRegion = 35
                    SubArea.GeoAreaCode = 5280
                    SubArea.SubAreaCode = 52801
                Case -38 To -18.00001D
                    SubArea.SeismicRegion = 32
                    SubArea.GeoAreaCode = 4090
                    SubArea.SubAreaCode = 40901
                Case -18 To -10.00001D
                    SubArea.SeismicRegion = 32
                    SubArea.GeoAreaCode = 4100
                    SubArea.SubAreaCode = 41001
                Case -10 To 11 - 0.00001D
                    SubArea.SeismicRegion = 32
                    SubArea.GeoAreaCode = 4090
                    SubArea.SubAreaCode = 40901
                Case 11 To 22 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5750
                    SubArea.SubAreaCode = 57501
                Case 22 To 30 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5760
                    SubArea.SubAreaCode = 57601
                Case 30 To 34 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5810
                    SubArea.SubAreaCode = 58101
                Case 34 To 36 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5770
                    SubArea.SubAreaCode = 57701
                Case 36 To 41 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5810
                    SubArea.SubAreaCode = 58101
                Case 41 To 45 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5820
                    SubArea.SubAreaCode = 58201
                Case 45 To 51 - 0.00001D
                    SubArea.SeismicRegion = 37
                    SubArea.GeoAreaCode = 5830
                    SubArea.SubAreaCode = 58301
                Case 51 To 64 - 0.00001D
                    SubArea.SeismicRegion = 33
                    SubArea.GeoAreaCode = 4250
                    SubArea.SubAreaCode = 42501
                Case 64 To 70 - 0.00001D
                    SubArea.SeismicRegion = 33
                    SubArea.GeoAreaCode = 4290
                    SubArea.SubAreaCode = 42901
                Case 70 To 105 - 0.00001D
                    SubArea.SeismicRegion = 33
                    SubArea.GeoAreaCode = 4250
                    SubArea.SubAreaCode = 42501
                Case 105 To 123 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5880
                    SubArea.SubAreaCode = 58801
                Case 123 To 129 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5900
                    SubArea.SubAreaCode = 59001
                Case 129 To 138 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5910
                    SubArea.SubAreaCode = 59101
                Case 138 To 141 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5930
                    SubArea.SubAreaCode = 59301
                Case 141 To 147 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5940
                    SubArea.SubAreaCode = 59401
                Case 147 To 156 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5950
                    SubArea.SubAreaCode = 59501
                Case 156 To 162 - 0.00001D
                    SubArea.SeismicRegion = 38
                    SubArea.GeoAreaCode = 5960
                    SubArea.SubAreaCode = 59601
                Case 162 To 165 - 0.00001D
                    SubArea.SeismicRegion = 14
                    SubArea.GeoAreaCode = 1850
                    SubArea.SubAreaCode = 18501
                Case 165 To 170 - 0.00001D
                    SubArea.SeismicRegion = 14
                    SubArea.GeoAreaCode = 1860
                    SubArea.SubAreaCode = 18601
                Case 170 To 173 - 0.00001D
                    SubArea.SeismicRegion = 14
                    SubArea.GeoAreaCode = 1850
                    SubArea.SubAreaCode = 18501
                Case 173 To 177 - 0.00001D
                    SubArea.SeismicRegion = 13
                    SubArea.GeoAreaCode = 1810
                    SubArea.SubAreaCode = 18101
                Case Is >= 177
                    SubArea.SeismicRegion = 13
                    SubArea.GeoAreaCode = 1820
                    SubArea.SubAreaCode = 18201
            End Select

        End If
        Return SubArea
    End Function

End Class
