Option Strict Off
Option Explicit On

Partial Public Class MireZa

#Region " Query GW "

    ''' <summary>
    ''' Looks up the seismic region and the two area codes for a longitude, from -180 eastward. Both
    ''' branches use the same band edges and the same region numbers, so a change to an edge or a
    ''' region has to be made in both branches.
    ''' </summary>
    Private Function S045To040(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The result is created before any band is tested. A longitude that matches no case,
        ' meaning anything below -180, comes back with none of the three fields set by this
        ' function.
        S045To040 = New RegionCodes
        ' Lon is cut down to five decimals, toward minus infinity, so that it lands on the same
        ' 0.00001 grid as the band bounds and no value falls between two bands.
        Lon = Math.Floor(Lon) + Math.Floor((Lon - Math.Floor(Lon)) * 100000D) / 100000D
        ' When GLRegions is False the function gives the plain codes, and GeoAreaCode and SubAreaCode
        ' are always equal. When GLRegions is True it gives the detailed codes built from those plain
        ' codes, as described at the second Select.
        If Not GLRegions Then


            ' Select Case takes the first case that matches, and the bands are listed in ascending
            ' order. Each band ends 0.00001 below the start of the next, as in -180 To -176.00001,
            ' so a whole-degree edge such as -176 belongs only to the band that starts there. The
            ' bounds are Decimal literals, so they compare exactly with the Decimal Lon.
            Select Case Lon
                ' Code 632 is given to four separate bands: -180 to -176, -168 to -165, -153 to
                ' -120 and 164 to 175. A code therefore does not identify a single band, and
                ' changing it means changing each of those cases.
                Case -180 To -176.00001D
                    ' Truncation and this first band together catch values just short of -176. For
                    ' Lon = -176.000005, Math.Floor gives -177 and the fraction 0.999995 times
                    ' 100000 is 99999.5, floored to 99999. Lon becomes -176.00001, so it matches
                    ' here with region 39 and code 632 instead of falling between two bands.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 632
                    S045To040.SubAreaCode = 632

                ' Exactly -176, and everything up to -168.00001, gets 624. For example, -170.25 is
                ' unchanged by truncation, is above the first band and matches here.
                Case -176 To -168.00001D
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 624
                    S045To040.SubAreaCode = 624

                ' This band is three degrees wide and returns 632 again. From -180 to -120 the
                ' codes run 632, 624, 632, 620, 632 while the region stays 39 throughout.
                Case -168 To -165.00001D
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 632
                    S045To040.SubAreaCode = 632

                ' Example: Lon = -160 passes the first three bands and matches here, giving region
                ' 39 with GeoAreaCode and SubAreaCode both 620.
                Case -165 To -153.00001D
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 620
                    S045To040.SubAreaCode = 620

                ' At 33 degrees this is the widest closed band in the table. Its upper end,
                ' -120.00001, meets the region 44 band at -120, which is the first place the
                ' region changes moving east.
                Case -153 To -120.00001D
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 632
                    S045To040.SubAreaCode = 632

                ' Region 44 runs from -120 to -86 across four bands whose codes rise eastward:
                ' 693, 694, 698 and 699.
                Case -120 To -111.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 693
                    S045To040.SubAreaCode = 693

                ' -111 is the first value in this band. -111.000001 floors to -112 with fraction
                ' 0.999999, which becomes 99999 after scaling, so Lon becomes -111.00001 and goes
                ' to the 693 band instead.
                Case -111 To -100.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 694
                    S045To040.SubAreaCode = 694

                ' Example: -95.5 floors to -96 with fraction 0.5, which scales to 50000 exactly.
                ' Lon stays -95.5 and matches here, giving code 698 in region 44.
                Case -100 To -92.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 698
                    S045To040.SubAreaCode = 698

                ' The upper end -86.00001 hands over to region 8 at -86, so exactly -86 reports
                ' region 8 and code 108, not 699.
                Case -92 To -86.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 699
                    S045To040.SubAreaCode = 699

                ' Region 8 covers -86 to -62 in six bands whose codes are consecutive, 108 through
                ' 113, going up by one per band as longitude increases.
                Case -86 To -82.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 108
                    S045To040.SubAreaCode = 108

                ' This band is only one degree wide. -82 through -81.00001 map to 109, and -81
                ' itself already belongs to the 110 band that follows.
                Case -82 To -81.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 109
                    S045To040.SubAreaCode = 109

                Case -81 To -78.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 110
                    S045To040.SubAreaCode = 110

                Case -78 To -74.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 111
                    S045To040.SubAreaCode = 111

                Case -74 To -70.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 112
                    S045To040.SubAreaCode = 112

                ' This is the last region 8 band. At -62 the region switches to 35 for a single
                ' 27-degree band.
                Case -70 To -62.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 113
                    S045To040.SubAreaCode = 113

                ' Region 35 appears only here, so every longitude from -62 through -35.00001 gets
                ' region 35 and code 528 with no finer split.
                Case -62 To -35.00001D
                    S045To040.SeismicRegion = 35
                    S045To040.GeoAreaCode = 528
                    S045To040.SubAreaCode = 528

                ' Region 32 covers -35 to 11. Code 409 appears on both sides of the -18 to -9
                ' band, which gets 407.
                Case -35 To -18.00001D
                    S045To040.SeismicRegion = 32
                    S045To040.GeoAreaCode = 409
                    S045To040.SubAreaCode = 409

                Case -18 To -9.00001D
                    ' Example: -12.3 floors to -13 with fraction 0.7, which scales to 70000
                    ' exactly. Lon stays -12.3 and gets 407.
                    S045To040.SeismicRegion = 32
                    S045To040.GeoAreaCode = 407
                    S045To040.SubAreaCode = 407

                Case -9 To 10.99999D
                    ' Positive fractions are also truncated downward: 10.999995 becomes 10.99999
                    ' and stays in this 409 band. -0.000005 floors to -1 with fraction 0.999995,
                    ' becomes -0.00001 and also lands here.
                    S045To040.SeismicRegion = 32
                    S045To040.GeoAreaCode = 409
                    S045To040.SubAreaCode = 409

                Case 11 To 14.99999D
                    ' Region 37 spans 11 to 45 in six bands, and its codes do not rise with
                    ' longitude: 566, 567, 572, 573, then 570 for the single degree from 39, then
                    ' 574.
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 566
                    S045To040.SubAreaCode = 566

                Case 15 To 27.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 567
                    S045To040.SubAreaCode = 567

                Case 28 To 30.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 572
                    S045To040.SubAreaCode = 572

                Case 31 To 38.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 573
                    S045To040.SubAreaCode = 573

                Case 39 To 39.99999D
                    ' The one-degree 570 band sits between the 573 and 574 bands. For example,
                    ' 39.5 is unchanged by truncation and matches here, while 40 starts the 574
                    ' band.
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 570
                    S045To040.SubAreaCode = 570

                Case 40 To 44.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 574
                    S045To040.SubAreaCode = 574

                ' Region 33 does the same thing. Code 425 is used both before and after the 67 to
                ' 78 bands, which get 421 and 426.
                Case 45 To 66.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 425
                    S045To040.SubAreaCode = 425

                Case 67 To 67.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 421
                    S045To040.SubAreaCode = 421

                Case 68 To 77.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 426
                    S045To040.SubAreaCode = 426

                Case 78 To 93.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 425
                    S045To040.SubAreaCode = 425

                Case 94 To 100.99999D
                    ' Region 24 starts at 94 with three bands whose codes rise 273, 274, 275. It
                    ' resumes after the region 23 band with code 280.
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 273
                    S045To040.SubAreaCode = 273

                Case 101 To 106.99999D
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 274
                    S045To040.SubAreaCode = 274

                Case 107 To 117.99999D
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 275
                    S045To040.SubAreaCode = 275

                ' This is the only band with region 23. The bands on either side of it carry
                ' region 24.
                Case 118 To 122.99999D
                    S045To040.SeismicRegion = 23
                    S045To040.GeoAreaCode = 268
                    S045To040.SubAreaCode = 268

                Case 123 To 131.99999D
                    ' Example: Lon = 125 is past the region 23 band that ends at 122.99999, so it
                    ' gets region 24 with code 280.
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 280
                    S045To040.SubAreaCode = 280

                Case 132 To 136.99999D
                    ' Region 16 covers 132 to 150 in six bands with codes 196, 201, 202, 200, 207,
                    ' 203 in that eastward order, so the order of the codes says nothing about the
                    ' order of the bands.
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 196
                    S045To040.SubAreaCode = 196

                Case 137 To 140.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 201
                    S045To040.SubAreaCode = 201

                Case 141 To 143.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 202
                    S045To040.SubAreaCode = 202

                Case 144 To 145.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 200
                    S045To040.SubAreaCode = 200

                Case 146 To 146.99999D
                    ' This is a one-degree band: 146 through 146.99999 get 207, with 200 to the
                    ' west and 203 to the east.
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 207
                    S045To040.SubAreaCode = 207

                Case 147 To 149.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 203
                    S045To040.SubAreaCode = 203

                Case 150 To 152.99999D
                    ' Region 15 covers 150 to 164 in four bands with codes 192, 190, 193, 191
                    ' going east, including the one-degree 190 band from 153.
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 192
                    S045To040.SubAreaCode = 192

                Case 153 To 153.99999D
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 190
                    S045To040.SubAreaCode = 190

                Case 154 To 160.99999D
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 193
                    S045To040.SubAreaCode = 193

                Case 161 To 163.99999D
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 191
                    S045To040.SubAreaCode = 191

                Case 164 To 174.99999D
                    ' Region 39 returns here, so longitudes on both sides of the 180 meridian
                    ' share region 39. For example, 170 gives 632 while -170 gives 624, both in
                    ' region 39.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 632
                    S045To040.SubAreaCode = 632

                ' This case has no upper limit. Any value of 175 or more, including values past
                ' 180, lands here with code 623.
                Case Is >= 175
                    ' Exactly 180 gives 623 while exactly -180 gives 632, so the two ways of
                    ' writing the same meridian return different codes.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 623
                    S045To040.SubAreaCode = 623

            End Select
        Else
            ' The detailed scheme uses the same bands and regions. Here GeoAreaCode is the plain
            ' code × 10 and SubAreaCode is the plain code × 100 + 1. For example, plain 632
            ' becomes 6320 and 63201, and plain 108 becomes 1080 and 10801. Keep this relation
            ' when a plain code changes.
            Select Case Lon
                Case -180 To -176.00001D
                    ' Lon was already truncated before the If, so this Select tests the same
                    ' five-decimal value. For example, -178.5 gives region 39, 6320 and 63201.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6320
                    S045To040.SubAreaCode = 63201
                Case -176 To -168.00001D
                    ' Plain 624 becomes 6240 and 62401 here, since 624 × 10 = 6240 and 624 × 100 +
                    ' 1 = 62401.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6240
                    S045To040.SubAreaCode = 62401
                Case -168 To -165.00001D
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6320
                    S045To040.SubAreaCode = 63201
                Case -165 To -153.00001D
                    ' Plain 620 becomes 6200 and 62001.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6200
                    S045To040.SubAreaCode = 62001
                Case -153 To -120.00001D
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6320
                    S045To040.SubAreaCode = 63201
                Case -120 To -111.00001D
                    ' The region 44 bands carry 6930, 6940, 6980 and 6990 here. For example, 693 ×
                    ' 100 + 1 gives the SubAreaCode 69301.
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 6930
                    S045To040.SubAreaCode = 69301
                Case -111 To -100.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 6940
                    S045To040.SubAreaCode = 69401
                Case -100 To -92.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 6980
                    S045To040.SubAreaCode = 69801
                Case -92 To -86.00001D
                    S045To040.SeismicRegion = 44
                    S045To040.GeoAreaCode = 6990
                    S045To040.SubAreaCode = 69901
                Case -86 To -82.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 1080
                    S045To040.SubAreaCode = 10801
                Case -82 To -81.00001D
                    ' The one-degree band from -82 keeps its width here; plain 109 becomes 1090
                    ' and 10901.
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 1090
                    S045To040.SubAreaCode = 10901
                Case -81 To -78.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 1100
                    S045To040.SubAreaCode = 11001
                Case -78 To -74.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 1110
                    S045To040.SubAreaCode = 11101
                Case -74 To -70.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 1120
                    S045To040.SubAreaCode = 11201
                Case -70 To -62.00001D
                    S045To040.SeismicRegion = 8
                    S045To040.GeoAreaCode = 1130
                    S045To040.SubAreaCode = 11301
                Case -62 To -35.00001D
                    ' Plain 528 becomes 5280 and 52801 for the single region 35 band.
                    S045To040.SeismicRegion = 35
                    S045To040.GeoAreaCode = 5280
                    S045To040.SubAreaCode = 52801
                Case -35 To -18.00001D
                    S045To040.SeismicRegion = 32
                    S045To040.GeoAreaCode = 4090
                    S045To040.SubAreaCode = 40901
                Case -18 To -9.00001D
                    ' Plain 407 becomes 4070 and 40701. The 4090 cases on either side keep the
                    ' same split as the plain branch.
                    S045To040.SeismicRegion = 32
                    S045To040.GeoAreaCode = 4070
                    S045To040.SubAreaCode = 40701
                Case -9 To 10.99999D
                    S045To040.SeismicRegion = 32
                    S045To040.GeoAreaCode = 4090
                    S045To040.SubAreaCode = 40901

                Case 11 To 14.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 5660
                    S045To040.SubAreaCode = 56601
                Case 15 To 27.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 5670
                    S045To040.SubAreaCode = 56701
                Case 28 To 30.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 5720
                    S045To040.SubAreaCode = 57201
                Case 31 To 38.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 5730
                    S045To040.SubAreaCode = 57301
                Case 39 To 39.99999D
                    ' The one-degree band from 39 carries plain 570 as 5700 and 57001.
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 5700
                    S045To040.SubAreaCode = 57001
                Case 40 To 44.99999D
                    S045To040.SeismicRegion = 37
                    S045To040.GeoAreaCode = 5740
                    S045To040.SubAreaCode = 57401
                Case 45 To 66.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 4250
                    S045To040.SubAreaCode = 42501
                Case 67 To 67.99999D
                    ' Plain 421 becomes 4210 and 42101 for the single degree from 67.
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 4210
                    S045To040.SubAreaCode = 42101
                Case 68 To 77.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 4260
                    S045To040.SubAreaCode = 42601
                Case 78 To 93.99999D
                    S045To040.SeismicRegion = 33
                    S045To040.GeoAreaCode = 4250
                    S045To040.SubAreaCode = 42501
                Case 94 To 100.99999D
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 2730
                    S045To040.SubAreaCode = 27301
                Case 101 To 106.99999D
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 2740
                    S045To040.SubAreaCode = 27401
                Case 107 To 117.99999D
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 2750
                    S045To040.SubAreaCode = 27501
                Case 118 To 122.99999D
                    ' The region 23 band carries plain 268 as 2680 and 26801.
                    S045To040.SeismicRegion = 23
                    S045To040.GeoAreaCode = 2680
                    S045To040.SubAreaCode = 26801
                Case 123 To 131.99999D
                    S045To040.SeismicRegion = 24
                    S045To040.GeoAreaCode = 2800
                    S045To040.SubAreaCode = 28001
                Case 132 To 136.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 1960
                    S045To040.SubAreaCode = 19601
                Case 137 To 140.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 2010
                    S045To040.SubAreaCode = 20101
                Case 141 To 143.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 2020
                    S045To040.SubAreaCode = 20201
                Case 144 To 145.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 2000
                    S045To040.SubAreaCode = 20001
                Case 146 To 146.99999D
                    ' The one-degree band from 146 carries plain 207 as 2070 and 20701.
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 2070
                    S045To040.SubAreaCode = 20701
                Case 147 To 149.99999D
                    S045To040.SeismicRegion = 16
                    S045To040.GeoAreaCode = 2030
                    S045To040.SubAreaCode = 20301
                Case 150 To 152.99999D
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 1920
                    S045To040.SubAreaCode = 19201
                Case 153 To 153.99999D
                    ' The one-degree band from 153 carries plain 190 as 1900 and 19001.
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 1900
                    S045To040.SubAreaCode = 19001
                Case 154 To 160.99999D
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 1930
                    S045To040.SubAreaCode = 19301
                Case 161 To 163.99999D
                    S045To040.SeismicRegion = 15
                    S045To040.GeoAreaCode = 1910
                    S045To040.SubAreaCode = 19101
                Case 164 To 174.99999D
                    ' Plain 632 from the 164 band again becomes 6320 and 63201, the same pair as
                    ' the three region 39 bands west of -120.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6320
                    S045To040.SubAreaCode = 63201
                ' As in the plain branch, any value of 175 or more, including values past 180,
                ' ends up here.
                Case Is >= 175
                    ' Plain 623 becomes 6230 and 62301. Exactly 180 therefore returns 6230, while
                    ' exactly -180 returns 6320.
                    S045To040.SeismicRegion = 39
                    S045To040.GeoAreaCode = 6230
                    S045To040.SubAreaCode = 62301

            End Select
        End If
    End Function

#End Region
End Class
