' Maps a longitude to a set of region codes by testing it against a fixed ladder of contiguous
' longitude spans, each tied to one seismic region number and one area code. S065To060 truncates
' the longitude to five decimals, picks one of two parallel ladders by the GLRegions flag, and
' returns a fresh RegionCodes with its three fields filled from the matching span. Both ladders
' use the same bounds and the same SeismicRegion values and differ only in how the area codes are
' written. Latitude plays no part, no state is kept between calls, and no call order is needed.
Partial Public Class MireZa

#Region "Methods"

    ''' <summary>
    ''' Returns the codes for the span that holds Lon, in degrees from -180 upward. With GLRegions
    ''' False both area fields carry the same three-digit code; with GLRegions True GeoAreaCode is
    ''' that code times ten and SubAreaCode is that result times ten plus one, so 632 becomes 6320
    ''' and 63201. Lon is passed ByVal, so the truncation below leaves the caller's value unchanged.
    ''' A value above 180 falls into the last, open-ended span, and one below -180 matches no test.
    ''' </summary>
    Private Function S065To060(ByVal Lon As Decimal,
                              ByVal GLRegions As Boolean) As RegionCodes

        ' A new result is built on every call. Any field no branch assigns keeps the value New
        ' RegionCodes gave it. That is what a longitude below -180 gets, because no branch accepts it.
        Dim SR As New RegionCodes

        ' Lon is taken down to five decimal places, the step the span bounds below are written in,
        ' so a value lying between one span's upper bound and the next lower bound stays in the
        ' western span.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' The two branches hold the same bounds in the same order and the same SeismicRegion for
        ' each span, so a change to a bound or a region number in one branch must be repeated in
        ' the other, or the two code schemes will disagree for the same longitude.
        If Not GLRegions Then

            '120
            If Lon >= -180D AndAlso Lon <= -176.00001D Then
                ' Spans run in ascending order and touch end to end: each lower bound is a whole
                ' degree, and each upper bound is the next lower bound less 0.00001. After
                ' truncation, every value from -180 upward therefore meets exactly one test. For
                ' example, Lon = -176.000005 truncates to -176.00001, fails the next span's -176
                ' lower bound and gets 39 and 632 here.
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 632
                SR.SubAreaCode = 632
                '121
            ElseIf Lon >= -176D AndAlso Lon <= -168.00001D Then
                ' Worked case: Lon = -170.5 is unchanged by truncation, fails the first span's
                ' upper bound of -176.00001 and passes this span's tests, giving SeismicRegion 39
                ' and area code 624.
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 624
                SR.SubAreaCode = 624
                '122 & 123
            ElseIf Lon >= -168D AndAlso Lon <= -165.00001D Then
                ' Code 632 recurs in several spans that are not adjacent, with other codes between
                ' them. Each occurrence needs its own test, and editing one of them leaves the
                ' others as they were.
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 632
                SR.SubAreaCode = 632
                '124
            ElseIf Lon >= -165D AndAlso Lon <= -153.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 620
                SR.SubAreaCode = 620
                '125, 126 & 127
            ElseIf Lon >= -153D AndAlso Lon <= -144.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 632
                SR.SubAreaCode = 632
                '128
            ElseIf Lon >= -144D AndAlso Lon <= -134.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 630
                SR.SubAreaCode = 630
                '129
            ElseIf Lon >= -134D AndAlso Lon <= -120.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 632
                SR.SubAreaCode = 632
                '130
            ElseIf Lon >= -120D AndAlso Lon <= -113.00001D Then
                ' SeismicRegion changes from 39 to 44 at -120. This is the first boundary where
                ' the region number changes as well as the area code, so moving this lower bound
                ' shifts both values together.
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 693
                SR.SubAreaCode = 693
                '131
            ElseIf Lon >= -113D AndAlso Lon <= -100.00001D Then
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 694
                SR.SubAreaCode = 694
                '132
            ElseIf Lon >= -100D AndAlso Lon <= -92.00001D Then
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 698
                SR.SubAreaCode = 698
                '133
            ElseIf Lon >= -92D AndAlso Lon <= -86.00001D Then
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 699
                SR.SubAreaCode = 699
                '134
            ElseIf Lon >= -86D AndAlso Lon <= -82.00001D Then
                ' SeismicRegion becomes 8 from -86 on, and each span up to -62.00001 gets its own
                ' area code, from 108 through 113.
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 108
                SR.SubAreaCode = 108
                '135
            ElseIf Lon >= -82D AndAlso Lon <= -79.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 109
                SR.SubAreaCode = 109
                '136
            ElseIf Lon >= -79D AndAlso Lon <= -75.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 111
                SR.SubAreaCode = 111
                '137
            ElseIf Lon >= -75D AndAlso Lon <= -72.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 112
                SR.SubAreaCode = 112
                '138 & 139
            ElseIf Lon >= -72D AndAlso Lon <= -62.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 113
                SR.SubAreaCode = 113
                '140 & 141
            ElseIf Lon >= -62D AndAlso Lon <= -34.00001D Then
                ' This span is 28 degrees wide, from -62 to -34.00001, and is the only one in the
                ' ladder with SeismicRegion 35.
                SR.SeismicRegion = 35
                SR.GeoAreaCode = 528
                SR.SubAreaCode = 528
                '142
            ElseIf Lon >= -34D AndAlso Lon <= -18.00001D Then
                ' Code 409 is set here and again for the span from -9, with 408 between them. The
                ' three spans share SeismicRegion 32, so only the area code marks the middle span.
                SR.SeismicRegion = 32
                SR.GeoAreaCode = 409
                SR.SubAreaCode = 409
                '143
            ElseIf Lon >= -18D AndAlso Lon <= -9.00001D Then
                SR.SeismicRegion = 32
                SR.GeoAreaCode = 408
                SR.SubAreaCode = 408
                '144
            ElseIf Lon >= -9D AndAlso Lon <= 11.99999D Then
                ' This span crosses zero. Lon = 11.999995 truncates to 11.99999 and stays here
                ' with 409 instead of reaching the span that starts at 12. Lon = -9.000003
                ' truncates to -9.00001, below this lower bound, and falls into the previous span
                ' with 408.
                SR.SeismicRegion = 32
                SR.GeoAreaCode = 409
                SR.SubAreaCode = 409
                '145
            ElseIf Lon >= 12D AndAlso Lon <= 16.99999D Then
                ' SeismicRegion 37 covers the spans from 12 to 46.99999, each with its own area
                ' code from the 567 to 575 range.
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 575
                SR.SubAreaCode = 575
                '146 & 147
            ElseIf Lon >= 17D AndAlso Lon <= 27.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 567
                SR.SubAreaCode = 567
                '148
            ElseIf Lon >= 28D AndAlso Lon <= 31.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 572
                SR.SubAreaCode = 572
                '149
            ElseIf Lon >= 32D AndAlso Lon <= 39.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 573
                SR.SubAreaCode = 573
                '150
            ElseIf Lon >= 40D AndAlso Lon <= 46.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 574
                SR.SubAreaCode = 574
                '151 & 152 & 153
            ElseIf Lon >= 47D AndAlso Lon <= 66.99999D Then
                ' Code 425 is set here for 47 to 66.99999 and again for 78 to 93.99999. The
                ' one-degree span with 421 and the span with 426 sit between the two, all under
                ' SeismicRegion 33.
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 425
                SR.SubAreaCode = 425
                '154
            ElseIf Lon >= 67D AndAlso Lon <= 67.99999D Then
                ' This span is a single degree wide, 67 to 67.99999. Any value whose truncated
                ' form starts with 67 lands here.
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 421
                SR.SubAreaCode = 421
                '155
            ElseIf Lon >= 68D AndAlso Lon <= 77.99999D Then
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 426
                SR.SubAreaCode = 426
                '156
            ElseIf Lon >= 78D AndAlso Lon <= 93.99999D Then
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 425
                SR.SubAreaCode = 425
                '157
            ElseIf Lon >= 94D AndAlso Lon <= 103.99999D Then
                ' SeismicRegion 24 spans 94 to 132.99999 through seven consecutive spans, with
                ' area codes rising from 273 to 281 (some numbers in that range are never set).
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 273
                SR.SubAreaCode = 273
                '158
            ElseIf Lon >= 104D AndAlso Lon <= 105.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 276
                SR.SubAreaCode = 276
                '159
            ElseIf Lon >= 106D AndAlso Lon <= 113.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 277
                SR.SubAreaCode = 277
                '160
            ElseIf Lon >= 114D AndAlso Lon <= 117.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 278
                SR.SubAreaCode = 278
                '161
            ElseIf Lon >= 118D AndAlso Lon <= 122.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 279
                SR.SubAreaCode = 279
                '162
            ElseIf Lon >= 123D AndAlso Lon <= 130.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 280
                SR.SubAreaCode = 280
                '163
            ElseIf Lon >= 131D AndAlso Lon <= 132.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 281
                SR.SubAreaCode = 281
                '164
            ElseIf Lon >= 133D AndAlso Lon <= 135.99999D Then
                ' SeismicRegion 16 begins at 133. The area codes under it do not rise with
                ' longitude: 204, then 196, 205, 201, 202 and 207.
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 204
                SR.SubAreaCode = 204
                '165
            ElseIf Lon >= 136D AndAlso Lon <= 137.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 196
                SR.SubAreaCode = 196
                '166
            ElseIf Lon >= 138D AndAlso Lon <= 138.99999D Then
                ' Another one-degree span, 138 to 138.99999, between two spans that also belong to
                ' SeismicRegion 16.
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 205
                SR.SubAreaCode = 205
                '167
            ElseIf Lon >= 139D AndAlso Lon <= 140.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 201
                SR.SubAreaCode = 201
                '168
            ElseIf Lon >= 141D AndAlso Lon <= 145.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 202
                SR.SubAreaCode = 202
                '169
            ElseIf Lon >= 146D AndAlso Lon <= 147.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 207
                SR.SubAreaCode = 207
                '170
            ElseIf Lon >= 148D AndAlso Lon <= 153.99999D Then
                ' SeismicRegion 15 covers 148 to 163.99999, after which the ladder returns to
                ' region 39 and code 632 as at its western end.
                SR.SeismicRegion = 15
                SR.GeoAreaCode = 192
                SR.SubAreaCode = 192
                '171 & 172
            ElseIf Lon >= 154D AndAlso Lon <= 161.99999D Then
                SR.SeismicRegion = 15
                SR.GeoAreaCode = 193
                SR.SubAreaCode = 193
                '173
            ElseIf Lon >= 162D AndAlso Lon <= 163.99999D Then
                SR.SeismicRegion = 15
                SR.GeoAreaCode = 191
                SR.SubAreaCode = 191
                '174 & 175
            ElseIf Lon >= 164D AndAlso Lon <= 174.99999D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 632
                SR.SubAreaCode = 632
                '176
            ElseIf Lon >= 175D Then
                ' This test has no upper bound, so it takes every truncated value from 175 up,
                ' including any above 180. A span added beyond 175 would have to be tested before
                ' this one, or this test given an upper bound; otherwise the new test could never
                ' be reached.
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 623
                SR.SubAreaCode = 623
            End If

        Else

            '120
            If Lon >= -180D AndAlso Lon <= -176.00001D Then
                ' Same bounds as the opening span of the first ladder. Here the area codes are the
                ' scaled form, 632 times ten for GeoAreaCode and that result times ten plus one
                ' for SubAreaCode.
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6320
                SR.SubAreaCode = 63201
                '121
            ElseIf Lon >= -176D AndAlso Lon <= -168.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6240
                SR.SubAreaCode = 62401
                '122 & 123
            ElseIf Lon >= -168D AndAlso Lon <= -165.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6320
                SR.SubAreaCode = 63201
                '124
            ElseIf Lon >= -165D AndAlso Lon <= -153.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6200
                SR.SubAreaCode = 62001
                '125, 126 & 127
            ElseIf Lon >= -153D AndAlso Lon <= -144.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6320
                SR.SubAreaCode = 63201
                '128
            ElseIf Lon >= -144D AndAlso Lon <= -134.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6300
                SR.SubAreaCode = 63001
                '129
            ElseIf Lon >= -134D AndAlso Lon <= -120.00001D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6320
                SR.SubAreaCode = 63201
                '130
            ElseIf Lon >= -120D AndAlso Lon <= -113.00001D Then
                ' As in the first ladder, SeismicRegion changes to 44 at -120. The scaled codes
                ' here are 6930 and 69301, from the first ladder's 693.
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 6930
                SR.SubAreaCode = 69301
                '131
            ElseIf Lon >= -113D AndAlso Lon <= -100.00001D Then
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 6940
                SR.SubAreaCode = 69401
                '132
            ElseIf Lon >= -100D AndAlso Lon <= -92.00001D Then
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 6980
                SR.SubAreaCode = 69801
                '133
            ElseIf Lon >= -92D AndAlso Lon <= -86.00001D Then
                SR.SeismicRegion = 44
                SR.GeoAreaCode = 6990
                SR.SubAreaCode = 69901
                '134
            ElseIf Lon >= -86D AndAlso Lon <= -82.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 1080
                SR.SubAreaCode = 10801
                '135
            ElseIf Lon >= -82D AndAlso Lon <= -79.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 1090
                SR.SubAreaCode = 10901
                '136
            ElseIf Lon >= -79D AndAlso Lon <= -75.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 1110
                SR.SubAreaCode = 11101
                '137
            ElseIf Lon >= -75D AndAlso Lon <= -72.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 1120
                SR.SubAreaCode = 11201
                '138 & 139
            ElseIf Lon >= -72D AndAlso Lon <= -62.00001D Then
                SR.SeismicRegion = 8
                SR.GeoAreaCode = 1130
                SR.SubAreaCode = 11301
                '140 & 141
            ElseIf Lon >= -62D AndAlso Lon <= -34.00001D Then
                ' The wide -62 to -34.00001 span, scaled from 528. SeismicRegion stays 35, the
                ' same value the first ladder gives this span.
                SR.SeismicRegion = 35
                SR.GeoAreaCode = 5280
                SR.SubAreaCode = 52801


                '142
            ElseIf Lon >= -34D AndAlso Lon <= -18.00001D Then
                SR.SeismicRegion = 32
                SR.GeoAreaCode = 4090
                SR.SubAreaCode = 40901
                '143
            ElseIf Lon >= -18D AndAlso Lon <= -9.00001D Then
                SR.SeismicRegion = 32
                SR.GeoAreaCode = 4080
                SR.SubAreaCode = 40801
                '144
            ElseIf Lon >= -9D AndAlso Lon <= 11.99999D Then
                ' Same zero-crossing span as in the first ladder. Truncation moves values just
                ' below -9 into the 4080 span and keeps values just below 12 here.
                SR.SeismicRegion = 32
                SR.GeoAreaCode = 4090
                SR.SubAreaCode = 40901
                '145
            ElseIf Lon >= 12D AndAlso Lon <= 16.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 5750
                SR.SubAreaCode = 57501
                '146 & 147
            ElseIf Lon >= 17D AndAlso Lon <= 27.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 5670
                SR.SubAreaCode = 56701
                '148
            ElseIf Lon >= 28D AndAlso Lon <= 31.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 5720
                SR.SubAreaCode = 57201
                '149
            ElseIf Lon >= 32D AndAlso Lon <= 39.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 5730
                SR.SubAreaCode = 57301
                '150
            ElseIf Lon >= 40D AndAlso Lon <= 46.99999D Then
                SR.SeismicRegion = 37
                SR.GeoAreaCode = 5740
                SR.SubAreaCode = 57401
                '151 & 152 & 153
            ElseIf Lon >= 47D AndAlso Lon <= 66.99999D Then
                ' Scaled form of 425. The 78 to 93.99999 span further down also yields 4250 and
                ' 42501.
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 4250
                SR.SubAreaCode = 42501
                '154
            ElseIf Lon >= 67D AndAlso Lon <= 67.99999D Then
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 4210
                SR.SubAreaCode = 42101
                '155
            ElseIf Lon >= 68D AndAlso Lon <= 77.99999D Then
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 4260
                SR.SubAreaCode = 42601
                '156
            ElseIf Lon >= 78D AndAlso Lon <= 93.99999D Then
                SR.SeismicRegion = 33
                SR.GeoAreaCode = 4250
                SR.SubAreaCode = 42501
                '157
            ElseIf Lon >= 94D AndAlso Lon <= 103.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2730
                SR.SubAreaCode = 27301
                '158
            ElseIf Lon >= 104D AndAlso Lon <= 105.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2760
                SR.SubAreaCode = 27601
                '159
            ElseIf Lon >= 106D AndAlso Lon <= 113.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2770
                SR.SubAreaCode = 27701
                '160
            ElseIf Lon >= 114D AndAlso Lon <= 117.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2780
                SR.SubAreaCode = 27801
                '161
            ElseIf Lon >= 118D AndAlso Lon <= 122.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2790
                SR.SubAreaCode = 27901
                '162
            ElseIf Lon >= 123D AndAlso Lon <= 130.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2800
                SR.SubAreaCode = 28001
                '163
            ElseIf Lon >= 131D AndAlso Lon <= 132.99999D Then
                SR.SeismicRegion = 24
                SR.GeoAreaCode = 2810
                SR.SubAreaCode = 28101
                '164
            ElseIf Lon >= 133D AndAlso Lon <= 135.99999D Then
                ' The non-rising sequence of region 16 codes is kept in scaled form: 2040, 1960,
                ' 2050, 2010, 2020, 2070.
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 2040
                SR.SubAreaCode = 20401
                '165
            ElseIf Lon >= 136D AndAlso Lon <= 137.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 1960
                SR.SubAreaCode = 19601
                '166
            ElseIf Lon >= 138D AndAlso Lon <= 138.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 2050
                SR.SubAreaCode = 20501
                '167
            ElseIf Lon >= 139D AndAlso Lon <= 140.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 2010
                SR.SubAreaCode = 20101
                '168
            ElseIf Lon >= 141D AndAlso Lon <= 145.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 2020
                SR.SubAreaCode = 20201
                '169
            ElseIf Lon >= 146D AndAlso Lon <= 147.99999D Then
                SR.SeismicRegion = 16
                SR.GeoAreaCode = 2070
                SR.SubAreaCode = 20701
                '170
            ElseIf Lon >= 148D AndAlso Lon <= 153.99999D Then
                SR.SeismicRegion = 15
                SR.GeoAreaCode = 1920
                SR.SubAreaCode = 19201
                '171 & 172
            ElseIf Lon >= 154D AndAlso Lon <= 161.99999D Then
                SR.SeismicRegion = 15
                SR.GeoAreaCode = 1930
                SR.SubAreaCode = 19301
                '173
            ElseIf Lon >= 162D AndAlso Lon <= 163.99999D Then
                SR.SeismicRegion = 15
                SR.GeoAreaCode = 1910
                SR.SubAreaCode = 19101
                '174 & 175
            ElseIf Lon >= 164D AndAlso Lon <= 174.99999D Then
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6320
                SR.SubAreaCode = 63201
                '176
            ElseIf Lon >= 175D Then
                ' The open-ended top span of the second ladder. As in the first ladder, it accepts
                ' every truncated value from 175 up and must stay the last test.
                SR.SeismicRegion = 39
                SR.GeoAreaCode = 6230
                SR.SubAreaCode = 62301
            End If

        End If

        ' No error or flag is raised when no span matched. A caller sees a miss only through
        ' whatever values RegionCodes holds when created.
        Return SR

    End Function

#End Region

End Class
