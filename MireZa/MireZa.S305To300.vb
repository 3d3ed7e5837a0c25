' Classifies a longitude within one latitude band into a seismic region number, a geographic area
' code and a sub-area code. The longitude is first floored to five decimals. It is then matched
' against one of two Select Case tables of whole-degree bands, chosen by the GLRegions flag, and
' the codes of the band it falls in are returned. Nothing is shared with other members, and each
' call builds its own RegionCodes value. The two tables use the same band edges and seismic
' regions from -170 upward and differ only at the western end.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to seismic region, geographic area and sub-area codes for one latitude
    ''' band. When GLRegions is False the basic set is returned, with the area and sub-area codes always
    ''' equal. When True the detailed set is returned, whose sub-area code is the area code times
    ''' ten plus one. For example, Lon = 20 gives 37/584/584, or 37/5840/58401 when detailed.
    ''' </summary>
    Private Function S305To300(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' The arm that matches fills this one value and returns it at once, so no later arm is
        ' tested.
        Dim rsg As New RegionCodes
        ' Multiplying by 100000, flooring and dividing back truncates toward negative infinity at
        ' the fifth decimal, so the value can be compared with bounds ending in .00001 or .99999
        ' without slipping between two bands. For example, 14.999995 becomes 1499999.5, floors to
        ' 1499999 and comes back as 14.99999, which matches the -9 to 14.99999 band instead of
        ' falling through before 15. Lon is ByVal, so the caller's value is unchanged.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' False selects the basic table with three-digit area codes, and True selects the detailed
        ' table with four-digit area and five-digit sub-area codes.
        If Not GLRegions Then
            Select Case Lon
                ' Each band runs from its whole-degree start to 0.00001 short of the next start,
                ' and Case ranges include both ends, so bands never overlap. Lon is floored to
                ' five decimals first, so a value such as -179.000005 lands on such an end.
                Case -180 To -179.00001D
                    ' At the basic west end, -180 up to -179 and -177 up to -170 both give area
                    ' 177, and the band between them is area 178. So Lon = -178.5 gives
                    ' 12/178/178, while -175 gives 12/177/177.
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 177 : rsg.SubAreaCode = 177 : Return rsg
                Case -179 To -177.00001D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 178 : rsg.SubAreaCode = 178 : Return rsg
                Case -177 To -170.00001D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 177 : rsg.SubAreaCode = 177 : Return rsg
                Case -170 To -120.00001D
                    ' This fifty-degree band is the only one in the table mapped to seismic region
                    ' 39.
                    rsg.SeismicRegion = 39 : rsg.GeoAreaCode = 632 : rsg.SubAreaCode = 632 : Return rsg
                Case -120 To -115.00001D
                    ' Region 43 covers four adjacent bands from -120 up to -77, which differ only
                    ' by area code: 684, 685, 686 and 683.
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 684 : rsg.SubAreaCode = 684 : Return rsg
                Case -115 To -102.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 685 : rsg.SubAreaCode = 685 : Return rsg
                Case -102 To -100.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 686 : rsg.SubAreaCode = 686 : Return rsg
                Case -100 To -77.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 683 : rsg.SubAreaCode = 683 : Return rsg
                Case -77 To -72.00001D
                    ' Region 8 spans eight bands from -77 up to -56, and -72 to -71 and -67 to -66
                    ' are each one degree wide. So Lon = -71.5 gives area 135, while -70.5 gives
                    ' 127.
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 134 : rsg.SubAreaCode = 134 : Return rsg
                Case -72 To -71.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 135 : rsg.SubAreaCode = 135 : Return rsg
                Case -71 To -69.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 127 : rsg.SubAreaCode = 127 : Return rsg
                Case -69 To -67.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 137 : rsg.SubAreaCode = 137 : Return rsg
                Case -67 To -66.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 138 : rsg.SubAreaCode = 138 : Return rsg
                Case -66 To -62.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 141 : rsg.SubAreaCode = 141 : Return rsg
                Case -62 To -58.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 133 : rsg.SubAreaCode = 133 : Return rsg
                Case -58 To -56.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 142 : rsg.SubAreaCode = 142 : Return rsg
                Case -56 To -49.00001D
                    rsg.SeismicRegion = 35 : rsg.GeoAreaCode = 528 : rsg.SubAreaCode = 528 : Return rsg
                ' Area 409 lies on both sides of the -18 to -9 band, which is set apart as 410.
                ' Lon = -10 gives 32/410/410, while -20 and 0 both give 32/409/409.
                Case -49 To -18.00001D
                    rsg.SeismicRegion = 32 : rsg.GeoAreaCode = 409 : rsg.SubAreaCode = 409 : Return rsg
                Case -18 To -9.00001D
                    rsg.SeismicRegion = 32 : rsg.GeoAreaCode = 410 : rsg.SubAreaCode = 410 : Return rsg
                Case -9 To 14.99999D
                    rsg.SeismicRegion = 32 : rsg.GeoAreaCode = 409 : rsg.SubAreaCode = 409 : Return rsg
                ' Area 587 likewise lies on both sides of 584: 15 up to 17 and 32 up to 35 both
                ' give 587, and the band between gives 584.
                Case 15 To 16.99999D
                    rsg.SeismicRegion = 37 : rsg.GeoAreaCode = 587 : rsg.SubAreaCode = 587 : Return rsg
                Case 17 To 31.99999D
                    rsg.SeismicRegion = 37 : rsg.GeoAreaCode = 584 : rsg.SubAreaCode = 584 : Return rsg
                Case 32 To 34.99999D
                    rsg.SeismicRegion = 37 : rsg.GeoAreaCode = 587 : rsg.SubAreaCode = 587 : Return rsg
                ' Region 33 runs from 35 up to 105. Area 425 is split by the 58 to 62 band as 428,
                ' and the region then ends with 429 and the wide 434 band.
                Case 35 To 57.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 425 : rsg.SubAreaCode = 425 : Return rsg
                Case 58 To 61.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 428 : rsg.SubAreaCode = 428 : Return rsg
                Case 62 To 73.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 425 : rsg.SubAreaCode = 425 : Return rsg
                Case 74 To 78.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 429 : rsg.SubAreaCode = 429 : Return rsg
                Case 79 To 104.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 434 : rsg.SubAreaCode = 434 : Return rsg
                ' Region 38 covers seven bands from 105 up to 173, each with its own area code.
                Case 105 To 113.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 589 : rsg.SubAreaCode = 589 : Return rsg
                Case 114 To 128.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 590 : rsg.SubAreaCode = 590 : Return rsg
                Case 129 To 140.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 592 : rsg.SubAreaCode = 592 : Return rsg
                Case 141 To 151.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 601 : rsg.SubAreaCode = 601 : Return rsg
                Case 152 To 154.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 604 : rsg.SubAreaCode = 604 : Return rsg
                Case 155 To 164.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 605 : rsg.SubAreaCode = 605 : Return rsg
                Case 165 To 172.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 607 : rsg.SubAreaCode = 607 : Return rsg
                Case 173 To 177.99999D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 176 : rsg.SubAreaCode = 176 : Return rsg
                ' This arm has no upper bound, so 180 and anything above it still resolve, here to
                ' area 177, the same code as -180 up to -179 at the other end. Lon = 185 gives
                ' 12/177/177.
                Case Is >= 178
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 177 : rsg.SubAreaCode = 177 : Return rsg
            End Select
        Else
            ' From -170 upward this table has the same band edges and seismic regions as the basic
            ' one, and each area code is ten times the basic code; for example, 632 becomes 6320
            ' with sub-area 63201.
            Select Case Lon
                ' The detailed west end splits at -177 and -174 rather than -179 and -177, so the
                ' tables disagree here. Lon = -179.5 gives 177 basic but 1780 detailed, and -172
                ' gives 177 basic but 1792 with sub-area 17921 detailed.
                Case -180 To -177.00001D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 1780 : rsg.SubAreaCode = 17801 : Return rsg
                Case -177 To -174.00001D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 1770 : rsg.SubAreaCode = 17701 : Return rsg
                ' Area 1792 has no basic counterpart, yet its sub-area still follows the rule 1792
                ' × 10 + 1 = 17921.
                Case -174 To -170.00001D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 1792 : rsg.SubAreaCode = 17921 : Return rsg
                Case -170 To -120.00001D
                    rsg.SeismicRegion = 39 : rsg.GeoAreaCode = 6320 : rsg.SubAreaCode = 63201 : Return rsg
                Case -120 To -115.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 6840 : rsg.SubAreaCode = 68401 : Return rsg
                Case -115 To -102.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 6850 : rsg.SubAreaCode = 68501 : Return rsg
                Case -102 To -100.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 6860 : rsg.SubAreaCode = 68601 : Return rsg
                Case -100 To -77.00001D
                    rsg.SeismicRegion = 43 : rsg.GeoAreaCode = 6830 : rsg.SubAreaCode = 68301 : Return rsg
                Case -77 To -72.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1340 : rsg.SubAreaCode = 13401 : Return rsg
                Case -72 To -71.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1350 : rsg.SubAreaCode = 13501 : Return rsg
                Case -71 To -69.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1270 : rsg.SubAreaCode = 12701 : Return rsg
                Case -69 To -67.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1370 : rsg.SubAreaCode = 13701 : Return rsg
                Case -67 To -66.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1380 : rsg.SubAreaCode = 13801 : Return rsg
                Case -66 To -62.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1410 : rsg.SubAreaCode = 14101 : Return rsg
                Case -62 To -58.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1330 : rsg.SubAreaCode = 13301 : Return rsg
                Case -58 To -56.00001D
                    rsg.SeismicRegion = 8 : rsg.GeoAreaCode = 1420 : rsg.SubAreaCode = 14201 : Return rsg
                Case -56 To -49.00001D
                    rsg.SeismicRegion = 35 : rsg.GeoAreaCode = 5280 : rsg.SubAreaCode = 52801 : Return rsg
                Case -49 To -18.00001D
                    rsg.SeismicRegion = 32 : rsg.GeoAreaCode = 4090 : rsg.SubAreaCode = 40901 : Return rsg
                Case -18 To -9.00001D
                    rsg.SeismicRegion = 32 : rsg.GeoAreaCode = 4100 : rsg.SubAreaCode = 41001 : Return rsg
                ' As in the basic table, 4090 lies on both sides of the 4100 band from -18 up to
                ' -9.
                Case -9 To 14.99999D
                    rsg.SeismicRegion = 32 : rsg.GeoAreaCode = 4090 : rsg.SubAreaCode = 40901 : Return rsg
                Case 15 To 16.99999D
                    rsg.SeismicRegion = 37 : rsg.GeoAreaCode = 5870 : rsg.SubAreaCode = 58701 : Return rsg
                Case 17 To 31.99999D
                    rsg.SeismicRegion = 37 : rsg.GeoAreaCode = 5840 : rsg.SubAreaCode = 58401 : Return rsg
                Case 32 To 34.99999D
                    rsg.SeismicRegion = 37 : rsg.GeoAreaCode = 5870 : rsg.SubAreaCode = 58701 : Return rsg
                Case 35 To 57.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 4250 : rsg.SubAreaCode = 42501 : Return rsg
                Case 58 To 61.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 4280 : rsg.SubAreaCode = 42801 : Return rsg
                Case 62 To 73.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 4250 : rsg.SubAreaCode = 42501 : Return rsg
                Case 74 To 78.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 4290 : rsg.SubAreaCode = 42901 : Return rsg
                Case 79 To 104.99999D
                    rsg.SeismicRegion = 33 : rsg.GeoAreaCode = 4340 : rsg.SubAreaCode = 43401 : Return rsg
                Case 105 To 113.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 5890 : rsg.SubAreaCode = 58901 : Return rsg
                Case 114 To 128.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 5900 : rsg.SubAreaCode = 59001 : Return rsg
                Case 129 To 140.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 5920 : rsg.SubAreaCode = 59201 : Return rsg
                Case 141 To 151.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 6010 : rsg.SubAreaCode = 60101 : Return rsg
                Case 152 To 154.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 6040 : rsg.SubAreaCode = 60401 : Return rsg
                Case 155 To 164.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 6050 : rsg.SubAreaCode = 60501 : Return rsg
                Case 165 To 172.99999D
                    rsg.SeismicRegion = 38 : rsg.GeoAreaCode = 6070 : rsg.SubAreaCode = 60701 : Return rsg
                ' The band from 173 up to 178 maps to 1760, ten times the basic 176.
                Case 173 To 177.99999D
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 1760 : rsg.SubAreaCode = 17601 : Return rsg
                ' This arm is open-ended like its basic counterpart, but the top end gives 1770,
                ' the code of -177 up to -174, not the 1780 of the -180 band. In the basic table
                ' both ends share 177.
                Case Is >= 178
                    rsg.SeismicRegion = 12 : rsg.GeoAreaCode = 1770 : rsg.SubAreaCode = 17701 : Return rsg
            End Select


        End If

        ' Reached only when Lon matched no arm, such as values below -180. The caller then gets
        ' an RegionCodes whose fields this method never set.
        Return rsg

    End Function


End Class
