Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region and area codes for one longitude within this latitude band. When
    ''' GLRegions is False, the area and sub-area codes are equal. When GLRegions is True, the finer codes are
    ''' returned instead. A longitude below -180 matches no case, so O is returned with no field set
    ''' here. Every value from 176 upward, including values above 180, takes the last case.
    ''' </summary>
    Private Function S100To095(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' Fields are assigned only inside a matching Case, and each matching Case sets all three,
        ' so the result never mixes values from two rows. When D matches nothing, this object goes
        ' back to the caller with whatever values New RegionCodes gave it.
        Dim O As New RegionCodes
        ' Comparisons run in Decimal, so five-place bounds such as 11.99999D are exact values
        ' rather than binary approximations.
        Dim D As Decimal = Decimal.Floor(Lon * 100000D) / 100000D

        ' The D computed above truncates Lon toward negative infinity at the fifth decimal place.
        ' This closes the 0.00001 gaps between rows. For example, -178.000001 times 100000 is
        ' -17800000.1, which floors to -17800001 and divides back to -178.00001, the top of the
        ' first row. Likewise 11.999995 becomes 11.99999 and stays in the -9 row. Compared raw,
        ' both values would sit between two rows and match nothing. If Lon * 100000 exceeds the
        ' Decimal range, OverflowException is thrown before either branch runs.
        If GLRegions = False Then
            ' Each Case ends 0.00001 below the next range's lower bound, so it behaves as a
            ' half-open span at five-place resolution. A whole-degree longitude such as -178
            ' belongs to the range that starts there, not the one that ends just before it. Ranges
            ' run west to east and do not overlap, so at most one case matches.
            Select Case D
                ' Both ends of the longitude axis give region 39 and code 623, so the band wraps
                ' across the antimeridian. For example, -179.5 and 177 return the same result.
                Case -180 To -178.00001D
                    ' -180 itself lands here. A Lon of -180.000001 floors to -180.00001, which is
                    ' below this row's lower bound, so it reaches no case at all.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 623
                    O.SubAreaCode = 623
                ' Rows differ in width: this one covers three degrees and the previous one two. A
                ' value such as -176.5 lands here and gets area 632.
                Case -178 To -175.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 632
                    O.SubAreaCode = 632
                Case -175 To -168.00001D
                    ' Region 39 stays the same across all nine rows from -180 to -120.00001, so
                    ' only the area codes tell these rows apart.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 625
                    O.SubAreaCode = 625
                Case -168 To -165.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 632
                    O.SubAreaCode = 632
                Case -165 To -157.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 626
                    O.SubAreaCode = 626
                Case -157 To -148.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 620
                    O.SubAreaCode = 620
                Case -148 To -144.00001D
                    ' -148 exactly returns 632. A Lon of -148.000001 floors to -148.00001 and
                    ' returns 620 from the row before.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 632
                    O.SubAreaCode = 632
                Case -144 To -134.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 630
                    O.SubAreaCode = 630
                ' Code 632 appears in five separate ranges: -178 to -175, -168 to -165, -148 to
                ' -144, -134 to -120 and 173 to 176. A code therefore does not identify one
                ' contiguous span. Ranges with the same code cannot be merged, and a code cannot
                ' be mapped back to a single longitude range.
                Case -134 To -120.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 632
                    O.SubAreaCode = 632
                Case -120 To -115.00001D
                    ' SeismicRegion switches from 39 to 44 at -120. A Lon of -120.000004 floors to
                    ' -120.00001 and still returns region 39, area 632, while -120 exactly returns
                    ' region 44, area 693.
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 693
                    O.SubAreaCode = 693
                Case -115 To -104.00001D
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 694
                    O.SubAreaCode = 694
                Case -104 To -92.00001D
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 698
                    O.SubAreaCode = 698
                Case -92 To -83.00001D
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 699
                    O.SubAreaCode = 699
                Case -83 To -79.00001D
                    ' Region 8 runs over five rows from -83 to -62.00001. Its area codes do not
                    ' rise with longitude (108, 109, 116, 112, 113), so their numeric order does
                    ' not follow east-west order.
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 108
                    O.SubAreaCode = 108
                Case -79 To -78.00001D
                    ' This row is one degree wide: -79 and -78.5 return 109, while -78 already
                    ' returns 116.
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 109
                    O.SubAreaCode = 109
                Case -78 To -74.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 116
                    O.SubAreaCode = 116
                Case -74 To -70.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 112
                    O.SubAreaCode = 112
                Case -70 To -62.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 113
                    O.SubAreaCode = 113
                Case -62 To -34.00001D
                    ' One row spans 28 degrees, from -62 to -34.00001, with a single region and
                    ' code. A Lon of -40 gives region 35, area 528.
                    O.SeismicRegion = 35
                    O.GeoAreaCode = 528
                    O.SubAreaCode = 528
                Case -34 To -18.00001D
                    O.SeismicRegion = 32
                    O.GeoAreaCode = 409
                    O.SubAreaCode = 409
                Case -18 To -9.00001D
                    O.SeismicRegion = 32
                    O.GeoAreaCode = 408
                    O.SubAreaCode = 408
                ' Code 409 is used both here and for -34 to -18, with the 408 range in between.
                ' Codes 425 and 183 also repeat in two separate ranges further east.
                Case -9 To 11.99999D
                    ' Zero longitude lands in this row, so Lon = 0 returns region 32, area 409,
                    ' the same codes as -20.
                    O.SeismicRegion = 32
                    O.GeoAreaCode = 409
                    O.SubAreaCode = 409
                Case 12 To 21.99999D
                    ' Region 37 starts at 12 and covers six rows up to 50.99999, each with its own
                    ' area code.
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 575
                    O.SubAreaCode = 575
                Case 22 To 28.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 567
                    O.SubAreaCode = 567
                Case 29 To 31.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 572
                    O.SubAreaCode = 572
                ' This range is exactly one degree wide, from 32 up to 32.99999. The ranges
                ' starting at 140 and 164 are also one degree wide.
                Case 32 To 32.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 576
                    O.SubAreaCode = 576
                Case 33 To 39.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 573
                    O.SubAreaCode = 573
                Case 40 To 50.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 574
                    O.SubAreaCode = 574
                Case 51 To 64.99999D
                    ' Region 33 covers the four rows from 51 to 95.99999, with codes running 425,
                    ' 429, 426, 425 from west to east.
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 425
                    O.SubAreaCode = 425
                Case 65 To 67.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 429
                    O.SubAreaCode = 429
                Case 68 To 77.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 426
                    O.SubAreaCode = 426
                Case 78 To 95.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 425
                    O.SubAreaCode = 425
                Case 96 To 104.99999D
                    ' Region 24 takes the eight rows from 96 to 131.99999, and its codes rise
                    ' eastward from 273 to 290.
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 273
                    O.SubAreaCode = 273
                Case 105 To 113.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 282
                    O.SubAreaCode = 282
                Case 114 To 115.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 284
                    O.SubAreaCode = 284
                Case 116 To 118.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 285
                    O.SubAreaCode = 285
                Case 119 To 120.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 287
                    O.SubAreaCode = 287
                Case 121 To 122.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 288
                    O.SubAreaCode = 288
                Case 123 To 126.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 289
                    O.SubAreaCode = 289
                Case 127 To 131.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 290
                    O.SubAreaCode = 290
                Case 132 To 139.99999D
                    ' Region 16 starts at 132 but is not one span. Region 38 interrupts it from
                    ' 144 to 145.99999, and it resumes at 146.
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 208
                    O.SubAreaCode = 208
                Case 140 To 140.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 205
                    O.SubAreaCode = 205
                Case 141 To 143.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 206
                    O.SubAreaCode = 206
                Case 144 To 145.99999D
                    ' This is the only region 38 row in the table. A Lon of 145 gives region 38,
                    ' area 595, while 143 and 147 both return region 16, with areas 206 and 207.
                    O.SeismicRegion = 38
                    O.GeoAreaCode = 595
                    O.SubAreaCode = 595
                Case 146 To 150.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 207
                    O.SubAreaCode = 207
                Case 151 To 155.99999D
                    O.SeismicRegion = 15
                    O.GeoAreaCode = 194
                    O.SubAreaCode = 194
                Case 156 To 163.99999D
                    O.SeismicRegion = 15
                    O.GeoAreaCode = 193
                    O.SubAreaCode = 193
                Case 164 To 164.99999D
                    ' Region 14 spans three rows from 164 to 172.99999. A Lon of 166 gives area
                    ' 184, while 164.5 and 170 both give 183.
                    O.SeismicRegion = 14
                    O.GeoAreaCode = 183
                    O.SubAreaCode = 183
                Case 165 To 167.99999D
                    O.SeismicRegion = 14
                    O.GeoAreaCode = 184
                    O.SubAreaCode = 184
                Case 168 To 172.99999D
                    O.SeismicRegion = 14
                    O.GeoAreaCode = 183
                    O.SubAreaCode = 183
                Case 173 To 175.99999D
                    ' Region 39 returns here after region 14, so the same region covers 173
                    ' eastward as well as the western end from -180 to -120.00001.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 632
                    O.SubAreaCode = 632
                ' This case has no upper bound, so values past 180 still get a result instead of
                ' leaving O unset.
                Case Is >= 176
                    ' 176 and 180 both land here. Together with the first row, they form the one
                    ' area, 623, that straddles 180.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 623
                    O.SubAreaCode = 623
            End Select
        Else
            ' The finer scheme uses the same longitude boundaries and the same seismic regions as
            ' the branch above; only the area codes differ. Any change to a boundary or region
            ' must be made in both tables. Each GeoAreaCode here is the coarse code times ten.
            ' Each SubAreaCode is the coarse code times one hundred, plus one. For example, coarse
            ' 623 becomes GeoAreaCode 6230 and SubAreaCode 62301.
            Select Case D
                ' These 623 codes also appear in the last case, matching the wrap across the
                ' antimeridian in the coarse table.
                Case -180 To -178.00001D
                    ' Every SubAreaCode in this table ends in 01, so within one area the
                    ' GeoAreaCode and SubAreaCode carry the same information.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6230
                    O.SubAreaCode = 62301
                Case -178 To -175.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6320
                    O.SubAreaCode = 63201
                Case -175 To -168.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6250
                    O.SubAreaCode = 62501
                Case -168 To -165.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6320
                    O.SubAreaCode = 63201
                Case -165 To -157.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6260
                    O.SubAreaCode = 62601
                Case -157 To -148.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6200
                    O.SubAreaCode = 62001
                Case -148 To -144.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6320
                    O.SubAreaCode = 63201
                Case -144 To -134.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6300
                    O.SubAreaCode = 63001
                Case -134 To -120.00001D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6320
                    O.SubAreaCode = 63201
                Case -120 To -115.00001D
                    ' As in the coarse table, -120 exactly gives region 44 with 6930/69301, while
                    ' -120.000004 floors back into the row before and gives region 39 with
                    ' 6320/63201.
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 6930
                    O.SubAreaCode = 69301
                Case -115 To -104.00001D
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 6940
                    O.SubAreaCode = 69401
                Case -104 To -92.00001D
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 6980
                    O.SubAreaCode = 69801
                Case -92 To -83.00001D
                    O.SeismicRegion = 44
                    O.GeoAreaCode = 6990
                    O.SubAreaCode = 69901
                Case -83 To -79.00001D
                    ' A Lon of -80 lands here and gives region 8, 1080 and 10801, matching coarse
                    ' area 108.
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 1080
                    O.SubAreaCode = 10801
                Case -79 To -78.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 1090
                    O.SubAreaCode = 10901
                Case -78 To -74.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 1160
                    O.SubAreaCode = 11601
                Case -74 To -70.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 1120
                    O.SubAreaCode = 11201
                Case -70 To -62.00001D
                    O.SeismicRegion = 8
                    O.GeoAreaCode = 1130
                    O.SubAreaCode = 11301
                Case -62 To -34.00001D
                    O.SeismicRegion = 35
                    O.GeoAreaCode = 5280
                    O.SubAreaCode = 52801
                Case -34 To -18.00001D
                    O.SeismicRegion = 32
                    O.GeoAreaCode = 4090
                    O.SubAreaCode = 40901
                Case -18 To -9.00001D
                    O.SeismicRegion = 32
                    O.GeoAreaCode = 4080
                    O.SubAreaCode = 40801
                Case -9 To 11.99999D
                    ' Lon = 0 gives region 32, 4090 and 40901, the same triple as any value from
                    ' -34 to -18.00001.
                    O.SeismicRegion = 32
                    O.GeoAreaCode = 4090
                    O.SubAreaCode = 40901
                Case 12 To 21.99999D
                    ' 12 exactly starts region 37 with 5750 and 57501. A Lon of 11.999995 floors
                    ' to 11.99999 and stays in the row before, at 4090.
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 5750
                    O.SubAreaCode = 57501
                Case 22 To 28.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 5670
                    O.SubAreaCode = 56701
                Case 29 To 31.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 5720
                    O.SubAreaCode = 57201
                Case 32 To 32.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 5760
                    O.SubAreaCode = 57601
                Case 33 To 39.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 5730
                    O.SubAreaCode = 57301
                Case 40 To 50.99999D
                    O.SeismicRegion = 37
                    O.GeoAreaCode = 5740
                    O.SubAreaCode = 57401
                Case 51 To 64.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 4250
                    O.SubAreaCode = 42501
                Case 65 To 67.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 4290
                    O.SubAreaCode = 42901
                Case 68 To 77.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 4260
                    O.SubAreaCode = 42601
                Case 78 To 95.99999D
                    O.SeismicRegion = 33
                    O.GeoAreaCode = 4250
                    O.SubAreaCode = 42501
                Case 96 To 104.99999D
                    ' Region 24's finer codes keep their eastward rise, from 2730 to 2900 over
                    ' eight rows.
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2730
                    O.SubAreaCode = 27301
                Case 105 To 113.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2820
                    O.SubAreaCode = 28201
                Case 114 To 115.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2840
                    O.SubAreaCode = 28401
                Case 116 To 118.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2850
                    O.SubAreaCode = 28501
                Case 119 To 120.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2870
                    O.SubAreaCode = 28701
                Case 121 To 122.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2880
                    O.SubAreaCode = 28801
                Case 123 To 126.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2890
                    O.SubAreaCode = 28901
                Case 127 To 131.99999D
                    O.SeismicRegion = 24
                    O.GeoAreaCode = 2900
                    O.SubAreaCode = 29001
                Case 132 To 139.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 2080
                    O.SubAreaCode = 20801
                Case 140 To 140.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 2050
                    O.SubAreaCode = 20501
                Case 141 To 143.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 2060
                    O.SubAreaCode = 20601
                Case 144 To 145.99999D
                    ' This is the only region 38 row here too. A Lon of 145 gives 5950 and 59501.
                    O.SeismicRegion = 38
                    O.GeoAreaCode = 5950
                    O.SubAreaCode = 59501
                Case 146 To 150.99999D
                    O.SeismicRegion = 16
                    O.GeoAreaCode = 2070
                    O.SubAreaCode = 20701
                Case 151 To 155.99999D
                    O.SeismicRegion = 15
                    O.GeoAreaCode = 1940
                    O.SubAreaCode = 19401
                Case 156 To 163.99999D
                    O.SeismicRegion = 15
                    O.GeoAreaCode = 1930
                    O.SubAreaCode = 19301
                Case 164 To 164.99999D
                    O.SeismicRegion = 14
                    O.GeoAreaCode = 1830
                    O.SubAreaCode = 18301
                Case 165 To 167.99999D
                    O.SeismicRegion = 14
                    O.GeoAreaCode = 1840
                    O.SubAreaCode = 18401
                Case 168 To 172.99999D
                    O.SeismicRegion = 14
                    O.GeoAreaCode = 1830
                    O.SubAreaCode = 18301
                Case 173 To 175.99999D
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6320
                    O.SubAreaCode = 63201
                Case Is >= 176
                    ' Like its coarse twin, this row is open-ended. A Lon of 200 would return
                    ' region 39, 6230 and 62301, the same as -179.
                    O.SeismicRegion = 39
                    O.GeoAreaCode = 6230
                    O.SubAreaCode = 62301
            End Select
        End If

        ' Both branches reach this return whether or not a case matched, so the result is never
        ' Nothing. O is created fresh on each call, and only this method writes its fields.
        Return O
    End Function

End Class
