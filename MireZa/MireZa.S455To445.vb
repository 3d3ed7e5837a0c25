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
        Dim boundary As New RegionCodes()
        ' In the basic set SubAreaCode always repeats GeoAreaCode, so a caller reading only the
        ' sub-area still gets the basic code.
        If GLRegions = False Then
            ' Lon is Decimal, so a bound such as 8.99999 is compared exactly, with no binary
            ' floating-point rounding.
            Select Case Lon
                Case -180 To -170.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 689
                    boundary.SubAreaCode = 689
                Case -170 To -117.00001D
                    boundary.SeismicRegion = 39
                    boundary.GeoAreaCode = 632
                    boundary.SubAreaCode = 632
                Case -117 To -105.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 684
                    boundary.SubAreaCode = 684
                Case -105 To -83.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 692
                    boundary.SubAreaCode = 692
                Case -83 To -75.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 143
                    boundary.SubAreaCode = 143
                Case -75 To -72.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 144
                    boundary.SubAreaCode = 144
                Case -72 To -71.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 145
                    boundary.SubAreaCode = 145
                Case -71 To -66.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 146
                    boundary.SubAreaCode = 146
                Case -66 To -22.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 409
                    boundary.SubAreaCode = 409
                Case -22 To -8.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 410
                    boundary.SubAreaCode = 410
                ' Area 409 appears twice along this band, here and from -66 to -22.00001, with
                ' area 410 between them. One code can therefore cover two separate longitude
                ' spans.
                Case -8 To 8.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 409
                    boundary.SubAreaCode = 409
                Case 9 To 19.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 413
                    boundary.SubAreaCode = 413
                Case 20 To 31.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 430
                    boundary.SubAreaCode = 430
                Case 32 To 43.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 431
                    boundary.SubAreaCode = 431
                Case 44 To 56.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 432
                    boundary.SubAreaCode = 432
                Case 57 To 62.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 425
                    boundary.SubAreaCode = 425
                Case 63 To 75.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 433
                    boundary.SubAreaCode = 433
                Case 76 To 83.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 429
                    boundary.SubAreaCode = 429
                Case 84 To 113.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 435
                    boundary.SubAreaCode = 435
                Case 114 To 141.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 437
                    boundary.SubAreaCode = 437
                Case 142 To 149.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 609
                    boundary.SubAreaCode = 609
                Case 150 To 159.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 610
                    boundary.SubAreaCode = 610
                Case 160 To 166.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 161
                    boundary.SubAreaCode = 161
                Case 167 To 170.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 162
                    boundary.SubAreaCode = 162
                Case 171 To 176.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 164
                    boundary.SubAreaCode = 164
                ' There is no upper limit, so any value from 177 up, including values past 180,
                ' lands in area 168.
                Case Is >= 177
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 168
                    boundary.SubAreaCode = 168

            End Select
        Else
            ' In the finer set GeoAreaCode is the basic code times ten, so 632 becomes 6320. The
            ' exception is basic area 162, which is split into 1623 and 1624. SubAreaCode adds one
            ' more digit. The basic edges at -170, 160, 167, 171 and 177 move here to -168, 161,
            ' 166, 168, 172 and 176. The two branches can therefore return different areas for the
            ' same Lon.
            Select Case Lon
                Case -180 To -168.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6890
                    boundary.SubAreaCode = 68902

                Case -168 To -117.00001D
                    boundary.SeismicRegion = 39
                    boundary.GeoAreaCode = 6320
                    boundary.SubAreaCode = 63201

                Case -117 To -105.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6840
                    boundary.SubAreaCode = 68401

                Case -105 To -83.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6920
                    boundary.SubAreaCode = 69201

                Case -83 To -75.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1430
                    boundary.SubAreaCode = 14301

                Case -75 To -72.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1440
                    boundary.SubAreaCode = 14401

                Case -72 To -71.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1450
                    boundary.SubAreaCode = 14501

                Case -71 To -66.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1460
                    boundary.SubAreaCode = 14601

                Case -66 To -22.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4090
                    boundary.SubAreaCode = 40901

                Case -22 To -8.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4100
                    boundary.SubAreaCode = 41001

                Case -8 To 8.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4090
                    boundary.SubAreaCode = 40901

                Case 9 To 19.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4130
                    boundary.SubAreaCode = 41301

                Case 20 To 31.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4300
                    boundary.SubAreaCode = 43001

                Case 32 To 43.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4310
                    boundary.SubAreaCode = 43101

                Case 44 To 56.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4320
                    boundary.SubAreaCode = 43201

                Case 57 To 62.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4250
                    boundary.SubAreaCode = 42501

                Case 63 To 75.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4330
                    boundary.SubAreaCode = 43301

                Case 76 To 83.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4290
                    boundary.SubAreaCode = 42901

                Case 84 To 113.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4350
                    boundary.SubAreaCode = 43501

                Case 114 To 141.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4370
                    boundary.SubAreaCode = 43701

                Case 142 To 149.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 6090
                    boundary.SubAreaCode = 60901

                Case 150 To 160.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 6100
                    boundary.SubAreaCode = 61001

                Case 161 To 165.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1610
                    boundary.SubAreaCode = 16101

                ' The span from 166 to 171.99999 is split into 1623 and 1624, with sub-areas
                ' ending in 3. S450To445 uses sub-areas ending in 2 for the same two areas, and
                ' its edges differ.
                Case 166 To 167.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1623
                    boundary.SubAreaCode = 16233

                Case 168 To 171.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1624
                    boundary.SubAreaCode = 16243

                Case 172 To 175.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1640
                    boundary.SubAreaCode = 16401

                ' The open east end maps to 6890, the same area that holds the west end from -180.
                ' Sub-area 68901 versus 68902 tells the two ends apart. In the basic branch this
                ' east end stays in region 11 instead.
                Case Is >= 176
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6890
                    boundary.SubAreaCode = 68901

            End Select
        End If
        ' Every path returns a new RegionCodes, so callers never share one instance between calls.
        Return boundary
    End Function


    ''' <summary>
    ''' Same layout, ordering and return rules as S455To450, for the next band. Differences: an
    ''' added area 686 from -86 to -81.00001, and area 146 reaching east to -64. In the basic set
    ''' area 162 runs to 171.99999 and area 164 is open-ended from 172, so basic code 168 never
    ''' occurs here.
    ''' </summary>
    Private Function S450To445(Lon As Decimal, GLRegions As [Boolean]) As RegionCodes
        Dim boundary As New RegionCodes()
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -170.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 689
                    boundary.SubAreaCode = 689
                Case -170 To -117.00001D
                    boundary.SeismicRegion = 39
                    boundary.GeoAreaCode = 632
                    boundary.SubAreaCode = 632
                Case -117 To -105.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 684
                    boundary.SubAreaCode = 684
                Case -105 To -86.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 692
                    boundary.SubAreaCode = 692
                ' Area 686, sub-area 68601 in the finer set, exists only in this band. It makes
                ' area 692 end at -86.00001 and area 143 start at -81.
                Case -86 To -81.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 686
                    boundary.SubAreaCode = 686
                Case -81 To -75.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 143
                    boundary.SubAreaCode = 143
                Case -75 To -72.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 144
                    boundary.SubAreaCode = 144
                Case -72 To -71.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 145
                    boundary.SubAreaCode = 145
                Case -71 To -64.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 146
                    boundary.SubAreaCode = 146
                Case -64 To -22.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 409
                    boundary.SubAreaCode = 409
                Case -22 To -8.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 410
                    boundary.SubAreaCode = 410
                Case -8 To 8.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 409
                    boundary.SubAreaCode = 409
                Case 9 To 19.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 413
                    boundary.SubAreaCode = 413
                Case 20 To 31.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 430
                    boundary.SubAreaCode = 430
                Case 32 To 43.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 431
                    boundary.SubAreaCode = 431
                Case 44 To 56.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 432
                    boundary.SubAreaCode = 432
                Case 57 To 62.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 425
                    boundary.SubAreaCode = 425
                Case 63 To 75.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 433
                    boundary.SubAreaCode = 433
                Case 76 To 83.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 429
                    boundary.SubAreaCode = 429
                Case 84 To 113.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 435
                    boundary.SubAreaCode = 435
                Case 114 To 141.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 437
                    boundary.SubAreaCode = 437
                Case 142 To 149.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 609
                    boundary.SubAreaCode = 609
                Case 150 To 159.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 610
                    boundary.SubAreaCode = 610
                Case 160 To 166.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 161
                    boundary.SubAreaCode = 161
                Case 167 To 171.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 162
                    boundary.SubAreaCode = 162
                ' Open-ended like the east end of S455To450, but it starts at 172 and gives area
                ' 164.
                Case Is >= 172
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 164
                    boundary.SubAreaCode = 164

            End Select
        Else
            ' The finer set has the same west edge at -168 and the same wrap of area 6890 as
            ' S455To450. Only the split of 162 differs.
            Select Case Lon
                Case -180 To -168.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6890
                    boundary.SubAreaCode = 68902

                Case -168 To -117.00001D
                    boundary.SeismicRegion = 39
                    boundary.GeoAreaCode = 6320
                    boundary.SubAreaCode = 63201

                Case -117 To -105.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6840
                    boundary.SubAreaCode = 68401

                Case -105 To -86.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6920
                    boundary.SubAreaCode = 69201

                Case -86 To -81.00001D
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6860
                    boundary.SubAreaCode = 68601

                Case -81 To -75.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1430
                    boundary.SubAreaCode = 14301

                Case -75 To -72.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1440
                    boundary.SubAreaCode = 14401

                Case -72 To -71.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1450
                    boundary.SubAreaCode = 14501

                Case -71 To -64.00001D
                    boundary.SeismicRegion = 9
                    boundary.GeoAreaCode = 1460
                    boundary.SubAreaCode = 14601

                Case -64 To -22.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4090
                    boundary.SubAreaCode = 40901

                Case -22 To -8.00001D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4100
                    boundary.SubAreaCode = 41001

                Case -8 To 8.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4090
                    boundary.SubAreaCode = 40901

                Case 9 To 19.99999D
                    boundary.SeismicRegion = 32
                    boundary.GeoAreaCode = 4130
                    boundary.SubAreaCode = 41301

                Case 20 To 31.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4300
                    boundary.SubAreaCode = 43001

                Case 32 To 43.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4310
                    boundary.SubAreaCode = 43101

                Case 44 To 56.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4320
                    boundary.SubAreaCode = 43201

                Case 57 To 62.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4250
                    boundary.SubAreaCode = 42501

                Case 63 To 75.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4330
                    boundary.SubAreaCode = 43301

                Case 76 To 83.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4290
                    boundary.SubAreaCode = 42901

                Case 84 To 113.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4350
                    boundary.SubAreaCode = 43501

                Case 114 To 141.99999D
                    boundary.SeismicRegion = 33
                    boundary.GeoAreaCode = 4370
                    boundary.SubAreaCode = 43701

                Case 142 To 149.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 6090
                    boundary.SubAreaCode = 60901

                Case 150 To 160.99999D
                    boundary.SeismicRegion = 38
                    boundary.GeoAreaCode = 6100
                    boundary.SubAreaCode = 61001

                Case 161 To 166.49999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1610
                    boundary.SubAreaCode = 16101

                ' The edges here fall on 166.5 and 168.25, not whole degrees. Example: Lon 166.5
                ' gives 1623 with sub-area 16232 here, while S455To450 gives 1623 with 16233. Lon
                ' 168.1 gives 1623 here but 1624 in S455To450.
                Case 166.5D To 168.24999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1623
                    boundary.SubAreaCode = 16232

                Case 168.25D To 171.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1624
                    boundary.SubAreaCode = 16242

                Case 172 To 175.99999D
                    boundary.SeismicRegion = 11
                    boundary.GeoAreaCode = 1640
                    boundary.SubAreaCode = 16401

                ' As in S455To450, the east end from 176 maps to area 6890 with sub-area 68901.
                ' The west end keeps 68902.
                Case Is >= 176
                    boundary.SeismicRegion = 43
                    boundary.GeoAreaCode = 6890
                    boundary.SubAreaCode = 68901

            End Select
        End If
        Return boundary
    End Function


End Class
