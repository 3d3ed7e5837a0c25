' Picks region codes for one longitude inside a single latitude band, using one of two lookup
' tables chosen by a flag. The function creates one RegionCodes object, fills its three fields
' from the Select Case range that contains the longitude, and returns that object. The finer table
' has one more range than the basic one and moves several limits, mostly near the two ends of the
' span. It uses only its parameters and the new object, and reads or changes no other state of
' MireZa.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps one longitude in degrees to a seismic region, geographic area code and sub-area code
    ''' within a single latitude band. When GLRegions is False the basic scheme is used; when True, the
    ''' finer scheme with its own band limits.
    ''' </summary>
    Private Function S425To420(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Lon below -180 matches no case in either scheme, so this New RegionCodes is returned with
        ' whatever its constructor set.
        Dim OutRsrv As New RegionCodes

        ' Basic scheme. Each Case range includes both of its limits. Upper limits such as
        ' -170.00001 sit just below the next range's lower limit, so no two ranges overlap, and
        ' the order of the Cases does not change which one matches. Example: Lon = 100 falls in 84
        ' To 113.99999 and gives region 33, with &H1B3 for both codes.
        If Not GLRegions Then
            Select Case Lon
                ' Lon = -175 lands here and gives region 43 with &H2B1. In the finer scheme the
                ' same region-43 band runs on to -168.00001.
                Case -180D To -170.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H2B1
                    OutRsrv.SubAreaCode = &H2B1
                ' In this scheme the region-39 band starts at -170, but in the finer scheme it
                ' starts at -168. So Lon = -169 gives region 39 here and region 43 with the finer
                ' codes.
                Case -170D To -117.00001D
                    OutRsrv.SeismicRegion = 39
                    OutRsrv.GeoAreaCode = &H278
                    OutRsrv.SubAreaCode = &H278
                Case -117D To -105.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H2AC
                    OutRsrv.SubAreaCode = &H2AC
                Case -105D To -94.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H2B4
                    OutRsrv.SubAreaCode = &H2B4
                Case -94D To -89.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H2F4
                    OutRsrv.SubAreaCode = &H2F4
                Case -89D To -81.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H2AE
                    OutRsrv.SubAreaCode = &H2AE
                Case -81D To -75.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H8F
                    OutRsrv.SubAreaCode = &H8F
                Case -75D To -72.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H90
                    OutRsrv.SubAreaCode = &H90
                Case -72D To -71.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H91
                    OutRsrv.SubAreaCode = &H91
                Case -71D To -63.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H92
                    OutRsrv.SubAreaCode = &H92
                ' In the basic scheme the geographic and sub-area codes are equal in every case,
                ' so a caller gets nothing extra from SubAreaCode here.
                Case -63D To -21.00001D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H199
                    OutRsrv.SubAreaCode = &H199
                Case -21D To -16.00001D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H19A
                    OutRsrv.SubAreaCode = &H19A
                Case -16D To -6.00001D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H19B
                    OutRsrv.SubAreaCode = &H19B
                ' This range reuses the codes of the -63 To -21.00001 range, so two separate
                ' stretches of longitude report the same area. A change to one pair of codes must
                ' be repeated in the other if they are to stay matched.
                Case -6D To 8.99999D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H199
                    OutRsrv.SubAreaCode = &H199
                Case 9D To 19.99999D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H19D
                    OutRsrv.SubAreaCode = &H19D
                Case 20D To 31.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1AE
                    OutRsrv.SubAreaCode = &H1AE
                Case 32D To 43.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1AF
                    OutRsrv.SubAreaCode = &H1AF
                Case 44D To 56.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1B0
                    OutRsrv.SubAreaCode = &H1B0
                Case 57D To 70.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1A9
                    OutRsrv.SubAreaCode = &H1A9
                Case 71D To 83.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1AD
                    OutRsrv.SubAreaCode = &H1AD
                Case 84D To 113.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1B3
                    OutRsrv.SubAreaCode = &H1B3
                Case 114D To 141.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1B5
                    OutRsrv.SubAreaCode = &H1B5
                Case 142D To 149.99999D
                    OutRsrv.SeismicRegion = 38
                    OutRsrv.GeoAreaCode = &H261
                    OutRsrv.SubAreaCode = &H261
                Case 150D To 159.99999D
                    OutRsrv.SeismicRegion = 38
                    OutRsrv.GeoAreaCode = &H262
                    OutRsrv.SubAreaCode = &H262
                Case 160D To 170.99999D
                    OutRsrv.SeismicRegion = 11
                    OutRsrv.GeoAreaCode = &HA1
                    OutRsrv.SubAreaCode = &HA1
                Case 171D To 173.99999D
                    OutRsrv.SeismicRegion = 11
                    OutRsrv.GeoAreaCode = &HA2
                    OutRsrv.SubAreaCode = &HA2
                ' This case has no upper limit, so any Lon of 174 or more lands here, including
                ' values above 180.
                Case Is >= 174D
                    OutRsrv.SeismicRegion = 11
                    OutRsrv.GeoAreaCode = &HA4
                    OutRsrv.SubAreaCode = &HA4
            End Select
        Else
            ' Finer scheme. Here the geographic and sub-area codes differ in every case. Example:
            ' Lon = 100 matches 84 To 113.99999 and gives region 33, GeoAreaCode &H10FE and
            ' SubAreaCode &HA9ED.
            Select Case Lon
                Case -180D To -168.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H1AEA
                    OutRsrv.SubAreaCode = &H10D26
                Case -168D To -117.00001D
                    OutRsrv.SeismicRegion = 39
                    OutRsrv.GeoAreaCode = &H18B0
                    OutRsrv.SubAreaCode = &HF6E1
                Case -117D To -105.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H1AB8
                    OutRsrv.SubAreaCode = &H10B31
                Case -105D To -94.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H1B08
                    OutRsrv.SubAreaCode = &H10E51
                Case -94D To -89.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H1D88
                    OutRsrv.SubAreaCode = &H12751
                Case -89D To -81.00001D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H1ACC
                    OutRsrv.SubAreaCode = &H10BF9
                Case -81D To -75.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H596
                    OutRsrv.SubAreaCode = &H37DD
                Case -75D To -72.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H5A0
                    OutRsrv.SubAreaCode = &H3841
                Case -72D To -71.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H5AA
                    OutRsrv.SubAreaCode = &H38A5
                Case -71D To -63.00001D
                    OutRsrv.SeismicRegion = 9
                    OutRsrv.GeoAreaCode = &H5B4
                    OutRsrv.SubAreaCode = &H3909
                Case -63D To -21.00001D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &HFFA
                    OutRsrv.SubAreaCode = &H9FC5
                Case -21D To -16.00001D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H1004
                    OutRsrv.SubAreaCode = &HA029
                Case -16D To -6.00001D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H100E
                    OutRsrv.SubAreaCode = &HA08D
                ' As in the basic scheme, this range repeats the codes of the -63 To -21.00001
                ' range.
                Case -6D To 8.99999D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &HFFA
                    OutRsrv.SubAreaCode = &H9FC5
                Case 9D To 19.99999D
                    OutRsrv.SeismicRegion = 32
                    OutRsrv.GeoAreaCode = &H1022
                    OutRsrv.SubAreaCode = &HA155
                Case 20D To 31.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H10CC
                    OutRsrv.SubAreaCode = &HA7F9
                Case 32D To 43.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H10D6
                    OutRsrv.SubAreaCode = &HA85D
                Case 44D To 56.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H10E0
                    OutRsrv.SubAreaCode = &HA8C1
                Case 57D To 70.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H109A
                    OutRsrv.SubAreaCode = &HA605
                Case 71D To 83.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H10C2
                    OutRsrv.SubAreaCode = &HA795
                Case 84D To 113.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H10FE
                    OutRsrv.SubAreaCode = &HA9ED
                Case 114D To 141.99999D
                    OutRsrv.SeismicRegion = 33
                    OutRsrv.GeoAreaCode = &H1112
                    OutRsrv.SubAreaCode = &HAAB5
                Case 142D To 149.99999D
                    OutRsrv.SeismicRegion = 38
                    OutRsrv.GeoAreaCode = &H17CA
                    OutRsrv.SubAreaCode = &HEDE5
                ' This band reaches 160.99999, one degree further than the basic scheme's
                ' 159.99999. So Lon = 160.5 gives region 38 here but region 11 in the basic
                ' scheme.
                Case 150D To 160.99999D
                    OutRsrv.SeismicRegion = 38
                    OutRsrv.GeoAreaCode = &H17D4
                    OutRsrv.SubAreaCode = &HEE49
                ' From 161 to 175.99999 the finer scheme uses three region-11 ranges. The basic
                ' scheme covers 160 to 173.99999 with two region-11 ranges and sends 174 and above
                ' to a third.
                Case 161D To 169.99999D
                    OutRsrv.SeismicRegion = 11
                    OutRsrv.GeoAreaCode = &H64A
                    OutRsrv.SubAreaCode = &H3EE5
                Case 170D To 171.99999D
                    OutRsrv.SeismicRegion = 11
                    OutRsrv.GeoAreaCode = &H655
                    OutRsrv.SubAreaCode = &H3F53
                Case 172D To 175.99999D
                    OutRsrv.SeismicRegion = 11
                    OutRsrv.GeoAreaCode = &H656
                    OutRsrv.SubAreaCode = &H3F5D
                ' Here 176 and above go back to region 43 and to the GeoAreaCode of the -180 band.
                ' The SubAreaCode is one below that band's, so both ends of the span share a
                ' geographic area but keep separate sub-areas. Like the basic scheme's last case,
                ' it has no upper limit.
                Case Is >= 176D
                    OutRsrv.SeismicRegion = 43
                    OutRsrv.GeoAreaCode = &H1AEA
                    OutRsrv.SubAreaCode = &H10D25
            End Select
        End If

        ' Assigning to the function name sets the return value. The function has no other exit, so
        ' the caller always receives the one object created at the top, whether or not a case
        ' filled it.
        S425To420 = OutRsrv
    End Function


End Class
