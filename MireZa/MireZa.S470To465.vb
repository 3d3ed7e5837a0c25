Partial Public Class MireZa

#Region "Methods"
    ''' <summary>
    ''' Maps a longitude to its seismic region and area codes. When GLRegions is False the plain codes are
    ''' used; otherwise the extended ones are. A longitude that matches no band, such as anything
    ''' below -180, returns the object with its defaults.
    ''' </summary>
    Private Function S470To465(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Fields are only set inside a matching Case, so an unmatched longitude keeps whatever
        ' defaults RegionCodes gives.
        Dim US As New RegionCodes
        ' Bounds are given to five decimals, so round down to that step before matching.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        If Not GLRegions Then
            Select Case Lon '2.15.54
                ' Both ends of a Case range are inclusive. Each upper bound sits just below where
                ' the next band starts, so a boundary value like -170 goes to the band that starts
                ' there.
                Case -180 To -170.00001D
                    US.SeismicRegion = 43
                    US.GeoAreaCode = 690
                    US.SubAreaCode = 690
                Case -170 To -117.00001D
                    US.SeismicRegion = 39
                    US.GeoAreaCode = 632
                    US.SubAreaCode = 632
                Case -117 To -105.00001D
                    US.SeismicRegion = 43
                    US.GeoAreaCode = 684
                    US.SubAreaCode = 684
                Case -105 To -83.00001D
                    US.SeismicRegion = 43
                    US.GeoAreaCode = 692
                    US.SubAreaCode = 692
                Case -83 To -76.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 143
                    US.SubAreaCode = 143
                Case -76 To -72.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 144
                    US.SubAreaCode = 144
                Case -72 To -71.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 145
                    US.SubAreaCode = 145
                Case -71 To -66.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 146
                    US.SubAreaCode = 146
                ' Area 409 is used for two bands, -66 to just under -24 and -6 to just under 9.
                ' Bands 152 and 410 lie between them, so the two ranges cannot be merged into one
                ' Case.
                Case -66 To -24.00001D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 409
                    US.SubAreaCode = 409
                Case -24 To -22.00001D
                    US.SeismicRegion = 10
                    US.GeoAreaCode = 152
                    US.SubAreaCode = 152
                Case -22 To -6.00001D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 410
                    US.SubAreaCode = 410
                Case -6 To 8.99999D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 409
                    US.SubAreaCode = 409
                Case 9 To 19.99999D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 413
                    US.SubAreaCode = 413
                Case 20 To 31.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 430
                    US.SubAreaCode = 430
                Case 32 To 43.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 431
                    US.SubAreaCode = 431
                Case 44 To 56.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 432
                    US.SubAreaCode = 432
                Case 57 To 62.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 425
                    US.SubAreaCode = 425
                Case 63 To 75.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 433
                    US.SubAreaCode = 433
                Case 76 To 83.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 429
                    US.SubAreaCode = 429
                Case 84 To 113.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 435
                    US.SubAreaCode = 435
                Case 114 To 141.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 437
                    US.SubAreaCode = 437
                Case 142 To 149.99999D
                    US.SeismicRegion = 45
                    US.GeoAreaCode = 700
                    US.SubAreaCode = 700
                Case 150 To 161.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 165
                    US.SubAreaCode = 165
                Case 162 To 167.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 161
                    US.SubAreaCode = 161
                Case 168 To 169.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 162
                    US.SubAreaCode = 162
                Case 170 To 176.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 164
                    US.SubAreaCode = 164
                ' This open-ended case also takes longitudes above 180, so they never fall back to
                ' the defaults.
                Case Is >= 177
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 168
                    US.SubAreaCode = 168
            End Select
        Else
            ' The extended bands do not line up with the plain ones. For example, -76 to -73 here
            ' is -76 to -72 above, and the last band starts at 176 rather than 177. Keep each
            ' table's bounds separate when editing.
            Select Case Lon '2.15.54
                ' In this scheme the sub-area is usually the area code times ten plus one, for
                ' example 6900 gives 69001. The plain scheme repeats the area code as the sub-area
                ' instead.
                Case -180 To -170.00001D
                    US.SeismicRegion = 43
                    US.GeoAreaCode = 6900
                    US.SubAreaCode = 69001
                Case -170 To -117.00001D
                    US.SeismicRegion = 39
                    US.GeoAreaCode = 6320
                    US.SubAreaCode = 63201
                Case -117 To -105.00001D
                    US.SeismicRegion = 43
                    US.GeoAreaCode = 6840
                    US.SubAreaCode = 68401
                Case -105 To -83.00001D
                    US.SeismicRegion = 43
                    US.GeoAreaCode = 6920
                    US.SubAreaCode = 69201
                Case -83 To -76.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 1430
                    US.SubAreaCode = 14301
                Case -76 To -73.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 1440
                    US.SubAreaCode = 14401
                Case -73 To -71.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 1450
                    US.SubAreaCode = 14501
                Case -71 To -66.00001D
                    US.SeismicRegion = 9
                    US.GeoAreaCode = 1460
                    US.SubAreaCode = 14601
                Case -66 To -28.00001D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 4090
                    US.SubAreaCode = 40901
                Case -28 To -22.00001D
                    US.SeismicRegion = 10
                    US.GeoAreaCode = 1520
                    US.SubAreaCode = 15201
                Case -22 To -2.00001D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 4100
                    US.SubAreaCode = 41001
                Case -2 To 8.99999D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 4090
                    US.SubAreaCode = 40901
                Case 9 To 19.99999D
                    US.SeismicRegion = 32
                    US.GeoAreaCode = 4130
                    US.SubAreaCode = 41301
                Case 20 To 31.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4300
                    US.SubAreaCode = 43001
                Case 32 To 43.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4310
                    US.SubAreaCode = 43101
                Case 44 To 56.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4320
                    US.SubAreaCode = 43201
                Case 57 To 62.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4250
                    US.SubAreaCode = 42501
                Case 63 To 75.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4330
                    US.SubAreaCode = 43301
                Case 76 To 83.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4290
                    US.SubAreaCode = 42901
                Case 84 To 113.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 4350
                    US.SubAreaCode = 43501
                ' This band does not follow the plain code times ten: plain 437 becomes 7420 here,
                ' not 4370.
                Case 114 To 141.99999D
                    US.SeismicRegion = 33
                    US.GeoAreaCode = 7420
                    US.SubAreaCode = 74201
                Case 142 To 149.99999D
                    US.SeismicRegion = 45
                    US.GeoAreaCode = 7000
                    US.SubAreaCode = 70001
                Case 150 To 160.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 1650
                    US.SubAreaCode = 16501
                ' Two adjacent bands share area 1611 and differ only in sub-area: 16112 here and
                ' 16111 for 164 to just under 167.25.
                Case 161 To 163.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 1611
                    US.SubAreaCode = 16112
                Case 164 To 167.24999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 1611
                    US.SubAreaCode = 16111
                ' These bounds use quarter- and half-degree steps, which is why the upper bounds
                ' end in .49999 and .24999 rather than .99999. The sub-area 16245 breaks the
                ' times-ten-plus-one pattern.
                Case 167.25D To 170.49999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 1624
                    US.SubAreaCode = 16245
                Case 170.5D To 175.99999D
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 1640
                    US.SubAreaCode = 16401
                Case Is >= 176
                    US.SeismicRegion = 11
                    US.GeoAreaCode = 1680
                    US.SubAreaCode = 16801
            End Select
        End If
        Return US
    End Function
#End Region

End Class
