' Part of the MireZa class that turns a longitude into a fixed set of region codes within one
' latitude band. A single private function truncates the longitude to five decimal places and
' walks one of two ordered Select Case tables, chosen by a Boolean flag, to fill a fresh
' RegionCodes object. The coarse table gives three-digit area codes with matching sub-area codes.
' The fine table gives four-digit area codes and five-digit sub-area codes on its own boundaries.
' The function reads only its parameters and a local, so calls need no particular order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area code
    ''' for this latitude band. When GLRegions is True the finer table is used. Its boundaries and codes
    ''' differ from the coarse table, so the two branches cannot be merged by scaling the codes
    ''' alone.
    ''' </summary>
    Private Function S360To355(Lon As Decimal, GLRegions As Boolean) As RegionCodes

        ' A new instance is built on every call. If Lon matches no case, it is returned with the
        ' values RegionCodes starts with. This happens for any Lon below -180, because neither table has
        ' a case reaching below that.
        Dim returnValue As New RegionCodes

        ' In the coarse branch, every case writes the same number into GeoAreaCode and
        ' SubAreaCode, so the two fields never differ on this path.
        If Not GLRegions Then
            ' Multiplying by 100000, flooring and dividing back truncates toward negative infinity
            ' at five decimals, so every key is a multiple of 0.00001. That is why each upper
            ' bound is the next whole boundary minus 0.00001: with such keys the inclusive ranges
            ' meet with no gap and no overlap. Example: -174.000004 becomes -17400000.4, floors to
            ' -17400001 and gives -174.00001, which is the first case; -173.999999 gives -174,
            ' which is the second case. A Decimal Lon so large that the multiplication leaves the
            ' Decimal range throws OverflowException here.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' A Lon of exactly -180 lands in this case. Anything that truncates below -180
                ' matches no case in either table.
                Case -180 To -174 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 688
                    returnValue.SubAreaCode = 688
                Case -174 To -117 - (1D / 100000)
                    returnValue.SeismicRegion = 39
                    returnValue.GeoAreaCode = 632
                    returnValue.SubAreaCode = 632
                Case -117 To -105 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 684
                    returnValue.SubAreaCode = 684
                Case -105 To -98 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 756
                    returnValue.SubAreaCode = 756
                Case -98 To -91 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 686
                    returnValue.SubAreaCode = 686
                Case -91 To -80 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 683
                    returnValue.SubAreaCode = 683
                Case -80 To -73 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 134
                    returnValue.SubAreaCode = 134
                ' The cases from -73 to -70 are each one degree wide and have their own codes. For
                ' example, -71.5 truncates to -71.5 and gets 127.
                Case -73 To -72 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 135
                    returnValue.SubAreaCode = 135
                Case -72 To -71 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 136
                    returnValue.SubAreaCode = 136
                Case -71 To -70 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 127
                    returnValue.SubAreaCode = 127
                Case -70 To -66 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 139
                    returnValue.SubAreaCode = 139
                Case -66 To -65 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 140
                    returnValue.SubAreaCode = 140
                Case -65 To -62 - (1D / 100000)
                    returnValue.SeismicRegion = 9
                    returnValue.GeoAreaCode = 146
                    returnValue.SubAreaCode = 146
                Case -62 To -56 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 133
                    returnValue.SubAreaCode = 133
                ' Area code 409 is used again for -6 to 15, and 425 appears in three separate
                ' ranges further east. A code therefore does not mark one contiguous span, and
                ' changing what a code covers means editing every case that sets it.
                Case -56 To -23 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 409
                    returnValue.SubAreaCode = 409
                Case -23 To -16 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 410
                    returnValue.SubAreaCode = 410
                Case -16 To -6 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 411
                    returnValue.SubAreaCode = 411
                Case -6 To 15 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 409
                    returnValue.SubAreaCode = 409
                ' At the boundary, a Lon of 35 falls into the next case (region 33, code 425). A
                ' Lon of 34.999999 truncates to 34.99999 and stays here (region 37, code 587).
                Case 15 To 35 - (1D / 100000)
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 587
                    returnValue.SubAreaCode = 587
                Case 35 To 47 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 425
                    returnValue.SubAreaCode = 425
                Case 47 To 54 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 428
                    returnValue.SubAreaCode = 428
                Case 54 To 74 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 425
                    returnValue.SubAreaCode = 425
                Case 74 To 84 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 429
                    returnValue.SubAreaCode = 429
                Case 84 To 87 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 435
                    returnValue.SubAreaCode = 435
                Case 87 To 105 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 425
                    returnValue.SubAreaCode = 425
                Case 105 To 114 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 598
                    returnValue.SubAreaCode = 598
                Case 114 To 120 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 590
                    returnValue.SubAreaCode = 590
                Case 120 To 135 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 599
                    returnValue.SubAreaCode = 599
                Case 135 To 141 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 600
                    returnValue.SubAreaCode = 600
                Case 141 To 144 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 602
                    returnValue.SubAreaCode = 602
                Case 144 To 149 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 601
                    returnValue.SubAreaCode = 601
                Case 149 To 152 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 603
                    returnValue.SubAreaCode = 603
                Case 152 To 165 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 605
                    returnValue.SubAreaCode = 605
                Case 165 To 172 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 607
                    returnValue.SubAreaCode = 607
                Case 172 To 173 - (1D / 100000)
                    returnValue.SeismicRegion = 11
                    returnValue.GeoAreaCode = 158
                    returnValue.SubAreaCode = 158
                Case 173 To 175 - (1D / 100000)
                    returnValue.SeismicRegion = 11
                    returnValue.GeoAreaCode = 159
                    returnValue.SubAreaCode = 159
                ' This last coarse case has no upper bound, so any Lon of 175 or more gets region
                ' 11 and code 160, including values past 180.
                Case Is >= 175
                    returnValue.SeismicRegion = 11
                    returnValue.GeoAreaCode = 160
                    returnValue.SubAreaCode = 160
            End Select
        Else
            ' In the fine branch, every case except the last sets SubAreaCode to GeoAreaCode times
            ' ten plus one; for example, 6880 gives 68801. The last case breaks that pattern with
            ' 1601 and 16012, so sub-area codes cannot be derived from area codes by formula.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Only the fine table splits off -180 to -178. It gives that range region 11, the
                ' same region its cases from 172 eastward use. The coarse table keeps all of -180
                ' to -174 in region 43.
                Case -180 To -178 - (1D / 100000)
                    returnValue.SeismicRegion = 11
                    returnValue.GeoAreaCode = 1603
                    returnValue.SubAreaCode = 16031
                Case -178 To -174 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6880
                    returnValue.SubAreaCode = 68801
                Case -174 To -117 - (1D / 100000)
                    returnValue.SeismicRegion = 39
                    returnValue.GeoAreaCode = 6320
                    returnValue.SubAreaCode = 63201
                Case -117 To -105 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6840
                    returnValue.SubAreaCode = 68401
                ' The coarse span from -105 to -91 (codes 756 and 686) is cut here at -100, -95
                ' and -88 instead of -98 and -91. This case adds area 6920, which has no coarse
                ' counterpart. For example, -99 gives 7560 here but 756 in the coarse table, while
                ' -102 gives 6920 here but 756 in the coarse table.
                Case -105 To -100 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6920
                    returnValue.SubAreaCode = 69201
                Case -100 To -95 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 7560
                    returnValue.SubAreaCode = 75601
                Case -95 To -88 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6860
                    returnValue.SubAreaCode = 68601
                Case -88 To -80 - (1D / 100000)
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6830
                    returnValue.SubAreaCode = 68301
                Case -80 To -74 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1340
                    returnValue.SubAreaCode = 13401
                Case -74 To -73 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1350
                    returnValue.SubAreaCode = 13501
                Case -73 To -72 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1360
                    returnValue.SubAreaCode = 13601
                ' Region 9 begins at -72 in this table and runs to -62 under two codes. The coarse
                ' table gives region 9 only from -65 to -62. Coarse codes 127, 139 and 140 have no
                ' counterpart here, so a Lon of -68 gives region 8 and code 139 in the coarse
                ' table but region 9 and code 1460 in this one.
                Case -72 To -71 - (1D / 100000)
                    returnValue.SeismicRegion = 9
                    returnValue.GeoAreaCode = 1450
                    returnValue.SubAreaCode = 14501
                Case -71 To -62 - (1D / 100000)
                    returnValue.SeismicRegion = 9
                    returnValue.GeoAreaCode = 1460
                    returnValue.SubAreaCode = 14601
                Case -62 To -56 - (1D / 100000)
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1330
                    returnValue.SubAreaCode = 13301
                ' The boundary sits at -21 instead of the coarse -23, so a Lon of -22 gets 4090
                ' here but 410 in the coarse table.
                Case -56 To -21 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4090
                    returnValue.SubAreaCode = 40901
                Case -21 To -16 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4100
                    returnValue.SubAreaCode = 41001
                Case -16 To -6 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4110
                    returnValue.SubAreaCode = 41101
                Case -6 To 15 - (1D / 100000)
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4090
                    returnValue.SubAreaCode = 40901
                Case 15 To 35 - (1D / 100000)
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 5870
                    returnValue.SubAreaCode = 58701
                ' Boundaries at 44, 51 and 73 replace the coarse 47, 54 and 74. For example, a Lon
                ' of 45 gets 4280 here but 425 in the coarse table, and a Lon of 73.5 gets 4290
                ' here but 425 there.
                Case 35 To 44 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4250
                    returnValue.SubAreaCode = 42501
                Case 44 To 51 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4280
                    returnValue.SubAreaCode = 42801
                Case 51 To 73 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4250
                    returnValue.SubAreaCode = 42501
                Case 73 To 84 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4290
                    returnValue.SubAreaCode = 42901
                Case 84 To 92 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4350
                    returnValue.SubAreaCode = 43501
                Case 92 To 105 - (1D / 100000)
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4250
                    returnValue.SubAreaCode = 42501
                Case 105 To 114 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 5980
                    returnValue.SubAreaCode = 59801
                ' One case from 114 to 139 covers ground the coarse table splits among 590, 599
                ' and 600. Later, 141 to 151 takes the place of coarse 602, 601 and 603. Coarse
                ' codes 590, 601 and 602 have no counterpart here; for example, a Lon of 116 gives
                ' 5990 here but 590 in the coarse table.
                Case 114 To 139 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 5990
                    returnValue.SubAreaCode = 59901
                Case 139 To 141 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6000
                    returnValue.SubAreaCode = 60001
                Case 141 To 151 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6030
                    returnValue.SubAreaCode = 60301
                Case 151 To 165 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6050
                    returnValue.SubAreaCode = 60501
                Case 165 To 172 - (1D / 100000)
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6070
                    returnValue.SubAreaCode = 60701
                Case 172 To 173 - (1D / 100000)
                    returnValue.SeismicRegion = 11
                    returnValue.GeoAreaCode = 1580
                    returnValue.SubAreaCode = 15801
                ' The fine table ends open at 173, without the coarse split at 175. Any Lon of 173
                ' or more, including values past 180, gets region 11 with 1601 and 16012.
                Case Is >= 173
                    returnValue.SeismicRegion = 11
                    returnValue.GeoAreaCode = 1601
                    returnValue.SubAreaCode = 16012
            End Select
        End If

        ' At most one case has set the three fields, because the ranges in each table are disjoint
        ' and Select Case runs only the first case that matches.
        Return returnValue

    End Function

End Class
