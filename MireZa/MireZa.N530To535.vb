' Maps a longitude to seismic region, geographic area and sub-area codes by finding which of a
' fixed list of contiguous longitude bands it falls in. The input is first rounded down to five
' decimal places. The Boolean flag then picks one of two Select Case tables, and both tables use
' identical band edges and identical region numbers. In the coarse table the area and sub-area
' codes are equal. In the fine table the area code is the coarse code times ten and the sub-area
' code is the coarse code times one hundred plus one. The result is a freshly created RegionCodes
' whose three fields are set by whichever band matched.
Partial Public Class MireZa

#Region " 2013 PRHM Revision"

    ''' <summary>
    ''' Returns the seismic region, geographic area and sub-area for a longitude in degrees,
    ''' where west is negative. GLRegions chooses the finer code set. Each band has the same region
    ''' number in both sets, so only the area codes depend on GLRegions.
    ''' </summary>
    Private Function N530To535(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'Based on table 11 of the Name and Numbering Rules pg21
        Dim LastRSRV As New RegionCodes

        ' Round down to five decimal places so every value falls on a band edge grid.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        ' Decimal multiplication throws OverflowException instead of wrapping, so the rounding
        ' step fails before this test only for a Lon whose magnitude times 100000 exceeds the
        ' Decimal range. Any longitude within a few hundred degrees is far inside that range. When
        ' the flag is False the coarse codes are used, and each band writes the same number to
        ' GeoAreaCode and SubAreaCode.
        If GLRegions = False Then
            ' A Case written with To includes both of its ends. The bands run west to east without
            ' overlapping, so at most one Case can match and their order does not change the
            ' result. Decimal.Floor moves toward negative infinity, so a positive value such as
            ' 0.999995 becomes 0.99999 and stays in the band ending at 0.99999 rather than
            ' spilling into the one starting at 1.
            Select Case Lon
                ' Each Case ends 0.00001 below the start of the next one, and Lon has been
                ' rounded down to five decimal places, so the bands meet. For example,
                ' -172.000005 becomes -172.00001 and falls in the first band. Values below
                ' -180 match nothing.
                Case -180 To -172.00001
                    ' Region 1 appears at both ends of this table: from -180 to just below -142,
                    ' and again from 164 upward. The region therefore wraps across the plus or
                    ' minus 180 line rather than forming one continuous run of values. An input of
                    ' -180.000001 floors to -180.00001, which is below this band's lower edge, so
                    ' it matches nothing.
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 7
                    LastRSRV.SubAreaCode = 7


                ' A Lon of exactly -172 lands here, not in the band above, because that band stops
                ' at -172.00001.
                Case -172 To -165.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 9
                    LastRSRV.SubAreaCode = 9

                Case -165 To -163.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 10
                    LastRSRV.SubAreaCode = 10

                Case -163 To -142.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 17
                    LastRSRV.SubAreaCode = 17

                Case -142 To -135.00001
                    ' Read west to east, the region numbers run 1, 2, 34, 32, 36, 49, 29, 48, 28,
                    ' 41, 19 and back to 1. They do not follow numeric order, so the region number
                    ' comes only from this table.
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 21
                    LastRSRV.SubAreaCode = 21


                Case -135 To -130.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 22
                    LastRSRV.SubAreaCode = 22

                Case -130 To -120.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 23
                    LastRSRV.SubAreaCode = 23

                Case -120 To -110.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 24
                    LastRSRV.SubAreaCode = 24

                Case -110 To -102.00001
                    ' Region 34 covers six consecutive bands, from -110 to just below -52, and
                    ' each band has its own area code.
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 438
                    LastRSRV.SubAreaCode = 438


                Case -102 To -95.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 439
                    LastRSRV.SubAreaCode = 439


                Case -95 To -81.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 441
                    LastRSRV.SubAreaCode = 441

                Case -81 To -68.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 443
                    LastRSRV.SubAreaCode = 443

                Case -68 To -55.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 445
                    LastRSRV.SubAreaCode = 445

                Case -55 To -52.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 446
                    LastRSRV.SubAreaCode = 446

                Case -52 To -37.00001
                    ' Area code 402 is written for two bands that are not next to each other: -52
                    ' To -37.00001 here and -25 To -11.00001 further on, with areas 738 and 403
                    ' between them. An area code therefore cannot be turned back into a single
                    ' longitude range.
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 402
                    LastRSRV.SubAreaCode = 402

                Case -37 To -32.00001
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 738
                    LastRSRV.SubAreaCode = 738


                Case -32 To -25.00001
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 403
                    LastRSRV.SubAreaCode = 403


                Case -25 To -11.00001
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 402
                    LastRSRV.SubAreaCode = 402

                Case -11 To -6.00001
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 532
                    LastRSRV.SubAreaCode = 532

                Case -6 To 0.99999
                    ' This band spans zero, so Lon = 0 and a small positive value such as 0.5 both
                    ' resolve to area 533.
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 533
                    LastRSRV.SubAreaCode = 533

                Case 1 To 4.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 534
                    LastRSRV.SubAreaCode = 534

                Case 5 To 6.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 540
                    LastRSRV.SubAreaCode = 540

                Case 7 To 13.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 543
                    LastRSRV.SubAreaCode = 543

                Case 14 To 23.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 548
                    LastRSRV.SubAreaCode = 548

                Case 24 To 54.99999
                    ' This is the widest band in the table, covering 31 degrees under one region
                    ' and one area code.
                    LastRSRV.SeismicRegion = 49
                    LastRSRV.GeoAreaCode = 724
                    LastRSRV.SubAreaCode = 724

                Case 55 To 60.99999
                    LastRSRV.SeismicRegion = 29
                    LastRSRV.GeoAreaCode = 335
                    LastRSRV.SubAreaCode = 335


                Case 61 To 64.99999
                    LastRSRV.SeismicRegion = 29
                    LastRSRV.GeoAreaCode = 336
                    LastRSRV.SubAreaCode = 336

                Case 65 To 74.99999
                    LastRSRV.SeismicRegion = 48
                    LastRSRV.GeoAreaCode = 713
                    LastRSRV.SubAreaCode = 713


                Case 75 To 77.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 329
                    LastRSRV.SubAreaCode = 329

                Case 78 To 101.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 326
                    LastRSRV.SubAreaCode = 326

                Case 102 To 112.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 327
                    LastRSRV.SubAreaCode = 327

                Case 113 To 118.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 328
                    LastRSRV.SubAreaCode = 328

                Case 119 To 126.99999
                    LastRSRV.SeismicRegion = 41
                    ' Within region 41 the area codes do not rise with longitude: 657 comes before
                    ' 656. Code that walks bands must not assume areas increase eastward.
                    LastRSRV.GeoAreaCode = 657
                    LastRSRV.SubAreaCode = 657


                Case 127 To 136.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 656
                    LastRSRV.SubAreaCode = 656

                Case 137 To 140.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 661
                    LastRSRV.SubAreaCode = 661


                Case 141 To 143.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 662
                    LastRSRV.SubAreaCode = 662

                Case 144 To 154.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 663
                    LastRSRV.SubAreaCode = 663

                Case 155 To 157.99999
                    LastRSRV.SeismicRegion = 19
                    LastRSRV.GeoAreaCode = 217
                    LastRSRV.SubAreaCode = 217

                Case 158 To 160.99999
                    LastRSRV.SeismicRegion = 19
                    LastRSRV.GeoAreaCode = 218
                    LastRSRV.SubAreaCode = 218

                Case 161 To 163.99999
                    LastRSRV.SeismicRegion = 19
                    LastRSRV.GeoAreaCode = 219
                    LastRSRV.SubAreaCode = 219

                Case 164 To 169.99999
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 4
                    LastRSRV.SubAreaCode = 4

                Case 170 To 174.99999
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 5
                    LastRSRV.SubAreaCode = 5

                ' Is >= 175 has no upper limit, so any Lon from 175 up, including a value above
                ' 180 such as 200, is given area 6. Out-of-range input is rejected only at the
                ' western end of the table.
                Case Is >= 175
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 6
                    LastRSRV.SubAreaCode = 6

            End Select
        Else

            ' The fine table repeats the coarse band edges and region numbers case for case; only
            ' GeoAreaCode and SubAreaCode differ. A change to a band edge or region must be made
            ' in both tables, or the two code sets will disagree for the same Lon.
            Select Case Lon
                ' The same five-decimal band edges apply here, so a longitude that
                ' misses every band in one set also misses every band in the other.
                Case -180 To -172.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 70
                    ' Worked example of the fine-code pattern: coarse code 7 becomes GeoAreaCode 7
                    ' * 10 = 70 and SubAreaCode 7 * 100 + 1 = 701. Every band in this table
                    ' follows the same rule.
                    LastRSRV.SubAreaCode = 701


                Case -172 To -165.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 90
                    LastRSRV.SubAreaCode = 901

                Case -165 To -163.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 100
                    LastRSRV.SubAreaCode = 1001

                Case -163 To -142.00001
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 170
                    LastRSRV.SubAreaCode = 1701

                Case -142 To -135.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 210
                    LastRSRV.SubAreaCode = 2101


                Case -135 To -130.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 220
                    LastRSRV.SubAreaCode = 2201

                Case -130 To -120.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 230
                    LastRSRV.SubAreaCode = 2301

                Case -120 To -110.00001
                    LastRSRV.SeismicRegion = 2
                    LastRSRV.GeoAreaCode = 240
                    LastRSRV.SubAreaCode = 2401

                Case -110 To -102.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 4380
                    ' The same rule applies to larger coarse codes, so 438 becomes 4380 and 43801.
                    ' A five-digit sub-area code appears once the coarse code reaches three
                    ' digits.
                    LastRSRV.SubAreaCode = 43801


                Case -102 To -95.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 4390
                    LastRSRV.SubAreaCode = 43901


                Case -95 To -81.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 4410
                    LastRSRV.SubAreaCode = 44101

                Case -81 To -68.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 4430
                    LastRSRV.SubAreaCode = 44301

                Case -68 To -55.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 4450
                    LastRSRV.SubAreaCode = 44501

                Case -55 To -52.00001
                    LastRSRV.SeismicRegion = 34
                    LastRSRV.GeoAreaCode = 4460
                    LastRSRV.SubAreaCode = 44601

                Case -52 To -37.00001
                    LastRSRV.SeismicRegion = 32
                    ' As in the coarse table, 4020 and 40201 are returned both here and for the
                    ' separate band -25 To -11.00001.
                    LastRSRV.GeoAreaCode = 4020
                    LastRSRV.SubAreaCode = 40201

                Case -37 To -32.00001
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 7380
                    LastRSRV.SubAreaCode = 73801


                Case -32 To -25.00001
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 4030
                    LastRSRV.SubAreaCode = 40301


                Case -25 To -11.00001
                    LastRSRV.SeismicRegion = 32
                    LastRSRV.GeoAreaCode = 4020
                    LastRSRV.SubAreaCode = 40201

                Case -11 To -6.00001
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 5320
                    LastRSRV.SubAreaCode = 53201

                ' At a Lon of exactly -6 this Case matches rather than the previous one, since
                ' that band stops at -6.00001. A raw input of -6.000001 becomes -600000.1 after
                ' multiplying, floors to -600001, and so returns as -6.00001, which falls in the
                ' band to the west.
                Case -6 To 0.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 5330
                    LastRSRV.SubAreaCode = 53301

                Case 1 To 4.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 5340
                    LastRSRV.SubAreaCode = 53401

                Case 5 To 6.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 5400
                    LastRSRV.SubAreaCode = 54001

                Case 7 To 13.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 5430
                    LastRSRV.SubAreaCode = 54301

                Case 14 To 23.99999
                    LastRSRV.SeismicRegion = 36
                    LastRSRV.GeoAreaCode = 5480
                    LastRSRV.SubAreaCode = 54801

                Case 24 To 54.99999
                    LastRSRV.SeismicRegion = 49
                    ' The 24 To 54.99999 band is again the widest, and it maps to 7240 and 72401
                    ' from coarse code 724.
                    LastRSRV.GeoAreaCode = 7240
                    LastRSRV.SubAreaCode = 72401

                Case 55 To 60.99999
                    LastRSRV.SeismicRegion = 29
                    LastRSRV.GeoAreaCode = 3350
                    LastRSRV.SubAreaCode = 33501

                Case 61 To 64.99999
                    LastRSRV.SeismicRegion = 29
                    LastRSRV.GeoAreaCode = 3360
                    LastRSRV.SubAreaCode = 33601

                Case 65 To 74.99999
                    LastRSRV.SeismicRegion = 48
                    LastRSRV.GeoAreaCode = 7130
                    LastRSRV.SubAreaCode = 71301

                Case 75 To 77.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 3290
                    LastRSRV.SubAreaCode = 32901

                Case 78 To 101.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 3260
                    LastRSRV.SubAreaCode = 32601

                Case 102 To 112.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 3270
                    LastRSRV.SubAreaCode = 32701

                Case 113 To 118.99999
                    LastRSRV.SeismicRegion = 28
                    LastRSRV.GeoAreaCode = 3280
                    LastRSRV.SubAreaCode = 32801

                Case 119 To 126.99999
                    LastRSRV.SeismicRegion = 41
                    ' The fine codes keep the coarse ordering, so 6570 precedes 6560 here just as
                    ' 657 precedes 656 in the coarse table.
                    LastRSRV.GeoAreaCode = 6570
                    LastRSRV.SubAreaCode = 65701

                Case 127 To 136.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 6560
                    LastRSRV.SubAreaCode = 65601

                Case 137 To 140.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 6610
                    LastRSRV.SubAreaCode = 66101

                Case 141 To 143.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 6620
                    LastRSRV.SubAreaCode = 66201

                Case 144 To 154.99999
                    LastRSRV.SeismicRegion = 41
                    LastRSRV.GeoAreaCode = 6630
                    LastRSRV.SubAreaCode = 66301

                Case 155 To 157.99999
                    LastRSRV.SeismicRegion = 19
                    LastRSRV.GeoAreaCode = 2170
                    LastRSRV.SubAreaCode = 21701

                Case 158 To 160.99999
                    LastRSRV.SeismicRegion = 19
                    LastRSRV.GeoAreaCode = 2180
                    LastRSRV.SubAreaCode = 21801

                Case 161 To 163.99999
                    LastRSRV.SeismicRegion = 19
                    LastRSRV.GeoAreaCode = 2190
                    LastRSRV.SubAreaCode = 21901

                Case 164 To 169.99999
                    LastRSRV.SeismicRegion = 1
                    ' Region 1 resumes here in the fine set as well. Its three eastern bands use
                    ' area codes 40, 50 and 60, while its western bands at the start of this table
                    ' use 70, 90, 100 and 170.
                    LastRSRV.GeoAreaCode = 40
                    LastRSRV.SubAreaCode = 401

                Case 170 To 174.99999
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 50
                    LastRSRV.SubAreaCode = 501

                ' Like its coarse counterpart, this open-ended Case catches everything from 175
                ' upward. The two tables therefore miss exactly the same inputs: those that floor
                ' to below -180.
                Case Is >= 175
                    LastRSRV.SeismicRegion = 1
                    LastRSRV.GeoAreaCode = 60
                    LastRSRV.SubAreaCode = 601

            End Select
        End If
        ' A new RegionCodes is returned on every path, including when Lon matched no band. A miss
        ' therefore comes back as a result with no fields assigned, not as Nothing.
        Return LastRSRV


    End Function
#End Region

End Class
