' Turns a longitude in degrees into a RegionCodes record by testing it against a fixed, ordered
' list of longitude bands. A Boolean flag picks one of two band tables. The plain table gives a
' seismic region and one area number, stored in both GeoAreaCode and SubAreaCode. The GLRegions
' table gives mostly the same seismic regions with longer, separate geo-area and sub-area codes,
' and moves some band edges near -178, 44, 91 and 177 degrees. No state is kept between calls and
' nothing must be called first, so calls may come in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Longitudes below -180 match no Case in either scheme, so the RegionCodes comes back with only what
    ''' its constructor sets. Callers must expect those default fields for such input.
    ''' </summary>
    Private Function S380To375(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call, so callers never share one result instance.
        Dim retVal As New RegionCodes
        ' The flag only chooses which table below is searched. Seismic regions mostly agree
        ' between the two tables, while the area codes differ in width, for example 425 here
        ' versus 4250 and 42501 in the GLRegions table.
        If Not GLRegions Then
            ' Each Case range includes both of its ends, and Cases are tried from top to bottom,
            ' so the first band that holds Lon sets the fields and the rest are skipped. Bands run
            ' from west to east, and each upper bound sits just under the next band's start.
            Select Case Lon
                ' In this table the whole band from -180 up to -174 gets region 43 and area 688,
                ' while the GLRegions table splits off -180 to -178 as region 11.
                Case -180D To -174.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 688
                    retVal.SubAreaCode = 688
                Case -174D To -117.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 632
                    retVal.SubAreaCode = 632
                Case -117D To -105.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 684
                    retVal.SubAreaCode = 684
                Case -105D To -100.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 692
                    retVal.SubAreaCode = 692
                Case -100D To -95.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 756
                    retVal.SubAreaCode = 756
                Case -95D To -88.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 686
                    retVal.SubAreaCode = 686
                Case -88D To -80.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 683
                    retVal.SubAreaCode = 683
                ' Example: Lon = -75 misses every earlier band, lands here, and gives region 8
                ' with area 134 in both code fields.
                Case -80D To -74.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 134
                    retVal.SubAreaCode = 134
                Case -74D To -73.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 135
                    retVal.SubAreaCode = 135
                Case -73D To -72.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 136
                    retVal.SubAreaCode = 136
                ' This one-degree band and the next one carry region 9, set between bands of
                ' region 8 on either side.
                Case -72D To -71.00001D
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 145
                    retVal.SubAreaCode = 145
                Case -71D To -62.00001D
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 146
                    retVal.SubAreaCode = 146
                Case -62D To -56.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 133
                    retVal.SubAreaCode = 133
                ' Area 409 is used again further east for -6 to 15, so one code can stand for two
                ' separate longitude bands; 425 is reused the same way below.
                Case -56D To -21.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 409
                    retVal.SubAreaCode = 409
                Case -21D To -16.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 410
                    retVal.SubAreaCode = 410
                Case -16D To -6.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 411
                    retVal.SubAreaCode = 411
                Case -6D To 14.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 409
                    retVal.SubAreaCode = 409
                Case 15D To 34.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 587
                    retVal.SubAreaCode = 587
                ' The 425/428 edge is at 45 in this table but at 44 in the GLRegions table, so Lon
                ' = 44.5 gives 425 here and 4280 there.
                Case 35D To 44.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 45D To 50.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 428
                    retVal.SubAreaCode = 428
                Case 51D To 72.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 73D To 83.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 429
                    retVal.SubAreaCode = 429
                ' This band stops at 90 here, while the GLRegions table extends code 4350 up to
                ' 92, so Lon = 91 gives 425 here but 4350 there.
                Case 84D To 89.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 435
                    retVal.SubAreaCode = 435
                Case 90D To 104.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 105D To 113.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 598
                    retVal.SubAreaCode = 598
                Case 114D To 138.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 599
                    retVal.SubAreaCode = 599
                Case 139D To 140.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 600
                    retVal.SubAreaCode = 600
                Case 141D To 150.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 603
                    retVal.SubAreaCode = 603
                Case 151D To 164.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 605
                    retVal.SubAreaCode = 605
                Case 165D To 171.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 607
                    retVal.SubAreaCode = 607
                Case 172D To 173.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 158
                    retVal.SubAreaCode = 158
                Case 174D To 176.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 159
                    retVal.SubAreaCode = 159
                ' This open-ended Case has no upper limit, so any Lon at or above 177, including
                ' values past 180, ends up in region 11 with area 160.
                Case Is >= 177D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 160
                    retVal.SubAreaCode = 160
            End Select
        Else
            ' In this table GeoAreaCode is mostly the plain code times ten, and SubAreaCode is
            ' that value times ten plus one. For example, 688 becomes 6880 and 68801. The bands
            ' from 174 degrees east, and the westmost band, do not follow this pattern.
            Select Case Lon
                ' The westmost band returns the same region 11 and 1603/16031 codes as the band at
                ' 179 and above, so longitudes on either side of the 180/-180 line share one
                ' result here. The plain table does not do this.
                Case -180D To -178.00001D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1603
                    retVal.SubAreaCode = 16031
                Case -178D To -174.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6880
                    retVal.SubAreaCode = 68801
                Case -174D To -117.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6320
                    retVal.SubAreaCode = 63201
                Case -117D To -105.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6840
                    retVal.SubAreaCode = 68401
                Case -105D To -100.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6920
                    retVal.SubAreaCode = 69201
                Case -100D To -95.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 7560
                    retVal.SubAreaCode = 75601
                Case -95D To -88.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6860
                    retVal.SubAreaCode = 68601
                Case -88D To -80.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6830
                    retVal.SubAreaCode = 68301
                ' Both tables use the same edges for this band and only the code width changes, so
                ' Lon = -75 gives 1340 and 13401 here.
                Case -80D To -74.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 1340
                    retVal.SubAreaCode = 13401
                Case -74D To -73.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 1350
                    retVal.SubAreaCode = 13501
                Case -73D To -72.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 1360
                    retVal.SubAreaCode = 13601
                Case -72D To -71.00001D
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1450
                    retVal.SubAreaCode = 14501
                Case -71D To -62.00001D
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1460
                    retVal.SubAreaCode = 14601
                Case -62D To -56.00001D
                    retVal.SeismicRegion = 8
                    retVal.GeoAreaCode = 1330
                    retVal.SubAreaCode = 13301
                Case -56D To -21.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4090
                    retVal.SubAreaCode = 40901
                Case -21D To -16.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4100
                    retVal.SubAreaCode = 41001
                Case -16D To -6.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4110
                    retVal.SubAreaCode = 41101
                Case -6D To 14.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4090
                    retVal.SubAreaCode = 40901
                Case 15D To 34.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5870
                    retVal.SubAreaCode = 58701
                ' Because this edge moved to 44, Lon = 44 maps to 4280 and 42801 here but to 428
                ' in the plain table only from 45 up. In the plain table it still gives 425.
                Case 35D To 43.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                Case 44D To 50.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4280
                    retVal.SubAreaCode = 42801
                Case 51D To 72.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                Case 73D To 83.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4290
                    retVal.SubAreaCode = 42901
                ' The upper edge here is 92 rather than the plain table's 90, so the region 33
                ' band that uses 4250 begins two degrees later.
                Case 84D To 91.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4350
                    retVal.SubAreaCode = 43501
                Case 92D To 104.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                Case 105D To 113.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 5980
                    retVal.SubAreaCode = 59801
                Case 114D To 138.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 5990
                    retVal.SubAreaCode = 59901
                Case 139D To 140.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 6000
                    retVal.SubAreaCode = 60001
                Case 141D To 150.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 6030
                    retVal.SubAreaCode = 60301
                Case 151D To 164.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 6050
                    retVal.SubAreaCode = 60501
                Case 165D To 171.99999D
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 6070
                    retVal.SubAreaCode = 60701
                Case 172D To 173.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1580
                    retVal.SubAreaCode = 15801
                ' From 174 east, this table uses three bands instead of two, split at 177.3 and
                ' 179. Lon = 177.5 gives 1602 and 16022 here but 160 in the plain table.
                Case 174D To 177.29999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1591
                    retVal.SubAreaCode = 15912
                Case 177.3D To 178.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1602
                    retVal.SubAreaCode = 16022
                ' Like the plain table's last Case, this one has no upper bound, so Lon above 180
                ' also returns region 11 with 1603 and 16031.
                Case Is >= 179D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1603
                    retVal.SubAreaCode = 16031
            End Select
        End If
        ' Each matching Case sets all three fields together, so a returned record never mixes
        ' values from two different bands or tables.
        Return retVal
    End Function

End Class
