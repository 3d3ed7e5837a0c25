' Maps a longitude to a seismic region code, a geographic area code and a sub-area code by finding
' which fixed longitude band holds it. S275To270 takes the longitude and a table flag and picks
' one of two hard-coded band tables. It fills a new RegionCodes from the matching band and returns
' it. Latitude plays no part, so each band is a full north–south strip. The function uses only its
' own locals and reads or writes no class fields, so calls need no particular order.
Partial Public Class MireZa

#Region "SeismicPage 4.31 (RegionCodes)"

    ' ***** [S275_To_S270] *****
    Private Function S275To270(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Looks up a fixed band of longitude and returns its codes. GLRegions picks the table: False
        ' gives the onshore table, True gives the finer Great Lakes table. Bands are tested in
        ' order with If/ElseIf and do not overlap, so exactly one band's codes are written or none
        ' are. The tables are hand-aligned, so moving one boundary means editing both neighbouring
        ' bands and checking the other table.
        Dim rtn As New RegionCodes
        ' Decimal holds the band limits such as -170.00001D exactly, so a value right on a limit
        ' is placed by plain comparison with no floating-point rounding.
        Dim c As Decimal

        ' In the onshore table GeoAreaCode and SubAreaCode are always written with the same
        ' three-digit value, so anything keyed on the sub-area sees no finer split than the area
        ' here.
        If Not GLRegions Then
            '------longitude for an onshore state
            c = Lon
            ' Below -180 no band matches. On the negative side each band ends at .00001 short of
            ' the next band's start, so a value strictly between the two, such as -170.000005,
            ' matches no band. It gets the RegionCodes defaults rather than a neighbour's codes.
            If c >= -180 AndAlso c <= -170.00001D Then '------PACIFIC  
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 177
                rtn.SubAreaCode = 177
            ElseIf c >= -170 AndAlso c <= -124.00001D Then '------PACIFIC
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 632
                rtn.SubAreaCode = 632
            ElseIf c >= -124 AndAlso c <= -115.00001D Then '------PACIFIC
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 684
                rtn.SubAreaCode = 684
            ElseIf c >= -115 AndAlso c <= -102.00001D Then '------PACIFIC
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 685
                rtn.SubAreaCode = 685
            ElseIf c >= -102 AndAlso c <= -77.00001D Then '-------PACIFIC
                ' Worked example: Lon = -100 fails every earlier test, and -102 <= -100 <=
                ' -77.00001 holds here, so the result is region 43 with area and sub-area 683.
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 683
                rtn.SubAreaCode = 683
            ElseIf c >= -77 AndAlso c <= -72.00001D Then '-------EOC
                ' From -77 up to -55.00001 the region code stays 8 across eight narrow bands while
                ' the area code changes. Widening one of these bands changes only the area and
                ' sub-area for the longitudes it takes over.
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 121
                rtn.SubAreaCode = 121
            ElseIf c >= -72 AndAlso c <= -70.00001D Then '-------WOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 122
                rtn.SubAreaCode = 122
            ElseIf c >= -70 AndAlso c <= -69.00001D Then '-------EOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 123
                rtn.SubAreaCode = 123
            ElseIf c >= -69 AndAlso c <= -68.00001D Then '-------WOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 127
                rtn.SubAreaCode = 127
            ElseIf c >= -68 AndAlso c <= -66.00001D Then '-------EOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 130
                rtn.SubAreaCode = 130
            ElseIf c >= -66 AndAlso c <= -65.00001D Then '-------wOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 131
                rtn.SubAreaCode = 131
            ElseIf c >= -65 AndAlso c <= -62.00001D Then '-------EOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 132
                rtn.SubAreaCode = 132
            ElseIf c >= -62 AndAlso c <= -57.00001D Then '-------WOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 133
                rtn.SubAreaCode = 133
            ElseIf c >= -57 AndAlso c <= -55.00001D Then '-------EOC
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 126
                rtn.SubAreaCode = 126
            ElseIf c >= -55 AndAlso c <= -48.00001D Then '-------WOC
                rtn.SeismicRegion = 35
                rtn.GeoAreaCode = 528
                rtn.SubAreaCode = 528
            ElseIf c >= -48 AndAlso c <= -18.00001D Then '-------EOC
                ' Area 409 is written by two separate bands, this one and the one starting at -8.
                ' The band at -18 (area 410) sits between them, so 409 does not cover one
                ' continuous range.
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 409
                rtn.SubAreaCode = 409
            ElseIf c >= -18 AndAlso c <= -8.00001D Then '-------GREENLAND
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 410
                rtn.SubAreaCode = 410
            ElseIf c >= -8 AndAlso c <= 14.99999D Then '------EOC
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 409
                rtn.SubAreaCode = 409
            ElseIf c >= 15 AndAlso c <= 19.99999D Then '-------SCANDINAVII
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 578
                rtn.SubAreaCode = 578
            ElseIf c >= 20 AndAlso c <= 32.99999D Then '-------POLAND
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 584
                rtn.SubAreaCode = 584
            ElseIf c >= 33 AndAlso c <= 34.99999D Then '-------LITHUANIA
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 587
                rtn.SubAreaCode = 587
            ElseIf c >= 35 AndAlso c <= 60.99999D Then '-------euro ru & st2
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 425
                rtn.SubAreaCode = 425
            ElseIf c >= 61 AndAlso c <= 64.99999D Then '-------ALMA ATA
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 428
                rtn.SubAreaCode = 428
            ElseIf c >= 65 AndAlso c <= 71.99999D Then '------TAJIKISTAN
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 741
                rtn.SubAreaCode = 741
            ElseIf c >= 72 AndAlso c <= 76.99999D Then '-------KAZAKH WEST
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 429
                rtn.SubAreaCode = 429
            ElseIf c >= 77 AndAlso c <= 104.99999D Then '-------ALMAATA, ARAL EST SIBERIA
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 425
                rtn.SubAreaCode = 425
            ElseIf c >= 105 AndAlso c <= 111.99999D Then '-------LATTITUDE NORTH
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 589
                rtn.SubAreaCode = 589
            ElseIf c >= 112 AndAlso c <= 128.99999D Then '------LATTITUDE NORTH
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 590
                rtn.SubAreaCode = 590
            ElseIf c >= 129 AndAlso c <= 140.99999D Then '------LATTITUDE SOUTH
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 592
                rtn.SubAreaCode = 592
            ElseIf c >= 141 AndAlso c <= 151.99999D Then '------LATTTITUDE SOUTH
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 594
                rtn.SubAreaCode = 594
            ElseIf c >= 152 AndAlso c <= 154.99999D Then '------NORTH OF NEW ZEALAND
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 604
                rtn.SubAreaCode = 604
            ElseIf c >= 155 AndAlso c <= 164.99999D Then '------NORTH OF NEW ZEALAND
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 605
                rtn.SubAreaCode = 605
            ElseIf c >= 165 AndAlso c <= 172.99999D Then '------NEW ZEALAND
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 606
                rtn.SubAreaCode = 606
            ElseIf c >= 173 AndAlso c <= 177.99999D Then '------FIJI ISLAND
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 176
                rtn.SubAreaCode = 176
            ElseIf c >= 178 Then '------FIJI ISLAND 2
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 177
                rtn.SubAreaCode = 177
            End If
        Else
            '-------get for Great lakes
            c = Lon
            ' In this table SubAreaCode is GeoAreaCode times ten plus one in every band, for
            ' example 1770 gives 17701 and 1791 gives 17911. The band limits differ from the
            ' onshore table's: here the first strip ends at -174.00001, where the onshore one runs
            ' to -170.00001.
            If c >= -180 AndAlso c <= -174.00001D Then '-------fiji
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 1770
                rtn.SubAreaCode = 17701
            ElseIf c >= -174 AndAlso c <= -170.00001D Then '-------tongi
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 1792
                rtn.SubAreaCode = 17921
            ElseIf c >= -170 AndAlso c <= -118.00001D Then '-------alaska
                ' This band runs to -118.00001, while the matching onshore band stops at
                ' -124.00001. For Lon = -120 the onshore table therefore gives area 684, but this
                ' table gives 6320 with sub-area 63201.
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 6320
                rtn.SubAreaCode = 63201
            ElseIf c >= -118 AndAlso c <= -115.00001D Then '-------SE USA GLR
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 6840
                rtn.SubAreaCode = 68401
            ElseIf c >= -115 AndAlso c <= -102.00001D Then '------PACIFIC NW GLR
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 6850
                rtn.SubAreaCode = 68501
            ElseIf c >= -102 AndAlso c <= -97.00001D Then '-------PACIFIC NW GLR
                ' Worked example: Lon = -100 falls in -102 <= c <= -97.00001 and gets area 6860
                ' and sub-area 68601, while the onshore table puts the same value in area 683.
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 6860
                rtn.SubAreaCode = 68601
            ElseIf c >= -97 AndAlso c <= -85.00001D Then '-------S.WEST USA GLR
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 6830
                rtn.SubAreaCode = 68301
            ElseIf c >= -85 AndAlso c <= -77.00001D Then '-------EAST USA GLR
                rtn.SeismicRegion = 43
                rtn.GeoAreaCode = 6870
                rtn.SubAreaCode = 68701
            ElseIf c >= -77 AndAlso c <= -73.00001D Then '-------canadian virginin GLR
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1340
                rtn.SubAreaCode = 13401
            ElseIf c >= -73 AndAlso c <= -71.00001D Then '-------canadian atantic GLRegions
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1350
                rtn.SubAreaCode = 13501
            ElseIf c >= -71 AndAlso c <= -70.00001D Then '-------canadian atantic GLRegions
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1270
                rtn.SubAreaCode = 12701
            ElseIf c >= -70 AndAlso c <= -67.00001D Then '-------canadian atantic GLRegions
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1370
                rtn.SubAreaCode = 13701
            ElseIf c >= -67 AndAlso c <= -66.00001D Then '-------canadian atantic GLRegions
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1380
                rtn.SubAreaCode = 13801
            ElseIf c >= -66 AndAlso c <= -62.00001D Then '-------Jan Mayan
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1410
                rtn.SubAreaCode = 14101
            ElseIf c >= -62 AndAlso c <= -58.00001D Then '-------canadian atanic and alaskan powel GLRegions
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1330
                rtn.SubAreaCode = 13301
            ElseIf c >= -58 AndAlso c <= -55.00001D Then '-------jan mayn GLRegions
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 1420
                rtn.SubAreaCode = 14201
            ElseIf c >= -55 AndAlso c <= -50.00001D Then '-------jan mayn GLRegions
                rtn.SeismicRegion = 35
                rtn.GeoAreaCode = 5280
                rtn.SubAreaCode = 52801
            ElseIf c >= -50 AndAlso c <= -18.00001D Then '-------east of spitzbergen
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 4090
                rtn.SubAreaCode = 40901
            ElseIf c >= -18 AndAlso c <= -9.00001D Then '-------EAST OF SPITZBERGEN GLR
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 4100
                rtn.SubAreaCode = 41001
            ElseIf c >= -9 AndAlso c <= 14.99999D Then '------EAST OF SPITZBERGEN GLR
                ' Area 4090 repeats the codes of the band from -50 to -18.00001. The band from -18
                ' (area 4100) sits between them, as in the onshore table, though its lower limit
                ' here is -9 rather than -8.
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 4090
                rtn.SubAreaCode = 40901
            ElseIf c >= 15 AndAlso c <= 16.99999D Then '-------sweden,finland
                ' Area 5870 is also written by the band from 31 to 34.99999. A longitude of 15 and
                ' a longitude of 33 therefore get the same codes, while values from 17 to 30.99999
                ' get 5840.
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 5870
                rtn.SubAreaCode = 58701
            ElseIf c >= 17 AndAlso c <= 30.99999D Then '-------PRUSSIA & POLAND
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 5840
                rtn.SubAreaCode = 58401
            ElseIf c >= 31 AndAlso c <= 34.99999D Then '-------ESTONIA, LITHUANIA
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 5870
                rtn.SubAreaCode = 58701
            ElseIf c >= 35 AndAlso c <= 55.99999D Then '-------ALOT
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 4250
                rtn.SubAreaCode = 42501
            ElseIf c >= 56 AndAlso c <= 60.99999D Then '-------chelyabinsk
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 4280
                rtn.SubAreaCode = 42801
            ElseIf c >= 61 AndAlso c <= 73.99999D Then '-------chelyabinsk
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 4250
                rtn.SubAreaCode = 42501
            ElseIf c >= 74 AndAlso c <= 78.99999D Then '------CHELYABINSK
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 4290
                rtn.SubAreaCode = 42901
            ElseIf c >= 79 AndAlso c <= 104.99999D Then '------irkutsk
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 4340
                rtn.SubAreaCode = 43401
            ElseIf c >= 105 AndAlso c <= 113.99999D Then '----east siberia
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 5890
                rtn.SubAreaCode = 58901
            ElseIf c >= 114 AndAlso c <= 128.99999D Then '----fiji zone
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 5900
                rtn.SubAreaCode = 59001
            ElseIf c >= 129 AndAlso c <= 134.99999D Then '----indonesian islands
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 6000
                rtn.SubAreaCode = 60001
            ElseIf c >= 135 AndAlso c <= 140.99999D Then '----indonesian islands
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 5920
                rtn.SubAreaCode = 59201
            ElseIf c >= 141 AndAlso c <= 151.99999D Then '-----great lakes
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 6010
                rtn.SubAreaCode = 60101
            ElseIf c >= 152 AndAlso c <= 154.99999D Then '-----great lakes
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 6040
                rtn.SubAreaCode = 60401
            ElseIf c >= 155 AndAlso c <= 164.99999D Then '-----great lakes
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 6050
                rtn.SubAreaCode = 60501
            ElseIf c >= 165 AndAlso c <= 172.99999D Then '-----great lakes
                rtn.SeismicRegion = 38
                rtn.GeoAreaCode = 6070
                rtn.SubAreaCode = 60701
            ElseIf c >= 173 AndAlso c <= 177.99999D Then '-----great lakes
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 1760
                rtn.SubAreaCode = 17601
            ElseIf c >= 178 Then '-----great lakes
                ' Unlike the onshore table, the two ends of the range differ here. A value of 178
                ' or more gets 1791 and 17911, while -180 gets 1770 and 17701, so the two ends do
                ' not wrap onto the same codes.
                rtn.SeismicRegion = 12
                rtn.GeoAreaCode = 1791
                rtn.SubAreaCode = 17911
            End If
        End If
        ' rtn is returned whether or not a band matched. A longitude below -180 or in one of the
        ' gaps between bands comes back with the fields as New RegionCodes left them.
        Return rtn
    End Function
#End Region

End Class
