Partial Public Class MireZa

    ''' <summary>
    ''' The band bounds here must stay identical to the bounds in the GLRegions table below, since GLRegions
    ''' only changes which codes are returned. Adding or moving a band means editing both Select
    ''' blocks.
    ''' </summary>
    Private Function N575To580(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes ' Seismic Region from EGL Code 49 Seismic Region Table

        Dim rs As New RegionCodes

        ' Bands are listed to 5 decimals, so Lon is floored to that step before matching.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        If Not GLRegions Then
            ' In the coarse set, SubAreaCode always equals GeoAreaCode. Only the GLRegions set gives a
            ' distinct sub-area code.
            Select Case Lon
                ' Each band starts on a whole degree and ends 0.00001 below the next band's start,
                ' so a whole-degree boundary such as -172 belongs to the band that follows it. The
                ' D suffix keeps the upper bounds as Decimal literals, so Lon is compared exactly
                ' rather than through Double.
                Case -180 To -172.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 3 : rs.SubAreaCode = 3 'Alaska-Aleutian Islands (Eastern), 180 to 172 W
                Case -172 To -167.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 8 : rs.SubAreaCode = 8 'Alaska-Aleutian Islands (Central), 172 W to 167 W
                ' This band returns the same codes as -180 to -172, while -172 to -167 between
                ' them returns code 8.
                Case -167 To -163.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 3 : rs.SubAreaCode = 3 'Alaska-Aleutian Islands (Western), 167 W to 163 W
                Case -163 To -159.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 11 : rs.SubAreaCode = 11 'Alaska Peninsula, 163 W to 159 W
                Case -159 To -155.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 12 : rs.SubAreaCode = 12 'South Alaska - West, 159 W to 155 W
                Case -155 To -151.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 13 : rs.SubAreaCode = 13 'South Alaska - Central, 155 W to 151 W
                Case -151 To -142.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 15 : rs.SubAreaCode = 15 'South Alaska - East, 151 W to 142 W
                Case -142 To -137.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 20 : rs.SubAreaCode = 20 'Southwest British Columbia, 142 W to 137 W
                Case -137 To -132.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 19 : rs.SubAreaCode = 19 'Northwest British Columbia, 137 W to 132 W
                Case -132 To -120.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 23 : rs.SubAreaCode = 23 'Washington Coast, 132 W to 120 W
                Case -120 To -110.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 24 : rs.SubAreaCode = 24 'Northern Rocky Mountains - Idaho Panhandle, 120 W to 110 W 
                Case -110 To -102.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 438 : rs.SubAreaCode = 438 'Idaho Southern Panhandle to Utah, 110 W to 102 W
                Case -102 To -90.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 439 : rs.SubAreaCode = 439 'Sevier Valley, Utah to North Dakota, 102 W to 90 W
                Case -90 To -78.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 440 : rs.SubAreaCode = 440 'North Central States, 90 W to 78 W
                Case -78 To -64.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 443 : rs.SubAreaCode = 443 'Central states of the Central US, 78 W to 64 W
                Case -64 To -61.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 445 : rs.SubAreaCode = 445 'St. Lawrence Valley, 64 W to 61 W
                Case -61 To -52.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 446 : rs.SubAreaCode = 446 'Gaspe Peninsula, 61 W to 52 W
                ' Code 402 covers this band and also -30 to -8, with 738 in between. Codes are not
                ' unique per band, so a code cannot be mapped back to one longitude range.
                Case -52 To -37.00001D : rs.SeismicRegion = 32 : rs.GeoAreaCode = 402 : rs.SubAreaCode = 402 'St. Anthony Fault, Labrador, 52 W to 37 W
                Case -37 To -30.00001D : rs.SeismicRegion = 32 : rs.GeoAreaCode = 738 : rs.SubAreaCode = 738 'St. Anthony Fault, Labrador to St. George Bank, 37 W to 30 W
                Case -30 To -8.00001D : rs.SeismicRegion = 32 : rs.GeoAreaCode = 402 : rs.SubAreaCode = 402 'St. Anthony Fault, Labrador, 30 W to 8 W
                Case -8 To -1.00001D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 533 : rs.SubAreaCode = 533 'Longitudinal Valley Area, 8 W to 1 W
                Case -1 To 7.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 534 : rs.SubAreaCode = 534 'East Africa, 1 W to 8 E
                Case 8 To 10.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 542 : rs.SubAreaCode = 542 'Cameroon and Guinea Gulf Area, 8 E to 11 E
                Case 11 To 16.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 536 : rs.SubAreaCode = 536 'West and Central Africa, 11 E to 17 E
                Case 17 To 20.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 537 : rs.SubAreaCode = 537 'Southern Africa I., 17 E to 21 E
                Case 21 To 54.99999D : rs.SeismicRegion = 49 : rs.GeoAreaCode = 724 : rs.SubAreaCode = 724 'Southern Africa II and Agulhas Plateau, Horn of Africa, 21 E to 55 E
                Case 55 To 62.99999D : rs.SeismicRegion = 29 : rs.GeoAreaCode = 335 : rs.SubAreaCode = 335 'Southern Madagascar and Southwest Indian ridge 55 E to 63 E
                Case 63 To 101.99999D : rs.SeismicRegion = 28 : rs.GeoAreaCode = 326 : rs.SubAreaCode = 326 'Southeast Indian ridge and East Australian - Antarctic Plate, 63 E to 102 E
                Case 102 To 112.99999D : rs.SeismicRegion = 28 : rs.GeoAreaCode = 327 : rs.SubAreaCode = 327 'Banda Sea Area, 102 E to 113 E
                Case 113 To 119.99999D : rs.SeismicRegion = 28 : rs.GeoAreaCode = 328 : rs.SubAreaCode = 328 'Southern Sulawesi, 113 E to 120 E
                Case 120 To 140.99999D : rs.SeismicRegion = 41 : rs.GeoAreaCode = 656 : rs.SubAreaCode = 656 'Mindanao, Philippines, 120 E to 141 E
                Case 141 To 155.99999D : rs.SeismicRegion = 41 : rs.GeoAreaCode = 663 : rs.SubAreaCode = 663 'Western Solomon Islands, 141 E to 156 E
                Case 156 To 161.99999D : rs.SeismicRegion = 19 : rs.GeoAreaCode = 217 : rs.SubAreaCode = 217 'Fiji Islands, 156 E to 162 E
                Case 162 To 163.99999D : rs.SeismicRegion = 19 : rs.GeoAreaCode = 218 : rs.SubAreaCode = 218 'Tonga Islands, 162 E to 164 E
                ' This open-ended case catches everything from 164 up, including values past 180.
                ' It returns the same codes as the -180 band, so the zone wraps across the
                ' antimeridian and both 180 and -180 give code 3.
                Case Is >= 164 : rs.SeismicRegion = 1 : rs.GeoAreaCode = 3 : rs.SubAreaCode = 3 'Alaska-Aleutian Islands (Eastern), 164 E to 180
            End Select
        Else
            Select Case Lon
                ' The fine code set is derived from the coarse one: GeoAreaCode is the coarse code
                ' times 10, and SubAreaCode is the coarse code times 100 plus 1. For example,
                ' coarse 438 becomes 4380 and 43801, and coarse 3 becomes 30 and 301.
                Case -180 To -172.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 30 : rs.SubAreaCode = 301  'Alaska-Aleutian Islands (Eastern), 180 to 172 W
                Case -172 To -167.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 80 : rs.SubAreaCode = 801  'Alaska-Aleutian Islands (Central), 172 W to 167 W
                Case -167 To -163.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 30 : rs.SubAreaCode = 301  'Alaska-Aleutian Islands (Western), 167 W to 163 W
                Case -163 To -159.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 110 : rs.SubAreaCode = 1101  'Alaska Peninsula, 163 W to 159 W
                Case -159 To -155.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 120 : rs.SubAreaCode = 1201  'South Alaska - West, 159 W to 155 W
                Case -155 To -151.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 130 : rs.SubAreaCode = 1301  'South Alaska - Central, 155 W to 151 W
                Case -151 To -142.00001D : rs.SeismicRegion = 1 : rs.GeoAreaCode = 150 : rs.SubAreaCode = 1501  'South Alaska - East, 151 W to 142 W
                Case -142 To -137.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 200 : rs.SubAreaCode = 2001  'Southwest British Columbia, 142 W to 137 W
                Case -137 To -132.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 190 : rs.SubAreaCode = 1901  'Northwest British Columbia, 137 W to 132 W
                Case -132 To -120.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 230 : rs.SubAreaCode = 2301  'Washington Coast, 132 W to 120 W
                Case -120 To -110.00001D : rs.SeismicRegion = 2 : rs.GeoAreaCode = 240 : rs.SubAreaCode = 2401  'Northern Rocky Mountains - Idaho Panhandle, 120 W to 110 W 
                Case -110 To -102.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 4380 : rs.SubAreaCode = 43801  'Idaho Southern Panhandle to Utah, 110 W to 102 W
                Case -102 To -90.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 4390 : rs.SubAreaCode = 43901  'Sevier Valley, Utah to North Dakota, 102 W to 90 W
                Case -90 To -78.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 4400 : rs.SubAreaCode = 44001  'North Central States, 90 W to 78 W
                Case -78 To -64.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 4430 : rs.SubAreaCode = 44301  'Central states of the Central US, 78 W to 64 W
                Case -64 To -61.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 4450 : rs.SubAreaCode = 44501  'St. Lawrence Valley, 64 W to 61 W
                Case -61 To -52.00001D : rs.SeismicRegion = 34 : rs.GeoAreaCode = 4460 : rs.SubAreaCode = 44601  'Gaspe Peninsula, 61 W to 52 W
                Case -52 To -37.00001D : rs.SeismicRegion = 32 : rs.GeoAreaCode = 4020 : rs.SubAreaCode = 40201  'St. Anthony Fault, Labrador, 52 W to 37 W
                Case -37 To -30.00001D : rs.SeismicRegion = 32 : rs.GeoAreaCode = 7380 : rs.SubAreaCode = 73801  'St. Anthony Fault, Labrador to St. George Bank, 37 W to 30 W
                Case -30 To -8.00001D : rs.SeismicRegion = 32 : rs.GeoAreaCode = 4020 : rs.SubAreaCode = 40201  'St. Anthony Fault, Labrador, 30 W to 8 W
                Case -8 To -1.00001D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 5330 : rs.SubAreaCode = 53301  'Longitudinal Valley Area, 8 W to 1 W
                Case -1 To 7.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 5340 : rs.SubAreaCode = 53401  'East Africa, 1 W to 8 E
                Case 8 To 10.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 5420 : rs.SubAreaCode = 54201  'Cameroon and Guinea Gulf Area, 8 E to 11 E
                Case 11 To 16.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 5360 : rs.SubAreaCode = 53601  'West and Central Africa, 11 E to 17 E
                Case 17 To 20.99999D : rs.SeismicRegion = 36 : rs.GeoAreaCode = 5370 : rs.SubAreaCode = 53701  'Southern Africa I., 17 E to 21 E
                Case 21 To 54.99999D : rs.SeismicRegion = 49 : rs.GeoAreaCode = 7240 : rs.SubAreaCode = 72401  'Southern Africa II and Agulhas Plateau, Horn of Africa, 21 E to 55 E
                Case 55 To 62.99999D : rs.SeismicRegion = 29 : rs.GeoAreaCode = 3350 : rs.SubAreaCode = 33501  'Southern Madagascar and Southwest Indian ridge 55 E to 63 E
                Case 63 To 101.99999D : rs.SeismicRegion = 28 : rs.GeoAreaCode = 3260 : rs.SubAreaCode = 32601  'Southeast Indian ridge and East Australian - Antarctic Plate, 63 E to 102 E
                Case 102 To 112.99999D : rs.SeismicRegion = 28 : rs.GeoAreaCode = 3270 : rs.SubAreaCode = 32701  'Banda Sea Area, 102 E to 113 E
                Case 113 To 119.99999D : rs.SeismicRegion = 28 : rs.GeoAreaCode = 3280 : rs.SubAreaCode = 32801  'Southern Sulawesi, 113 E to 120 E
                Case 120 To 140.99999D : rs.SeismicRegion = 41 : rs.GeoAreaCode = 6560 : rs.SubAreaCode = 65601  'Mindanao, Philippines, 120 E to 141 E
                Case 141 To 155.99999D : rs.SeismicRegion = 41 : rs.GeoAreaCode = 6630 : rs.SubAreaCode = 66301  'Western Solomon Islands, 141 E to 156 E
                Case 156 To 161.99999D : rs.SeismicRegion = 19 : rs.GeoAreaCode = 2170 : rs.SubAreaCode = 21701  'Fiji Islands, 156 E to 162 E
                Case 162 To 163.99999D : rs.SeismicRegion = 19 : rs.GeoAreaCode = 2180 : rs.SubAreaCode = 21801  'Tonga Islands, 162 E to 164 E
                Case Is >= 164 : rs.SeismicRegion = 1 : rs.GeoAreaCode = 30 : rs.SubAreaCode = 301  'Alaska-Aleutian Islands (Eastern), 164 E to 180
            End Select
        End If
        ' A Lon below -180 matches no case, so rs is returned as New RegionCodes left it, with none of
        ' its codes set here.
        Return rs

    End Function

End Class
