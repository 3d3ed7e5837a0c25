' Maps a longitude to seismic region, geographic area and sub-area codes by finding the band that
' holds it in one of two fixed tables. S385To380 picks the table from its Boolean argument, fills
' a new RegionCodes with the three codes of the first matching band, and returns it. Nothing is
' stored between calls, so calls may come in any order and give the same result for the same
' input. Both tables run eastward from -180 in bands that mostly start on whole degrees, and the
' detailed table mostly repeats the plain one with longer codes.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the region and area codes for longitude Lon in degrees, in the range -180 to 180.
    ''' When GLRegions is False it uses the plain codes; when GLRegions is True it uses the detailed codes. Both
    ''' tables split the band at the same integer longitudes, except at the two ends near the 180
    ''' meridian.
    ''' </summary>
    Private Function S385To380(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is made on each call, so no two results share fields. If Lon fits no
        ' case, for instance a value below -180, it is returned with only what New set.
        Dim ReturnValue As New RegionCodes

        ' False selects the plain table, where GeoAreaCode and SubAreaCode always get the same
        ' number. True selects the detailed table further down.
        If Not GLRegions Then
            ' Select Case tests the cases from top to bottom and takes the first match. Each case
            ' starts at a whole degree and ends just short of the next bound, so a whole-degree
            ' boundary belongs to the band that starts there. Lon = -174 falls in the -174 band,
            ' not the -180 band, and Lon = 15 gives region 37, code 587.
            Select Case Lon
                ' At the west end of the plain table, everything from -180 up to -174 is one band,
                ' region 43, code 688. The detailed table splits this stretch at -178.
                Case -180 To -174.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 688
                    ReturnValue.SubAreaCode = 688
                Case -174 To -117.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 632
                    ReturnValue.SubAreaCode = 632
                Case -117 To -105.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 684
                    ReturnValue.SubAreaCode = 684
                Case -105 To -100.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 692
                    ReturnValue.SubAreaCode = 692
                Case -100 To -95.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 756
                    ReturnValue.SubAreaCode = 756
                Case -95 To -88.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 686
                    ReturnValue.SubAreaCode = 686
                Case -88 To -80.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 683
                    ReturnValue.SubAreaCode = 683
                ' The region changes from 43 to 8 here. Regions 8 and 9 then alternate over the
                ' next bands, with 9 only from -72 up to -62.
                Case -80 To -74.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 134
                    ReturnValue.SubAreaCode = 134
                Case -74 To -73.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 135
                    ReturnValue.SubAreaCode = 135
                Case -73 To -72.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 136
                    ReturnValue.SubAreaCode = 136
                Case -72 To -71.00001D
                    ReturnValue.SeismicRegion = 9
                    ReturnValue.GeoAreaCode = 145
                    ReturnValue.SubAreaCode = 145
                Case -71 To -62.00001D
                    ReturnValue.SeismicRegion = 9
                    ReturnValue.GeoAreaCode = 146
                    ReturnValue.SubAreaCode = 146
                Case -62 To -56.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 133
                    ReturnValue.SubAreaCode = 133
                ' Code 409 is used for two separate bands, -56 up to -21 and -6 up to 15, with 410
                ' and 411 between them. Changing the code of one band does not change the other.
                Case -56 To -21.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 409
                    ReturnValue.SubAreaCode = 409
                Case -21 To -16.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 410
                    ReturnValue.SubAreaCode = 410
                Case -16 To -6.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 411
                    ReturnValue.SubAreaCode = 411
                Case -6 To 14.99999D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 409
                    ReturnValue.SubAreaCode = 409
                Case 15 To 34.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 587
                    ReturnValue.SubAreaCode = 587
                Case 35 To 43.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 425
                    ReturnValue.SubAreaCode = 425
                Case 44 To 50.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 428
                    ReturnValue.SubAreaCode = 428
                ' Code 425 likewise returns in three bands, starting at 35, 51 and 92. Codes 428,
                ' 429 and 435 break it up in between.
                Case 51 To 72.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 425
                    ReturnValue.SubAreaCode = 425
                Case 73 To 83.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 429
                    ReturnValue.SubAreaCode = 429
                Case 84 To 91.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 435
                    ReturnValue.SubAreaCode = 435
                Case 92 To 104.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 425
                    ReturnValue.SubAreaCode = 425
                Case 105 To 113.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 598
                    ReturnValue.SubAreaCode = 598
                Case 114 To 138.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 599
                    ReturnValue.SubAreaCode = 599
                Case 139 To 140.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 600
                    ReturnValue.SubAreaCode = 600
                Case 141 To 150.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 603
                    ReturnValue.SubAreaCode = 603
                Case 151 To 164.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 605
                    ReturnValue.SubAreaCode = 605
                Case 165 To 171.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 607
                    ReturnValue.SubAreaCode = 607
                ' Region 11 starts at 172 and holds to the east end of the plain table.
                Case 172 To 173.99999D
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 158
                    ReturnValue.SubAreaCode = 158
                Case 174 To 177.99999D
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 159
                    ReturnValue.SubAreaCode = 159
                ' This last case is open-ended, so any Lon of 178 or more, including values above
                ' 180, gets region 11, code 160. Example: Lon = 177.5 stops at the 174 band and
                ' gets 159, while 178 gets 160.
                Case Is >= 178
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 160
                    ReturnValue.SubAreaCode = 160
            End Select
        Else
            ' In the detailed table, most bands have a GeoAreaCode equal to the plain code times
            ' ten. Their SubAreaCode is that value times ten plus one, and the SeismicRegion is
            ' the same as in the plain table. Example: Lon = 100.5 gives region 33 with 425 in the
            ' plain table, and 4250 and 42501 here.
            Select Case Lon
                ' The western end differs from the plain table. From -180 up to -178 it returns
                ' region 11 with 1603 and 16031, the same codes as the last case for 179 and
                ' above, so longitudes on both sides of the 180 meridian share one area. Lon =
                ' -179 thus gives region 11 here but region 43, code 688, in the plain table.
                Case -180 To -178.00001D
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 1603
                    ReturnValue.SubAreaCode = 16031
                ' The rest of the plain -180 band keeps region 43 and follows the times-ten
                ' pattern: 6880 and 68801.
                Case -178 To -174.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6880
                    ReturnValue.SubAreaCode = 68801
                Case -174 To -117.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 6320
                    ReturnValue.SubAreaCode = 63201
                Case -117 To -105.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6840
                    ReturnValue.SubAreaCode = 68401
                Case -105 To -100.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6920
                    ReturnValue.SubAreaCode = 69201
                Case -100 To -95.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 7560
                    ReturnValue.SubAreaCode = 75601
                Case -95 To -88.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6860
                    ReturnValue.SubAreaCode = 68601
                Case -88 To -80.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6830
                    ReturnValue.SubAreaCode = 68301
                Case -80 To -74.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1340
                    ReturnValue.SubAreaCode = 13401
                Case -74 To -73.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1350
                    ReturnValue.SubAreaCode = 13501
                Case -73 To -72.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1360
                    ReturnValue.SubAreaCode = 13601
                Case -72 To -71.00001D
                    ReturnValue.SeismicRegion = 9
                    ReturnValue.GeoAreaCode = 1450
                    ReturnValue.SubAreaCode = 14501
                Case -71 To -62.00001D
                    ReturnValue.SeismicRegion = 9
                    ReturnValue.GeoAreaCode = 1460
                    ReturnValue.SubAreaCode = 14601
                Case -62 To -56.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1330
                    ReturnValue.SubAreaCode = 13301
                Case -56 To -21.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4090
                    ReturnValue.SubAreaCode = 40901
                Case -21 To -16.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4100
                    ReturnValue.SubAreaCode = 41001
                Case -16 To -6.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4110
                    ReturnValue.SubAreaCode = 41101
                Case -6 To 14.99999D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4090
                    ReturnValue.SubAreaCode = 40901
                Case 15 To 34.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5870
                    ReturnValue.SubAreaCode = 58701
                Case 35 To 43.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4250
                    ReturnValue.SubAreaCode = 42501
                Case 44 To 50.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4280
                    ReturnValue.SubAreaCode = 42801
                Case 51 To 72.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4250
                    ReturnValue.SubAreaCode = 42501
                Case 73 To 83.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4290
                    ReturnValue.SubAreaCode = 42901
                Case 84 To 91.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4350
                    ReturnValue.SubAreaCode = 43501
                Case 92 To 104.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4250
                    ReturnValue.SubAreaCode = 42501
                Case 105 To 113.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5980
                    ReturnValue.SubAreaCode = 59801
                Case 114 To 138.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5990
                    ReturnValue.SubAreaCode = 59901
                Case 139 To 140.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 6000
                    ReturnValue.SubAreaCode = 60001
                Case 141 To 150.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 6030
                    ReturnValue.SubAreaCode = 60301
                Case 151 To 164.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 6050
                    ReturnValue.SubAreaCode = 60501
                Case 165 To 171.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 6070
                    ReturnValue.SubAreaCode = 60701
                Case 172 To 173.99999D
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 1580
                    ReturnValue.SubAreaCode = 15801
                ' The eastern end also differs: the plain bounds of 174 and 178 become 174, 176.75
                ' and 179. These three bands break the pattern, with sub-area codes ending in 3 or
                ' 1 and area codes 1591, 1602 and 1603 rather than 1590 and 1600.
                Case 174 To 176.74999D
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 1591
                    ReturnValue.SubAreaCode = 15913
                ' This is the only bound not on a whole degree. Lon = 177 lands here and gets 1602
                ' and 16023, while the plain table gives it 159.
                Case 176.75D To 178.99999D
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 1602
                    ReturnValue.SubAreaCode = 16023
                ' Like the last case of the plain table, this one is open-ended, so values above
                ' 180 also get 1603 and 16031.
                Case Is >= 179
                    ReturnValue.SeismicRegion = 11
                    ReturnValue.GeoAreaCode = 1603
                    ReturnValue.SubAreaCode = 16031
            End Select
        End If

        ' Returns the same instance filled above. Only one of the two Select blocks ran, never
        ' both.
        Return ReturnValue
    End Function

End Class
