' Turns a longitude into a RegionCodes of seismic region, geographic area and subarea codes by
' checking it against fixed longitude bands. The flag argument picks one of two Select Case
' tables, and only the first Case whose range holds the longitude fills the fields. Each call
' builds and returns its own result object, and nothing is kept between calls, so calls need no
' set order.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in this latitude band to seismic region, area and subarea codes. When
    ''' GLRegions is False it uses the basic three-digit scheme, otherwise the extended four- and
    ''' five-digit scheme. The two branches must be kept in step when a band boundary moves. A
    ''' longitude that matches no case comes back as a newly constructed RegionCodes.
    ''' </summary>
    Private Function S420To415(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' A is created before the branch so every path, matched or not, has an object to return; a
        ' longitude below -180 matches no Case in either table and comes back with whatever values
        ' a fresh RegionCodes holds.
        Dim A As New RegionCodes()
        ' Comparing to False sends the default, unset-flag path to the short three-digit table and
        ' every True value to the extended table below.
        If GLRegions = False Then
            ' Each Case a To b is inclusive at both ends and the Cases are tried top to bottom.
            ' Upper bounds are written as the next boundary minus 0.00001, so a whole-degree
            ' boundary belongs to the band east of it: Lon = -174 skips the first Case, matches
            ' -174 To -117.00001 and gives region 39, area 632.
            Select Case Lon
                ' The table starts at -180, so the west edge of the longitude range is included in
                ' this first band (region 43, area 688).
                Case -180D To -174.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 688
                    A.SubAreaCode = 688
                Case -174D To -117.00001D
                    A.SeismicRegion = 39
                    A.GeoAreaCode = 632
                    A.SubAreaCode = 632
                Case -117D To -105.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 684
                    A.SubAreaCode = 684
                Case -105D To -94.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 692
                    A.SubAreaCode = 692
                Case -94D To -89.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 756
                    A.SubAreaCode = 756
                Case -89D To -81.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 686
                    A.SubAreaCode = 686
                Case -81D To -74.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 143
                    A.SubAreaCode = 143
                ' The bands from -74 to -62 are narrow, one to nine degrees wide, and each gets
                ' its own area code inside region 9, so a small change in Lon can change the area
                ' code.
                Case -74D To -72.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 144
                    A.SubAreaCode = 144
                Case -72D To -71.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 145
                    A.SubAreaCode = 145
                Case -71D To -62.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 146
                    A.SubAreaCode = 146
                Case -62D To -21.00001D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 409
                    A.SubAreaCode = 409
                Case -21D To -16.00001D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 410
                    A.SubAreaCode = 410
                Case -16D To -6.00001D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 411
                    A.SubAreaCode = 411
                ' Area 409 is used for two separate ranges, -62 to -21.00001 and -6 to 8.99999,
                ' with areas 410 and 411 between them. Area codes therefore do not map to one
                ' continuous span. Example: Lon = 0 gives region 32, area 409, subarea 409.
                Case -6D To 8.99999D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 409
                    A.SubAreaCode = 409
                Case 9D To 19.99999D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 413
                    A.SubAreaCode = 413
                Case 20D To 31.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 430
                    A.SubAreaCode = 430
                Case 32D To 43.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 431
                    A.SubAreaCode = 431
                Case 44D To 56.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 432
                    A.SubAreaCode = 432
                Case 57D To 71.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 425
                    A.SubAreaCode = 425
                Case 72D To 83.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 429
                    A.SubAreaCode = 429
                Case 84D To 104.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 435
                    A.SubAreaCode = 435
                ' Region 38 appears here between two region 33 bands and again at 142. Region
                ' numbers do not rise or fall steadily with longitude, so no Case can be derived
                ' from its neighbours.
                Case 105D To 113.99999D
                    A.SeismicRegion = 38
                    A.GeoAreaCode = 598
                    A.SubAreaCode = 598
                Case 114D To 141.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 437
                    A.SubAreaCode = 437
                Case 142D To 149.99999D
                    A.SeismicRegion = 38
                    A.GeoAreaCode = 609
                    A.SubAreaCode = 609
                Case 150D To 159.99999D
                    A.SeismicRegion = 38
                    A.GeoAreaCode = 610
                    A.SubAreaCode = 610
                Case 160D To 170.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 161
                    A.SubAreaCode = 161
                Case 171D To 173.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 162
                    A.SubAreaCode = 162
                Case 174D To 174.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 163
                    A.SubAreaCode = 163
                Case 175D To 175.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 159
                    A.SubAreaCode = 159
                ' This Case has no upper bound, so 176 through 180, and any larger value passed
                ' in, all map to region 11, area 160.
                Case Is >= 176D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 160
                    A.SubAreaCode = 160
            End Select
        Else
            ' For most bands in this table GeoAreaCode is the basic area code times ten, and
            ' SubAreaCode adds one more digit, usually 1 (688 becomes 6880 and 68801). Areas 1633,
            ' 1632 and 1594 east of 171 do not follow that pattern.
            Select Case Lon
                Case -180D To -174.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 6880
                    A.SubAreaCode = 68801
                Case -174D To -117.00001D
                    A.SeismicRegion = 39
                    A.GeoAreaCode = 6320
                    A.SubAreaCode = 63201
                Case -117D To -105.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 6840
                    A.SubAreaCode = 68401
                Case -105D To -94.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 6920
                    A.SubAreaCode = 69201
                Case -94D To -89.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 7560
                    A.SubAreaCode = 75601
                Case -89D To -81.00001D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 6860
                    A.SubAreaCode = 68601
                Case -81D To -74.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 1430
                    A.SubAreaCode = 14301
                Case -74D To -72.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 1440
                    A.SubAreaCode = 14401
                Case -72D To -71.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 1450
                    A.SubAreaCode = 14501
                Case -71D To -62.00001D
                    A.SeismicRegion = 9
                    A.GeoAreaCode = 1460
                    A.SubAreaCode = 14601
                Case -62D To -21.00001D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 4090
                    A.SubAreaCode = 40901
                Case -21D To -16.00001D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 4100
                    A.SubAreaCode = 41001
                Case -16D To -6.00001D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 4110
                    A.SubAreaCode = 41101
                Case -6D To 8.99999D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 4090
                    A.SubAreaCode = 40901
                Case 9D To 19.99999D
                    A.SeismicRegion = 32
                    A.GeoAreaCode = 4130
                    A.SubAreaCode = 41301
                Case 20D To 31.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4300
                    A.SubAreaCode = 43001
                Case 32D To 43.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4310
                    A.SubAreaCode = 43101
                Case 44D To 56.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4320
                    A.SubAreaCode = 43201
                Case 57D To 71.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4250
                    A.SubAreaCode = 42501
                Case 72D To 83.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4290
                    A.SubAreaCode = 42901
                Case 84D To 104.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4350
                    A.SubAreaCode = 43501
                Case 105D To 113.99999D
                    A.SeismicRegion = 38
                    A.GeoAreaCode = 5980
                    A.SubAreaCode = 59801
                Case 114D To 141.99999D
                    A.SeismicRegion = 33
                    A.GeoAreaCode = 4370
                    A.SubAreaCode = 43701
                Case 142D To 149.99999D
                    A.SeismicRegion = 38
                    A.GeoAreaCode = 6090
                    A.SubAreaCode = 60901
                ' This band runs to 160.99999, but in the basic table region 38 ends at 159.99999.
                ' Lon = 160.5 therefore gives region 38, area 6100 here, and region 11, area 161
                ' with the flag off.
                Case 150D To 160.99999D
                    A.SeismicRegion = 38
                    A.GeoAreaCode = 6100
                    A.SubAreaCode = 61001
                Case 161D To 170.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 1610
                    A.SubAreaCode = 16101
                ' East of 171 the extended table splits bands at half and quarter degrees (173.5,
                ' 175.25). This is finer than the whole-degree steps in the basic table, so
                ' boundary values must be written with enough decimals to keep the bands next to
                ' each other.
                Case 171D To 173.49999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 1633
                    A.SubAreaCode = 16331
                Case 173.5D To 175.24999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 1632
                    A.SubAreaCode = 16321
                ' Area 1594 spans two Cases, and SubAreaCode alone tells them apart: 175.25 to
                ' 176.99999 gives 15941, and 177 to 178.99999 gives 15942. Lon = 177 gives region
                ' 11, area 1594, subarea 15942.
                Case 175.25D To 176.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 1594
                    A.SubAreaCode = 15941
                Case 177D To 178.99999D
                    A.SeismicRegion = 11
                    A.GeoAreaCode = 1594
                    A.SubAreaCode = 15942
                ' Unlike the basic table, longitudes from 179 upward get region 43 with area 6880
                ' and subarea 68801, the same codes as the band that starts at -180. Lon = 179.5
                ' gives region 43 here and region 11, area 160 with the flag off.
                Case Is >= 179D
                    A.SeismicRegion = 43
                    A.GeoAreaCode = 6880
                    A.SubAreaCode = 68801
            End Select
        End If
        ' A is returned whether or not a Case matched. A caller cannot tell an unmatched longitude
        ' from a matched one except by checking the field values.
        Return A
    End Function
End Class
