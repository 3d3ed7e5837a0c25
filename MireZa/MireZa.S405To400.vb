Partial Public Class MireZa

    ''' <summary>
    ''' Each call builds a new RegionCodes and returns it with the three codes set for the band containing
    ''' Lon. Lon is in degrees, with bands running from -180 eastward. Nothing is shared between
    ''' calls.
    ''' </summary>
    Private Function S405To400(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        '''  * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        '''   Function Name:      S405To400
        '''
        '''   Description:
        '''                       The function takes the longitude and transforms it into the
        '''                       geographically dependent reporting variables.

        '''                       These variables are:
        '''                       RF Seismic Subject Region
        '''                       RF Geographic Area
        '''                       RF Geographic Subarea

        '''                       These are attributes of the RF Seismic Subject Region

        '''                       The 'GLRegions' boolean variable serves as a flag. The GLRegions flag shows if
        '''                       the original area or expanded areas are to be used.

        '''                       The function returns an RegionCodes object a Class used to store the
        '''                       Seismic Subject Region, Geographic Area and Subarea in a vector
        '''                       class. It consists of three integer Codes, each representing a
        '''                       seismic region, major geographic area and geographic subarea.

        '''                       Parameters:
        '''                       Lon -> The longitude which has been used to lookup the values.
        '''                       GLRegions -> flag for checking if the original of the extended areas are
        '''                              to be looked up.

        '''   Date created:       10-25-2013
        '''  * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *


        Dim RSpot As New RegionCodes

        ' Bands are listed to five decimals, so Lon is first cut down to five decimals.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' With GLRegions False the original table is used, in which SubAreaCode always equals
        ' GeoAreaCode. With GLRegions True the extended table below is used.
        If (Not GLRegions) Then

            '''                  *** longitude in degrees ***
            '''              [Color -> Blue]     RF Geographic Area
            '''                                  Major Areas [GEO]
            '''              [Color -> Teal]     RF Geographic Subarea [SUB-GEO]

            Select Case Lon
                ' Each band starts at a whole degree and ends 0.00001 below the next band's start.
                ' For example, -174 falls in the next band, not this one. Select Case takes the
                ' first matching range, but no two ranges here overlap, so their order does not
                ' change the result.
                Case -180 To -174.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 688
                    RSpot.SubAreaCode = 688
                Case -174 To -117.00001D
                    RSpot.SeismicRegion = 39
                    RSpot.GeoAreaCode = 632
                    RSpot.SubAreaCode = 632
                Case -117 To -105.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 684
                    RSpot.SubAreaCode = 684
                Case -105 To -95.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 692
                    RSpot.SubAreaCode = 692
                Case -95 To -92.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 756
                    RSpot.SubAreaCode = 756
                Case -92 To -85.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 686
                    RSpot.SubAreaCode = 686
                Case -85 To -81.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 683
                    RSpot.SubAreaCode = 683
                Case -81 To -74.00001D
                    RSpot.SeismicRegion = 9
                    RSpot.GeoAreaCode = 143
                    RSpot.SubAreaCode = 143
                Case -74 To -73.00001D
                    RSpot.SeismicRegion = 8
                    RSpot.GeoAreaCode = 135
                    RSpot.SubAreaCode = 135
                Case -73 To -72.00001D
                    RSpot.SeismicRegion = 8
                    RSpot.GeoAreaCode = 136
                    RSpot.SubAreaCode = 136
                Case -72 To -71.00001D
                    RSpot.SeismicRegion = 9
                    RSpot.GeoAreaCode = 145
                    RSpot.SubAreaCode = 145
                Case -71 To -62.00001D
                    RSpot.SeismicRegion = 9
                    RSpot.GeoAreaCode = 146
                    RSpot.SubAreaCode = 146
                Case -62 To -21.00001D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 409
                    RSpot.SubAreaCode = 409

                Case -21 To -16.00001D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 410
                    RSpot.SubAreaCode = 410
                Case -16 To -6.00001D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 411
                    RSpot.SubAreaCode = 411
                ' This band is not next to the -62 to -21.00001 band, yet it reuses that band's
                ' codes (32, 409).
                Case -6 To 14.99999D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 409
                    RSpot.SubAreaCode = 409
                Case 15 To 34.99999D
                    RSpot.SeismicRegion = 37
                    RSpot.GeoAreaCode = 587
                    RSpot.SubAreaCode = 587
                Case 35 To 39.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 425
                    RSpot.SubAreaCode = 425
                Case 40 To 49.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 428
                    RSpot.SubAreaCode = 428
                ' This band reuses the codes of the 35 to 39.99999 band (33, 425), although the 40
                ' to 49.99999 band lies between them.
                Case 50 To 71.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 425
                    RSpot.SubAreaCode = 425
                Case 72 To 83.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 429
                    RSpot.SubAreaCode = 429

                Case 84 To 104.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 435
                    RSpot.SubAreaCode = 435


                Case 105 To 113.99999D
                    RSpot.SeismicRegion = 38
                    RSpot.GeoAreaCode = 598
                    RSpot.SubAreaCode = 598
                Case 114 To 141.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 437
                    RSpot.SubAreaCode = 437

                Case 142 To 148.99999D
                    RSpot.SeismicRegion = 38
                    RSpot.GeoAreaCode = 608
                    RSpot.SubAreaCode = 608
                Case 149 To 164.99999D
                    RSpot.SeismicRegion = 38
                    RSpot.GeoAreaCode = 610
                    RSpot.SubAreaCode = 610
                Case 165 To 172.99999D
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 161
                    RSpot.SubAreaCode = 161
                Case 173 To 174.99999D
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 163
                    RSpot.SubAreaCode = 163
                Case 175 To 176.99999D
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 159
                    RSpot.SubAreaCode = 159
                ' This case has no upper bound, so every value of 177 or more gets these codes,
                ' including values above 180.
                Case Is >= 177
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 160
                    RSpot.SubAreaCode = 160

            End Select
        Else
            '************************** Extended areas *****************************

            Select Case Lon
                ' In this table most areas are the original code times ten, and the subarea is
                ' that value times ten plus one. For example, 688 becomes 6880 and 68801. The
                ' bands from 172 up do not follow this pattern.
                Case -180 To -174.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 6880
                    RSpot.SubAreaCode = 68801
                Case -174 To -117.00001D
                    RSpot.SeismicRegion = 39
                    RSpot.GeoAreaCode = 6320
                    RSpot.SubAreaCode = 63201
                Case -117 To -105.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 6840
                    RSpot.SubAreaCode = 68401

                Case -105 To -95.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 6920
                    RSpot.SubAreaCode = 69201

                Case -95 To -92.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 7560
                    RSpot.SubAreaCode = 75601

                Case -92 To -85.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 6860
                    RSpot.SubAreaCode = 68601


                Case -85 To -81.00001D
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 6830
                    RSpot.SubAreaCode = 68301


                Case -81 To -74.00001D
                    RSpot.SeismicRegion = 9
                    RSpot.GeoAreaCode = 1430
                    RSpot.SubAreaCode = 14301

                Case -74 To -73.00001D
                    RSpot.SeismicRegion = 8
                    RSpot.GeoAreaCode = 1350
                    RSpot.SubAreaCode = 13501

                Case -73 To -72.00001D
                    RSpot.SeismicRegion = 8
                    RSpot.GeoAreaCode = 1360
                    RSpot.SubAreaCode = 13601

                Case -72 To -71.00001D
                    RSpot.SeismicRegion = 9
                    RSpot.GeoAreaCode = 1450
                    RSpot.SubAreaCode = 14501

                Case -71 To -62.00001D
                    RSpot.SeismicRegion = 9
                    RSpot.GeoAreaCode = 1460
                    RSpot.SubAreaCode = 14601


                Case -62 To -21.00001D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 4090
                    RSpot.SubAreaCode = 40901

                Case -21 To -16.00001D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 4100
                    RSpot.SubAreaCode = 41001

                Case -16 To -6.00001D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 4110
                    RSpot.SubAreaCode = 41101

                Case -6 To 14.99999D
                    RSpot.SeismicRegion = 32
                    RSpot.GeoAreaCode = 4090
                    RSpot.SubAreaCode = 40901

                Case 15 To 34.99999D
                    RSpot.SeismicRegion = 37
                    RSpot.GeoAreaCode = 5870
                    RSpot.SubAreaCode = 58701

                Case 35 To 39.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 4250
                    RSpot.SubAreaCode = 42501

                Case 40 To 49.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 4280
                    RSpot.SubAreaCode = 42801

                Case 50 To 71.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 4250
                    RSpot.SubAreaCode = 42501

                Case 72 To 83.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 4290
                    RSpot.SubAreaCode = 42901

                Case 84 To 104.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 4350
                    RSpot.SubAreaCode = 43501

                Case 105 To 113.99999D
                    RSpot.SeismicRegion = 38
                    RSpot.GeoAreaCode = 5980
                    RSpot.SubAreaCode = 59801

                Case 114 To 141.99999D
                    RSpot.SeismicRegion = 33
                    RSpot.GeoAreaCode = 4370
                    RSpot.SubAreaCode = 43701

                Case 142 To 148.99999D
                    RSpot.SeismicRegion = 38
                    RSpot.GeoAreaCode = 6080
                    RSpot.SubAreaCode = 60801

                ' From 149 on, the band edges differ from the original table. This band reaches
                ' 171.99999, where the original one stopped at 164.99999.
                Case 149 To 171.99999D
                    RSpot.SeismicRegion = 38
                    RSpot.GeoAreaCode = 6100
                    RSpot.SubAreaCode = 61001

                ' These codes (1580, 1592, 1593) do not appear in the original table and cannot be
                ' derived from it. Their subarea codes also do not follow the times-ten-plus-one
                ' pattern: 15924 and 15933 are not 1592*10+1 or 1593*10+1.
                Case 172 To 172.99999D
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 1580
                    RSpot.SubAreaCode = 15801

                Case 173 To 175.79999D
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 1592
                    RSpot.SubAreaCode = 15924

                ' This is the only band edge that is not a whole degree. The previous band ends at
                ' 175.79999, so 175.8 begins this one.
                Case 175.8D To 178.99999D
                    RSpot.SeismicRegion = 11
                    RSpot.GeoAreaCode = 1593
                    RSpot.SubAreaCode = 15933

                ' Lon of 179 or more gets the same codes as the -180 to -174.00001 band (43, 6880,
                ' 68801), so the same codes appear on both sides of 180. In the original table,
                ' the band from 177 up gives area 11 instead.
                Case Is >= 179
                    RSpot.SeismicRegion = 43
                    RSpot.GeoAreaCode = 6880
                    RSpot.SubAreaCode = 68801

            End Select

        End If
        ' If Lon matches no case in the chosen table, for example a value below -180, none of the
        ' three codes is set here. RSpot is then returned exactly as New RegionCodes left it.
        Return RSpot
    End Function

End Class
