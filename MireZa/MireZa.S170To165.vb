' Classifies a Decimal longitude into fixed bands and returns a RegionCodes holding that band's
' seismic region, geo area code and sub area code. One private function holds two parallel Select
' Case tables, and a Boolean flag picks which one runs. Both tables use the same band bounds and
' the same seismic regions. The extended table's codes are the plain codes rescaled by a fixed
' rule. Nothing is shared between calls, and no call order is needed, because each call only fills
' and returns a new RegionCodes.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps Lon to a seismic region and area codes for this band. With GLRegions False it returns the
    ''' plain codes. With GLRegions True the same bands give the same SeismicRegion but extended
    ''' GeoAreaCode and SubAreaCode. Lon is compared as Decimal, so the bounds below are exact and
    ''' not subject to binary rounding.
    ''' </summary>
    Private Function S170To165(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Fields that no case sets keep the values New RegionCodes gives them. This is the whole result
        ' for any Lon below -180, which no case matches.
        Dim ret As New RegionCodes
        ' The flag only decides which table runs. Both tables test Lon against identical bounds in
        ' the same order and set the same SeismicRegion, so any change to a band edge or region
        ' must be made in both branches to keep the plain and extended results in step.
        If Not GLRegions Then
            ' Select Case runs only the first case whose range holds Lon. Negative bands end
            ' 0.00001 below the next integer and positive bands end at .99999, so an integer
            ' longitude belongs to the band that starts at it. For example, -176 gives region 12
            ' and code 173 rather than 13 and 181, and 11 gives 575 rather than 409.
            Select Case Lon
                ' Worked example: Lon = -178.5 lies between -180 and -176.00001, so the result is
                ' region 13 with both codes 181. In the plain table, SubAreaCode is set equal to
                ' GeoAreaCode in every case.
                Case -180 To -176.00001D
                    ret.SeismicRegion = 13
                    ret.GeoAreaCode = 181
                    ret.SubAreaCode = 181
                Case -176 To -173.00001D
                    ret.SeismicRegion = 12
                    ret.GeoAreaCode = 173
                    ret.SubAreaCode = 173
                ' This is the widest band of seismic region 12. For example, -170 gives code 169,
                ' while -173 itself still lands here because the previous band stops at
                ' -173.00001.
                Case -173 To -165.00001D
                    ret.SeismicRegion = 12
                    ret.GeoAreaCode = 169
                    ret.SubAreaCode = 169
                Case -165 To -157.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 627
                    ret.SubAreaCode = 627
                Case -157 To -149.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 628
                    ret.SubAreaCode = 628
                Case -149 To -133.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 631
                    ret.SubAreaCode = 631
                Case -133 To -120.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 632
                    ret.SubAreaCode = 632
                ' Seismic region 43 covers two bands, -120 to -107 (code 684) and -107 to -79
                ' (code 683). For example, -100 gives 683.
                Case -120 To -107.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 684
                    ret.SubAreaCode = 684
                Case -107 To -79.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 683
                    ret.SubAreaCode = 683
                ' Region 8 is split into five narrow bands from -79 up to -58. For example, -71.5
                ' gives 117, while -70 starts the next band and gives 118.
                Case -79 To -75.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 114
                    ret.SubAreaCode = 114
                Case -75 To -72.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 115
                    ret.SubAreaCode = 115
                Case -72 To -70.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 117
                    ret.SubAreaCode = 117
                Case -70 To -68.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 118
                    ret.SubAreaCode = 118
                Case -68 To -58.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 120
                    ret.SubAreaCode = 120
                Case -58 To -38.00001D
                    ret.SeismicRegion = 35
                    ret.GeoAreaCode = 528
                    ret.SubAreaCode = 528
                ' Code 409 is used for -38 To -18.00001 and again for -10 To 10.99999, with 410 in
                ' between. Any change to what 409 covers may have to touch both cases.
                Case -38 To -18.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                Case -18 To -10.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 410
                    ret.SubAreaCode = 410
                ' This band crosses zero. Both 0 and 10.5 give region 32 and code 409.
                Case -10 To 10.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                Case 11 To 21.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 575
                    ret.SubAreaCode = 575
                Case 22 To 28.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 576
                    ret.SubAreaCode = 576
                Case 29 To 32.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 580
                    ret.SubAreaCode = 580
                ' Code 581 appears on both sides of the one-degree band 35 To 35.99999. So 34.2
                ' gives 581, 35.5 gives 577, and 36 gives 581 again.
                Case 33 To 34.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 581
                    ret.SubAreaCode = 581
                Case 35 To 35.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 577
                    ret.SubAreaCode = 577
                Case 36 To 40.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 581
                    ret.SubAreaCode = 581
                Case 41 To 43.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 582
                    ret.SubAreaCode = 582
                Case 44 To 50.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 583
                    ret.SubAreaCode = 583
                ' Code 425 surrounds 429 in the same way. 60 and 80 both give 425, while 66 gives
                ' 429.
                Case 51 To 63.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 64 To 69.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 429
                    ret.SubAreaCode = 429
                Case 70 To 104.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 105 To 120.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 588
                    ret.SubAreaCode = 588
                Case 121 To 128.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 590
                    ret.SubAreaCode = 590
                Case 129 To 137.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 591
                    ret.SubAreaCode = 591
                Case 138 To 146.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 594
                    ret.SubAreaCode = 594
                Case 147 To 155.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 595
                    ret.SubAreaCode = 595
                Case 156 To 161.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 596
                    ret.SubAreaCode = 596
                ' Region 14 uses 185 on both sides of 186. So 163 and 171 give 185, while 167
                ' gives 186.
                Case 162 To 164.99999D
                    ret.SeismicRegion = 14
                    ret.GeoAreaCode = 185
                    ret.SubAreaCode = 185
                Case 165 To 169.99999D
                    ret.SeismicRegion = 14
                    ret.GeoAreaCode = 186
                    ret.SubAreaCode = 186
                Case 170 To 172.99999D
                    ret.SeismicRegion = 14
                    ret.GeoAreaCode = 185
                    ret.SubAreaCode = 185
                ' Code 181 returns here, the same region and code as the -180 band. Lons near both
                ' ends of the range therefore map to 181.
                Case 173 To 176.99999D
                    ret.SeismicRegion = 13
                    ret.GeoAreaCode = 181
                    ret.SubAreaCode = 181
                ' This case has no upper bound. 180 gives region 13 with code 182, and so does any
                ' larger value, such as 200.
                Case Is >= 177
                    ret.SeismicRegion = 13
                    ret.GeoAreaCode = 182
                    ret.SubAreaCode = 182
            End Select
        Else
            ' Extended table: every GeoAreaCode is the plain code times 10, and every SubAreaCode
            ' is the plain code times 100 plus 1. For example, 181 becomes 1810 and 18101, and 627
            ' becomes 6270 and 62701. Keep this relation when adding or changing a band.
            Select Case Lon
                ' Same bound as the plain first band. Lon = -178.5 gives region 13, GeoAreaCode
                ' 1810 and SubAreaCode 18101.
                Case -180 To -176.00001D
                    ret.SeismicRegion = 13
                    ret.GeoAreaCode = 1810
                    ret.SubAreaCode = 18101
                Case -176 To -173.00001D
                    ret.SeismicRegion = 12
                    ret.GeoAreaCode = 1730
                    ret.SubAreaCode = 17301
                Case -173 To -165.00001D
                    ret.SeismicRegion = 12
                    ret.GeoAreaCode = 1690
                    ret.SubAreaCode = 16901
                ' Plain code 627 becomes 6270 and 62701 here. -160 lands in this band with region
                ' 39.
                Case -165 To -157.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6270
                    ret.SubAreaCode = 62701
                Case -157 To -149.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6280
                    ret.SubAreaCode = 62801
                Case -149 To -133.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6310
                    ret.SubAreaCode = 63101
                Case -133 To -120.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6320
                    ret.SubAreaCode = 63201
                Case -120 To -107.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6840
                    ret.SubAreaCode = 68401
                ' -100 gives region 43 with 6830 and 68301, matching plain 683 under the times-10
                ' and times-100-plus-1 rule.
                Case -107 To -79.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6830
                    ret.SubAreaCode = 68301
                Case -79 To -75.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1140
                    ret.SubAreaCode = 11401
                Case -75 To -72.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1150
                    ret.SubAreaCode = 11501
                Case -72 To -70.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1170
                    ret.SubAreaCode = 11701
                Case -70 To -68.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1180
                    ret.SubAreaCode = 11801
                Case -68 To -58.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1200
                    ret.SubAreaCode = 12001
                Case -58 To -38.00001D
                    ret.SeismicRegion = 35
                    ret.GeoAreaCode = 5280
                    ret.SubAreaCode = 52801
                ' As in the plain table, 4090 and 40901 serve both this band and -10 To 10.99999,
                ' with 4100 and 41001 between them.
                Case -38 To -18.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case -18 To -10.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4100
                    ret.SubAreaCode = 41001
                ' Lon = 0 gives region 32 with 4090 and 40901. Lon = 11 moves to the next case and
                ' gives 5750 and 57501.
                Case -10 To 10.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case 11 To 21.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5750
                    ret.SubAreaCode = 57501
                Case 22 To 28.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5760
                    ret.SubAreaCode = 57601
                Case 29 To 32.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5800
                    ret.SubAreaCode = 58001
                Case 33 To 34.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5810
                    ret.SubAreaCode = 58101
                ' The one-degree band keeps the 5770 and 57701 codes. The neighbouring cases on
                ' both sides return 5810 and 58101.
                Case 35 To 35.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5770
                    ret.SubAreaCode = 57701
                Case 36 To 40.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5810
                    ret.SubAreaCode = 58101
                Case 41 To 43.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5820
                    ret.SubAreaCode = 58201
                Case 44 To 50.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5830
                    ret.SubAreaCode = 58301
                Case 51 To 63.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                ' 66 gives 4290 and 42901. The bands on either side both return 4250 and 42501.
                Case 64 To 69.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4290
                    ret.SubAreaCode = 42901
                Case 70 To 104.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 105 To 120.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5880
                    ret.SubAreaCode = 58801
                Case 121 To 128.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5900
                    ret.SubAreaCode = 59001
                Case 129 To 137.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5910
                    ret.SubAreaCode = 59101
                Case 138 To 146.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5940
                    ret.SubAreaCode = 59401
                Case 147 To 155.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5950
                    ret.SubAreaCode = 59501
                Case 156 To 161.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5960
                    ret.SubAreaCode = 59601
                Case 162 To 164.99999D
                    ret.SeismicRegion = 14
                    ret.GeoAreaCode = 1850
                    ret.SubAreaCode = 18501
                ' 167 gives 1860 and 18601, flanked by bands returning 1850 and 18501.
                Case 165 To 169.99999D
                    ret.SeismicRegion = 14
                    ret.GeoAreaCode = 1860
                    ret.SubAreaCode = 18601
                Case 170 To 172.99999D
                    ret.SeismicRegion = 14
                    ret.GeoAreaCode = 1850
                    ret.SubAreaCode = 18501
                ' Lons from 173 to 176.99999 share 1810 and 18101 with the -180 band at the other
                ' end of the range.
                Case 173 To 176.99999D
                    ret.SeismicRegion = 13
                    ret.GeoAreaCode = 1810
                    ret.SubAreaCode = 18101
                ' Open-ended like the plain table, so 180 and anything larger give region 13 with
                ' 1820 and 18201.
                Case Is >= 177
                    ret.SeismicRegion = 13
                    ret.GeoAreaCode = 1820
                    ret.SubAreaCode = 18201
            End Select
        End If
        ' The result is returned even when no case matched, so callers cannot tell that case from
        ' its fields alone unless New RegionCodes leaves them distinguishable.
        Return ret
    End Function

End Class
