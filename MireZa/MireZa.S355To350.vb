' Translates a longitude into a seismic region, a geo area code and a sub-area code by running it
' through fixed Select Case bands, with a Boolean choosing between two independent tables. Each
' band starts at an inclusive whole degree and ends just below the next band's start. The one
' function keeps no state across calls: it builds a RegionCodes value, fills its three fields from
' the matching band and returns it. In one table the geo and sub-area codes are equal; in the
' other they are longer and differ from each other.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region, geo area code and sub-area code. GLRegions picks one of two
    ''' band tables. The bands in each table never overlap, so any value matches at most one Case.
    ''' </summary>
    Private Function S355To350(Lon As [Decimal], GLRegions As Boolean) As RegionCodes
        ' This instance is returned even when no band matches. In that case its fields stay as New
        ' RegionCodes() leaves them, so callers cannot assume the codes were set.
        Dim result As New RegionCodes()
        ' FYI Big thing to realize here is that we are moving FROM SEA001 TO CFS - so seismic lookups will be same geo code but different Seis regions in many cases - expecially AK Seis to AK continental 
        If Not GLRegions Then
            ' Case ranges include both ends. Each upper bound sits 0.00001 below the next band's
            ' start, so a value strictly inside that sliver, such as -174.000005 or 14.999995,
            ' matches no band and drops to Case Else.
            Select Case Lon
                ' WRITTEN WAYS SO LOOK UPS MATCH
                Case -180 To -174.00001
                    ' Lon = -180 exactly is matched here. Anything below -180, such as -180.5,
                    ' matches no band because no Case covers it.
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 688
                    result.SubAreaCode = 688
                Case -174 To -117.00001
                    ' The -174, -117 and -105 edges are the same in both tables, so a value in
                    ' this band gets region 39 either way, with 632 here and 6320 in the other
                    ' table.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -117 To -105.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -105 To -98.00001
                    ' Worked example: Lon = -100 lies between -105 and -98.00001, so it gets 756
                    ' here. In the other table the same value is the lower bound of -100 To
                    ' -95.00001 and gets 7560.
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 756
                    result.SubAreaCode = 756
                Case -98 To -91.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 686
                    result.SubAreaCode = 686
                Case -91 To -80.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                Case -80 To -73.00001
                    ' Region 8 covers -80 to -65.00001 across six geo codes. Region 9 then takes
                    ' -65 to -62.00001, and region 8 resumes at -62, so a region does not map to
                    ' one contiguous span.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 134
                    result.SubAreaCode = 134
                Case -73 To -72.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 135
                    result.SubAreaCode = 135
                Case -72 To -71.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 136
                    result.SubAreaCode = 136
                Case -71 To -70.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 127
                    result.SubAreaCode = 127
                Case -70 To -66.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 139
                    result.SubAreaCode = 139
                Case -66 To -65.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 140
                    result.SubAreaCode = 140
                Case -65 To -62.00001
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 146
                    result.SubAreaCode = 146
                Case -62 To -56.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 133
                    result.SubAreaCode = 133
                Case -56 To -23.00001
                    ' Geo code 409 is also given to -6 To 14.99999, with 410 and 411 between them,
                    ' so a code cannot be mapped back to a single longitude span. 425 repeats the
                    ' same way further east.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -23 To -16.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -16 To -6.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 411
                    result.SubAreaCode = 411
                Case -6 To 14.99999
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 15 To 34.99999
                    ' East of zero the upper bounds end in .99999 rather than .00001, but the
                    ' pattern is the same: 34.99999 gives 587 and 35 gives 425.
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 587
                    result.SubAreaCode = 587
                Case 35 To 46.99999
                    ' Lon = 45 lands in this band and gets 425. With GLRegions set, the same value
                    ' falls in 44 To 50.99999 and gets 4280.
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 47 To 53.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 428
                    result.SubAreaCode = 428
                Case 54 To 73.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 74 To 83.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 84 To 86.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 435
                    result.SubAreaCode = 435
                Case 87 To 104.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 105 To 113.99999
                    ' Region 38 holds from 105 through 171.99999, split here into nine geo codes.
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 598
                    result.SubAreaCode = 598
                Case 114 To 119.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                Case 120 To 134.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 599
                    result.SubAreaCode = 599
                Case 135 To 140.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 600
                    result.SubAreaCode = 600
                Case 141 To 143.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 602
                    result.SubAreaCode = 602
                Case 144 To 148.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 601
                    result.SubAreaCode = 601
                Case 149 To 151.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 603
                    result.SubAreaCode = 603
                Case 152 To 164.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 605
                    result.SubAreaCode = 605
                Case 165 To 171.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 607
                    result.SubAreaCode = 607
                Case 172 To 172.99999
                    ' Region 11 starts at 172 and continues through the bands below, so 172.5 gets
                    ' 158 and 173 gets 159.
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 158
                    result.SubAreaCode = 158
                Case 173 To 174.99999
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 159
                    result.SubAreaCode = 159
                ' This band has no upper limit: 180, and any larger input such as 200, gets 160.
                ' Values past 180 are not wrapped round to the negative bands.
                Case Is >= 175
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 160
                    result.SubAreaCode = 160
                ' Only input below -180, or a value in one of the 0.00001-wide slivers between
                ' bands, reaches this empty branch. No exception is raised.
                Case Else
            End Select
        Else
            ' This table's band edges differ from the non-GLRegions table, e.g. 35 to 43.99999 here
            ' versus 35 to 46.99999 there. Codes cannot be converted between the two tables by
            ' band position alone.
            Select Case Lon
                ' WRITTEN WAYS SO LOOK UPS MATCH
                Case -180 To -178.00001
                    ' In this table the western end from -180 gets region 11, the same region as
                    ' the bands from 172 eastward. The non-GLRegions table gives this span region 43
                    ' instead.
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1603
                    result.SubAreaCode = 16031
                Case -178 To -174.00001
                    result.SeismicRegion = 43
                    ' Geo codes in this table are mostly ten times a code from the other table
                    ' (688 becomes 6880), and the sub-area code appends a digit 1 (68801). Some
                    ' codes, such as 6920 and 1450, have no tenfold counterpart there.
                    result.GeoAreaCode = 6880
                    result.SubAreaCode = 68801
                Case -174 To -117.00001
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -117 To -105.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -105 To -100.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                Case -100 To -95.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 7560
                    result.SubAreaCode = 75601
                Case -95 To -88.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6860
                    result.SubAreaCode = 68601
                Case -88 To -80.00001
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                Case -80 To -74.00001
                    ' The boundaries near here differ from the non-GLRegions table: a -74 edge here
                    ' versus -73 there.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1340
                    result.SubAreaCode = 13401
                Case -74 To -73.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1350
                    result.SubAreaCode = 13501
                Case -73 To -72.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1360
                    result.SubAreaCode = 13601
                Case -72 To -71.00001
                    ' This band and the next use region 9. The non-GLRegions table uses region 9 only
                    ' for -65 to -62.00001.
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1450
                    result.SubAreaCode = 14501
                Case -71 To -62.00001
                    ' This single band spans what the other table splits into 127, 139, 140 and
                    ' 146. For example, -68 gets region 9 and 1460 here but region 8 and 139
                    ' there.
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1460
                    result.SubAreaCode = 14601
                Case -62 To -56.00001
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1330
                    result.SubAreaCode = 13301
                Case -56 To -21.00001
                    ' The -21 edge here versus -23 in the other table means -22 gets 4090 here but
                    ' 410 there.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -21 To -16.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -16 To -6.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4110
                    result.SubAreaCode = 41101
                Case -6 To 14.99999
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 15 To 34.99999
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5870
                    result.SubAreaCode = 58701
                Case 35 To 43.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 44 To 50.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4280
                    result.SubAreaCode = 42801
                Case 51 To 72.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 73 To 83.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 84 To 91.99999
                    ' This band is eight degrees wide here, against three in the other table (84
                    ' To 86.99999). So 90 gets 4350 here but 425 there.
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4350
                    result.SubAreaCode = 43501
                Case 92 To 104.99999
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105 To 113.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5980
                    result.SubAreaCode = 59801
                ' One band here covers what the non-GLRegions table splits into 590, 599 and part of
                ' 600.
                Case 114 To 138.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5990
                    result.SubAreaCode = 59901
                Case 139 To 140.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6000
                    result.SubAreaCode = 60001
                Case 141 To 150.99999
                    ' 145 gets 6030 here, where the other table gives 601. No 6010 or 6020 appears
                    ' in this table.
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6030
                    result.SubAreaCode = 60301
                Case 151 To 164.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6050
                    result.SubAreaCode = 60501
                Case 165 To 171.99999
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6070
                    result.SubAreaCode = 60701
                Case 172 To 172.99999
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1580
                    result.SubAreaCode = 15801
                ' The open band starts at 173 here but at 175 in the non-GLRegions table. It uses suffix
                ' digit 2 (1601 gives 16012), while the -180 band uses 1603 and 16031.
                Case Is >= 173
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1601
                    result.SubAreaCode = 16012
                ' Only input below -180, or a value in a sliver such as 172.999995, reaches this
                ' empty branch.
                Case Else
            End Select
        End If
        ' Each call creates its own result, and every path, matched or not, ends here.
        Return result
    End Function

End Class
