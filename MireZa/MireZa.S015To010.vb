Partial Public Class MireZa

    ''' <summary>
    ''' Looks up the region and area codes for a longitude in degrees. GLRegions False gives the short
    ''' codes and True the extended ones. Both branches use the same band limits and region numbers,
    ''' so a band change must be made in both. Example: Lon 10.5 falls in 9 To 13.99999 and gives
    ''' region 37 with codes 565/565, or 5650/56501 when GLRegions is True.
    ''' </summary>
    Private Function S015To010(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Returned as created when no band matches, for example when Lon is below -180. The caller
        ' then gets whatever New RegionCodes sets, not an error.
        Dim RetVal As RegionCodes = New RegionCodes

        ' Lon is floored to five decimals so a value between one band's upper limit and the next
        ' band's start still falls in the lower band.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D


        ' In the short codes, GeoAreaCode and SubAreaCode always hold the same value.
        If Not GLRegions Then
            ' Each band starts at a whole degree, inclusive, and its upper limit is 0.00001 below
            ' the next band's start. The D suffix keeps those limits Decimal, so they compare
            ' exactly with Lon. No two bands overlap, so the first-match rule of Select Case never
            ' has to choose between them.
            Select Case Lon
                ' -180 is the lowest value any Case accepts; anything less falls through every
                ' Case.
                Case -180 To -176.00001D
                    ' Lon reaches this first Case already cut to five decimals, and Decimal.Floor
                    ' rounds toward negative infinity. For -176.000005 the whole part becomes -177
                    ' and the fraction 0.999995, which times 100000 floors to 99999. The sum -177
                    ' + 0.99999 is -176.00001, so the value stays in this band. The fraction is
                    ' always below 1, so multiplying it by 100000 cannot overflow Decimal even for
                    ' very large Lon.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 632
                    RetVal.SubAreaCode = 632
                Case -176 To -168.00001D
                    ' 624 is used by this band only, between two 632 bands, so a longitude of -170
                    ' gives 624 while -177 and -166 both give 632.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 624
                    RetVal.SubAreaCode = 624
                ' 632 recurs here, at -153 and at 164, so a code does not identify one band. Edit
                ' the bands one by one, not by searching for a code.
                Case -168 To -165.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 632
                    RetVal.SubAreaCode = 632
                Case -165 To -153.00001D
                    ' 620 also belongs to a single band, 12 degrees wide; -160 gives region 39
                    ' with 620.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 620
                    RetVal.SubAreaCode = 620
                Case -153 To -120.00001D
                    ' At 33 degrees this is the widest band with an upper limit in the Select.
                    ' Every longitude from -153 through -120.00001 gets 632, so splitting it means
                    ' adding Cases rather than changing codes.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 632
                    RetVal.SubAreaCode = 632
                Case -120 To -107.00001D
                    ' The seismic region changes from 39 to 44 at exactly -120. The five bands
                    ' above all give region 39, and the next six all give 44.
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 693
                    RetVal.SubAreaCode = 693
                Case -107 To -100.00001D
                    ' Going east, the region 44 codes run 693, 694, 695, 696, 697 and then fall
                    ' back to 696, so longitude order and code order differ.
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 694
                    RetVal.SubAreaCode = 694
                Case -100 To -96.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 695
                    RetVal.SubAreaCode = 695
                Case -96 To -92.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 696
                    RetVal.SubAreaCode = 696
                Case -92 To -89.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 697
                    ' -90 lands here with 697, while -89 starts the next Case and gets 696.
                    RetVal.SubAreaCode = 697
                ' Goes back to 696, the code of the -96 band, after the 697 band between them.
                Case -89 To -86.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 696
                    RetVal.SubAreaCode = 696
                Case -86 To -81.00001D
                    ' Region 8 begins at -86 and runs through -62.00001 across seven bands. For
                    ' example, -85.5 floors to itself and gives 104.
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 104
                    RetVal.SubAreaCode = 104
                Case -81 To -80.00001D
                    ' One degree wide: -80.5 gives 105, and -80 already gives 107 from the next
                    ' Case.
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 105
                    RetVal.SubAreaCode = 105
                Case -80 To -76.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 107
                    RetVal.SubAreaCode = 107
                Case -76 To -75.00001D
                    ' Another one-degree band: -75.5 gives 110 and -75 gives 111.
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 110
                    RetVal.SubAreaCode = 110
                Case -75 To -73.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 111
                    RetVal.SubAreaCode = 111
                Case -73 To -69.00001D
                    ' 103 comes after 111 in longitude and before 113, so region 8 codes are not
                    ' sorted. A band cannot be found by assuming codes rise eastward.
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 103
                    RetVal.SubAreaCode = 103
                Case -69 To -62.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 113
                    RetVal.SubAreaCode = 113
                Case -62 To -43.00001D
                    ' Region 35 has only this one band, 19 degrees wide, with code 528.
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 528
                    RetVal.SubAreaCode = 528
                Case -43 To -27.00001D
                    ' Region 32 starts here and covers four bands up to 8.99999, with codes 409,
                    ' 406, 407 and 409 again.
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 409
                    RetVal.SubAreaCode = 409
                Case -27 To -18.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 406
                    RetVal.SubAreaCode = 406
                Case -18 To -9.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 407
                    RetVal.SubAreaCode = 407
                ' This band spans zero, so Lon 0 maps to 409, the same code as the -43 band.
                Case -9 To 8.99999D
                    ' A small negative value lands here after flooring. For -0.000001 the whole
                    ' part is -1, the fraction 0.999999 times 100000 floors to 99999, and -1 +
                    ' 0.99999 gives -0.00001, which is inside this band.
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 409
                    RetVal.SubAreaCode = 409
                Case 9 To 13.99999D
                    ' Region 37 runs from 9 through 42.99999. A value of 13.999995 floors to
                    ' 13.99999 and stays here. Without the floor it would sit between 13.99999 and
                    ' 14, match no Case, and leave RetVal with nothing assigned.
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 565
                    RetVal.SubAreaCode = 565
                Case 14 To 16.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 566
                    RetVal.SubAreaCode = 566
                Case 17 To 28.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 567
                    RetVal.SubAreaCode = 567
                Case 29 To 30.99999D
                    RetVal.SeismicRegion = 37
                    ' 572 comes before 569 and 570 in longitude, another spot where region 37
                    ' codes are out of numeric order.
                    RetVal.GeoAreaCode = 572
                    RetVal.SubAreaCode = 572
                Case 31 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 569
                    RetVal.SubAreaCode = 569
                Case 35 To 41.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 570
                    RetVal.SubAreaCode = 570
                Case 42 To 42.99999D
                    RetVal.SeismicRegion = 37
                    ' A one-degree band: 42.5 gives 574, and 43 moves to region 33.
                    RetVal.GeoAreaCode = 574
                    RetVal.SubAreaCode = 574
                Case 43 To 66.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 67 To 69.99999D
                    ' Region 33 covers 43 through 91.99999 across four bands. 68 gives 421,
                    ' between the two 425 bands.
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 421
                    RetVal.SubAreaCode = 421
                Case 70 To 77.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 422
                    RetVal.SubAreaCode = 422
                ' 425 again, the same code as the 43 To 66.99999 band.
                Case 78 To 91.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 92 To 97.99999D
                    ' Region 24 covers 92 through 108.99999 across three bands with codes 273, 274
                    ' and 275. 100 gives 274.
                    RetVal.SeismicRegion = 24
                    RetVal.GeoAreaCode = 273
                    RetVal.SubAreaCode = 273
                Case 98 To 106.99999D
                    RetVal.SeismicRegion = 24
                    RetVal.GeoAreaCode = 274
                    RetVal.SubAreaCode = 274
                Case 107 To 108.99999D
                    RetVal.SeismicRegion = 24
                    RetVal.GeoAreaCode = 275
                    RetVal.SubAreaCode = 275
                Case 109 To 117.99999D
                    ' Region 23 covers 109 through 129.99999 with codes 261, 268, 269 and 267
                    ' going east.
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 261
                    RetVal.SubAreaCode = 261
                Case 118 To 123.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 268
                    RetVal.SubAreaCode = 268
                Case 124 To 126.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 269
                    RetVal.SubAreaCode = 269
                Case 127 To 129.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 267
                    RetVal.SubAreaCode = 267
                Case 130 To 136.99999D
                    ' Region 16 covers 130 through 148.99999 across five bands. 196 is shared with
                    ' the one-degree band at 140.
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 196
                    RetVal.SubAreaCode = 196
                Case 137 To 139.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 197
                    RetVal.SubAreaCode = 197
                ' A one-degree band that goes back to 196, between the 197 and 198 bands.
                Case 140 To 140.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 196
                    RetVal.SubAreaCode = 196
                Case 141 To 144.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 198
                    RetVal.SubAreaCode = 198
                Case 145 To 148.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 199
                    RetVal.SubAreaCode = 199
                Case 149 To 153.99999D
                    ' Region 15 covers 149 through 163.99999 in two bands, 190 and 191.
                    RetVal.SeismicRegion = 15
                    RetVal.GeoAreaCode = 190
                    RetVal.SubAreaCode = 190
                Case 154 To 163.99999D
                    RetVal.SeismicRegion = 15
                    RetVal.GeoAreaCode = 191
                    RetVal.SubAreaCode = 191
                Case 164 To 170.99999D
                    ' Region 39 comes back at the eastern end with the same code 632 as the
                    ' western bands, so 170.5 and -177 give identical results.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 632
                    RetVal.SubAreaCode = 632
                ' There is no upper limit here: every value from 171 up, including any above 180,
                ' gets 618.
                Case Is >= 171
                    ' 171, 180 and 500 all give 618, a code used only here. Because Is >= 171
                    ' accepts everything above 171, a band added for a range above 171 must be
                    ' placed before this Case, or this Case would match first.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 618
                    RetVal.SubAreaCode = 618

            End Select
        Else
            ' The extended codes follow from the short ones. GeoAreaCode is the short code times
            ' 10, and SubAreaCode is the short code times 100 plus 1. For example, 632 becomes
            ' 6320 and 63201, and 104 becomes 1040 and 10401. SeismicRegion is the same as in the
            ' short branch.
            Select Case Lon
                ' The band limits must match the short branch case for case, or one longitude
                ' would get codes from different bands depending on GLRegions.
                Case -180 To -176.00001D
                    ' This Case gets the same floored Lon as the short branch, so -176.000005
                    ' again lands here and gives 6320 and 63201, the extended form of 632.
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6320
                    RetVal.SubAreaCode = 63201
                Case -176 To -168.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6240
                    RetVal.SubAreaCode = 62401
                Case -168 To -165.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6320
                    RetVal.SubAreaCode = 63201
                Case -165 To -153.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6200
                    RetVal.SubAreaCode = 62001
                Case -153 To -120.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6320
                    RetVal.SubAreaCode = 63201
                Case -120 To -107.00001D
                    RetVal.SeismicRegion = 44
                    ' 693 becomes 6930 and 69301. Region 44 starts at -120 here just as in the
                    ' short branch.
                    RetVal.GeoAreaCode = 6930
                    RetVal.SubAreaCode = 69301
                Case -107 To -100.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 6940
                    RetVal.SubAreaCode = 69401
                Case -100 To -96.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 6950
                    RetVal.SubAreaCode = 69501
                Case -96 To -92.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 6960
                    RetVal.SubAreaCode = 69601
                Case -92 To -89.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 6970
                    RetVal.SubAreaCode = 69701
                Case -89 To -86.00001D
                    RetVal.SeismicRegion = 44
                    RetVal.GeoAreaCode = 6960
                    RetVal.SubAreaCode = 69601
                Case -86 To -81.00001D
                    RetVal.SeismicRegion = 8
                    ' Region 8 starts at -86 here too. 104 becomes 1040 and 10401.
                    RetVal.GeoAreaCode = 1040
                    RetVal.SubAreaCode = 10401
                Case -81 To -80.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1050
                    RetVal.SubAreaCode = 10501
                Case -80 To -76.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1070
                    RetVal.SubAreaCode = 10701
                Case -76 To -75.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1100
                    RetVal.SubAreaCode = 11001
                Case -75 To -73.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1110
                    RetVal.SubAreaCode = 11101
                Case -73 To -69.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1030
                    RetVal.SubAreaCode = 10301
                Case -69 To -62.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1130
                    RetVal.SubAreaCode = 11301
                Case -62 To -43.00001D
                    RetVal.SeismicRegion = 35
                    ' The single region 35 band, with 528 becoming 5280 and 52801.
                    RetVal.GeoAreaCode = 5280
                    RetVal.SubAreaCode = 52801
                Case -43 To -27.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4090
                    RetVal.SubAreaCode = 40901
                Case -27 To -18.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4060
                    RetVal.SubAreaCode = 40601
                Case -18 To -9.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4070
                    RetVal.SubAreaCode = 40701
                Case -9 To 8.99999D
                    RetVal.SeismicRegion = 32
                    ' Lon 0 and -0.000001 both land here and give 4090 and 40901, as in the -43
                    ' band.
                    RetVal.GeoAreaCode = 4090
                    RetVal.SubAreaCode = 40901
                Case 9 To 13.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5650
                    RetVal.SubAreaCode = 56501
                Case 14 To 16.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5660
                    RetVal.SubAreaCode = 56601
                Case 17 To 28.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5670
                    RetVal.SubAreaCode = 56701
                Case 29 To 30.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5720
                    RetVal.SubAreaCode = 57201
                Case 31 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5690
                    RetVal.SubAreaCode = 56901
                Case 35 To 41.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5700
                    RetVal.SubAreaCode = 57001
                Case 42 To 42.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5740
                    RetVal.SubAreaCode = 57401
                Case 43 To 66.99999D
                    RetVal.SeismicRegion = 33
                    ' 4250 and 42501 recur in the 78 band. 68 still gives 4210 and 42101 between
                    ' them.
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 67 To 69.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4210
                    RetVal.SubAreaCode = 42101
                Case 70 To 77.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4220
                    RetVal.SubAreaCode = 42201
                Case 78 To 91.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 92 To 97.99999D
                    RetVal.SeismicRegion = 24
                    RetVal.GeoAreaCode = 2730
                    RetVal.SubAreaCode = 27301
                Case 98 To 106.99999D
                    RetVal.SeismicRegion = 24
                    RetVal.GeoAreaCode = 2740
                    RetVal.SubAreaCode = 27401
                Case 107 To 108.99999D
                    RetVal.SeismicRegion = 24
                    RetVal.GeoAreaCode = 2750
                    RetVal.SubAreaCode = 27501
                Case 109 To 117.99999D
                    RetVal.SeismicRegion = 23
                    ' 261 times 10 gives 2610, and 261 times 100 plus 1 gives 26101. Region 23
                    ' starts at 109 as in the short branch.
                    RetVal.GeoAreaCode = 2610
                    RetVal.SubAreaCode = 26101
                Case 118 To 123.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2680
                    RetVal.SubAreaCode = 26801
                Case 124 To 126.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2690
                    RetVal.SubAreaCode = 26901
                Case 127 To 129.99999D
                    RetVal.SeismicRegion = 23
                    RetVal.GeoAreaCode = 2670
                    RetVal.SubAreaCode = 26701
                Case 130 To 136.99999D
                    RetVal.SeismicRegion = 16
                    ' 1960 and 19601 recur in the one-degree band at 140, matching the short code
                    ' 196 used in both places.
                    RetVal.GeoAreaCode = 1960
                    RetVal.SubAreaCode = 19601
                Case 137 To 139.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 1970
                    RetVal.SubAreaCode = 19701
                Case 140 To 140.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 1960
                    RetVal.SubAreaCode = 19601
                Case 141 To 144.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 1980
                    RetVal.SubAreaCode = 19801
                Case 145 To 148.99999D
                    RetVal.SeismicRegion = 16
                    RetVal.GeoAreaCode = 1990
                    RetVal.SubAreaCode = 19901
                Case 149 To 153.99999D
                    RetVal.SeismicRegion = 15
                    RetVal.GeoAreaCode = 1900
                    RetVal.SubAreaCode = 19001
                Case 154 To 163.99999D
                    RetVal.SeismicRegion = 15
                    RetVal.GeoAreaCode = 1910
                    RetVal.SubAreaCode = 19101
                Case 164 To 170.99999D
                    RetVal.SeismicRegion = 39
                    ' The eastern band again shares 6320 and 63201 with the western 632 bands.
                    RetVal.GeoAreaCode = 6320
                    RetVal.SubAreaCode = 63201
                ' This has the same open upper limit as the short branch, so values above 180 get
                ' 6180 and 61801.
                Case Is >= 171
                    RetVal.SeismicRegion = 39
                    ' As in the short branch, this open Case must stay below any band added for
                    ' values above 171.
                    RetVal.GeoAreaCode = 6180
                    RetVal.SubAreaCode = 61801

            End Select
        End If


        ' Both branches end here, and no path throws for a longitude outside -180 to 180. Each
        ' call returns the instance created at its start, so the fields hold one band's values
        ' when a Case matched, or whatever New RegionCodes sets when none did.
        Return RetVal
    End Function

End Class
