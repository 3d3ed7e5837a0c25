' Turns a longitude in decimal degrees into a seismic region, a geographic area and a sub-area,
' all returned in one RegionCodes value. The one function here floors the longitude to five
' decimals. It then runs the value through one of two Select Case tables of 50 bands each, chosen
' by the flag it is passed. The extended table repeats every band edge and region of the plain one
' and differs only in the size of its area and sub-area codes. The function reads and writes no
' class fields, so calls share no state and need no order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps one longitude in degrees to a seismic region, geographic area and sub-area by fixed
    ''' bands. GLRegions picks the plain table or the extended table, and latitude plays no part. Both
    ''' tables share the same band edges and the same SeismicRegion for each band, so moving an edge
    ''' or adding a band means editing both tables in step.
    ''' </summary>
    Private Function N510To515(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        '   This function used to translate the Google longitude into Seismic Region,
        '   Geographic Area and Sub Area based on longitude

        Dim tmpRSRV As New RegionCodes

        ' Bring Lon down to five decimals so a value between two band limits lands in the lower band.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' With GLRegions False, GeoAreaCode and SubAreaCode are always equal. For example, the band from
        ' -110 up to -102 gives region 34, area 438 and sub-area 438.
        If Not GLRegions Then
            ' Each band starts at a whole degree and ends just short of the next one: negative
            ' bands stop .00001 below the next edge, positive bands at .99999. Bands do not
            ' overlap, so the order of the Case lines does not change the result. Lon is floored to
            ' five decimals above, so a value such as -172.000005 or 1.999995 falls into the band
            ' just below the next edge.
            Select Case Lon
                ' No band reaches below -180, so a smaller Lon matches nothing and the returned
                ' RegionCodes keeps whatever New RegionCodes gave it.
                Case -180 To -172.00001
                    ' Lon of exactly -180 lands here, while +180 falls to the open-ended last band
                    ' and gets area 006, so -180 and 180 come back with different area codes. The
                    ' literal 01 is the number 1: leading zeros in a Visual Basic numeric literal
                    ' are dropped and do not make it octal.
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 007
                    tmpRSRV.SubAreaCode = 007
                Case -172 To -167.00001
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 009
                    tmpRSRV.SubAreaCode = 009
                Case -167 To -165.00001
                    tmpRSRV.SeismicRegion = 01
                    ' Area 016 is used for this band and again for 164 to 169.99999 at the far end
                    ' of the table. One area code can stand for two bands that are not next to
                    ' each other, so a code alone cannot be turned back into one longitude range.
                    tmpRSRV.GeoAreaCode = 016
                    tmpRSRV.SubAreaCode = 016
                Case -165 To -142.00001
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 017
                    tmpRSRV.SubAreaCode = 017
                Case -142 To -135.00001
                    ' Region changes from 01 to 02 at -142. Lon -142 itself falls here, while
                    ' -142.000001 floors to -142.00001 and stays in region 01, area 017.
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 021
                    tmpRSRV.SubAreaCode = 021
                Case -135 To -129.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 022
                    tmpRSRV.SubAreaCode = 022
                Case -129 To -127.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 025
                    tmpRSRV.SubAreaCode = 025
                Case -127 To -117.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 023
                    tmpRSRV.SubAreaCode = 023
                Case -117 To -110.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 024
                    tmpRSRV.SubAreaCode = 024
                Case -110 To -102.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 438
                    tmpRSRV.SubAreaCode = 438
                Case -102 To -95.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 439
                    tmpRSRV.SubAreaCode = 439
                Case -95 To -80.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 441
                    tmpRSRV.SubAreaCode = 441
                Case -80 To -67.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 443
                    tmpRSRV.SubAreaCode = 443
                Case -67 To -57.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 449
                    tmpRSRV.SubAreaCode = 449
                Case -57 To -55.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 455
                    tmpRSRV.SubAreaCode = 455
                Case -55 To -52.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 446
                    tmpRSRV.SubAreaCode = 446
                Case -52 To -33.00001
                    ' Region 32 covers three bands from -52 up to -11, with area 402 on both sides
                    ' of the 403 band. For example, Lon -30 gives 403, while both -40 and -20 give
                    ' 402.
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 402
                    tmpRSRV.SubAreaCode = 402
                Case -33 To -24.00001
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 403
                    tmpRSRV.SubAreaCode = 403
                Case -24 To -11.00001
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 402
                    tmpRSRV.SubAreaCode = 402
                Case -11 To -6.00001
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 532
                    tmpRSRV.SubAreaCode = 532
                ' This is the only band that spans zero: Lon 0 and Lon -0.5 both give region 36,
                ' area 533, and Lon 2 moves on to area 534.
                Case -6 To 1.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 533
                    tmpRSRV.SubAreaCode = 533
                Case 2 To 2.99999
                    ' This band is one degree wide, so only values from 2 through 2.99999 after
                    ' flooring reach area 534.
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 534
                    tmpRSRV.SubAreaCode = 534
                Case 3 To 5.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 540
                    tmpRSRV.SubAreaCode = 540
                Case 6 To 14.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 543
                    tmpRSRV.SubAreaCode = 543
                Case 15 To 23.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 548
                    tmpRSRV.SubAreaCode = 548
                Case 24 To 49.99999
                    ' Region 49, area 724 returns for 53 to 54.99999, with region 29, area 336
                    ' between them at 50 to 52.99999. Lon 45 and Lon 54 both give 49/724, while
                    ' Lon 51 gives 29/336.
                    tmpRSRV.SeismicRegion = 49
                    tmpRSRV.GeoAreaCode = 724
                    tmpRSRV.SubAreaCode = 724
                Case 50 To 52.99999
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 336
                    tmpRSRV.SubAreaCode = 336
                Case 53 To 54.99999
                    tmpRSRV.SeismicRegion = 49
                    tmpRSRV.GeoAreaCode = 724
                    tmpRSRV.SubAreaCode = 724
                Case 55 To 60.99999
                    ' Region 29 runs through areas 336, 335 and 336 over 50 to 64.99999: Lon 58
                    ' gives 335 and Lon 62 gives 336.
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 335
                    tmpRSRV.SubAreaCode = 335
                Case 61 To 64.99999
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 336
                    tmpRSRV.SubAreaCode = 336
                Case 65 To 74.99999
                    ' Region 48 has only this one band, 65 to 74.99999, in both tables.
                    tmpRSRV.SeismicRegion = 48
                    tmpRSRV.GeoAreaCode = 713
                    tmpRSRV.SubAreaCode = 713
                Case 75 To 79.99999
                    ' Region 28 spans five bands in a row, from 75 to 118.99999. Its area codes do
                    ' not rise with longitude (329, 326, 333, 327, 328), so sorting results by
                    ' area code does not follow longitude.
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 329
                    tmpRSRV.SubAreaCode = 329
                Case 80 To 96.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 326
                    tmpRSRV.SubAreaCode = 326
                Case 97 To 102.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 333
                    tmpRSRV.SubAreaCode = 333
                Case 103 To 112.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 327
                    tmpRSRV.SubAreaCode = 327
                Case 113 To 118.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 328
                    tmpRSRV.SubAreaCode = 328
                Case 119 To 120.99999
                    ' Region 41 starts at 119, and area 657 is split by the 658 band at 121 to
                    ' 125.99999, so Lon 120 and Lon 127 both yield 657.
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 657
                    tmpRSRV.SubAreaCode = 657
                Case 121 To 125.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 658
                    tmpRSRV.SubAreaCode = 658
                Case 126 To 127.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 657
                    tmpRSRV.SubAreaCode = 657
                Case 128 To 136.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 656
                    tmpRSRV.SubAreaCode = 656
                Case 137 To 140.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 661
                    tmpRSRV.SubAreaCode = 661
                Case 141 To 143.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 662
                    tmpRSRV.SubAreaCode = 662
                Case 144 To 151.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 663
                    tmpRSRV.SubAreaCode = 663
                Case 152 To 155.99999
                    ' Region 19 covers 152 to 163.99999. The 156 band is a single degree wide, so
                    ' Lon 156.5 gives area 217 and Lon 157 gives 218.
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 220
                    tmpRSRV.SubAreaCode = 220
                Case 156 To 156.99999
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 217
                    tmpRSRV.SubAreaCode = 217
                Case 157 To 158.99999
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 218
                    tmpRSRV.SubAreaCode = 218
                Case 159 To 163.99999
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 219
                    tmpRSRV.SubAreaCode = 219
                Case 164 To 169.99999
                    ' Region goes back to 01 for the last three bands, the same region as the
                    ' first four at the negative end, and area 016 repeats the -167 band.
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 016
                    tmpRSRV.SubAreaCode = 016
                Case 170 To 174.99999
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 005
                    tmpRSRV.SubAreaCode = 005
                ' Is >= 175 is the only band with no upper limit, so 179.9, 180 and any larger
                ' value such as 360 all return region 01, area 006. Below -180, by contrast,
                ' nothing matches.
                Case Is >= 175
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 006
                    tmpRSRV.SubAreaCode = 006
            End Select
        Else
            ' Each band and region here matches the plain table, but the codes are built from the
            ' plain area code. GeoAreaCode is the plain area times ten, and SubAreaCode is that
            ' result times ten plus one. For example, plain 007 becomes 070 (the number 70) and
            ' then 701.
            Select Case Lon
                Case -180 To -172.00001
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 070
                    tmpRSRV.SubAreaCode = 701
                Case -172 To -167.00001
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 090
                    tmpRSRV.SubAreaCode = 901
                Case -167 To -165.00001
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 160
                    ' Sub-area 1601 has four digits while bands from -110 on get five, such as
                    ' 43801. The sub-area is derived from the area value, so its digit count
                    ' varies from band to band.
                    tmpRSRV.SubAreaCode = 1601
                Case -165 To -142.00001
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 170
                    tmpRSRV.SubAreaCode = 1701
                Case -142 To -135.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 210
                    tmpRSRV.SubAreaCode = 2101
                Case -135 To -129.00001
                    tmpRSRV.SeismicRegion = 02
                    ' GeoAreaCode 220 for this region 02 band is the same number that the plain
                    ' table gives region 19 at 152 to 155.99999. Which band a 220 means therefore
                    ' depends on the GLRegions flag the caller used.
                    tmpRSRV.GeoAreaCode = 220
                    tmpRSRV.SubAreaCode = 2201
                Case -129 To -127.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 250
                    tmpRSRV.SubAreaCode = 2501
                Case -127 To -117.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 230
                    tmpRSRV.SubAreaCode = 2301
                Case -117 To -110.00001
                    tmpRSRV.SeismicRegion = 02
                    tmpRSRV.GeoAreaCode = 240
                    tmpRSRV.SubAreaCode = 2401
                Case -110 To -102.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4380
                    tmpRSRV.SubAreaCode = 43801
                Case -102 To -95.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4390
                    tmpRSRV.SubAreaCode = 43901
                Case -95 To -80.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4410
                    tmpRSRV.SubAreaCode = 44101
                Case -80 To -67.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4430
                    tmpRSRV.SubAreaCode = 44301
                Case -67 To -57.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4490
                    tmpRSRV.SubAreaCode = 44901
                Case -57 To -55.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4550
                    tmpRSRV.SubAreaCode = 45501
                Case -55 To -52.00001
                    tmpRSRV.SeismicRegion = 34
                    tmpRSRV.GeoAreaCode = 4460
                    tmpRSRV.SubAreaCode = 44601
                Case -52 To -33.00001
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 4020
                    tmpRSRV.SubAreaCode = 40201
                Case -33 To -24.00001
                    tmpRSRV.SeismicRegion = 32
                    tmpRSRV.GeoAreaCode = 4030
                    tmpRSRV.SubAreaCode = 40301
                Case -24 To -11.00001
                    tmpRSRV.SeismicRegion = 32
                    ' These are the same codes as the -52 band above, 4020 and 40201, matching the
                    ' plain table's repeat of 402, so results for Lon -40 and Lon -20 cannot be
                    ' told apart.
                    tmpRSRV.GeoAreaCode = 4020
                    tmpRSRV.SubAreaCode = 40201
                Case -11 To -6.00001
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 5320
                    tmpRSRV.SubAreaCode = 53201
                Case -6 To 1.99999
                    tmpRSRV.SeismicRegion = 36
                    ' Lon 0 gives region 36, area 5330 and sub-area 53301 here, against area 533
                    ' and sub-area 533 in the plain table for the same input.
                    tmpRSRV.GeoAreaCode = 5330
                    tmpRSRV.SubAreaCode = 53301
                Case 2 To 2.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 5340
                    tmpRSRV.SubAreaCode = 53401
                Case 3 To 5.99999
                    tmpRSRV.SeismicRegion = 36
                    ' Plain area 540 becomes 5400 and sub-area 54001. Its own trailing zero is
                    ' kept and a second one is added.
                    tmpRSRV.GeoAreaCode = 5400
                    tmpRSRV.SubAreaCode = 54001
                Case 6 To 14.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 5430
                    tmpRSRV.SubAreaCode = 54301
                Case 15 To 23.99999
                    tmpRSRV.SeismicRegion = 36
                    tmpRSRV.GeoAreaCode = 5480
                    tmpRSRV.SubAreaCode = 54801
                Case 24 To 49.99999
                    tmpRSRV.SeismicRegion = 49
                    ' Area 7240 and sub-area 72401 are returned by both the 24 band and the 53
                    ' band, just as 724 is in the plain table.
                    tmpRSRV.GeoAreaCode = 7240
                    tmpRSRV.SubAreaCode = 72401
                Case 50 To 52.99999
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 3360
                    tmpRSRV.SubAreaCode = 33601
                Case 53 To 54.99999
                    tmpRSRV.SeismicRegion = 49
                    tmpRSRV.GeoAreaCode = 7240
                    tmpRSRV.SubAreaCode = 72401
                Case 55 To 60.99999
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 3350
                    tmpRSRV.SubAreaCode = 33501
                Case 61 To 64.99999
                    tmpRSRV.SeismicRegion = 29
                    tmpRSRV.GeoAreaCode = 3360
                    tmpRSRV.SubAreaCode = 33601
                Case 65 To 74.99999
                    tmpRSRV.SeismicRegion = 48
                    ' Region 48's single band gives 7130 and 71301, following the same times-ten
                    ' and times-ten-plus-one rule as every other band.
                    tmpRSRV.GeoAreaCode = 7130
                    tmpRSRV.SubAreaCode = 71301
                Case 75 To 79.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 3290
                    tmpRSRV.SubAreaCode = 32901
                Case 80 To 96.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 3260
                    tmpRSRV.SubAreaCode = 32601
                Case 97 To 102.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 3330
                    tmpRSRV.SubAreaCode = 33301
                Case 103 To 112.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 3270
                    tmpRSRV.SubAreaCode = 32701
                Case 113 To 118.99999
                    tmpRSRV.SeismicRegion = 28
                    tmpRSRV.GeoAreaCode = 3280
                    tmpRSRV.SubAreaCode = 32801
                Case 119 To 120.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6570
                    tmpRSRV.SubAreaCode = 65701
                Case 121 To 125.99999
                    tmpRSRV.SeismicRegion = 41
                    ' Area 6580 sits between two bands that both give 6570, so Lon 120 and Lon 127
                    ' return the same extended codes, as they do in the plain table.
                    tmpRSRV.GeoAreaCode = 6580
                    tmpRSRV.SubAreaCode = 65801
                Case 126 To 127.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6570
                    tmpRSRV.SubAreaCode = 65701
                Case 128 To 136.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6560
                    tmpRSRV.SubAreaCode = 65601
                Case 137 To 140.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6610
                    tmpRSRV.SubAreaCode = 66101
                Case 141 To 143.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6620
                    tmpRSRV.SubAreaCode = 66201
                Case 144 To 151.99999
                    tmpRSRV.SeismicRegion = 41
                    tmpRSRV.GeoAreaCode = 6630
                    tmpRSRV.SubAreaCode = 66301
                Case 152 To 155.99999
                    tmpRSRV.SeismicRegion = 19
                    ' Plain area 220 becomes 2200 here. It is not the GeoAreaCode 220 that this
                    ' table returns for the -135 band.
                    tmpRSRV.GeoAreaCode = 2200
                    tmpRSRV.SubAreaCode = 22001
                Case 156 To 156.99999
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 2170
                    tmpRSRV.SubAreaCode = 21701
                Case 157 To 158.99999
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 2180
                    tmpRSRV.SubAreaCode = 21801
                Case 159 To 163.99999
                    tmpRSRV.SeismicRegion = 19
                    tmpRSRV.GeoAreaCode = 2190
                    tmpRSRV.SubAreaCode = 21901
                Case 164 To 169.99999
                    tmpRSRV.SeismicRegion = 01
                    ' The codes 160 and 1601 match the -167 band near the start, so both ends of
                    ' the extended table share an area, as in the plain table.
                    tmpRSRV.GeoAreaCode = 160
                    tmpRSRV.SubAreaCode = 1601
                Case 170 To 174.99999
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 050
                    tmpRSRV.SubAreaCode = 501
                Case Is >= 175
                    ' This band is open-ended like its plain counterpart: 180 returns 060 and 601,
                    ' while -180 returns 070 and 701 from the first band.
                    tmpRSRV.SeismicRegion = 01
                    tmpRSRV.GeoAreaCode = 060
                    tmpRSRV.SubAreaCode = 601
            End Select
        End If
        ' A new RegionCodes is built on every call. When no band matches, it comes back with no field set
        ' by this function.
        Return tmpRSRV

    End Function


End Class
