' Maps a longitude to a fixed set of region codes by walking a table of contiguous longitude
' bands, using one Select Case per coding scheme. S415To410 reads no class state. Each call builds
' a fresh RegionCodes and fills its three fields from the first band whose range holds the
' longitude. The Boolean picks which of two parallel tables is consulted. The two tables share
' their band edges up to 150 degrees and diverge east of that.
Partial Public Class MireZa


    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude within
    ''' one latitude band. GLRegions selects the extended coding scheme over the standard one. A longitude
    ''' that matches no band gets back the RegionCodes exactly as New left it.
    ''' </summary>
    Private Function S415To410(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created with New so that an unmatched longitude returns the default state. Every
        ' matching case sets all three fields, so a matched result never mixes defaults with table
        ' values.
        Dim retVal As New RegionCodes

        ' False selects the standard table, where GeoAreaCode and SubAreaCode are equal in every
        ' band. True selects the extended table with longer codes.
        If Not GLRegions Then
            ' Select Case stops at the first case that holds Lon, and the bands run west to east
            ' without overlapping, so at most one case applies. No case covers values below -180,
            ' so they fall through unmatched.
            Select Case Lon
                ' 1 / 10 ^ 5 is 0.00001, so each upper bound sits just below the next band's
                ' start. This band takes -180 through -174.00001, and -174 itself goes to the next
                ' case. Because ^ yields a Double, the bound is a Double and Lon is compared
                ' against it as one.
                Case -180 To -174 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 688
                    retVal.SubAreaCode = 688
                Case -174 To -117 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 632
                    retVal.SubAreaCode = 632
                Case -117 To -105 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 684
                    retVal.SubAreaCode = 684
                Case -105 To -94 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 692
                    retVal.SubAreaCode = 692
                Case -94 To -89 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 756
                    retVal.SubAreaCode = 756
                Case -89 To -81 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 686
                    retVal.SubAreaCode = 686
                Case -81 To -74 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 143
                    retVal.SubAreaCode = 143
                Case -74 To -72 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 144
                    retVal.SubAreaCode = 144
                Case -72 To -71 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 145
                    retVal.SubAreaCode = 145
                Case -71 To -62 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 146
                    retVal.SubAreaCode = 146
                Case -62 To -21 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 409
                    retVal.SubAreaCode = 409
                Case -21 To -16 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 410
                    retVal.SubAreaCode = 410
                Case -16 To -6 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 411
                    retVal.SubAreaCode = 411
                ' Reuses area 409 from the -62 to -21 band, so two separate longitude ranges give
                ' identical results. The bands between them, from -21 to -6, carry 410 and 411.
                Case -6 To 9 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 409
                    retVal.SubAreaCode = 409
                Case 9 To 20 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 413
                    retVal.SubAreaCode = 413
                Case 20 To 32 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 430
                    retVal.SubAreaCode = 430
                Case 32 To 44 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 431
                    retVal.SubAreaCode = 431
                Case 44 To 57 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 432
                    retVal.SubAreaCode = 432
                Case 57 To 72 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 72 To 84 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 429
                    retVal.SubAreaCode = 429
                Case 84 To 105 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 435
                    retVal.SubAreaCode = 435
                ' Region 38 here sits between region 33 bands on both sides, so the seismic region
                ' does not change steadily with longitude. For example, Lon 100 gives 33/435, Lon
                ' 110 gives 38/598 and Lon 120 gives 33/437.
                Case 105 To 114 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 598
                    retVal.SubAreaCode = 598
                Case 114 To 142 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 437
                    retVal.SubAreaCode = 437
                Case 142 To 150 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 609
                    retVal.SubAreaCode = 609
                Case 150 To 160 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 610
                    retVal.SubAreaCode = 610
                Case 160 To 171 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 161
                    retVal.SubAreaCode = 161
                Case 171 To 174 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 162
                    retVal.SubAreaCode = 162
                Case 174 To 175 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 163
                    retVal.SubAreaCode = 163
                Case 175 To 176 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 159
                    retVal.SubAreaCode = 159
                ' Open-ended, so any longitude from 176 upward, including values past 180, gets
                ' region 11 and area 160, with no upper limit checked.
                Case Is >= 176
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 160
                    retVal.SubAreaCode = 160
            End Select
        Else
            ' Same west-to-east band layout as the standard table up to 150. East of that the
            ' edges shift and the last bands become narrower.
            Select Case Lon
                ' In most bands the extended codes derive from the standard ones: GeoAreaCode is
                ' the standard area times ten (688 becomes 6880), and SubAreaCode appends one more
                ' digit (68801). For Lon -177 this case yields 43, 6880 and 68801.
                Case -180 To -174 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6880
                    retVal.SubAreaCode = 68801
                Case -174 To -117 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6320
                    retVal.SubAreaCode = 63201
                Case -117 To -105 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6840
                    retVal.SubAreaCode = 68401
                Case -105 To -94 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6920
                    retVal.SubAreaCode = 69201
                Case -94 To -89 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 7560
                    retVal.SubAreaCode = 75601
                Case -89 To -81 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6860
                    retVal.SubAreaCode = 68601
                Case -81 To -74 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1430
                    retVal.SubAreaCode = 14301
                Case -74 To -72 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1440
                    retVal.SubAreaCode = 14401
                Case -72 To -71 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1450
                    retVal.SubAreaCode = 14501
                Case -71 To -62 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1460
                    retVal.SubAreaCode = 14601
                ' Area 4090 recurs in the -6 to 9 band of this table, just as 409 does in the
                ' standard table.
                Case -62 To -21 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4090
                    retVal.SubAreaCode = 40901
                Case -21 To -16 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4100
                    retVal.SubAreaCode = 41001
                Case -16 To -6 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4110
                    retVal.SubAreaCode = 41101
                Case -6 To 9 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4090
                    retVal.SubAreaCode = 40901
                Case 9 To 20 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4130
                    retVal.SubAreaCode = 41301
                Case 20 To 32 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4300
                    retVal.SubAreaCode = 43001
                Case 32 To 44 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4310
                    retVal.SubAreaCode = 43101
                Case 44 To 57 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4320
                    retVal.SubAreaCode = 43201
                Case 57 To 72 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                Case 72 To 84 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4290
                    retVal.SubAreaCode = 42901
                Case 84 To 105 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4350
                    retVal.SubAreaCode = 43501
                Case 105 To 114 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 5980
                    retVal.SubAreaCode = 59801
                Case 114 To 142 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4370
                    retVal.SubAreaCode = 43701
                Case 142 To 150 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 6090
                    retVal.SubAreaCode = 60901
                ' This band ends at 161 here, but at 160 in the standard scheme. As a result, 160
                ' to 161 maps to area 610 under GLRegions and to 161 otherwise.
                Case 150 To 161 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 38
                    retVal.GeoAreaCode = 6100
                    retVal.SubAreaCode = 61001
                ' Ends at 171, the same edge the standard table uses. From 161 up to that edge
                ' both schemes agree on region 11, with area 161 or 1610.
                Case 161 To 171 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1610
                    retVal.SubAreaCode = 16101
                ' From here the extended edges fall on fractional degrees (173.5, 175.25), so they
                ' no longer line up with the standard edges at 174, 175 and 176. For example, Lon
                ' 174.5 gives 1632/16321 here but 163 in the standard table.
                Case 171 To 173.5 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1633
                    retVal.SubAreaCode = 16331
                Case 173.5 To 175.25 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1632
                    retVal.SubAreaCode = 16321
                Case 175.25 To 177 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1594
                    retVal.SubAreaCode = 15941
                ' Shares GeoAreaCode 1594 with the previous band and differs only in the last
                ' digit of SubAreaCode (15942 against 15941). GeoAreaCode alone therefore does not
                ' tell Lon 176 from Lon 178.
                Case 177 To 179 - (1 / 10 ^ 5)
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1594
                    retVal.SubAreaCode = 15942
                ' Longitudes from 179 up get the same codes as the -180 to -174 band,
                ' 43/6880/68801, so the table wraps across the 180 degree line. Like the standard
                ' table's last case, it has no upper limit.
                Case Is >= 179
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6880
                    retVal.SubAreaCode = 68801
            End Select
        End If


        ' The fields are set only inside a matching case, so the caller must handle an unmatched
        ' longitude using whatever defaults RegionCodes provides.
        Return retVal
    End Function


End Class
