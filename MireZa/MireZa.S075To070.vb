' Classifies a longitude, within one latitude band, into a seismic region number and two area
' codes, filling a RegionCodes value and returning it. The longitude is first cut down to five
' decimal places, and then one of two Select Case tables runs, chosen by the GLRegions flag. Both
' tables split the band at the same whole-degree boundaries and give the same region numbers. They
' differ only in the form of the area codes: the standard table puts one number in both fields,
' while the extended table derives two longer codes from that number. Imports System.Math lets
' Floor be called without qualification.
Imports System.Math

Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude in degrees within one latitude band to a seismic region, an area code and a
    ''' sub-area code. When GLRegions is False the standard codes are returned; otherwise the extended
    ''' codes are returned. Longitudes below -180 match no case in either table. Any longitude of
    ''' 176 or more, including values above 180, falls into the last case.
    ''' </summary>
    Private Function S075To070(ByVal Lon As Decimal, _
                                ByVal GLRegions As Boolean) As RegionCodes
        ' rtn is filled only by a matching Case. For a longitude below -180 neither table matches,
        ' so the caller gets rtn exactly as New RegionCodes leaves it, and nothing here signals
        ' that no region was found.
        Dim rtn As New RegionCodes
        ' Lon is cut down to five decimal places, rounding toward minus infinity, so that a value
        ' just below a whole degree falls into the range below that degree.
        Lon = Floor(Lon) + Floor((Lon - Floor(Lon)) * 100000D) / 100000D
        ' The standard table returns here, and the extended table below runs only when GLRegions is
        ' True. Both tables use the same boundaries and the same region numbers. A change to one
        ' range must be made in both, or the two forms will give different regions for the same
        ' longitude.
        If (GLRegions = False) Then
            ' Each Case range includes both of its ends, and the first matching Case is taken. The
            ' ranges do not overlap and run in ascending order, so each cut-down longitude from
            ' -180 upward matches exactly one Case.
            Select Case (Lon)
                ' Each upper bound stops 0.00001 short of the next whole degree. CDec makes the
                ' bound a Decimal like Lon rather than a Double literal, so the comparison is
                ' exact. Since Lon was cut down to five decimal places above, the cases cover
                ' the band without gaps. A value such as -178.000005 becomes -178.00001 and
                ' matches the first case.
                Case -180 To CDec(-178.00001)
                    ' In this table the area and sub-area codes always get the same number. The
                    ' leading zero in a literal such as 0623 is not kept: Visual Basic reads it as
                    ' the decimal integer 623, not as octal, so the field receives 623.
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0623
                    rtn.SubAreaCode = 0623
                ' Code 632 does not cover one continuous span. It is given for -178 to -175.00001,
                ' -168 to -165.00001, -148 to -144.00001, -134 to -120.00001 and 173 to 175.99999,
                ' with other codes in between. These ranges cannot be merged, and a change to code
                ' 632 must be made in each of them.
                Case -178 To CDec(-175.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0632
                    rtn.SubAreaCode = 0632
                Case -175 To CDec(-168.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0625
                    rtn.SubAreaCode = 0625
                Case -168 To CDec(-165.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0632
                    rtn.SubAreaCode = 0632
                Case -165 To CDec(-157.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0626
                    rtn.SubAreaCode = 0626
                Case -157 To CDec(-148.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0620
                    rtn.SubAreaCode = 0620
                Case -148 To CDec(-144.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0632
                    rtn.SubAreaCode = 0632
                Case -144 To CDec(-134.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0630
                    rtn.SubAreaCode = 0630
                Case -134 To CDec(-120.00001)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0632
                    rtn.SubAreaCode = 0632
                ' Region 44 starts at -120. A longitude of -120.000003 is cut down to -120.00001,
                ' because Floor gives -121 and the fraction 0.999997 times 100000 floors to 99999.
                ' It therefore falls into the previous range and gets region 39. Without the cut
                ' it would lie between -120.00001 and -120 and match no Case.
                Case -120 To CDec(-113.00001)
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 0693
                    rtn.SubAreaCode = 0693
                Case -113 To CDec(-100.00001)
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 0694
                    rtn.SubAreaCode = 0694
                Case -100 To CDec(-92.00001)
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 0698
                    rtn.SubAreaCode = 0698
                Case -92 To CDec(-84.00001)
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 0699
                    rtn.SubAreaCode = 0699
                ' Region 8 starts at exactly -84. A value of -84.000001 is cut down to -84.00001
                ' and still gets region 44 and code 699 from the previous range.
                Case -84 To CDec(-80.00001)
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 0108
                    rtn.SubAreaCode = 0108
                ' This range spans only one degree. A longitude of -79.5 lands here and gets code
                ' 109, while -80.5 gets 108 from the previous range and -78.5 gets 111 from the
                ' next.
                Case -80 To CDec(-79.00001)
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 0109
                    rtn.SubAreaCode = 0109
                Case -79 To CDec(-75.00001)
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 0111
                    rtn.SubAreaCode = 0111
                Case -75 To CDec(-73.00001)
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 0112
                    rtn.SubAreaCode = 0112
                Case -73 To CDec(-62.00001)
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 0113
                    rtn.SubAreaCode = 0113
                ' Region 35 has this one range only, from -62 to -34.00001. At 28 degrees it is
                ' the widest single range in the table.
                Case -62 To CDec(-34.00001)
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 0528
                    rtn.SubAreaCode = 0528
                Case -34 To CDec(-18.00001)
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 0409
                    rtn.SubAreaCode = 0409
                Case -18 To CDec(-9.00001)
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 0408
                    rtn.SubAreaCode = 0408
                ' This range crosses zero. Longitude 0 and small negatives such as -5.25 both give
                ' region 32 and code 409, the same code that the range from -34 to -18.00001
                ' gives.
                Case -9 To CDec(11.99999)
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 0409
                    rtn.SubAreaCode = 0409
                Case 12 To CDec(16.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0575
                    rtn.SubAreaCode = 0575
                ' Codes 575 and 567 alternate across region 37. 12 to 16.99999 gives 575, 17 to
                ' 18.99999 gives 567, 19 to 21.99999 gives 575 again, and 22 to 28.99999 gives 567
                ' again. So 15 and 20 share a code, but 18 does not.
                Case 17 To CDec(18.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0567
                    rtn.SubAreaCode = 0567
                Case 19 To CDec(21.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0575
                    rtn.SubAreaCode = 0575
                Case 22 To CDec(28.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0567
                    rtn.SubAreaCode = 0567
                Case 29 To CDec(31.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0572
                    rtn.SubAreaCode = 0572
                Case 32 To CDec(39.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0573
                    rtn.SubAreaCode = 0573
                Case 40 To CDec(48.99999)
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 0574
                    rtn.SubAreaCode = 0574
                ' Code 425 is given here and again from 78 to 95.99999, with codes 429 and 426 in
                ' between. So 60 and 90 get the same codes, but 70 does not.
                Case 49 To CDec(65.99999)
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 0425
                    rtn.SubAreaCode = 0425
                Case 66 To CDec(67.99999)
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 0429
                    rtn.SubAreaCode = 0429
                Case 68 To CDec(77.99999)
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 0426
                    rtn.SubAreaCode = 0426
                Case 78 To CDec(95.99999)
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 0425
                    rtn.SubAreaCode = 0425
                Case 96 To CDec(104.99999)
                    rtn.SeismicRegion = 24
                    rtn.GeoAreaCode = 0273
                    rtn.SubAreaCode = 0273
                Case 105 To CDec(113.99999)
                    rtn.SeismicRegion = 24
                    rtn.GeoAreaCode = 0277
                    rtn.SubAreaCode = 0277
                Case 114 To CDec(117.99999)
                    rtn.SeismicRegion = 24
                    rtn.GeoAreaCode = 0278
                    rtn.SubAreaCode = 0278
                Case 118 To CDec(122.99999)
                    rtn.SeismicRegion = 24
                    rtn.GeoAreaCode = 0279
                    rtn.SubAreaCode = 0279
                Case 123 To CDec(129.99999)
                    rtn.SeismicRegion = 24
                    rtn.GeoAreaCode = 0280
                    rtn.SubAreaCode = 0280
                Case 130 To CDec(132.99999)
                    rtn.SeismicRegion = 24
                    rtn.GeoAreaCode = 0281
                    rtn.SubAreaCode = 0281
                Case 133 To CDec(135.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0204
                    rtn.SubAreaCode = 0204
                ' One-degree ranges such as 136 to 136.99999 here, and 140 to 140.99999, rely on
                ' the cut to five decimal places. A value of 136.999999 becomes 136.99999 and
                ' stays in this range instead of falling into the gap before 137.
                Case 136 To CDec(136.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0208
                    rtn.SubAreaCode = 0208
                Case 137 To CDec(139.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0205
                    rtn.SubAreaCode = 0205
                Case 140 To CDec(140.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0201
                    rtn.SubAreaCode = 0201
                Case 141 To CDec(142.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0202
                    rtn.SubAreaCode = 0202
                Case 143 To CDec(145.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0206
                    rtn.SubAreaCode = 0206
                Case 146 To CDec(148.99999)
                    rtn.SeismicRegion = 16
                    rtn.GeoAreaCode = 0207
                    rtn.SubAreaCode = 0207
                Case 149 To CDec(153.99999)
                    rtn.SeismicRegion = 15
                    rtn.GeoAreaCode = 0192
                    rtn.SubAreaCode = 0192
                Case 154 To CDec(163.99999)
                    rtn.SeismicRegion = 15
                    rtn.GeoAreaCode = 0193
                    rtn.SubAreaCode = 0193
                Case 164 To CDec(172.99999)
                    rtn.SeismicRegion = 14
                    rtn.GeoAreaCode = 0183
                    rtn.SubAreaCode = 0183
                ' A value such as 175.999999 is cut down to 175.99999 and lands here with region
                ' 39 and code 632. Without the cut it would be above this upper bound yet below
                ' 176, and it would match nothing.
                Case 173 To CDec(175.99999)
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0632
                    rtn.SubAreaCode = 0632
                ' This Case has no upper bound, so 180 and any larger value land here. Its codes
                ' equal those for -180 to -178.00001, so longitudes just either side of the 180
                ' degree line get the same region 39 and code 623.
                Case Is >= 176
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 0623
                    rtn.SubAreaCode = 0623
            End Select
            ' Returning here stops the extended Select Case below from running and overwriting the
            ' standard codes just set.
            Return rtn ' OK
        End If
        ' Extended GEOAREA logic
        Select Case Lon
            ' Each extended code is derived from the standard code of the same range. GeoAreaCode
            ' is the standard code times 10, and SubAreaCode is the standard code times 100 plus
            ' 1. For code 623 this gives 6230 and 62301. The leading zeros in 06230 and 062301 are
            ' dropped, just as in the standard table.
            Case -180 To CDec(-178.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06230
                rtn.SubAreaCode = 062301
            Case -178 To CDec(-175.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06320
                rtn.SubAreaCode = 063201
            Case -175 To CDec(-168.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06250
                rtn.SubAreaCode = 062501
            Case -168 To CDec(-165.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06320
                rtn.SubAreaCode = 063201
            Case -165 To CDec(-157.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06260
                rtn.SubAreaCode = 062601
            Case -157 To CDec(-148.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06200
                rtn.SubAreaCode = 062001
            Case -148 To CDec(-144.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06320
                rtn.SubAreaCode = 063201
            Case -144 To CDec(-134.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06300
                rtn.SubAreaCode = 063001
            Case -134 To CDec(-120.00001)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06320
                rtn.SubAreaCode = 063201
            ' Region numbers here match the standard table range for range, and only the area
            ' codes change. A caller can therefore switch GLRegions without changing the region it
            ' receives for any longitude.
            Case -120 To CDec(-113.00001)
                rtn.SeismicRegion = 44
                rtn.GeoAreaCode = 06930
                rtn.SubAreaCode = 069301
            Case -113 To CDec(-100.00001)
                rtn.SeismicRegion = 44
                rtn.GeoAreaCode = 06940
                rtn.SubAreaCode = 069401
            Case -100 To CDec(-92.00001)
                rtn.SeismicRegion = 44
                rtn.GeoAreaCode = 06980
                rtn.SubAreaCode = 069801
            Case -92 To CDec(-84.00001)
                rtn.SeismicRegion = 44
                rtn.GeoAreaCode = 06990
                rtn.SubAreaCode = 069901
            Case -84 To CDec(-80.00001)
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 01080
                rtn.SubAreaCode = 010801
            Case -80 To CDec(-79.00001)
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 01090
                rtn.SubAreaCode = 010901
            Case -79 To CDec(-75.00001)
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 01110
                rtn.SubAreaCode = 011101
            Case -75 To CDec(-73.00001)
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 01120
                rtn.SubAreaCode = 011201
            Case -73 To CDec(-62.00001)
                rtn.SeismicRegion = 8
                rtn.GeoAreaCode = 01130
                rtn.SubAreaCode = 011301
            Case -62 To CDec(-34.00001)
                rtn.SeismicRegion = 35
                rtn.GeoAreaCode = 05280
                rtn.SubAreaCode = 052801
            Case -34 To CDec(-18.00001)
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 04090
                rtn.SubAreaCode = 040901
            Case -18 To CDec(-9.00001)
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 04080
                rtn.SubAreaCode = 040801
            Case -9 To CDec(11.99999)
                rtn.SeismicRegion = 32
                rtn.GeoAreaCode = 04090
                rtn.SubAreaCode = 040901
            Case 12 To CDec(16.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05750
                rtn.SubAreaCode = 057501
            Case 17 To CDec(18.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05670
                rtn.SubAreaCode = 056701
            Case 19 To CDec(21.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05750
                rtn.SubAreaCode = 057501
            Case 22 To CDec(28.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05670
                rtn.SubAreaCode = 056701
            Case 29 To CDec(31.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05720
                rtn.SubAreaCode = 057201
            Case 32 To CDec(39.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05730
                rtn.SubAreaCode = 057301
            Case 40 To CDec(48.99999)
                rtn.SeismicRegion = 37
                rtn.GeoAreaCode = 05740
                rtn.SubAreaCode = 057401
            Case 49 To CDec(65.99999)
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 04250
                rtn.SubAreaCode = 042501
            Case 66 To CDec(67.99999)
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 04290
                rtn.SubAreaCode = 042901
            Case 68 To CDec(77.99999)
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 04260
                rtn.SubAreaCode = 042601
            Case 78 To CDec(95.99999)
                rtn.SeismicRegion = 33
                rtn.GeoAreaCode = 04250
                rtn.SubAreaCode = 042501
            Case 96 To CDec(104.99999)
                rtn.SeismicRegion = 24
                rtn.GeoAreaCode = 02730
                rtn.SubAreaCode = 027301
            Case 105 To CDec(113.99999)
                rtn.SeismicRegion = 24
                rtn.GeoAreaCode = 02770
                rtn.SubAreaCode = 027701
            Case 114 To CDec(117.99999)
                rtn.SeismicRegion = 24
                rtn.GeoAreaCode = 02780
                rtn.SubAreaCode = 027801
            Case 118 To CDec(122.99999)
                rtn.SeismicRegion = 24
                rtn.GeoAreaCode = 02790
                rtn.SubAreaCode = 027901
            Case 123 To CDec(129.99999)
                rtn.SeismicRegion = 24
                rtn.GeoAreaCode = 02800
                rtn.SubAreaCode = 028001
            Case 130 To CDec(132.99999)
                rtn.SeismicRegion = 24
                rtn.GeoAreaCode = 02810
                rtn.SubAreaCode = 028101
            Case 133 To CDec(135.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02040
                rtn.SubAreaCode = 020401
            Case 136 To CDec(136.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02080
                rtn.SubAreaCode = 020801
            Case 137 To CDec(139.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02050
                rtn.SubAreaCode = 020501
            Case 140 To CDec(140.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02010
                rtn.SubAreaCode = 020101
            Case 141 To CDec(142.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02020
                rtn.SubAreaCode = 020201
            Case 143 To CDec(145.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02060
                rtn.SubAreaCode = 020601
            Case 146 To CDec(148.99999)
                rtn.SeismicRegion = 16
                rtn.GeoAreaCode = 02070
                rtn.SubAreaCode = 020701
            Case 149 To CDec(153.99999)
                rtn.SeismicRegion = 15
                rtn.GeoAreaCode = 01920
                rtn.SubAreaCode = 019201
            Case 154 To CDec(163.99999)
                rtn.SeismicRegion = 15
                rtn.GeoAreaCode = 01930
                rtn.SubAreaCode = 019301
            Case 164 To CDec(172.99999)
                rtn.SeismicRegion = 14
                rtn.GeoAreaCode = 01830
                rtn.SubAreaCode = 018301
            Case 173 To CDec(175.99999)
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06320
                rtn.SubAreaCode = 063201
            ' As in the standard table, this open-ended Case catches 180 and above. It repeats the
            ' codes of the first Case, here 6230 and 62301, so the band stays continuous across
            ' the 180 degree line.
            Case Is >= 176
                rtn.SeismicRegion = 39
                rtn.GeoAreaCode = 06230
                rtn.SubAreaCode = 062301
        End Select

        ' Reached only when GLRegions is True. A longitude below -180 still reaches this line with
        ' rtn unchanged, which is the same result the standard path gives for such input.
        Return rtn ' OK
    End Function

End Class
