' Looks up seismic-region, geo-area and sub-area codes for a longitude by placing it in fixed
' longitude bands, in this partial part of MireZa. N565To570 takes a Decimal longitude and floors
' it to a five-decimal grid. It then runs one of two parallel Select Case ladders, chosen by
' GLRegions; the first Case whose range holds the value writes all three fields of a fresh
' RegionCodes, which is returned. The two ladders differ only in code format: each revised
' GeoAreaCode is the original times 10, and each revised SubAreaCode is the original times 100
' plus 1, so 438 becomes 4380 and 43801. No state is shared between calls.
Partial Public Class MireZa
#Region "LORRAZO Common Functions"
    ''' <summary>
    ''' Returns one RegionCodes per call from a single longitude band lookup. GLRegions picks the scheme: False
    ''' gives the original codes, True gives the revised ones. Both schemes use the same band edges
    ''' and the same SeismicRegion for each band, so a band edge or region changed in one branch has
    ''' to be changed in the other.
    ''' </summary>
    Private Function N565To570(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes

        ' If Lon matches no Case (any value below -180 in either branch), this object is returned
        ' with its fields as RegionCodes's constructor leaves them.
        Dim rsrv As New RegionCodes

        ' Round Lon down to five decimals so that every value from -180 up to 170 lands in a band.
        If Lon >= -180D AndAlso Lon < 170D Then Lon = Math.Floor(Lon * 100000D) / 100000D

        ' In this branch GeoAreaCode and SubAreaCode are always set to the same number, so a
        ' caller gets the same value from either field.
        If Not GLRegions Then
            ' Each upper bound sits one grid step (0.00001) below the next band's lower bound.
            ' After the flooring above, the bands are contiguous and do not overlap, so exactly
            ' one Case fires for any Lon from -180 upward. Without the floor, a value such as
            ' -172.000005 would fall between -172.00001 and -172 and match nothing; floored, it
            ' becomes -172.00001 and lands in the first band. Worked example: Lon = -100.123456
            ' floors to -100.12345, falls in -102 To -90.00001, and gives 34, 439, 439.
            Select Case Lon
                Case -180 To -172.00001 'Northwest Atlantic
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 3
                    rsrv.SubAreaCode = 3
                Case -172 To -167.00001 'West Aleutian
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 8
                    rsrv.SubAreaCode = 8
                ' This band has the same codes as the -180 band. Codes are not unique per band:
                ' GeoAreaCode 3 covers two separate ranges split by the -172 to -167 band, so a
                ' code cannot be turned back into a single longitude range.
                Case -167 To -163.00001 'Northwest Atlantic
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 3
                    rsrv.SubAreaCode = 3
                ' Narrowest band, one degree wide: only floored values from -163 through
                ' -162.00001 get code 11.
                Case -163 To -162.00001 ' Norton Sound 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 11
                    rsrv.SubAreaCode = 11
                Case -162 To -155.00001 ' Central Aleutian 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 12
                    rsrv.SubAreaCode = 12
                Case -155 To -151.00001 ' Central Aleutian 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 13
                    rsrv.SubAreaCode = 13
                Case -151 To -142.00001 ' Gulf of Alaska
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 15
                    rsrv.SubAreaCode = 15
                ' SeismicRegion changes from 1 to 2 at -142. A longitude of -142.5 gives region 1
                ' and -141.5 gives region 2, even though both bands carry the same trailing label.
                Case -142 To -136.00001 ' Gulf of Alaska
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 20
                    rsrv.SubAreaCode = 20
                Case -136 To -130.00001 ' Mackenzie Delta 
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 19
                    rsrv.SubAreaCode = 19
                Case -130 To -120.00001 '  Davis Strait
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 23
                    rsrv.SubAreaCode = 23
                Case -120 To -110.00001 ' Frobisher Bay
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 24
                    rsrv.SubAreaCode = 24
                ' From -110 to -61 every band is SeismicRegion 34, with GeoAreaCode stepping
                ' through 438, 439, 441, 440, 443, 445 and 446. The codes are not in ascending
                ' order along the longitude, so no arithmetic on the code predicts its neighbour.
                Case -110 To -102.00001 ' Chile
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 438
                    rsrv.SubAreaCode = 438
                Case -102 To -90.00001 ' Chile
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 439
                    rsrv.SubAreaCode = 439
                Case -90 To -88.00001 ' Southeast Pacific
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 441
                    rsrv.SubAreaCode = 441
                Case -88 To -77.00001 ' Panama Basin
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 440
                    rsrv.SubAreaCode = 440
                Case -77 To -64.00001 ' Gulf of Panama
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 443
                    rsrv.SubAreaCode = 443
                Case -64 To -61.00001 ' Panama Basin
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 445
                    rsrv.SubAreaCode = 445
                Case -61 To -52.00001 ' Peru Trench
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 446
                    rsrv.SubAreaCode = 446
                ' GeoAreaCode 402 is used for both -52 to -37 and -31 to -8, with the 738 band
                ' between them. Editing one of the two 402 bands leaves the other unchanged, so
                ' the same code would then cover differently treated ranges.
                Case -52 To -37.00001 ' Panama Basin
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402
                Case -37 To -31.00001 ' Greenland Sea/Iceland Sea
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 738
                    rsrv.SubAreaCode = 738
                Case -31 To -8.00001 ' Panama Basin
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402
                Case -8 To -1.00001 ' Central Mediterranean
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 533
                    rsrv.SubAreaCode = 533
                ' This band spans zero. From here on, upper bounds are written as the next whole
                ' edge minus 0.00001 (7.99999 before 8); both this form and the negative .00001
                ' form are the last five-decimal value before the next edge. For example, 7.999995
                ' floors to 7.99999 and stays here, while 8 goes to the next Case.
                Case -1 To 7.99999 ' Gulf of Sidra
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 534
                    rsrv.SubAreaCode = 534
                Case 8 To 11.99999 ' Southeast Mediterranean
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 542
                    rsrv.SubAreaCode = 542
                Case 12 To 16.99999 ' Adriatic Sea
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 536
                    rsrv.SubAreaCode = 536
                Case 17 To 20.99999 ' Southern Mediterranean Sea
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 537
                    rsrv.SubAreaCode = 537
                Case 21 To 54.99999 ' Persian Gulf
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 724
                    rsrv.SubAreaCode = 724
                Case 55 To 62.99999 ' Gulf of Oman
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 335
                    rsrv.SubAreaCode = 335
                Case 63 To 101.99999 ' Area-181 protraction grid 20th order
                    rsrv.SeismicRegion = 28
                    rsrv.GeoAreaCode = 326
                    rsrv.SubAreaCode = 326
                ' The 102 and 113 bands carry no label but follow the same pattern: SeismicRegion
                ' 28, with GeoAreaCode one above the band before.
                Case 102 To 112.99999
                    rsrv.SeismicRegion = 28
                    rsrv.GeoAreaCode = 327
                    rsrv.SubAreaCode = 327
                Case 113 To 119.99999
                    rsrv.SeismicRegion = 28
                    rsrv.GeoAreaCode = 328
                    rsrv.SubAreaCode = 328
                Case 120 To 138.99999
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 656
                    rsrv.SubAreaCode = 656
                Case 139 To 154.99999 'Beaufort Sea 130N142W
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 663
                    rsrv.SubAreaCode = 663
                Case 155 To 160.99999 'Gulf of Anadyr
                    rsrv.SeismicRegion = 19
                    rsrv.GeoAreaCode = 217
                    rsrv.SubAreaCode = 217
                Case 161 To 163.99999 'Gulf of Olyutorskiy
                    rsrv.SeismicRegion = 19
                    rsrv.GeoAreaCode = 218
                    rsrv.SubAreaCode = 218
                ' This is the last band reached through the rounded path; the guard above floors
                ' only values below 170, and this band ends just below that edge.
                Case 164 To 169.99999 'Bering Sea 140N 170W 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 4
                    rsrv.SubAreaCode = 4

                ' Lon is not floored here, and the range is open-ended. 170, 179.9 and any value
                ' above 180 all land in this Case and get the same codes as the -180 band, so
                ' longitudes from 170 eastward share the westernmost band's codes.
                Case Is >= 170
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 3
                    rsrv.SubAreaCode = 3
            End Select
        Else ' GL Revison 
            ' Band edges and SeismicRegion values match the branch above case for case; only
            ' GeoAreaCode and SubAreaCode differ, and here they are no longer equal to each other.
            Select Case Lon

                ' Revised form of 3/3: GeoAreaCode 3 × 10 = 30 and SubAreaCode 3 × 100 + 1 = 301.
                ' Every Case below follows the same rule; for example, 724 becomes 7240 and 72401.
                Case -180 To -172.00001 'Northwest Atlantic
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 30
                    rsrv.SubAreaCode = 301
                Case -172 To -167.00001 'West Aleutian
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 80
                    rsrv.SubAreaCode = 801
                Case -167 To -163.00001 'Northwest Atlantic
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 30
                    rsrv.SubAreaCode = 301
                Case -163 To -162.00001 ' Norton Sound 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 110
                    rsrv.SubAreaCode = 1101
                Case -162 To -155.00001 ' Central Aleutian 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 120
                    rsrv.SubAreaCode = 1201
                Case -155 To -151.00001 ' Central Aleutian 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 130
                    rsrv.SubAreaCode = 1301
                Case -151 To -142.00001 ' Gulf of Alaska
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 150
                    rsrv.SubAreaCode = 1501
                Case -142 To -136.00001 ' Gulf of Alaska
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 200
                    rsrv.SubAreaCode = 2001
                Case -136 To -130.00001 ' Mackenzie Delta 
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 190
                    rsrv.SubAreaCode = 1901
                Case -130 To -120.00001 '  Davis Strait
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 230
                    rsrv.SubAreaCode = 2301
                Case -120 To -110.00001 ' Frobisher Bay
                    rsrv.SeismicRegion = 2
                    rsrv.GeoAreaCode = 240
                    rsrv.SubAreaCode = 2401
                Case -110 To -102.00001 ' Chile
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4380
                    rsrv.SubAreaCode = 43801
                Case -102 To -90.00001 ' Chile
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4390
                    rsrv.SubAreaCode = 43901
                Case -90 To -88.00001 ' Southeast Pacific
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4410
                    rsrv.SubAreaCode = 44101
                Case -88 To -77.00001 ' Panama Basin
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4400
                    rsrv.SubAreaCode = 44001
                Case -77 To -64.00001 ' Gulf of Panama
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4430
                    rsrv.SubAreaCode = 44301
                Case -64 To -61.00001 ' Panama Basin
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4450
                    rsrv.SubAreaCode = 44501
                Case -61 To -52.00001 ' Peru Trench
                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 4460
                    rsrv.SubAreaCode = 44601
                Case -52 To -37.00001 ' Panama Basin
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201
                Case -37 To -31.00001 ' Greenland Sea/Iceland Sea
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 7380
                    rsrv.SubAreaCode = 73801
                Case -31 To -8.00001 ' Panama Basin
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201
                Case -8 To -1.00001 ' Central Mediterranean
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 5330
                    rsrv.SubAreaCode = 53301
                Case -1 To 7.99999 ' Gulf of Sidra
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 5340
                    rsrv.SubAreaCode = 53401
                Case 8 To 11.99999 ' Southeast Mediterranean
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 5420
                    rsrv.SubAreaCode = 54201
                Case 12 To 16.99999 ' Adriatic Sea
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 5360
                    rsrv.SubAreaCode = 53601
                Case 17 To 20.99999 ' Southern Mediterranean Sea
                    rsrv.SeismicRegion = 36
                    rsrv.GeoAreaCode = 5370
                    rsrv.SubAreaCode = 53701
                Case 21 To 54.99999 ' Persian Gulf
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 7240
                    rsrv.SubAreaCode = 72401
                Case 55 To 62.99999 ' Gulf of Oman
                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 3350
                    rsrv.SubAreaCode = 33501
                Case 63 To 101.99999 ' Area-181 protraction grid 20th order
                    rsrv.SeismicRegion = 28
                    rsrv.GeoAreaCode = 3260
                    rsrv.SubAreaCode = 32601
                Case 102 To 112.99999
                    rsrv.SeismicRegion = 28
                    rsrv.GeoAreaCode = 3270
                    rsrv.SubAreaCode = 32701
                Case 113 To 119.99999
                    rsrv.SeismicRegion = 28
                    rsrv.GeoAreaCode = 3280
                    rsrv.SubAreaCode = 32801
                Case 120 To 138.99999
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 6560
                    rsrv.SubAreaCode = 65601
                Case 139 To 154.99999 'Beaufort Sea 130N142W
                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 6630
                    rsrv.SubAreaCode = 66301
                Case 155 To 160.99999 'Gulf of Anadyr
                    rsrv.SeismicRegion = 19
                    rsrv.GeoAreaCode = 2170
                    rsrv.SubAreaCode = 21701
                Case 161 To 163.99999 'Gulf of Olyutorskiy
                    rsrv.SeismicRegion = 19
                    rsrv.GeoAreaCode = 2180
                    rsrv.SubAreaCode = 21801
                Case 164 To 169.99999 'Bering Sea 140N 170W 
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 40
                    rsrv.SubAreaCode = 401

                ' Like its counterpart in the first branch, this open-ended Case catches every Lon
                ' of 170 or more, unrounded, and repeats the 30/301 codes of the -180 band.
                Case Is >= 170
                    rsrv.SeismicRegion = 1
                    rsrv.GeoAreaCode = 30
                    rsrv.SubAreaCode = 301

            End Select
        End If
        ' At most one Case has written the three fields by this point. Nothing else in the method
        ' keeps a reference to rsrv after it is returned.
        Return rsrv
    End Function

#End Region

End Class
