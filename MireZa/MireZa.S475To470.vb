' Looks up a seismic region and two area codes for a longitude in one latitude band, using fixed
' tables of longitude ranges. Latitude is not an argument, so the caller chooses this function for
' the band. The GLRegions flag picks one of two Select Case tables. The matching case fills a new
' RegionCodes, which is then returned. No state is shared with other members, and no call order is
' needed.
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, area code and sub-area code for one longitude, using only this
    ''' latitude band's table. When GLRegions is True, the finer codes are used: a four-digit area code
    ''' and a five-digit sub-area code. Otherwise both codes carry the same three-digit value.
    ''' </summary>
    Private Function S475To470(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before the branch so that every path, including a longitude no case matches,
        ' returns an object rather than Nothing.
        Dim RSRVOut As New RegionCodes
        ' Only False selects the coarse table, where both codes are three-digit. True takes the
        ' Else branch.
        If GLRegions = False Then
            ' Cases are tried in order and the first match wins. The ranges do not overlap, so
            ' each longitude has one answer. Each range stops 0.00001 below the next one's start.
            ' A Decimal between those two values, such as -170.000005, matches no case, and every
            ' field keeps the value a new RegionCodes has. A longitude below -180 matches no case either.
            Select Case Lon
                ' A Visual Basic Case range includes both ends, so -180 itself matches here. For
                ' example, Lon = -175 gives region 43 and area 690 in both code fields.
                Case -180 To -170.00001D
                    RSRVOut.SeismicRegion = 43
                    RSRVOut.GeoAreaCode = 690
                    RSRVOut.SubAreaCode = 690
                Case -170 To -117.00001D
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 632
                    RSRVOut.SubAreaCode = 632
                Case -117 To -105.00001D
                    RSRVOut.SeismicRegion = 43
                    RSRVOut.GeoAreaCode = 684
                    RSRVOut.SubAreaCode = 684
                Case -105 To -83.00001D
                    RSRVOut.SeismicRegion = 43
                    RSRVOut.GeoAreaCode = 692
                    RSRVOut.SubAreaCode = 692
                Case -83 To -76.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 143
                    RSRVOut.SubAreaCode = 143
                ' This range ends at -72, so area 145 covers just one degree, from -72 to -71. For
                ' example, Lon = -71.5 gives region 9 and area 145, while Lon = -72.5 still gives
                ' 144.
                Case -76 To -72.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 144
                    RSRVOut.SubAreaCode = 144
                Case -72 To -71.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 145
                    RSRVOut.SubAreaCode = 145
                Case -71 To -66.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 146
                    RSRVOut.SubAreaCode = 146
                ' Area 409 covers two separate spans in this table, with area 152 and area 410
                ' lying between them. For example, Lon = -30 gives 409, Lon = -10 gives 410 and
                ' Lon = 0 gives 409 again through the later case.
                Case -66 To -26.00001D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 409
                    RSRVOut.SubAreaCode = 409
                Case -26 To -22.00001D
                    RSRVOut.SeismicRegion = 10
                    RSRVOut.GeoAreaCode = 152
                    RSRVOut.SubAreaCode = 152
                Case -22 To -4.00001D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 410
                    RSRVOut.SubAreaCode = 410
                ' This is the second span that yields area 409, with region 32, so the same codes
                ' come back for longitudes on both sides of -4 to -26.
                Case -4 To 8.99999D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 409
                    RSRVOut.SubAreaCode = 409
                Case 9 To 19.99999D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 413
                    RSRVOut.SubAreaCode = 413
                Case 20 To 31.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 430
                    RSRVOut.SubAreaCode = 430
                Case 32 To 43.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 431
                    RSRVOut.SubAreaCode = 431
                Case 44 To 56.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 432
                    RSRVOut.SubAreaCode = 432
                Case 57 To 62.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 425
                    RSRVOut.SubAreaCode = 425
                Case 63 To 75.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 433
                    RSRVOut.SubAreaCode = 433
                Case 76 To 83.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 429
                    RSRVOut.SubAreaCode = 429
                Case 84 To 113.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 435
                    RSRVOut.SubAreaCode = 435
                Case 114 To 141.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 742
                    RSRVOut.SubAreaCode = 742
                Case 142 To 149.99999D
                    RSRVOut.SeismicRegion = 45
                    RSRVOut.GeoAreaCode = 700
                    RSRVOut.SubAreaCode = 700
                Case 150 To 161.99999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 165
                    RSRVOut.SubAreaCode = 165
                Case 162 To 168.99999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 161
                    RSRVOut.SubAreaCode = 161
                Case 169 To 176.99999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 164
                    RSRVOut.SubAreaCode = 164
                ' Unlike the closed lower end at -180, this case has no upper bound, so any Lon of
                ' 177 or more gets area 168, including values above 180.
                Case Is >= 177
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 168
                    RSRVOut.SubAreaCode = 168
            End Select
        Else
            ' Some boundaries sit in different places from the coarse table above, so switching
            ' GLRegions can change the area as well as the code format. For example, Lon = -72.5 gives
            ' area 144 when GLRegions is False, but 1450 / 14501 when GLRegions is True.
            Select Case Lon
                ' Outside two cases near the end, each fine area code is the coarse code times
                ' ten, and each sub-area code is the area code times ten plus one. For example,
                ' coarse 690 becomes 6900 and 69001 here.
                Case -180 To -170.00001D
                    RSRVOut.SeismicRegion = 43
                    RSRVOut.GeoAreaCode = 6900
                    RSRVOut.SubAreaCode = 69001
                Case -170 To -117.00001D
                    RSRVOut.SeismicRegion = 39
                    RSRVOut.GeoAreaCode = 6320
                    RSRVOut.SubAreaCode = 63201
                Case -117 To -105.00001D
                    RSRVOut.SeismicRegion = 43
                    RSRVOut.GeoAreaCode = 6840
                    RSRVOut.SubAreaCode = 68401
                Case -105 To -83.00001D
                    RSRVOut.SeismicRegion = 43
                    RSRVOut.GeoAreaCode = 6920
                    RSRVOut.SubAreaCode = 69201
                Case -83 To -76.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 1430
                    RSRVOut.SubAreaCode = 14301
                Case -76 To -73.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 1440
                    RSRVOut.SubAreaCode = 14401
                Case -73 To -71.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 1450
                    RSRVOut.SubAreaCode = 14501
                Case -71 To -66.00001D
                    RSRVOut.SeismicRegion = 9
                    RSRVOut.GeoAreaCode = 1460
                    RSRVOut.SubAreaCode = 14601
                ' This range stops at -28 rather than -26, so the two tables disagree between
                ' those values. For example, Lon = -27 gives area 409 when GLRegions is False, but
                ' region 10 with 1520 / 15201 here.
                Case -66 To -28.00001D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 4090
                    RSRVOut.SubAreaCode = 40901
                Case -28 To -22.00001D
                    RSRVOut.SeismicRegion = 10
                    RSRVOut.GeoAreaCode = 1520
                    RSRVOut.SubAreaCode = 15201
                ' This range ends at -2 instead of -4. For example, Lon = -3 gives coarse area
                ' 409, but region 32 with 4100 / 41001 here.
                Case -22 To -2.00001D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 4100
                    RSRVOut.SubAreaCode = 41001

                ' Area 4090 and sub-area 40901 appear in two separate spans here, just as 409 does
                ' in the coarse table.
                Case -2 To 8.99999D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 4090
                    RSRVOut.SubAreaCode = 40901
                Case 9 To 19.99999D
                    RSRVOut.SeismicRegion = 32
                    RSRVOut.GeoAreaCode = 4130
                    RSRVOut.SubAreaCode = 41301
                Case 20 To 31.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4300
                    RSRVOut.SubAreaCode = 43001
                Case 32 To 43.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4310
                    RSRVOut.SubAreaCode = 43101
                Case 44 To 56.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4320
                    RSRVOut.SubAreaCode = 43201
                Case 57 To 62.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4250
                    RSRVOut.SubAreaCode = 42501
                Case 63 To 75.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4330
                    RSRVOut.SubAreaCode = 43301
                Case 76 To 83.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4290
                    RSRVOut.SubAreaCode = 42901
                Case 84 To 113.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 4350
                    RSRVOut.SubAreaCode = 43501
                Case 114 To 141.99999D
                    RSRVOut.SeismicRegion = 33
                    RSRVOut.GeoAreaCode = 7420
                    RSRVOut.SubAreaCode = 74201
                Case 142 To 149.99999D
                    RSRVOut.SeismicRegion = 45
                    RSRVOut.GeoAreaCode = 7000
                    RSRVOut.SubAreaCode = 70001
                ' This range ends one degree earlier than the coarse one. For example, Lon = 161.5
                ' gives coarse area 165, but 1611 / 16112 here.
                Case 150 To 160.99999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 1650
                    RSRVOut.SubAreaCode = 16501
                ' This case and the next share area 1611 but give different sub-areas, 16112 and
                ' 16111. That is the only place in the fine table where one area has two sub-area
                ' codes, and neither follows the times-ten-plus-one rule from the first case.
                Case 161 To 163.99999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 1611
                    RSRVOut.SubAreaCode = 16112
                Case 164 To 167.24999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 1611
                    RSRVOut.SubAreaCode = 16111
                ' The 167.25 and 170.5 boundaries are the only ones in either table that are not
                ' whole degrees. Each previous range still stops 0.00001 below them. For example,
                ' Lon = 168 gives 1624 / 16245 here, but area 161 in the coarse table.
                Case 167.25D To 170.49999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 1624
                    RSRVOut.SubAreaCode = 16245
                Case 170.5D To 175.99999D
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 1640
                    RSRVOut.SubAreaCode = 16401
                ' This open-ended case starts at 176 instead of 177. For example, Lon = 176.5
                ' gives coarse area 164, but 1680 / 16801 here. As in the coarse table, values
                ' above 180 also match.
                Case Is >= 176
                    RSRVOut.SeismicRegion = 11
                    RSRVOut.GeoAreaCode = 1680
                    RSRVOut.SubAreaCode = 16801
            End Select
        End If
        ' The result is always a fresh RegionCodes. When no case matched, its fields are the RegionCodes
        ' defaults, not values from either table.
        Return RSRVOut

    End Function

End Class
