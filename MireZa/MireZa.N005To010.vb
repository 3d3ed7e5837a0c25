' Converts a longitude into a RegionCodes result by looking it up in fixed bands, inside the
' partial MireZa class. N005To010 first floors the longitude to five decimal places. It then uses
' GLRegions to pick one of two parallel Select Case tables, and fills SeismicRegion, GeoAreaCode
' and SubAreaCode on a fresh RegionCodes. The method keeps no state between calls and reads
' nothing but its two parameters, so calls can come in any order. The flooring step multiplies by
' 100000, so a longitude whose magnitude is near the Decimal limit throws OverflowException before
' any band is tested.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to seismic region, geographic area and sub-area codes by fixed
    ''' longitude bands. With GLRegions False it returns the short codes; otherwise it returns the
    ''' extended codes. Both branches share the same boundaries and SeismicRegion values, so a
    ''' boundary change must be made in both tables.
    ''' </summary>
    Private Function N005To010(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RTN is created anew on each call, so a longitude that matches no case returns the
        ' RegionCodes defaults, never a value left from an earlier call.
        Dim RTN As New RegionCodes
        ' Longitudes finer than 0.00001 are floored to that step, so a value just under a whole
        ' degree lands in the band below it in both tables.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' GLRegions only chooses which code table is read. Each extended code comes from its short
        ' counterpart: GeoAreaCode is times 10 and SubAreaCode is times 100 plus 1, so 611 becomes
        ' 6110 and 61101.
        If GLRegions = False Then
            ' A Select Case range with To matches when lower <= Lon <= upper, and the first
            ' matching case wins. Lon is now a multiple of 0.00001, and each upper bound ending in
            ' .00001 or .99999 sits one step below the next band's whole-degree start. Consecutive
            ' bands therefore meet with no gap or overlap, and every value from -180 upward
            ' matches exactly one case.
            Select Case Lon
                ' Example: -165.000003 floors to -165.00001 and lands here, giving 39, 611 and
                ' 611. A Lon of exactly -165 falls into the next band instead and gives 620.
                Case -180 To -165.00001D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 611 : RTN.SubAreaCode = 611
                Case -165 To -153.00001D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 620 : RTN.SubAreaCode = 620
                ' The same code 611 appears on both sides of the 620 band. The same split happens
                ' for 696 around 697, and for 420 around 421 and 422, so one GeoAreaCode can stand
                ' for two separate longitude ranges.
                Case -153 To -120.00001D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 611 : RTN.SubAreaCode = 611
                Case -120 To -106.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 693 : RTN.SubAreaCode = 693
                Case -106 To -100.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 757 : RTN.SubAreaCode = 757
                Case -100 To -96.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 695 : RTN.SubAreaCode = 695
                Case -96 To -92.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 696 : RTN.SubAreaCode = 696
                Case -92 To -89.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 697 : RTN.SubAreaCode = 697
                Case -89 To -86.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 696 : RTN.SubAreaCode = 696
                Case -86 To -81.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 104 : RTN.SubAreaCode = 104
                Case -81 To -79.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 105 : RTN.SubAreaCode = 105
                Case -79 To -75.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 106 : RTN.SubAreaCode = 106
                Case -75 To -70.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 103 : RTN.SubAreaCode = 103
                Case -70 To -62.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 113 : RTN.SubAreaCode = 113
                Case -62 To -49.00001D
                    RTN.SeismicRegion = 35 : RTN.GeoAreaCode = 528 : RTN.SubAreaCode = 528
                Case -49 To -32.00001D
                    RTN.SeismicRegion = 32 : RTN.GeoAreaCode = 402 : RTN.SubAreaCode = 402
                Case -32 To -18.00001D
                    RTN.SeismicRegion = 32 : RTN.GeoAreaCode = 406 : RTN.SubAreaCode = 406
                Case -18 To -9.00001D
                    RTN.SeismicRegion = 32 : RTN.GeoAreaCode = 407 : RTN.SubAreaCode = 407
                ' This band crosses zero: every value from -9 through 8.99999 maps to 37 and 561,
                ' so the sign of Lon alone makes no difference inside it.
                Case -9 To 8.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 561 : RTN.SubAreaCode = 561
                Case 9 To 13.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 565 : RTN.SubAreaCode = 565
                Case 14 To 17.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 566 : RTN.SubAreaCode = 566
                Case 18 To 29.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 567 : RTN.SubAreaCode = 567
                Case 30 To 30.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 568 : RTN.SubAreaCode = 568
                Case 31 To 34.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 569 : RTN.SubAreaCode = 569
                Case 35 To 40.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 570 : RTN.SubAreaCode = 570
                Case 41 To 43.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 571 : RTN.SubAreaCode = 571
                Case 44 To 64.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 420 : RTN.SubAreaCode = 420
                Case 65 To 69.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 421 : RTN.SubAreaCode = 421
                Case 70 To 77.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 422 : RTN.SubAreaCode = 422
                Case 78 To 91.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 420 : RTN.SubAreaCode = 420
                Case 92 To 96.99999D
                    RTN.SeismicRegion = 46 : RTN.GeoAreaCode = 705 : RTN.SubAreaCode = 705
                Case 97 To 103.99999D
                    RTN.SeismicRegion = 46 : RTN.GeoAreaCode = 706 : RTN.SubAreaCode = 706
                ' Example: 104.5 is already on the 0.00001 grid and lands in this one-degree band.
                ' It yields region 46 with codes 707 here, or 7070 and 70701 in the extended
                ' table.
                Case 104 To 104.99999D
                    RTN.SeismicRegion = 46 : RTN.GeoAreaCode = 707 : RTN.SubAreaCode = 707
                Case 105 To 107.99999D
                    RTN.SeismicRegion = 25 : RTN.GeoAreaCode = 301 : RTN.SubAreaCode = 301
                Case 108 To 118.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 261 : RTN.SubAreaCode = 261
                Case 119 To 124.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 265 : RTN.SubAreaCode = 265
                Case 125 To 126.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 266 : RTN.SubAreaCode = 266
                Case 127 To 129.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 267 : RTN.SubAreaCode = 267
                Case 130 To 140.99999D
                    RTN.SeismicRegion = 16 : RTN.GeoAreaCode = 196 : RTN.SubAreaCode = 196
                Case 141 To 144.99999D
                    RTN.SeismicRegion = 16 : RTN.GeoAreaCode = 198 : RTN.SubAreaCode = 198
                Case 145 To 164.99999D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 614 : RTN.SubAreaCode = 614
                ' This case has no upper limit, so values past 180, such as 200 or 360, are not
                ' rejected and return 39 and 618.
                Case Is >= 165
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 618 : RTN.SubAreaCode = 618
            End Select
            ' A longitude below -180 matches no case, as does any value that lies between a band's
            ' upper bound and the next whole degree. In those cases RTN comes back as New RegionCodes
            ' left it. In this branch SubAreaCode always equals GeoAreaCode.
            Return RTN
        Else
            ' Each row here has the same bounds and SeismicRegion as the matching short row, and
            ' its codes follow the times 10 and times 100 plus 1 pattern. A new or changed short
            ' code therefore needs both derived values written into this table as well.
            Select Case Lon
                Case -180 To -165.00001D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 6110 : RTN.SubAreaCode = 61101
                Case -165 To -153.00001D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 6200 : RTN.SubAreaCode = 62001
                Case -153 To -120.00001D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 6110 : RTN.SubAreaCode = 61101
                Case -120 To -106.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 6930 : RTN.SubAreaCode = 69301
                Case -106 To -100.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 7570 : RTN.SubAreaCode = 75701
                Case -100 To -96.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 6950 : RTN.SubAreaCode = 69501
                Case -96 To -92.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 6960 : RTN.SubAreaCode = 69601
                Case -92 To -89.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 6970 : RTN.SubAreaCode = 69701
                Case -89 To -86.00001D
                    RTN.SeismicRegion = 44 : RTN.GeoAreaCode = 6960 : RTN.SubAreaCode = 69601
                Case -86 To -81.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 1040 : RTN.SubAreaCode = 10401
                Case -81 To -79.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 1050 : RTN.SubAreaCode = 10501
                Case -79 To -75.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 1060 : RTN.SubAreaCode = 10601
                Case -75 To -70.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 1030 : RTN.SubAreaCode = 10301
                Case -70 To -62.00001D
                    RTN.SeismicRegion = 8 : RTN.GeoAreaCode = 1130 : RTN.SubAreaCode = 11301
                Case -62 To -49.00001D
                    RTN.SeismicRegion = 35 : RTN.GeoAreaCode = 5280 : RTN.SubAreaCode = 52801
                Case -49 To -32.00001D
                    RTN.SeismicRegion = 32 : RTN.GeoAreaCode = 4020 : RTN.SubAreaCode = 40201
                Case -32 To -18.00001D
                    RTN.SeismicRegion = 32 : RTN.GeoAreaCode = 4060 : RTN.SubAreaCode = 40601
                Case -18 To -9.00001D
                    RTN.SeismicRegion = 32 : RTN.GeoAreaCode = 4070 : RTN.SubAreaCode = 40701
                Case -9 To 8.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5610 : RTN.SubAreaCode = 56101
                Case 9 To 13.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5650 : RTN.SubAreaCode = 56501
                Case 14 To 17.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5660 : RTN.SubAreaCode = 56601
                Case 18 To 29.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5670 : RTN.SubAreaCode = 56701
                Case 30 To 30.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5680 : RTN.SubAreaCode = 56801
                Case 31 To 34.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5690 : RTN.SubAreaCode = 56901
                Case 35 To 40.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5700 : RTN.SubAreaCode = 57001
                Case 41 To 43.99999D
                    RTN.SeismicRegion = 37 : RTN.GeoAreaCode = 5710 : RTN.SubAreaCode = 57101
                Case 44 To 64.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 4200 : RTN.SubAreaCode = 42001
                Case 65 To 69.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 4210 : RTN.SubAreaCode = 42101
                Case 70 To 77.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 4220 : RTN.SubAreaCode = 42201
                Case 78 To 91.99999D
                    RTN.SeismicRegion = 33 : RTN.GeoAreaCode = 4200 : RTN.SubAreaCode = 42001
                Case 92 To 96.99999D
                    RTN.SeismicRegion = 46 : RTN.GeoAreaCode = 7050 : RTN.SubAreaCode = 70501
                Case 97 To 103.99999D
                    RTN.SeismicRegion = 46 : RTN.GeoAreaCode = 7060 : RTN.SubAreaCode = 70601
                Case 104 To 104.99999D
                    RTN.SeismicRegion = 46 : RTN.GeoAreaCode = 7070 : RTN.SubAreaCode = 70701
                Case 105 To 107.99999D
                    RTN.SeismicRegion = 25 : RTN.GeoAreaCode = 3010 : RTN.SubAreaCode = 30101
                Case 108 To 118.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 2610 : RTN.SubAreaCode = 26101
                Case 119 To 124.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 2650 : RTN.SubAreaCode = 26501
                Case 125 To 126.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 2660 : RTN.SubAreaCode = 26601
                Case 127 To 129.99999D
                    RTN.SeismicRegion = 23 : RTN.GeoAreaCode = 2670 : RTN.SubAreaCode = 26701
                Case 130 To 140.99999D
                    RTN.SeismicRegion = 16 : RTN.GeoAreaCode = 1960 : RTN.SubAreaCode = 19601
                Case 141 To 144.99999D
                    RTN.SeismicRegion = 16 : RTN.GeoAreaCode = 1980 : RTN.SubAreaCode = 19801
                Case 145 To 164.99999D
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 6140 : RTN.SubAreaCode = 61401
                ' As in the short table, this open-ended case catches every value from 165 upward,
                ' giving 6180 and 61801.
                Case Is >= 165
                    RTN.SeismicRegion = 39 : RTN.GeoAreaCode = 6180 : RTN.SubAreaCode = 61801

            End Select

            ' As in the short branch, a Lon below -180 reaches this return with no field set. For
            ' every band that matched, SubAreaCode equals GeoAreaCode times 10 plus 1, so it
            ' always ends in 01.
            Return RTN
        End If
    End Function


End Class
