Partial Public Class MireZa

#Region "Lon Geo Seismic Area"

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area code,
    ''' using whole-degree bands. Only Lon is used, so points anywhere north or south along the same
    ''' band get the same result. Both schemes use the same bands and regions and differ only in the
    ''' codes.
    ''' </summary>
    Private Function S115To110(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'Area Lookups for Lon
        Dim myr As New RegionCodes
        ' False gives the standard codes, where GeoAreaCode and SubAreaCode are always equal. True
        ' gives the finer codes in the Else branch.
        If GLRegions = False Then
            ' A Case range written with To includes both ends, and the first matching Case wins.
            ' Each band starts at a whole degree and ends 0.00001 below the start of the next
            ' band. A whole-degree value therefore belongs to the band to its east: -176 falls in
            ' the -176 band rather than the -180 one, and 13 falls in the 13 band. Because Lon is
            ' Decimal, these limits compare exactly, with no binary rounding.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' This band and the final Is >= 173 case give the same region and codes, so the
                ' area on both sides of the 180th meridian gets one result. For example, -178 and
                ' 179.5 both give region 13 and code 180.
                Case -180 To -176.00001D
                    ' The Select value is Lon rounded down, toward negative infinity, to five
                    ' decimals, so no value falls between a .00001 limit and the next whole
                    ' degree. For example, -176.000005 times 100000 is -17600000.5, Floor gives
                    ' -17600001, and dividing gives -176.00001, which is inside this band. A value
                    ' just below -180, such as -180.000001, floors to -180.00001 and matches no
                    ' case. In that case, myr is returned with no field set by this method.
                    myr.SeismicRegion = 13
                    myr.GeoAreaCode = 180
                    myr.SubAreaCode = 180
                ' Region 12 has only this band. For example, Lon = -170.25 is already at five
                ' decimals, so it floors to itself and gets code 169.
                Case -176 To -165.00001D
                    myr.SeismicRegion = 12
                    myr.GeoAreaCode = 169
                    myr.SubAreaCode = 169
                ' Region 39 runs from here to -120.00001 across four codes. For a negative value,
                ' flooring moves it away from zero. For example, -160.123456 gives -16012345.6,
                ' which floors to -16012346, so the value compared is -160.12346, which gets 626.
                Case -165 To -157.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 626
                    myr.SubAreaCode = 626
                ' A value just west of -148 stays in this band. For example, -148.000001 floors to
                ' -148.00001, which matches this case's upper limit and gets 620, not 632.
                Case -157 To -148.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 620
                    myr.SubAreaCode = 620
                ' This band is four degrees wide. A value of exactly -144 skips it and goes to the
                ' next band, code 630.
                Case -148 To -144.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 632
                    myr.SubAreaCode = 632
                ' For example, Lon = -134.5 lies between -144 and -134.00001 and gets 630. A value
                ' of exactly -134 gets 632 from the following case.
                Case -144 To -134.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 630
                    myr.SubAreaCode = 630
                ' Code 632 also covers -148 to -144, with 630 in between, so one code can cover
                ' bands that are not adjacent. A code therefore cannot be mapped back to a single
                ' longitude range. Codes 409, 576, 425 and 183 repeat in the same way.
                Case -134 To -120.00001D
                    ' The upper limit of this band, -120.00001, meets region 44 at -120, so -120
                    ' itself gets region 44 and code 693.
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 632
                    myr.SubAreaCode = 632
                ' Region 44 starts here and runs through four codes to -82.00001. This band covers
                ' only -120 to -117.00001.
                Case -120 To -117.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 693
                    myr.SubAreaCode = 693
                ' For example, Lon = -110 falls between -117 and -104.00001 and gets code 694.
                Case -117 To -104.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 694
                    myr.SubAreaCode = 694
                Case -104 To -92.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 698
                    myr.SubAreaCode = 698
                ' A value of exactly -82 does not land here. Because each band starts at a whole
                ' degree, -82 gets region 8 and code 114.
                Case -92 To -82.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 699
                    myr.SubAreaCode = 699
                ' Region 8 covers -82 to -62.00001 in seven bands. Going east, their codes are
                ' 114, 115, 116, 112, 118, 119 and 113, which is not numeric order, so code order
                ' cannot be used to predict longitude order.
                Case -82 To -78.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 114
                    myr.SubAreaCode = 114
                ' This band is one degree wide. For example, -77.5 gets code 115, while exactly
                ' -77 moves on to code 116.
                Case -78 To -77.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 115
                    myr.SubAreaCode = 115
                Case -77 To -71.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 116
                    myr.SubAreaCode = 116
                ' This is another one-degree band, from -71 to -70.00001, with code 112. It sits
                ' between codes 116 and 118.
                Case -71 To -70.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 112
                    myr.SubAreaCode = 112
                Case -70 To -68.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 118
                    myr.SubAreaCode = 118
                ' For example, Lon = -66 is between -68 and -65.00001 and gets code 119.
                Case -68 To -65.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 119
                    myr.SubAreaCode = 119
                ' This is the last region 8 band. A value of exactly -62 goes to region 35.
                Case -65 To -62.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 113
                    myr.SubAreaCode = 113
                ' Region 35 is this single 26-degree band. For example, -50 and -36.00001 both
                ' give code 528, and -36 moves to region 32.
                Case -62 To -36.00001D
                    myr.SeismicRegion = 35
                    myr.GeoAreaCode = 528
                    myr.SubAreaCode = 528
                Case -36 To -18.00001D
                    myr.SeismicRegion = 32
                    myr.GeoAreaCode = 409
                    myr.SubAreaCode = 409
                ' For example, Lon = -9.000003 times 100000 is -900000.3, which floors to -900001,
                ' so the value compared is -9.00001. It therefore stays in this band with code 408
                ' rather than the next one.
                Case -18 To -9.00001D
                    myr.SeismicRegion = 32
                    myr.GeoAreaCode = 408
                    myr.SubAreaCode = 408
                ' This band contains zero. For example, -0.000001 floors to -0.00001 and still
                ' lands here, and 12.999995 floors to 12.99999, so both give code 409.
                Case -9 To 12.99999D
                    myr.SeismicRegion = 32
                    myr.GeoAreaCode = 409
                    myr.SubAreaCode = 409
                ' Region 37 starts here and runs across nine bands to 50.99999.
                Case 13 To 23.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 575
                    myr.SubAreaCode = 575
                ' This band holds only values from 24 to 24.99999. For example, 24.7 gets 576, and
                ' 25 gets 567.
                Case 24 To 24.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 576
                    myr.SubAreaCode = 576
                Case 25 To 28.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 567
                    myr.SubAreaCode = 567
                Case 29 To 32.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 576
                    myr.SubAreaCode = 576
                Case 33 To 34.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 577
                    myr.SubAreaCode = 577
                Case 35 To 36.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 573
                    myr.SubAreaCode = 573
                ' For example, Lon = 40.999999 floors to 40.99999 and stays in this band with code
                ' 581, not 574.
                Case 37 To 40.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 581
                    myr.SubAreaCode = 581
                Case 41 To 47.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 574
                    myr.SubAreaCode = 574
                Case 48 To 50.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 583
                    myr.SubAreaCode = 583
                ' Region 33 covers 51 to 97.99999 with codes 425, 429 and 425. A value of exactly
                ' 98 starts region 24.
                Case 51 To 64.99999D
                    myr.SeismicRegion = 33
                    myr.GeoAreaCode = 425
                    myr.SubAreaCode = 425
                Case 65 To 70.99999D
                    myr.SeismicRegion = 33
                    myr.GeoAreaCode = 429
                    myr.SubAreaCode = 429
                Case 71 To 97.99999D
                    myr.SeismicRegion = 33
                    myr.GeoAreaCode = 425
                    myr.SubAreaCode = 425
                ' Region 24 runs from here to 129.99999 across seven codes. For example, Lon =
                ' 100.5 gets 273.
                Case 98 To 104.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 273
                    myr.SubAreaCode = 273
                Case 105 To 113.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 282
                    myr.SubAreaCode = 282
                Case 114 To 115.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 284
                    myr.SubAreaCode = 284
                Case 116 To 118.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 291
                    myr.SubAreaCode = 291
                Case 119 To 120.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 292
                    myr.SubAreaCode = 292
                Case 121 To 124.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 293
                    myr.SubAreaCode = 293
                Case 125 To 129.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 290
                    myr.SubAreaCode = 290
                ' For example, Lon = 135 gets region 38 and code 591. A value of exactly 138
                ' switches to region 16.
                Case 130 To 137.99999D
                    myr.SeismicRegion = 38
                    myr.GeoAreaCode = 591
                    myr.SubAreaCode = 591
                ' Region 16 sits between two region 38 bands, so a region is not one continuous
                ' span of longitude either.
                Case 138 To 140.99999D
                    ' Region 16 appears in this band only. Any Lon from 138 through 140.999999
                    ' floors into it and gets 208.
                    myr.SeismicRegion = 16
                    myr.GeoAreaCode = 208
                    myr.SubAreaCode = 208
                Case 141 To 143.99999D
                    myr.SeismicRegion = 38
                    myr.GeoAreaCode = 594
                    myr.SubAreaCode = 594
                Case 144 To 150.99999D
                    myr.SeismicRegion = 38
                    myr.GeoAreaCode = 595
                    myr.SubAreaCode = 595
                ' Region 15 covers 151 to 163.99999 with codes 194, 195 and 193.
                Case 151 To 155.99999D
                    myr.SeismicRegion = 15
                    myr.GeoAreaCode = 194
                    myr.SubAreaCode = 194
                Case 156 To 158.99999D
                    myr.SeismicRegion = 15
                    myr.GeoAreaCode = 195
                    myr.SubAreaCode = 195
                Case 159 To 163.99999D
                    myr.SeismicRegion = 15
                    myr.GeoAreaCode = 193
                    myr.SubAreaCode = 193
                ' Region 14 starts with this one-degree band. Its code 183 appears again at 168,
                ' with 184 between them.
                Case 164 To 164.99999D
                    myr.SeismicRegion = 14
                    myr.GeoAreaCode = 183
                    myr.SubAreaCode = 183
                Case 165 To 167.99999D
                    myr.SeismicRegion = 14
                    myr.GeoAreaCode = 184
                    myr.SubAreaCode = 184
                ' For example, 172.999995 times 100000 is 17299999.5, which floors to 17299999,
                ' giving 172.99999. The value therefore matches this band with code 183, not the
                ' catch-all below.
                Case 168 To 172.99999D
                    myr.SeismicRegion = 14
                    myr.GeoAreaCode = 183
                    myr.SubAreaCode = 183
                ' This case has no upper limit, so every value from 173 up, including values past
                ' 180, lands here.
                Case Is >= 173
                    ' For a Lon so large in magnitude that Lon times 100000 is outside the Decimal
                    ' range, the multiplication throws an OverflowException before any case is
                    ' tested. This applies to negative values too.
                    myr.SeismicRegion = 13
                    myr.GeoAreaCode = 180
                    myr.SubAreaCode = 180
            End Select
        Else
            ' Each row here matches the standard row at the same position: GeoAreaCode is the
            ' standard code times 10, and SubAreaCode is the standard code times 100 plus 1. For
            ' example, 626 becomes 6260 and 62601. A change to a band limit or region has to be
            ' made in both Select blocks to keep the two schemes in step.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' The rounded value is the same in both branches, so a given Lon picks the row at
                ' the same position and gets the same SeismicRegion whichever scheme is chosen.
                ' For example, -178 gives region 13 with codes 1800 and 18001 here, and region 13
                ' with 180 and 180 in the standard table.
                Case -180 To -176.00001D
                    myr.SeismicRegion = 13
                    myr.GeoAreaCode = 1800
                    myr.SubAreaCode = 18001
                ' For example, Lon = -170 gives region 12 with 1690 and 16901, the extended forms
                ' of standard code 169.
                Case -176 To -165.00001D
                    myr.SeismicRegion = 12
                    myr.GeoAreaCode = 1690
                    myr.SubAreaCode = 16901
                Case -165 To -157.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 6260
                    myr.SubAreaCode = 62601
                Case -157 To -148.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 6200
                    myr.SubAreaCode = 62001
                Case -148 To -144.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 6320
                    myr.SubAreaCode = 63201
                Case -144 To -134.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 6300
                    myr.SubAreaCode = 63001
                Case -134 To -120.00001D
                    myr.SeismicRegion = 39
                    myr.GeoAreaCode = 6320
                    myr.SubAreaCode = 63201
                Case -120 To -117.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 6930
                    myr.SubAreaCode = 69301
                Case -117 To -104.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 6940
                    myr.SubAreaCode = 69401
                Case -104 To -92.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 6980
                    myr.SubAreaCode = 69801
                Case -92 To -82.00001D
                    myr.SeismicRegion = 44
                    myr.GeoAreaCode = 6990
                    myr.SubAreaCode = 69901
                Case -82 To -78.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1140
                    myr.SubAreaCode = 11401
                Case -78 To -77.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1150
                    myr.SubAreaCode = 11501
                Case -77 To -71.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1160
                    myr.SubAreaCode = 11601
                Case -71 To -70.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1120
                    myr.SubAreaCode = 11201
                Case -70 To -68.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1180
                    myr.SubAreaCode = 11801
                Case -68 To -65.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1190
                    myr.SubAreaCode = 11901
                Case -65 To -62.00001D
                    myr.SeismicRegion = 8
                    myr.GeoAreaCode = 1130
                    myr.SubAreaCode = 11301
                ' For example, Lon = -50 gives 5280 and 52801, derived from standard 528.
                Case -62 To -36.00001D
                    myr.SeismicRegion = 35
                    myr.GeoAreaCode = 5280
                    myr.SubAreaCode = 52801
                Case -36 To -18.00001D
                    myr.SeismicRegion = 32
                    myr.GeoAreaCode = 4090
                    myr.SubAreaCode = 40901
                Case -18 To -9.00001D
                    myr.SeismicRegion = 32
                    myr.GeoAreaCode = 4080
                    myr.SubAreaCode = 40801
                Case -9 To 12.99999D
                    myr.SeismicRegion = 32
                    myr.GeoAreaCode = 4090
                    myr.SubAreaCode = 40901
                ' For example, Lon = 13 gives region 37 with 5750 and 57501. Lon = 12.99999 stays
                ' in region 32 with 4090 and 40901.
                Case 13 To 23.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5750
                    myr.SubAreaCode = 57501
                Case 24 To 24.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5760
                    myr.SubAreaCode = 57601
                Case 25 To 28.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5670
                    myr.SubAreaCode = 56701
                Case 29 To 32.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5760
                    myr.SubAreaCode = 57601
                Case 33 To 34.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5770
                    myr.SubAreaCode = 57701
                Case 35 To 36.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5730
                    myr.SubAreaCode = 57301
                Case 37 To 40.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5810
                    myr.SubAreaCode = 58101
                Case 41 To 47.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5740
                    myr.SubAreaCode = 57401
                Case 48 To 50.99999D
                    myr.SeismicRegion = 37
                    myr.GeoAreaCode = 5830
                    myr.SubAreaCode = 58301
                Case 51 To 64.99999D
                    myr.SeismicRegion = 33
                    myr.GeoAreaCode = 4250
                    myr.SubAreaCode = 42501
                Case 65 To 70.99999D
                    myr.SeismicRegion = 33
                    myr.GeoAreaCode = 4290
                    myr.SubAreaCode = 42901
                Case 71 To 97.99999D
                    myr.SeismicRegion = 33
                    myr.GeoAreaCode = 4250
                    myr.SubAreaCode = 42501
                Case 98 To 104.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2730
                    myr.SubAreaCode = 27301
                Case 105 To 113.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2820
                    myr.SubAreaCode = 28201
                Case 114 To 115.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2840
                    myr.SubAreaCode = 28401
                Case 116 To 118.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2910
                    myr.SubAreaCode = 29101
                Case 119 To 120.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2920
                    myr.SubAreaCode = 29201
                Case 121 To 124.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2930
                    myr.SubAreaCode = 29301
                Case 125 To 129.99999D
                    myr.SeismicRegion = 24
                    myr.GeoAreaCode = 2900
                    myr.SubAreaCode = 29001
                Case 130 To 137.99999D
                    myr.SeismicRegion = 38
                    myr.GeoAreaCode = 5910
                    myr.SubAreaCode = 59101
                ' Region 16 keeps its single band here, with 2080 and 20801.
                Case 138 To 140.99999D
                    myr.SeismicRegion = 16
                    myr.GeoAreaCode = 2080
                    myr.SubAreaCode = 20801
                Case 141 To 143.99999D
                    myr.SeismicRegion = 38
                    myr.GeoAreaCode = 5940
                    myr.SubAreaCode = 59401
                Case 144 To 150.99999D
                    myr.SeismicRegion = 38
                    myr.GeoAreaCode = 5950
                    myr.SubAreaCode = 59501
                Case 151 To 155.99999D
                    myr.SeismicRegion = 15
                    myr.GeoAreaCode = 1940
                    myr.SubAreaCode = 19401
                Case 156 To 158.99999D
                    myr.SeismicRegion = 15
                    myr.GeoAreaCode = 1950
                    myr.SubAreaCode = 19501
                Case 159 To 163.99999D
                    myr.SeismicRegion = 15
                    myr.GeoAreaCode = 1930
                    myr.SubAreaCode = 19301
                Case 164 To 164.99999D
                    myr.SeismicRegion = 14
                    myr.GeoAreaCode = 1830
                    myr.SubAreaCode = 18301
                Case 165 To 167.99999D
                    myr.SeismicRegion = 14
                    myr.GeoAreaCode = 1840
                    myr.SubAreaCode = 18401
                ' For example, 170 gives 1830 and 18301, the same codes as the one-degree band at
                ' 164.
                Case 168 To 172.99999D
                    myr.SeismicRegion = 14
                    myr.GeoAreaCode = 1830
                    myr.SubAreaCode = 18301
                ' Same catch-all as in the standard table: every value from 173 up, including past
                ' 180.
                Case Is >= 173
                    ' Each matched case sets all three fields, so a returned RegionCodes keeps
                    ' values left from New only when no case matched, which happens for Lon below
                    ' -180.
                    myr.SeismicRegion = 13
                    myr.GeoAreaCode = 1800
                    myr.SubAreaCode = 18001
            End Select

        End If

        ' Only one of the two Select blocks runs, so all codes in the result come from a single
        ' scheme.
        Return myr
    End Function

#End Region


End Class
