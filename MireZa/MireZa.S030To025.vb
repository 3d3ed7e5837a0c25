' Maps a longitude to three codes, SeismicRegion, GeoAreaCode and SubAreaCode, by placing it in
' one of 50 longitude bands whose edges fall on whole degrees. The private function first floors
' Lon to five decimal places. It then runs one of two Select Case True tables, chosen by the
' GLRegions flag. Both tables share band edges and seismic regions and differ only in how the area
' codes are written: the flagged table turns each three-digit code into a four-digit GeoAreaCode
' and a five-digit SubAreaCode. No state survives between calls, since each call fills and returns
' its own RegionCodes.
Partial Public Class MireZa

    ''' <summary>
    ''' Used to determine the appropriate Seismic Region, Geo Area Code and Sub Area Code.
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    Private Function S030To025(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Build a new RegionCodes for each call. When no Case matches, it is returned with none of
        ' SeismicRegion, GeoAreaCode or SubAreaCode assigned. This happens for any Lon below
        ' -180.
        Dim RLev As New RegionCodes

        ' Lon is floored to five decimal places, so a value just below a band's start falls
        ' into the band before it.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        ' When GLRegions is False, three-digit area codes are used and SubAreaCode always equals
        ' GeoAreaCode. When GLRegions is True, the finer scheme in the Else branch is used. Both
        ' branches have the same band edges and the same SeismicRegion per band, so a change
        ' to any band must be made in both to keep them in step.
        If Not GLRegions Then
            ' Select Case True tests each Case expression in order and runs only the first one
            ' that is True. After flooring, the bands touch with no gaps or overlaps from -180
            ' upward, so at most one Case can match. Their order therefore does not change the
            ' result; it only keeps the table readable from west to east.
            Select Case True
                ' Each band includes its integer lower bound and ends just below the next
                ' band's start. Negative bands end at -N.00001 and positive ones at N.99999.
                ' Lon is Decimal, so these comparisons are exact. A value with more than five
                ' decimal places, such as -176.000005 or 8.999995, has been floored above and
                ' so falls in the lower band. Exactly -180 falls in this first band.
                Case Lon >= -180 AndAlso Lon <= -176.00001D
                    ' Every Case sets all three fields. A new band that skipped one would return
                    ' that field with whatever value a fresh RegionCodes holds.
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 632
                    RLev.SubAreaCode = 632
                ' Worked example: Lon = -170.5 is already at five places. It fails the first Case
                ' because it is above -176.00001, and it passes this one because -176 <= -170.5 <=
                ' -168.00001, giving SeismicRegion 39 and area code 624.
                Case Lon >= -176 AndAlso Lon <= -168.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 624
                    RLev.SubAreaCode = 624
                ' Area code 632 recurs in this band, in the band from -153, in the first band and
                ' in the band from 164, so one code covers separate stretches of longitude.
                ' Editing one of these Cases does not change the others.
                Case Lon >= -168 AndAlso Lon <= -165.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 632
                    RLev.SubAreaCode = 632
                Case Lon >= -165 AndAlso Lon <= -153.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 620
                    RLev.SubAreaCode = 620
                Case Lon >= -153 AndAlso Lon <= -120.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 632
                    RLev.SubAreaCode = 632
                ' SeismicRegion changes from 39 to 44 exactly at -120. A Lon of -120.000001 floors
                ' to -120.00001 and stays in the previous band with region 39, while -120 itself
                ' lands here.
                Case Lon >= -120 AndAlso Lon <= -109.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 693
                    RLev.SubAreaCode = 693
                Case Lon >= -109 AndAlso Lon <= -100.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 694
                    RLev.SubAreaCode = 694
                Case Lon >= -100 AndAlso Lon <= -96.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 698
                    RLev.SubAreaCode = 698
                Case Lon >= -96 AndAlso Lon <= -86.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 696
                    RLev.SubAreaCode = 696
                ' Region 8 covers seven adjacent bands from -86 up to just below -62, each with
                ' its own area code. Code 103 sits between 111 and 113, so the codes do not follow
                ' longitude order.
                Case Lon >= -86 AndAlso Lon <= -82.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 104
                    RLev.SubAreaCode = 104
                Case Lon >= -82 AndAlso Lon <= -79.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 105
                    RLev.SubAreaCode = 105
                Case Lon >= -79 AndAlso Lon <= -78.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 107
                    RLev.SubAreaCode = 107
                Case Lon >= -78 AndAlso Lon <= -75.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 110
                    RLev.SubAreaCode = 110
                Case Lon >= -75 AndAlso Lon <= -71.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 111
                    RLev.SubAreaCode = 111
                Case Lon >= -71 AndAlso Lon <= -70.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 103
                    RLev.SubAreaCode = 103
                Case Lon >= -70 AndAlso Lon <= -62.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 113
                    RLev.SubAreaCode = 113
                ' Region 35 has a single band, 24 degrees wide, from -62 up to just below -38.
                Case Lon >= -62 AndAlso Lon <= -38.00001D
                    RLev.SeismicRegion = 35
                    RLev.GeoAreaCode = 528
                    RLev.SubAreaCode = 528
                ' Area code 409 is given both to this band and to the band starting at -9, with
                ' 406 and 407 between them. Both stretches keep region 32.
                Case Lon >= -38 AndAlso Lon <= -20.00001D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 409
                    RLev.SubAreaCode = 409
                Case Lon >= -20 AndAlso Lon <= -18.00001D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 406
                    RLev.SubAreaCode = 406
                Case Lon >= -18 AndAlso Lon <= -9.00001D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 407
                    RLev.SubAreaCode = 407
                ' This is the one band that spans both signs, from -9 up to 8.99999. Lon = 0 and
                ' Lon = -0.5 both land here with region 32 and area code 409.
                Case Lon >= -9 AndAlso Lon <= 8.99999D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 409
                    RLev.SubAreaCode = 409
                ' Trace of flooring a positive value: Lon = 11.999999 scales to 1199999.9, floors
                ' to 1199999 and returns to 11.99999. It therefore stays in this band with code
                ' 565 rather than moving up to 566.
                Case Lon >= 9 AndAlso Lon <= 11.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 565
                    RLev.SubAreaCode = 565
                ' Another trace: Lon = 12.345678 scales to 1234567.8, floors to 1234567 and
                ' becomes 12.34567. That satisfies 12 <= Lon <= 15.99999 and yields region 37 with
                ' code 566.
                Case Lon >= 12 AndAlso Lon <= 15.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 566
                    RLev.SubAreaCode = 566
                Case Lon >= 16 AndAlso Lon <= 27.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 567
                    RLev.SubAreaCode = 567
                Case Lon >= 28 AndAlso Lon <= 30.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 572
                    RLev.SubAreaCode = 572
                Case Lon >= 31 AndAlso Lon <= 34.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 569
                    RLev.SubAreaCode = 569
                Case Lon >= 35 AndAlso Lon <= 36.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 573
                    RLev.SubAreaCode = 573
                Case Lon >= 37 AndAlso Lon <= 40.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 570
                    RLev.SubAreaCode = 570
                Case Lon >= 41 AndAlso Lon <= 42.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 574
                    RLev.SubAreaCode = 574
                ' Region 33 starts here and, like region 32, reuses one area code for two
                ' stretches: 425 covers 43 to 66.99999 and 78 to 91.99999, with 421 and 422
                ' between them.
                Case Lon >= 43 AndAlso Lon <= 66.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 425
                    RLev.SubAreaCode = 425
                Case Lon >= 67 AndAlso Lon <= 69.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 421
                    RLev.SubAreaCode = 421
                Case Lon >= 70 AndAlso Lon <= 77.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 422
                    RLev.SubAreaCode = 422
                Case Lon >= 78 AndAlso Lon <= 91.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 425
                    RLev.SubAreaCode = 425
                ' Regions 24, 23, 16 and 15 follow one another eastward from 92 up to just below
                ' 164. No area code repeats among their fifteen bands.
                Case Lon >= 92 AndAlso Lon <= 98.99999D
                    RLev.SeismicRegion = 24
                    RLev.GeoAreaCode = 273
                    RLev.SubAreaCode = 273
                Case Lon >= 99 AndAlso Lon <= 106.99999D
                    RLev.SeismicRegion = 24
                    RLev.GeoAreaCode = 274
                    RLev.SubAreaCode = 274
                Case Lon >= 107 AndAlso Lon <= 108.99999D
                    RLev.SeismicRegion = 24
                    RLev.GeoAreaCode = 275
                    RLev.SubAreaCode = 275
                Case Lon >= 109 AndAlso Lon <= 117.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 261
                    RLev.SubAreaCode = 261
                Case Lon >= 118 AndAlso Lon <= 123.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 268
                    RLev.SubAreaCode = 268
                Case Lon >= 124 AndAlso Lon <= 128.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 270
                    RLev.SubAreaCode = 270
                Case Lon >= 129 AndAlso Lon <= 130.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 272
                    RLev.SubAreaCode = 272
                ' Region 16 spans six narrow bands. Their codes 196, 201, 197, 200, 198 and 199
                ' are not in longitude order, so each Case must be read for its own value.
                Case Lon >= 131 AndAlso Lon <= 136.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 196
                    RLev.SubAreaCode = 196
                Case Lon >= 137 AndAlso Lon <= 138.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 201
                    RLev.SubAreaCode = 201
                Case Lon >= 139 AndAlso Lon <= 140.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 197
                    RLev.SubAreaCode = 197
                Case Lon >= 141 AndAlso Lon <= 142.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 200
                    RLev.SubAreaCode = 200
                Case Lon >= 143 AndAlso Lon <= 144.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 198
                    RLev.SubAreaCode = 198
                Case Lon >= 145 AndAlso Lon <= 148.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 199
                    RLev.SubAreaCode = 199
                Case Lon >= 149 AndAlso Lon <= 153.99999D
                    RLev.SeismicRegion = 15
                    RLev.GeoAreaCode = 190
                    RLev.SubAreaCode = 190
                Case Lon >= 154 AndAlso Lon <= 163.99999D
                    RLev.SeismicRegion = 15
                    RLev.GeoAreaCode = 191
                    RLev.SubAreaCode = 191
                ' Region 39 returns here, so the same region and code 632 cover both ends of the
                ' table: -180 to just below -120, and 164 upward.
                Case Lon >= 164 AndAlso Lon <= 170.99999D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 632
                    RLev.SubAreaCode = 632
                ' This last Case has no upper bound, so every Lon from 171 up gets region 39 and
                ' code 618, including values above 180. A Lon large enough that Lon * 100000D
                ' leaves the Decimal range raises OverflowException at the flooring step, before
                ' any Case is reached.
                Case Lon >= 171
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 618
                    RLev.SubAreaCode = 618
            End Select
        Else
            ' Each area code here is derived from the matching code in the table above.
            ' GeoAreaCode is that code times ten, and SubAreaCode is GeoAreaCode times ten plus
            ' one; for example, 632 becomes 6320 and 63201, and 565 becomes 5650 and 56501.
            Select Case True
                ' This table must list the same bounds as the table above. A band changed in only
                ' one table would send the same Lon to different bands, and so to different
                ' seismic regions, depending on GLRegions.
                Case Lon >= -180 AndAlso Lon <= -176.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6320
                    ' Every SubAreaCode in this table ends in 01, so its leading digits, which
                    ' GeoAreaCode also carries, are what tell bands apart.
                    RLev.SubAreaCode = 63201
                Case Lon >= -176 AndAlso Lon <= -168.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6240
                    RLev.SubAreaCode = 62401
                Case Lon >= -168 AndAlso Lon <= -165.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6320
                    RLev.SubAreaCode = 63201
                Case Lon >= -165 AndAlso Lon <= -153.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6200
                    RLev.SubAreaCode = 62001
                Case Lon >= -153 AndAlso Lon <= -120.00001D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6320
                    RLev.SubAreaCode = 63201
                Case Lon >= -120 AndAlso Lon <= -109.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 6930
                    RLev.SubAreaCode = 69301
                Case Lon >= -109 AndAlso Lon <= -100.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 6940
                    RLev.SubAreaCode = 69401
                Case Lon >= -100 AndAlso Lon <= -96.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 6980
                    RLev.SubAreaCode = 69801
                Case Lon >= -96 AndAlso Lon <= -86.00001D
                    RLev.SeismicRegion = 44
                    RLev.GeoAreaCode = 6960
                    RLev.SubAreaCode = 69601
                Case Lon >= -86 AndAlso Lon <= -82.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1040
                    RLev.SubAreaCode = 10401
                Case Lon >= -82 AndAlso Lon <= -79.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1050
                    RLev.SubAreaCode = 10501
                Case Lon >= -79 AndAlso Lon <= -78.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1070
                    RLev.SubAreaCode = 10701
                Case Lon >= -78 AndAlso Lon <= -75.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1100
                    RLev.SubAreaCode = 11001
                Case Lon >= -75 AndAlso Lon <= -71.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1110
                    RLev.SubAreaCode = 11101
                Case Lon >= -71 AndAlso Lon <= -70.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1030
                    RLev.SubAreaCode = 10301
                Case Lon >= -70 AndAlso Lon <= -62.00001D
                    RLev.SeismicRegion = 8
                    RLev.GeoAreaCode = 1130
                    RLev.SubAreaCode = 11301
                Case Lon >= -62 AndAlso Lon <= -38.00001D
                    RLev.SeismicRegion = 35
                    RLev.GeoAreaCode = 5280
                    RLev.SubAreaCode = 52801
                ' As in the table above, one pair of codes, 4090 and 40901, appears for two
                ' separate bands: -38 to just below -20, and -9 to 8.99999.
                Case Lon >= -38 AndAlso Lon <= -20.00001D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 4090
                    RLev.SubAreaCode = 40901
                Case Lon >= -20 AndAlso Lon <= -18.00001D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 4060
                    RLev.SubAreaCode = 40601
                Case Lon >= -18 AndAlso Lon <= -9.00001D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 4070
                    RLev.SubAreaCode = 40701
                ' Lon = 5 lands here under the flag with region 32, GeoAreaCode 4090 and
                ' SubAreaCode 40901. The same Lon without the flag gives 409 for both area codes.
                Case Lon >= -9 AndAlso Lon <= 8.99999D
                    RLev.SeismicRegion = 32
                    RLev.GeoAreaCode = 4090
                    RLev.SubAreaCode = 40901
                Case Lon >= 9 AndAlso Lon <= 11.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5650
                    RLev.SubAreaCode = 56501
                Case Lon >= 12 AndAlso Lon <= 15.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5660
                    RLev.SubAreaCode = 56601
                Case Lon >= 16 AndAlso Lon <= 27.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5670
                    RLev.SubAreaCode = 56701
                Case Lon >= 28 AndAlso Lon <= 30.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5720
                    RLev.SubAreaCode = 57201
                Case Lon >= 31 AndAlso Lon <= 34.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5690
                    RLev.SubAreaCode = 56901
                Case Lon >= 35 AndAlso Lon <= 36.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5730
                    RLev.SubAreaCode = 57301
                Case Lon >= 37 AndAlso Lon <= 40.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5700
                    RLev.SubAreaCode = 57001
                Case Lon >= 41 AndAlso Lon <= 42.99999D
                    RLev.SeismicRegion = 37
                    RLev.GeoAreaCode = 5740
                    RLev.SubAreaCode = 57401
                ' The pair 4250 and 42501 is reused for the band from 78, mirroring the repeated
                ' 425 above.
                Case Lon >= 43 AndAlso Lon <= 66.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 4250
                    RLev.SubAreaCode = 42501
                Case Lon >= 67 AndAlso Lon <= 69.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 4210
                    RLev.SubAreaCode = 42101
                Case Lon >= 70 AndAlso Lon <= 77.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 4220
                    RLev.SubAreaCode = 42201
                Case Lon >= 78 AndAlso Lon <= 91.99999D
                    RLev.SeismicRegion = 33
                    RLev.GeoAreaCode = 4250
                    RLev.SubAreaCode = 42501
                Case Lon >= 92 AndAlso Lon <= 98.99999D
                    RLev.SeismicRegion = 24
                    RLev.GeoAreaCode = 2730
                    RLev.SubAreaCode = 27301
                Case Lon >= 99 AndAlso Lon <= 106.99999D
                    RLev.SeismicRegion = 24
                    RLev.GeoAreaCode = 2740
                    RLev.SubAreaCode = 27401
                Case Lon >= 107 AndAlso Lon <= 108.99999D
                    RLev.SeismicRegion = 24
                    RLev.GeoAreaCode = 2750
                    RLev.SubAreaCode = 27501
                Case Lon >= 109 AndAlso Lon <= 117.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 2610
                    RLev.SubAreaCode = 26101
                Case Lon >= 118 AndAlso Lon <= 123.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 2680
                    RLev.SubAreaCode = 26801
                Case Lon >= 124 AndAlso Lon <= 128.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 2700
                    RLev.SubAreaCode = 27001
                Case Lon >= 129 AndAlso Lon <= 130.99999D
                    RLev.SeismicRegion = 23
                    RLev.GeoAreaCode = 2720
                    RLev.SubAreaCode = 27201
                ' Region 16 keeps the same unordered sequence as above: 1960, 2010, 1970, 2000,
                ' 1980 and 1990 from west to east.
                Case Lon >= 131 AndAlso Lon <= 136.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 1960
                    RLev.SubAreaCode = 19601
                Case Lon >= 137 AndAlso Lon <= 138.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 2010
                    RLev.SubAreaCode = 20101
                Case Lon >= 139 AndAlso Lon <= 140.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 1970
                    RLev.SubAreaCode = 19701
                Case Lon >= 141 AndAlso Lon <= 142.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 2000
                    RLev.SubAreaCode = 20001
                Case Lon >= 143 AndAlso Lon <= 144.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 1980
                    RLev.SubAreaCode = 19801
                Case Lon >= 145 AndAlso Lon <= 148.99999D
                    RLev.SeismicRegion = 16
                    RLev.GeoAreaCode = 1990
                    RLev.SubAreaCode = 19901
                Case Lon >= 149 AndAlso Lon <= 153.99999D
                    RLev.SeismicRegion = 15
                    RLev.GeoAreaCode = 1900
                    RLev.SubAreaCode = 19001
                Case Lon >= 154 AndAlso Lon <= 163.99999D
                    RLev.SeismicRegion = 15
                    RLev.GeoAreaCode = 1910
                    RLev.SubAreaCode = 19101
                ' Region 39 wraps back here with 6320 and 63201, the same pair used for the first
                ' band of this table.
                Case Lon >= 164 AndAlso Lon <= 170.99999D
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6320
                    RLev.SubAreaCode = 63201
                ' The upper bound is open here as well. A Lon of 200 is accepted and returns
                ' region 39, GeoAreaCode 6180 and SubAreaCode 61801.
                Case Lon >= 171
                    RLev.SeismicRegion = 39
                    RLev.GeoAreaCode = 6180
                    RLev.SubAreaCode = 61801
            End Select
        End If

        ' Neither Select has a Case Else, so an unmatched Lon raises no error. The caller
        ' receives the unfilled RegionCodes and must detect that case itself.
        Return RLev

    End Function

End Class
