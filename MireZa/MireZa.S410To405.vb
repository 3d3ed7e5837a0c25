' Maps a longitude to a RegionCodes value holding a seismic region number, an area code and a
' sub-area code, using one of two fixed tables of longitude intervals chosen by a Boolean flag.
' The method is a pure lookup: it reads no class state and builds a new result on each call, so
' callers can invoke it in any order. Both tables use the same intervals and seismic region
' numbers up to 165, and the finer table splits the eastern end into more pieces.
Partial Public Class MireZa

    ''' <summary>
    ''' Classifies a longitude within this latitude band. With GLRegions False it returns the three-digit
    ''' area codes; with GLRegions True it returns the finer codes.
    ''' </summary>
    Private Function S410To405(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new result is created per call, and every Case below sets all three fields. A
        ' longitude below -180 matches no Case in either table, so the method returns this object
        ' with none of its fields set here.
        Dim ret As New RegionCodes
        ' The flag only chooses which table is used. The seismic region numbers agree between the
        ' two tables for every longitude below 179.
        If Not GLRegions Then
            ' Select Case takes the first matching Case. Here the intervals do not overlap and run
            ' west to east. Each is closed at both ends, with an upper bound five decimal places
            ' below the next lower bound, for example -174D To -117.00001D followed by -117D. In
            ' this table GeoAreaCode and SubAreaCode are always the same number.
            Select Case Lon
                Case -180D To -174.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 688
                    ret.SubAreaCode = 688
                Case -174D To -117.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 632
                    ret.SubAreaCode = 632
                Case -117D To -105.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 684
                    ret.SubAreaCode = 684
                Case -105D To -95.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 692
                    ret.SubAreaCode = 692
                Case -95D To -92.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 756
                    ret.SubAreaCode = 756
                Case -92D To -85.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 686
                    ret.SubAreaCode = 686
                Case -85D To -81.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 683
                    ret.SubAreaCode = 683
                Case -81D To -74.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 143
                    ret.SubAreaCode = 143
                Case -74D To -73.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 135
                    ret.SubAreaCode = 135
                Case -73D To -72.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 136
                    ret.SubAreaCode = 136
                Case -72D To -71.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 145
                    ret.SubAreaCode = 145
                Case -71D To -62.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 146
                    ret.SubAreaCode = 146
                ' Area 409 appears twice, for -62 to -21 and again for -6 to 15, with 410 and 411
                ' between them. A longitude of 0 therefore yields 409, as does -30.
                Case -62D To -21.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                Case -21D To -16.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 410
                    ret.SubAreaCode = 410
                Case -16D To -6.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 411
                    ret.SubAreaCode = 411
                Case -6D To 14.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                Case 15D To 34.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 587
                    ret.SubAreaCode = 587
                ' Area 425 is split the same way, covering 35 to 40 and 50 to 72 on either side of
                ' area 428.
                Case 35D To 39.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 40D To 49.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 428
                    ret.SubAreaCode = 428
                Case 50D To 71.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 72D To 83.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 429
                    ret.SubAreaCode = 429
                Case 84D To 104.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 435
                    ret.SubAreaCode = 435
                Case 105D To 113.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 598
                    ret.SubAreaCode = 598
                Case 114D To 141.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 437
                    ret.SubAreaCode = 437
                Case 142D To 148.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 608
                    ret.SubAreaCode = 608
                Case 149D To 164.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 610
                    ret.SubAreaCode = 610
                Case 165D To 172.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 161
                    ret.SubAreaCode = 161
                Case 173D To 174.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 163
                    ret.SubAreaCode = 163
                Case 175D To 176.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 159
                    ret.SubAreaCode = 159
                ' The upper bound is open, so 180 and any larger value land in area 160 with
                ' seismic region 11. For example, 178.5 gives 160.
                Case Is >= 177D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 160
                    ret.SubAreaCode = 160
            End Select
        Else
            ' This table has the same intervals as the first one up to 165. Each area code gains
            ' one extra digit, and the sub-area adds a further digit. For -150 the first table
            ' gives 632/632 while this one gives 6320/63201, that is Geo = code × 10 and Sub = Geo
            ' × 10 + 1.
            Select Case Lon
                Case -180D To -174.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6880
                    ret.SubAreaCode = 68801
                Case -174D To -117.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6320
                    ret.SubAreaCode = 63201
                Case -117D To -105.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6840
                    ret.SubAreaCode = 68401
                Case -105D To -95.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6920
                    ret.SubAreaCode = 69201
                Case -95D To -92.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 7560
                    ret.SubAreaCode = 75601
                Case -92D To -85.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6860
                    ret.SubAreaCode = 68601
                Case -85D To -81.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6830
                    ret.SubAreaCode = 68301
                Case -81D To -74.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1430
                    ret.SubAreaCode = 14301
                Case -74D To -73.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1350
                    ret.SubAreaCode = 13501
                Case -73D To -72.00001D
                    ret.SeismicRegion = 8
                    ret.GeoAreaCode = 1360
                    ret.SubAreaCode = 13601
                Case -72D To -71.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1450
                    ret.SubAreaCode = 14501
                Case -71D To -62.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1460
                    ret.SubAreaCode = 14601
                Case -62D To -21.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case -21D To -16.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4100
                    ret.SubAreaCode = 41001
                Case -16D To -6.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4110
                    ret.SubAreaCode = 41101
                Case -6D To 14.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case 15D To 34.99999D
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5870
                    ret.SubAreaCode = 58701
                Case 35D To 39.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 40D To 49.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4280
                    ret.SubAreaCode = 42801
                Case 50D To 71.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 72D To 83.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4290
                    ret.SubAreaCode = 42901
                Case 84D To 104.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4350
                    ret.SubAreaCode = 43501
                Case 105D To 113.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 5980
                    ret.SubAreaCode = 59801
                Case 114D To 141.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4370
                    ret.SubAreaCode = 43701
                Case 142D To 148.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 6080
                    ret.SubAreaCode = 60801
                Case 149D To 164.99999D
                    ret.SeismicRegion = 38
                    ret.GeoAreaCode = 6100
                    ret.SubAreaCode = 61001
                ' From here this table diverges from the first. The 165 to 177 span is cut at 171,
                ' 173.5 and 175.25 rather than at 173 and 175, and codes 1633 and 1632 end in 3
                ' and 2 instead of 0. A longitude of 174 falls in 173.5D To 175.24999D and gives
                ' 1632/16321, where the first table gives 163/163.
                Case 165D To 170.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1610
                    ret.SubAreaCode = 16101
                Case 171D To 173.49999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1633
                    ret.SubAreaCode = 16331
                Case 173.5D To 175.24999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1632
                    ret.SubAreaCode = 16321
                Case 175.25D To 176.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1594
                    ret.SubAreaCode = 15941
                ' Area 1594 covers two intervals and they are told apart only by the last digit of
                ' the sub-area: 176 gives 15941 and 178 gives 15942.
                Case 177D To 178.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1594
                    ret.SubAreaCode = 15942
                ' Unlike the first table, longitudes of 179 and above return seismic region 43
                ' with 6880/68801, the same codes as the -180D To -174.00001D interval at the
                ' western edge. So 179.5 gets region 43 here, but region 11 and area 160 when
                ' GLRegions is False.
                Case Is >= 179D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6880
                    ret.SubAreaCode = 68801
            End Select
        End If
        ' Both branches end here, and the caller receives the object whether or not a Case
        ' matched.
        Return ret
    End Function
End Class
