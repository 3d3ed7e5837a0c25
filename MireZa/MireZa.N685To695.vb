Imports MireZa.Misc


Partial Public Class MireZa

#Region "EGL From Lat & Lon"

#Region "WGS84 Algorithm"

#End Region

#End Region

#Region "Seismic, Geographic And Geo-Political Locations"

#Region "From Lat & Lon"

    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in degrees, checked against fixed
    ''' bands running west to east. Only Lon and GLRegions are read. SeismicRegion is the same whichever
    ''' way GLRegions is set; only the form of the two code fields changes.
    ''' </summary>
    Private Function N685To690(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 670 Offshore West Aleutian
        ' Sub Area Code: 670 Offshore West Aleutian

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 672 Off Coast Of Kodiak Island; Off Coast Of Shumagin Islands; Off Coast Of 46.50 North Latitude
        ' Sub Area Code: 672 Off Coast Of Kodiak Island; Off Coast Of Shumagin Islands; Off Coast Of 46.50 North Latitude

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 676 Off Coast Of Prince William Sound; Off Coast Of Cape Yakataga
        ' Sub Area Code: 676 Off Coast Of Prince William Sound; Off Coast Of Cape Yakataga

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 677 Gulf Of Alaska 57.2 To 56.0 North Latitude
        ' Sub Area Code: 677 Gulf Of Alaska 57.2 To 56.0 North Latitude

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 679 Off Coast Of South-Eastern Alaska; Off Coast Of Norton Sound
        ' Sub Area Code: 679 Off Coast Of South-Eastern Alaska; Off Coast Of Norton Sound

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 682 Off Coast Of British Columbia, Canada
        ' Sub Area Code: 682 Off Coast Of British Columbia, Canada

        ' Sub Region: 34
        ' Geo Area Code: 444 Canadian Border Region 1
        ' Sub Area Code: 444 Canadian Border Region 1

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 680 Off Coast Of Washington State; Off Coast Of Oregon, U.S.A.
        ' Sub Area Code: 680 Off Coast Of Washington State; Off Coast Of Oregon, U.S.A.

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 636 Grand Banks; Nova Scotia
        ' Sub Area Code: 636 Grand Banks; Nova Scotia

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 637 Malicious Channel; Offshore Maine
        ' Sub Area Code: 637 Malicious Channel; Offshore Maine

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 642 Offshore Britain
        ' Sub Area Code: 642 Offshore Britain

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 646 Bay Of Biscay; English Channel; Cuba
        ' Sub Area Code: 646 Bay Of Biscay; English Channel; Cuba

        ' Sub Region: 36 North Atlantic
        ' Geo Area Code: 536 Canary Islands; Cape Verde Islands
        ' Sub Area Code: 536 Canary Islands; Cape Verde Islands

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 721 Bouverie Island
        ' Sub Area Code: 721 Bouverie Island

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 723 South Of Australia
        ' Sub Area Code: 723 South Of Australia

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 724 Macquarie Island
        ' Sub Area Code: 724 Macquarie Island

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 647 Portugal; Morocco; Algeria; Spain; France
        ' Sub Area Code: 647 Portugal; Morocco; Algeria; Spain; France

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 724 Macquarie Island
        ' Sub Area Code: 724 Macquarie Island

        ' Sub Region: 29 Caribbean Seismic Region
        ' Geo Area Code: 335 Lesser Antilles; Greater Antilles
        ' Sub Area Code: 335 Lesser Antilles; Greater Antilles

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 725 Heard Island; Mcdonald Islands
        ' Sub Area Code: 725 Heard Island; Mcdonald Islands

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 726 French Southern And Antarctic Land; Prince Edward Islands; Amsterdam Islands K.; St. Paul Islands K.
        ' Sub Area Code: 726 French Southern And Antarctic Land; Prince Edward Islands; Amsterdam Islands K.; St. Paul Islands K.

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 671 Aleutian Islands Range; Bering Sea
        ' Sub Area Code: 671 Aleutian Islands Range; Bering Sea

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 670 Offshore West Aleutian
        ' Sub Area Code: 670 Offshore West Aleutian

        Dim g As New RegionCodes

        ' Lon is cut down to five decimals, never rounded up, so a value between two band limits
        ' still lands in the band west of the next whole-degree border.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D

        ' With GLRegions False, GeoAreaCode and SubAreaCode are always equal and are the three-digit
        ' codes listed above.
        If GLRegions = False Then

            ' Each band starts at a whole degree and ends 0.00001 short of the next, so a value
            ' exactly on a whole-degree border goes to the band east of it: -176 gives 672, not
            ' 670. Cases are tried top to bottom and the first match wins. A Lon below -180
            ' matches no Case, and g is returned without any of its fields set here.
            Select Case Lon
                Case -180 To -176.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 670
                    g.SubAreaCode = 670
                Case -176 To -167.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 672
                    g.SubAreaCode = 672
                Case -167 To -141.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 676
                    g.SubAreaCode = 676
                Case -141 To -136.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 677
                    g.SubAreaCode = 677
                Case -136 To -75.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 679
                    g.SubAreaCode = 679
                Case -75 To -65.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 682
                    g.SubAreaCode = 682
                ' Region 34 with code 444 sits between two region 42 bands. SeismicRegion is set
                ' per band and cannot be derived from the area code.
                Case -65 To -54.00001D
                    g.SeismicRegion = 34
                    g.GeoAreaCode = 444
                    g.SubAreaCode = 444
                Case -54 To -40.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 680
                    g.SubAreaCode = 680
                Case -40 To -25.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 636
                    g.SubAreaCode = 636
                Case -25 To -10.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 637
                    g.SubAreaCode = 637
                Case -10 To 11.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 642
                    g.SubAreaCode = 642
                Case 12 To 19.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 646
                    g.SubAreaCode = 646
                Case 20 To 21.99999D
                    g.SeismicRegion = 36
                    g.GeoAreaCode = 536
                    g.SubAreaCode = 536
                Case 22 To 27.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 721
                    g.SubAreaCode = 721
                Case 28 To 29.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 723
                    g.SubAreaCode = 723
                Case 30 To 39.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 724
                    g.SubAreaCode = 724
                ' This band splits code 724 into two bands, 30 to 40 and 43 to 64, which return
                ' the same values. A change to 724 must be made in both.
                Case 40 To 42.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 647
                    g.SubAreaCode = 647
                Case 43 To 63.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 724
                    g.SubAreaCode = 724
                Case 64 To 67.99999D
                    g.SeismicRegion = 29
                    g.GeoAreaCode = 335
                    g.SubAreaCode = 335
                Case 68 To 84.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 725
                    g.SubAreaCode = 725
                Case 85 To 129.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 726
                    g.SubAreaCode = 726
                Case 130 To 157.99999D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 671
                    g.SubAreaCode = 671
                ' There is no upper limit. Anything from 158 up, including values above 180, gives
                ' 670, the same code as the -180 to -176 band, so this area wraps across the 180th
                ' meridian. For example, 179.9 and -179.9 both give 670.
                Case Is >= 158
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 670
                    g.SubAreaCode = 670
            End Select

        Else

            ' In the extended set, GeoAreaCode is the standard code times 10 and SubAreaCode is
            ' the standard code times 100 plus 1. For example, 670 becomes 6700 and 67001. The
            ' band limits here repeat those of the standard branch. A limit changed in one branch
            ' must be changed in the other, or the two code sets will disagree for the same Lon.
            Select Case Lon
                Case -180 To -176.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6700
                    g.SubAreaCode = 67001
                Case -176 To -167.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6720
                    g.SubAreaCode = 67201
                Case -167 To -141.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6760
                    g.SubAreaCode = 67601
                Case -141 To -136.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6770
                    g.SubAreaCode = 67701
                Case -136 To -75.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6790
                    g.SubAreaCode = 67901
                Case -75 To -65.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6820
                    g.SubAreaCode = 68201
                Case -65 To -54.00001D
                    g.SeismicRegion = 34
                    g.GeoAreaCode = 4440
                    g.SubAreaCode = 44401
                Case -54 To -40.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6800
                    g.SubAreaCode = 68001
                Case -40 To -25.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6360
                    g.SubAreaCode = 63601
                Case -25 To -10.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6370
                    g.SubAreaCode = 63701
                Case -10 To 11.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6420
                    g.SubAreaCode = 64201
                Case 12 To 19.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6460
                    g.SubAreaCode = 64601
                Case 20 To 21.99999D
                    g.SeismicRegion = 36
                    g.GeoAreaCode = 5360
                    g.SubAreaCode = 53601
                Case 22 To 27.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7210
                    g.SubAreaCode = 72101
                Case 28 To 29.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7230
                    g.SubAreaCode = 72301
                Case 30 To 39.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7240
                    g.SubAreaCode = 72401
                Case 40 To 42.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6470
                    g.SubAreaCode = 64701
                Case 43 To 63.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7240
                    g.SubAreaCode = 72401
                Case 64 To 67.99999D
                    g.SeismicRegion = 29
                    g.GeoAreaCode = 3350
                    g.SubAreaCode = 33501
                Case 68 To 84.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7250
                    g.SubAreaCode = 72501
                Case 85 To 129.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7260
                    g.SubAreaCode = 72601
                Case 130 To 157.99999D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6710
                    g.SubAreaCode = 67101
                ' This wraps the same way as the standard branch: 158 and up, and -180 to -176,
                ' both give 6700 and 67001.
                Case Is >= 158
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6700
                    g.SubAreaCode = 67001
            End Select

        End If

        ' g is created fresh on each call, so nothing set here carries over between calls.
        Return g

    End Function

    ''' <summary>
    ''' This follows the same scheme as N685To690, with its own band limits and three codes that one
    ''' does not return. Code 681 covers -67 to -55, where N685To690 gives region 34 code 444. Code
    ''' 639 replaces 637, and code 722 covers 29 to 32. Border handling and out-of-range behaviour
    ''' are the same as there.
    ''' </summary>
    Private Function N690To695(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 670 Offshore West Aleutian
        ' Sub Area Code: 670 Offshore West Aleutian

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 672 Off Coast Of Kodiak Island; Off Coast Of Shumagin Islands; Off Coast Of 46.50 North Latitude
        ' Sub Area Code: 672 Off Coast Of Kodiak Island; Off Coast Of Shumagin Islands; Off Coast Of 46.50 North Latitude

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 676 Off Coast Of Prince William Sound; Off Coast Of Cape Yakataga
        ' Sub Area Code: 676 Off Coast Of Prince William Sound; Off Coast Of Cape Yakataga

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 677 Gulf Of Alaska 57.2 To 56.0 North Latitude
        ' Sub Area Code: 677 Gulf Of Alaska 57.2 To 56.0 North Latitude

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 679 Off Coast Of South-Eastern Alaska; Off Coast Of Norton Sound
        ' Sub Area Code: 679 Off Coast Of South-Eastern Alaska; Off Coast Of Norton Sound

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 682 Off Coast Of British Columbia, Canada
        ' Sub Area Code: 682 Off Coast Of British Columbia, Canada

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 681 Off Coast Of British Columbia, Canada
        ' Sub Area Code: 681 Off Coast Of British Columbia, Canada

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 680 Off Coast Of Washington State; Off Coast Of Oregon, U.S.A.
        ' Sub Area Code: 680 Off Coast Of Washington State; Off Coast Of Oregon, U.S.A.

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 636 Grand Banks
        ' Sub Area Code: 636 Grand Banks

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 639 Malicious Channel; Offshore Maine
        ' Sub Area Code: 639 Malicious Channel; Offshore Maine

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 642 Offshore Britain
        ' Sub Area Code: 642 Offshore Britain

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 646 Bay Of Biscay; English Channel; Cuba
        ' Sub Area Code: 646 Bay Of Biscay; English Channel; Cuba

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 721 Bouverie Island
        ' Sub Area Code: 721 Bouverie Island

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 723 South Of Australia
        ' Sub Area Code: 723 South Of Australia

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 722 South Of Africa
        ' Sub Area Code: 722 South Of Africa

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 724 Macquarie Island
        ' Sub Area Code: 724 Macquarie Island

        ' Sub Region: 40 Newfoundland Seismic Regon
        ' Geo Area Code: 647 Portugal; Morocco; Algeria; Spain; France
        ' Sub Area Code: 647 Portugal; Morocco; Algeria; Spain; France

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 724 Macquarie Island
        ' Sub Area Code: 724 Macquarie Island

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 725 Heard Island; Mcdonald Islands
        ' Sub Area Code: 725 Heard Island; Mcdonald Islands

        ' Sub Region: 49 Southern Ocean
        ' Geo Area Code: 726 French Southern And Antarctic Land; Prince Edward Islands; Amsterdam Islands K.; St. Paul Islands K.
        ' Sub Area Code: 726 French Southern And Antarctic Land; Prince Edward Islands; Amsterdam Islands K.; St. Paul Islands K.

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 671 Aleutian Islands Range; Bering Sea
        ' Sub Area Code: 671 Aleutian Islands Range; Bering Sea

        ' Sub Region: 42 Off Coast Of Region B
        ' Geo Area Code: 670 Offshore West Aleutian
        ' Sub Area Code: 670 Offshore West Aleutian

        Dim g As New RegionCodes

        ' With GLRegions False, GeoAreaCode and SubAreaCode are always equal three-digit codes.
        If GLRegions = False Then

            ' Bands are tried top to bottom, and each whole-degree border belongs to the band east
            ' of it. A Lon below -180 matches no Case and leaves g unset.
            Select Case Lon
                Case -180 To -178.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 670
                    g.SubAreaCode = 670
                Case -178 To -164.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 672
                    g.SubAreaCode = 672
                Case -164 To -141.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 676
                    g.SubAreaCode = 676
                Case -141 To -137.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 677
                    g.SubAreaCode = 677
                Case -137 To -78.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 679
                    g.SubAreaCode = 679
                Case -78 To -67.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 682
                    g.SubAreaCode = 682
                Case -67 To -55.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 681
                    g.SubAreaCode = 681
                Case -55 To -40.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 680
                    g.SubAreaCode = 680
                Case -40 To -20.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 636
                    g.SubAreaCode = 636
                ' The upper limit -0.00001 puts exactly 0 in the next band, code 642, like every
                ' other whole-degree border.
                Case -20 To -0.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 639
                    g.SubAreaCode = 639
                Case 0 To 14.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 642
                    g.SubAreaCode = 642
                Case 15 To 25.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 646
                    g.SubAreaCode = 646
                Case 26 To 27.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 721
                    g.SubAreaCode = 721
                ' This band is one degree wide: 28 up to 28.99999 gives 723, and 29 already gives
                ' 722.
                Case 28 To 28.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 723
                    g.SubAreaCode = 723
                Case 29 To 31.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 722
                    g.SubAreaCode = 722
                Case 32 To 36.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 724
                    g.SubAreaCode = 724
                ' Code 647 here covers 37 to 48 and splits code 724 into two bands, 32 to 37 and
                ' 48 to 66, which return the same values. A change to 724 must be made in both.
                Case 37 To 47.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 647
                    g.SubAreaCode = 647
                Case 48 To 65.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 724
                    g.SubAreaCode = 724
                Case 66 To 84.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 725
                    g.SubAreaCode = 725
                Case 85 To 129.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 726
                    g.SubAreaCode = 726
                Case 130 To 149.99999D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 671
                    g.SubAreaCode = 671
                ' There is no upper limit. From 150 up, including values above 180, the result is
                ' 670, which meets the -180 to -178 band across the 180th meridian. Here the
                ' wrapped band starts at 150, whereas N685To690 starts it at 158.
                Case Is >= 150
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 670
                    g.SubAreaCode = 670
            End Select

        Else

            ' The extended codes follow the same rule: GeoAreaCode is the standard code times 10
            ' and SubAreaCode is the standard code times 100 plus 1. For example, 722 becomes 7220
            ' and 72201. The limits must stay in step with the standard branch above.
            Select Case Lon
                Case -180 To -178.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6700
                    g.SubAreaCode = 67001
                Case -178 To -164.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6720
                    g.SubAreaCode = 67201
                Case -164 To -141.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6760
                    g.SubAreaCode = 67601
                Case -141 To -137.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6770
                    g.SubAreaCode = 67701
                Case -137 To -78.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6790
                    g.SubAreaCode = 67901
                Case -78 To -67.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6820
                    g.SubAreaCode = 68201
                Case -67 To -55.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6810
                    g.SubAreaCode = 68101
                Case -55 To -40.00001D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6800
                    g.SubAreaCode = 68001
                Case -40 To -20.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6360
                    g.SubAreaCode = 63601
                Case -20 To -0.00001D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6390
                    g.SubAreaCode = 63901
                Case 0 To 14.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6420
                    g.SubAreaCode = 64201
                Case 15 To 25.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6460
                    g.SubAreaCode = 64601
                Case 26 To 27.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7210
                    g.SubAreaCode = 72101
                Case 28 To 28.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7230
                    g.SubAreaCode = 72301
                Case 29 To 31.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7220
                    g.SubAreaCode = 72201
                Case 32 To 36.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7240
                    g.SubAreaCode = 72401
                Case 37 To 47.99999D
                    g.SeismicRegion = 40
                    g.GeoAreaCode = 6470
                    g.SubAreaCode = 64701
                Case 48 To 65.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7240
                    g.SubAreaCode = 72401
                Case 66 To 84.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7250
                    g.SubAreaCode = 72501
                Case 85 To 129.99999D
                    g.SeismicRegion = 49
                    g.GeoAreaCode = 7260
                    g.SubAreaCode = 72601
                Case 130 To 149.99999D
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6710
                    g.SubAreaCode = 67101
                ' This wraps the same way as the standard branch: 150 and up, and -180 to -178,
                ' both give 6700 and 67001.
                Case Is >= 150
                    g.SeismicRegion = 42
                    g.GeoAreaCode = 6700
                    g.SubAreaCode = 67001
            End Select

        End If

        Return g

    End Function

#End Region

#End Region

End Class
