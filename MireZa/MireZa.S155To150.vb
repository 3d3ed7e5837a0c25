' Maps a Lon value onto a RegionCodes record holding a seismic region number, an area code and a
' sub-area code, using forty fixed bands that run from -180 upward. S155To150 first truncates Lon
' to five decimals, then one of two Select Case tables picks the band; both tables share the same
' band edges and seismic regions and differ only in how the codes are written. With GLRegions
' False the codes are three digits, while with GLRegions True the area code is that number times
' ten and the sub-area code is that number times one hundred plus one. The method keeps no state
' and builds a fresh result on every call.
Imports System.Data.OleDb

Partial Public Class MireZa

    ''' <summary>
    ''' Each Case runs from a whole-number start to five decimals below the next start, so a
    ''' truncated Lon lands in at most one band. Values below -180 match no Case and come back with
    ''' the fields as New RegionCodes() left them, while every value from 177 up, including anything
    ''' past 180, goes to the last band. Lon is passed ByVal, so the truncation below changes only
    ''' the local copy.
    ''' </summary>
    Private Function S155To150(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is made on each call, and only SeismicRegion, GeoAreaCode and
        ' SubAreaCode are written by the matched Case.
        Dim result As New RegionCodes()
        ' Lon is taken down to five decimals so that a value between a band's upper bound and the
        ' next band's start falls in the band to the west of the edge.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' When GLRegions is False, the area and sub-area codes are the plain three-digit codes and are
        ' always equal to each other.
        If GLRegions = False Then
            ' Worked example: Lon = 10.999996 gives Floor(1099999.6) = 1099999, so Lon becomes
            ' 10.99999, which matches the -10 to 11 band and yields region 32 with code 409.
            ' Without the truncation, 10.999996 would sit above 10.99999 and below 11 and match no
            ' Case at all.
            Select Case Lon
                ' Math.Floor rounds toward negative infinity, so on this side the truncation moves
                ' values down. For example, -176.000004 times 100000 is -17600000.4, which floors
                ' to -17600001, so Lon becomes -176.00001 and stays in this band rather than the
                ' next one.
                Case -180 To -176.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 181
                    result.SubAreaCode = 181
                Case -176 To -173.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 173
                    result.SubAreaCode = 173
                Case -173 To -165.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 169
                    result.SubAreaCode = 169
                Case -165 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 627
                    result.SubAreaCode = 627
                Case -157 To -149.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 628
                    result.SubAreaCode = 628
                Case -149 To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 631
                    result.SubAreaCode = 631
                Case -133 To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                ' Seismic region 43 covers -120 to -80 in two bands whose codes run downward, 684
                ' and then 683, as Lon increases.
                Case -120 To -107.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -107 To -80.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                Case -80 To -76.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 114
                    result.SubAreaCode = 114
                Case -76 To -74.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 115
                    result.SubAreaCode = 115
                Case -74 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 117
                    result.SubAreaCode = 117
                ' Region 8 is cut into five narrow bands between -80 and -60, and this one is only
                ' one unit wide, so a value such as -69.5 gets code 118 while -69 itself already
                ' gets 120.
                Case -70 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 118
                    result.SubAreaCode = 118
                Case -69 To -60.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 120
                    result.SubAreaCode = 120
                Case -60 To -38.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Code 409 covers two separate stretches, -38 to -18 and -10 to 11, with the 410
                ' band between them; the same values are repeated in both Cases here and in the
                ' GLRegions table.
                Case -38 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                ' The upper bound is written as 11 - 0.00001D, which evaluates to the Decimal
                ' 10.99999, the same form of edge as the -176.00001D style used in the western
                ' bands.
                Case -10 To 11 - 0.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 11 To 22 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 575
                    result.SubAreaCode = 575
                Case 22 To 30 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 576
                    result.SubAreaCode = 576
                ' Code 581 likewise appears twice, on either side of the 34 to 36 band coded 577.
                Case 30 To 34 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 34 To 36 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 577
                    result.SubAreaCode = 577
                Case 36 To 41 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 41 To 45 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 582
                    result.SubAreaCode = 582
                Case 45 To 51 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 583
                    result.SubAreaCode = 583
                ' Code 425 is split the same way by the 64 to 70 band coded 429, and the 70 to 105
                ' band that follows is the widest in the table at 35 units.
                Case 51 To 64 - 0.00001D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 64 To 70 - 0.00001D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 70 To 105 - 0.00001D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 105 To 123 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 588
                    result.SubAreaCode = 588
                Case 123 To 129 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                Case 129 To 138 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 591
                    result.SubAreaCode = 591
                Case 138 To 141 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 593
                    result.SubAreaCode = 593
                Case 141 To 147 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                Case 147 To 156 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 595
                    result.SubAreaCode = 595
                Case 156 To 162 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 596
                    result.SubAreaCode = 596
                ' Seismic region 14 spans 162 to 173 in three bands, with 185 on both sides of the
                ' 186 band.
                Case 162 To 165 - 0.00001D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 185
                    result.SubAreaCode = 185
                Case 165 To 170 - 0.00001D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 186
                    result.SubAreaCode = 186
                Case 170 To 173 - 0.00001D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 185
                    result.SubAreaCode = 185
                ' Region 13 and code 181 appear at both ends of the table, here and at -180 to
                ' -176, so the band just west of 177 and the band just east of -180 share their
                ' codes.
                Case 173 To 177 - 0.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 181
                    result.SubAreaCode = 181
                ' Is >= 177 has no upper limit, so Lon above 180 still gets region 13 and code
                ' 182, instead of falling through the way values below -180 do.
                Case Is >= 177
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 182
                    result.SubAreaCode = 182
            End Select

        Else
            ' Same forty bands and seismic regions as the table above, with only the codes
            ' changed. For example, the -80 to -76 band gives 114 in the other table and here
            ' gives 1140 for the area and 11401 for the sub-area.
            Select Case Lon
                Case -180 To -176.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1810
                    result.SubAreaCode = 18101
                Case -176 To -173.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1730
                    result.SubAreaCode = 17301
                Case -173 To -165.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1690
                    result.SubAreaCode = 16901
                Case -165 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6270
                    result.SubAreaCode = 62701
                Case -157 To -149.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6280
                    result.SubAreaCode = 62801
                Case -149 To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6310
                    result.SubAreaCode = 63101
                Case -133 To -120.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -120 To -107.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -107 To -80.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                Case -80 To -76.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1140
                    result.SubAreaCode = 11401
                Case -76 To -74.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1150
                    result.SubAreaCode = 11501
                Case -74 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1170
                    result.SubAreaCode = 11701
                Case -70 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1180
                    result.SubAreaCode = 11801
                Case -69 To -60.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1200
                    result.SubAreaCode = 12001
                Case -60 To -38.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -38 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                ' As in the other table, 4090 and 40901 repeat for two bands that are separated by
                ' the 4100 band.
                Case -10 To 11 - 0.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 11 To 22 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5750
                    result.SubAreaCode = 57501
                Case 22 To 30 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5760
                    result.SubAreaCode = 57601
                Case 30 To 34 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 34 To 36 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5770
                    result.SubAreaCode = 57701
                Case 36 To 41 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 41 To 45 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5820
                    result.SubAreaCode = 58201
                Case 45 To 51 - 0.00001D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5830
                    result.SubAreaCode = 58301
                Case 51 To 64 - 0.00001D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 64 To 70 - 0.00001D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 70 To 105 - 0.00001D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105 To 123 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5880
                    result.SubAreaCode = 58801
                Case 123 To 129 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5900
                    result.SubAreaCode = 59001
                Case 129 To 138 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5910
                    result.SubAreaCode = 59101
                Case 138 To 141 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5930
                    result.SubAreaCode = 59301
                Case 141 To 147 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                Case 147 To 156 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5950
                    result.SubAreaCode = 59501
                Case 156 To 162 - 0.00001D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5960
                    result.SubAreaCode = 59601
                Case 162 To 165 - 0.00001D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1850
                    result.SubAreaCode = 18501
                Case 165 To 170 - 0.00001D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1860
                    result.SubAreaCode = 18601
                Case 170 To 173 - 0.00001D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1850
                    result.SubAreaCode = 18501
                Case 173 To 177 - 0.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1810
                    result.SubAreaCode = 18101
                ' Open-ended last band as above, giving 1820 and 18201 for every value from 177
                ' up.
                Case Is >= 177
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1820
                    result.SubAreaCode = 18201
            End Select

        End If
        ' When no Case matched, which these tables allow only for Lon below -180, the result is
        ' still a RegionCodes object carrying the values it had when it was created.
        Return result
    End Function

End Class
