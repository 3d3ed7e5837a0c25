' Two private functions of the partial class MireZa turn a longitude in decimal degrees into a
' RegionCodes value holding a seismic region number, a geographic area code and a sub-area code.
' Each one creates a new RegionCodes and uses the GLRegions flag to choose one of two Select Case
' tables. It sets the three codes from the first range that contains Lon and returns the object.
' The False tables write one three-digit number into both GeoAreaCode and SubAreaCode, while the
' True tables use four-digit area codes and five-digit sub-area codes and move some edges. The two
' functions share most edges and codes and differ mainly between -86 and -64 and from 160
' eastward, so a change to a shared edge usually belongs in both; neither keeps state or needs a
' call order.
Option Explicit On
Option Compare Binary
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in degrees within one latitude
    ''' band. West longitudes are negative. Each Select Case runs from west to east. A case starts
    ''' on a whole degree and stops 0.00001 short of the next case, so cases never overlap and the
    ''' first match is the only match. Example: Lon -169 gives region 39 and area 632 when GLRegions is
    ''' False, but region 43, area 6890 and sub-area 68902 when True, because the two sets put that
    ''' edge at -170 and -168.
    ''' </summary>
    Private Function S455To450(Lon As Decimal, GLRegions As [Boolean]) As RegionCodes
        ' A Lon below -180 matches no case in either branch, so the caller gets this RegionCodes exactly
        ' as its constructor left it.
        Dim result As New RegionCodes()
        ' GLRegions is a value-type Boolean, so exactly one of the two tables runs on each call;
        ' both tables start at -180 and are open-ended on the east.
        If GLRegions = False Then
            Select Case Lon
                ' Every case in this table sets SubAreaCode to the same value as GeoAreaCode, so
                ' either field gives the same three-digit code.
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 689
                    result.SubAreaCode = 689
                Case -170 To -117.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -117 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -105 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                Case -83 To -75.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 143
                    result.SubAreaCode = 143
                Case -75 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 144
                    result.SubAreaCode = 144
                Case -72 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 145
                    result.SubAreaCode = 145
                Case -71 To -66.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 146
                    result.SubAreaCode = 146
                ' Area 409 appears twice in this table, here and again for -8 to 8.99999, with
                ' area 410 between them; Lon -30 and Lon 0 both give region 32 area 409, while Lon
                ' -10 gives area 410.
                Case -66 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -22 To -8.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -8 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                ' From here eastward the upper bounds are written as N.99999 instead of -N.00001;
                ' both forms stop 0.00001 below the next whole degree, so 19.99999 sits just under
                ' the 20 that starts the next case.
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                Case 32 To 43.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 431
                    result.SubAreaCode = 431
                Case 44 To 56.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 432
                    result.SubAreaCode = 432
                Case 57 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 433
                    result.SubAreaCode = 433
                Case 76 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 84 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 435
                    result.SubAreaCode = 435
                Case 114 To 141.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                Case 142 To 149.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 609
                    result.SubAreaCode = 609
                Case 150 To 159.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 610
                    result.SubAreaCode = 610
                ' The table moves to region 11 at 160; the True table below keeps region 38 up to
                ' 160.99999, so Lon 160.5 gives area 161 here but area 6100 there.
                Case 160 To 166.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 161
                    result.SubAreaCode = 161
                Case 167 To 170.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 162
                    result.SubAreaCode = 162
                Case 171 To 176.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 164
                    result.SubAreaCode = 164
                ' Is >= 177 has no upper bound, so Lon 180 and any larger value, such as 190, land
                ' here and get region 11, area 168.
                Case Is >= 177
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168

            End Select
        Else
            ' In this table GeoAreaCode is mostly the matching False code times ten (632 becomes
            ' 6320) and SubAreaCode is mostly GeoAreaCode times ten plus 1 (6320 gives 63201); the
            ' exceptions are sub-areas 68902, 16233 and 16243 and the area codes 1623 and 1624,
            ' which do not follow the times-ten pattern.
            Select Case Lon
                Case -180 To -168.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6890
                    result.SubAreaCode = 68902

                Case -168 To -117.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201

                Case -117 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401

                Case -105 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201

                Case -83 To -75.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1430
                    result.SubAreaCode = 14301

                Case -75 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1440
                    result.SubAreaCode = 14401

                Case -72 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1450
                    result.SubAreaCode = 14501

                Case -71 To -66.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1460
                    result.SubAreaCode = 14601

                Case -66 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901

                Case -22 To -8.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001

                ' Like the False table, this case reuses area 4090 and sub-area 40901 from the -66
                ' case, so Lon -40 and Lon 5 return identical codes.
                Case -8 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901

                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301

                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001

                Case 32 To 43.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4310
                    result.SubAreaCode = 43101

                Case 44 To 56.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4320
                    result.SubAreaCode = 43201

                Case 57 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501

                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4330
                    result.SubAreaCode = 43301

                Case 76 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901

                Case 84 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4350
                    result.SubAreaCode = 43501

                Case 114 To 141.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701

                Case 142 To 149.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6090
                    result.SubAreaCode = 60901

                ' This case runs one degree further east than the False case 150 to 159.99999, and
                ' the next case starts at 161 instead of 160.
                Case 150 To 160.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6100
                    result.SubAreaCode = 61001

                ' This case ends at 165.99999, a degree before the False table's 166.99999,
                ' because the next two cases divide 166 to 171.99999 between areas 1623 and 1624.
                Case 161 To 165.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1610
                    result.SubAreaCode = 16101

                ' Lon 167 gives region 11 area 1623 sub-area 16233 here, but area 162 in the False
                ' table, which has no matching split.
                Case 166 To 167.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1623
                    result.SubAreaCode = 16233

                Case 168 To 171.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1624
                    result.SubAreaCode = 16243

                ' The False table starts area 164 at 171, but this table starts area 1640 at 172,
                ' so Lon 171.5 gives area 164 with GLRegions False and area 1624 with GLRegions
                ' True.
                Case 172 To 175.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1640
                    result.SubAreaCode = 16401

                ' From 176 eastward, and also above 180, this table returns to region 43 and area
                ' 6890, which is the area of its first case at -180. The two sides of the 180th
                ' meridian therefore share one area and differ only in sub-area, 68901 versus
                ' 68902. Lon 178 gives region 43 here but region 11 area 168 in the False table.
                Case Is >= 176
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6890
                    result.SubAreaCode = 68901

            End Select
        End If
        ' Every path returns a new RegionCodes, so callers never share one instance between calls.
        Return result
    End Function


    ''' <summary>
    ''' Follows the same pattern as S455To450 with the same field assignments and GLRegions choice,
    ''' but the tables differ near -86 to -64 and from 160 eastward, as noted at those cases. A Lon
    ''' below -180 again matches no case, and the RegionCodes returns as its constructor left it.
    ''' </summary>
    Private Function S450To445(Lon As Decimal, GLRegions As [Boolean]) As RegionCodes
        Dim result As New RegionCodes()
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 689
                    result.SubAreaCode = 689
                Case -170 To -117.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -117 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                ' Area 692 stops at -86.00001 here, three degrees earlier than in S455To450,
                ' because the next case adds area 686.
                Case -105 To -86.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                ' This area 686 band has no counterpart in S455To450, so Lon -84 gives region 43
                ' area 686 here but area 692 there.
                Case -86 To -81.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 686
                    result.SubAreaCode = 686
                ' Area 143 starts at -81 instead of -83 because the area 686 band above takes -86
                ' to -81.00001.
                Case -81 To -75.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 143
                    result.SubAreaCode = 143
                Case -75 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 144
                    result.SubAreaCode = 144
                Case -72 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 145
                    result.SubAreaCode = 145
                ' Area 146 runs to -64.00001, two degrees further east than the -66 edge in
                ' S455To450, so Lon -65 gives region 9 area 146 here but region 32 area 409 there.
                Case -71 To -64.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 146
                    result.SubAreaCode = 146
                Case -64 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -22 To -8.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -8 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                Case 32 To 43.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 431
                    result.SubAreaCode = 431
                Case 44 To 56.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 432
                    result.SubAreaCode = 432
                Case 57 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 433
                    result.SubAreaCode = 433
                Case 76 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 84 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 435
                    result.SubAreaCode = 435
                Case 114 To 141.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                Case 142 To 149.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 609
                    result.SubAreaCode = 609
                Case 150 To 159.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 610
                    result.SubAreaCode = 610
                Case 160 To 166.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 161
                    result.SubAreaCode = 161
                ' Area 162 reaches 171.99999 here, which takes in the degree from 171 that
                ' S455To450 gives to area 164.
                Case 167 To 171.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 162
                    result.SubAreaCode = 162
                ' This table has no area 168 case, so every Lon of 172 or more, including 178 and
                ' values past 180, gets region 11 area 164.
                Case Is >= 172
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 164
                    result.SubAreaCode = 164

            End Select
        Else
            ' This table matches the True table of S455To450 except for three changes: the added
            ' -86 to -81.00001 band (6860/68601), the -64 edge, and the half-degree edges at 166.5
            ' and 168.25 with sub-areas ending in 2 instead of 3.
            Select Case Lon
                Case -180 To -168.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6890
                    result.SubAreaCode = 68902

                Case -168 To -117.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201

                Case -117 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401

                Case -105 To -86.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201

                ' Lon -83 gives area 6860 here, while the True table of S455To450 gives area 6920
                ' for the same value.
                Case -86 To -81.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6860
                    result.SubAreaCode = 68601

                Case -81 To -75.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1430
                    result.SubAreaCode = 14301

                Case -75 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1440
                    result.SubAreaCode = 14401

                Case -72 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1450
                    result.SubAreaCode = 14501

                Case -71 To -64.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1460
                    result.SubAreaCode = 14601

                Case -64 To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901

                Case -22 To -8.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001

                Case -8 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901

                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301

                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001

                Case 32 To 43.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4310
                    result.SubAreaCode = 43101

                Case 44 To 56.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4320
                    result.SubAreaCode = 43201

                Case 57 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501

                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4330
                    result.SubAreaCode = 43301

                Case 76 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901

                Case 84 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4350
                    result.SubAreaCode = 43501

                Case 114 To 141.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701

                Case 142 To 149.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6090
                    result.SubAreaCode = 60901

                Case 150 To 160.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6100
                    result.SubAreaCode = 61001

                ' The half-degree upper bound 166.49999 keeps the 0.00001 gap rule, ending just
                ' below the 166.5 where the next case starts.
                Case 161 To 166.49999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1610
                    result.SubAreaCode = 16101

                ' Lon 166.3 stays in area 1610 here but gives area 1623 in S455To450, whose edge
                ' is at 166. Lon 167 gives area 1623 in both functions, with sub-area 16232 here
                ' and 16233 there.
                Case 166.5D To 168.24999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1623
                    result.SubAreaCode = 16232

                ' The 168.25 edge puts Lon 168.1 in area 1623 here, while S455To450 already gives
                ' area 1624 from 168; this band's sub-area ends in 2, so it is 16242 instead of
                ' 16243.
                Case 168.25D To 171.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1624
                    result.SubAreaCode = 16242

                Case 172 To 175.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1640
                    result.SubAreaCode = 16401

                ' This is the same eastern wrap-around as in S455To450: region 43, area 6890,
                ' sub-area 68901 from 176 onward, matching area 6890 of the first case at -180.
                Case Is >= 176
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6890
                    result.SubAreaCode = 68901

            End Select
        End If
        ' Each call returns its own new RegionCodes, holding the codes from the matching case or
        ' the constructor's values when Lon is below -180.
        Return result
    End Function


End Class
