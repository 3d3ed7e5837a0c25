' Holds one private lookup for the partial MireZa class. It turns a longitude into a RegionCodes
' result that carries a seismic region number, a geo area code and a sub-area code. The flag picks
' one of two parallel Select Case tables. Both tables use the same longitude breakpoints and
' differ only in how long the area codes they write are. Control runs down the chosen table and
' stops at the first case whose range holds Lon, so the cases are kept in ascending,
' non-overlapping order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to the seismic region, geo area and sub-area codes for this one
    ''' band only. Latitude is not an argument, so the caller must already have picked this band.
    ''' When GLRegions is True the detailed codes are returned, otherwise the short ones; the seismic
    ''' region number is the same in both schemes for every band.
    ''' </summary>
    Private Function S040To035(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Any field not set below keeps whatever New RegionCodes gives it, and that is what comes back
        ' when Lon matches no case.
        Dim rsRegions As New RegionCodes
        ' False selects the table whose geo and sub-area codes are equal three-digit numbers, and
        ' True falls to the Else branch. Edit both branches together: a breakpoint changed in only
        ' one would make the two schemes place the same longitude in different areas.
        If GLRegions = False Then
            ' Each case is an inclusive range whose top is the next breakpoint minus 0.00001, so
            ' whole and rounded longitudes land in exactly one case. Decimal keeps more digits
            ' than that. Lon = -176.000005 is above -176.00001 but below -176, so it matches no
            ' case here. The same narrow gap sits just below every breakpoint.
            Select Case Lon
                ' Values below -180 match no case in this table, because the lowest range starts
                ' exactly at -180 and nothing is open at the low end.
                Case -180 To -176.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 632
                    rsRegions.SubAreaCode = 632
                ' The range starts exactly at -176, so -176.0 gives 624 rather than the 632 of the
                ' case above.
                Case -176 To -168.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 624
                    rsRegions.SubAreaCode = 624
                ' Code 632 comes back here after the 624 stretch, so one area code can cover
                ' several separate longitude ranges. Looking up the ranges for a code therefore
                ' does not give back a single span.
                Case -168 To -165.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 632
                    rsRegions.SubAreaCode = 632
                Case -165 To -153.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 620
                    rsRegions.SubAreaCode = 620
                ' At 33 degrees this is the widest single case, and all of it maps to 632.
                Case -153 To -120.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 632
                    rsRegions.SubAreaCode = 632
                ' The seismic region switches from 39 to 44 at -120. For example, -120 gives 44
                ' and 693, while -120.00001 still gives 39 and 632.
                Case -120 To -109.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 693
                    rsRegions.SubAreaCode = 693
                Case -109 To -100.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 694
                    rsRegions.SubAreaCode = 694
                Case -100 To -96.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 698
                    rsRegions.SubAreaCode = 698
                Case -96 To -86.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 696
                    rsRegions.SubAreaCode = 696
                ' From -86 up to -62 the seismic region stays 8, but the area code changes every
                ' one to seven degrees, so each bound here moves many points between areas.
                Case -86 To -82.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 108
                    rsRegions.SubAreaCode = 108
                ' This is a one-degree case: only longitudes from -82 through -81.00001 give 109.
                Case -82 To -81.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 109
                    rsRegions.SubAreaCode = 109
                ' Code 110 is used here and again for -79 to -77.00001, with 105 between them. So
                ' -80.5 gives 110, -79.5 gives 105 and -78 gives 110.
                Case -81 To -80.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 110
                    rsRegions.SubAreaCode = 110
                Case -80 To -79.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 105
                    rsRegions.SubAreaCode = 105
                Case -79 To -77.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 110
                    rsRegions.SubAreaCode = 110
                Case -77 To -70.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 111
                    rsRegions.SubAreaCode = 111
                Case -70 To -62.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 113
                    rsRegions.SubAreaCode = 113
                ' A single 25-degree case, and the only place seismic region 35 appears in this
                ' table.
                Case -62 To -37.00001D
                    rsRegions.SeismicRegion = 35
                    rsRegions.GeoAreaCode = 528
                    rsRegions.SubAreaCode = 528
                Case -37 To -18.00001D
                    rsRegions.SeismicRegion = 32
                    rsRegions.GeoAreaCode = 409
                    rsRegions.SubAreaCode = 409
                Case -18 To -9.00001D
                    rsRegions.SeismicRegion = 32
                    rsRegions.GeoAreaCode = 407
                    rsRegions.SubAreaCode = 407
                ' This range crosses zero, so -9, 0 and 9.99999 all give region 32 with area 409.
                ' That is the same area as the -37 to -18.00001 case, with the 407 case splitting
                ' 409 into two stretches.
                Case -9 To 9.99999D
                    rsRegions.SeismicRegion = 32
                    rsRegions.GeoAreaCode = 409
                    rsRegions.SubAreaCode = 409
                ' From here on the upper bounds end in .99999 rather than .00001 because the
                ' breakpoints are positive. Each case still stops just short of the next whole
                ' degree, so 11.999995 falls in the gap before 12.
                Case 10 To 11.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 565
                    rsRegions.SubAreaCode = 565
                Case 12 To 15.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 566
                    rsRegions.SubAreaCode = 566
                ' At 12 degrees this is the widest region-37 case. For example, 20 gives 567.
                Case 16 To 27.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 567
                    rsRegions.SubAreaCode = 567
                Case 28 To 30.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 572
                    rsRegions.SubAreaCode = 572
                Case 31 To 34.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 569
                    rsRegions.SubAreaCode = 569
                Case 35 To 37.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 573
                    rsRegions.SubAreaCode = 573
                Case 38 To 40.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 570
                    rsRegions.SubAreaCode = 570
                Case 41 To 44.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 574
                    rsRegions.SubAreaCode = 574
                ' Region 33 begins at 45. Area 425 covers both 45 to 66.99999 and 78 to 91.99999,
                ' with 421 and 426 between them.
                Case 45 To 66.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 425
                    rsRegions.SubAreaCode = 425
                ' A one-degree case: 67.5 gives 421, while 68 already gives 426.
                Case 67 To 67.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 421
                    rsRegions.SubAreaCode = 421
                Case 68 To 77.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 426
                    rsRegions.SubAreaCode = 426
                Case 78 To 91.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 425
                    rsRegions.SubAreaCode = 425
                ' Region 24 runs from 92 through 110.99999, and region 23 takes over at 111.
                Case 92 To 99.99999D
                    rsRegions.SeismicRegion = 24
                    rsRegions.GeoAreaCode = 273
                    rsRegions.SubAreaCode = 273
                Case 100 To 106.99999D
                    rsRegions.SeismicRegion = 24
                    rsRegions.GeoAreaCode = 274
                    rsRegions.SubAreaCode = 274
                Case 107 To 110.99999D
                    rsRegions.SeismicRegion = 24
                    rsRegions.GeoAreaCode = 275
                    rsRegions.SubAreaCode = 275
                Case 111 To 117.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 261
                    rsRegions.SubAreaCode = 261
                Case 118 To 123.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 268
                    rsRegions.SubAreaCode = 268
                Case 124 To 125.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 270
                    rsRegions.SubAreaCode = 270
                ' Only 126 up to 126.99999 gives 271. By contrast, 125.99999 is still 270 and 127
                ' is already 272.
                Case 126 To 126.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 271
                    rsRegions.SubAreaCode = 271
                Case 127 To 130.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 272
                    rsRegions.SubAreaCode = 272
                ' Region 16 spans 131 through 149.99999 in five cases, with 141 alone getting its
                ' own one-degree code.
                Case 131 To 135.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 196
                    rsRegions.SubAreaCode = 196
                Case 136 To 140.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 201
                    rsRegions.SubAreaCode = 201
                Case 141 To 141.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 202
                    rsRegions.SubAreaCode = 202
                Case 142 To 145.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 200
                    rsRegions.SubAreaCode = 200
                Case 146 To 149.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 203
                    rsRegions.SubAreaCode = 203
                ' Region 15 covers 150 up to 163.99999. At 164 the table returns to region 39 and
                ' area 632, the same pair used west of -120.
                Case 150 To 153.99999D
                    rsRegions.SeismicRegion = 15
                    rsRegions.GeoAreaCode = 190
                    rsRegions.SubAreaCode = 190
                Case 154 To 163.99999D
                    rsRegions.SeismicRegion = 15
                    rsRegions.GeoAreaCode = 191
                    rsRegions.SubAreaCode = 191
                Case 164 To 170.99999D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 632
                    rsRegions.SubAreaCode = 632
                ' The last case is open-ended: 171 and anything above it, including values past
                ' 180, give region 39 with 618. Because the top is open, the only input besides
                ' the sub-breakpoint gaps that leaves the result unset is below -180.
                Case Is >= 171 ' Australasia
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 618
                    rsRegions.SubAreaCode = 618
            End Select
        Else
            ' The breakpoints and seismic regions here match the short table case for case, so a
            ' longitude that falls in a gap there falls in the same gap here.
            Select Case Lon
                Case -180 To -176.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6320
                    ' In every case of this branch GeoAreaCode is the short table's code times
                    ' ten, and SubAreaCode is that value times ten plus one. Here 632 becomes 6320
                    ' and 63201.
                    rsRegions.SubAreaCode = 63201
                Case -176 To -168.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6240
                    rsRegions.SubAreaCode = 62401
                Case -168 To -165.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6320
                    rsRegions.SubAreaCode = 63201
                ' As in the short table, 620 is used only for -165 through -153.00001. Here it
                ' appears as 6200 and 62001.
                Case -165 To -153.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6200
                    rsRegions.SubAreaCode = 62001
                Case -153 To -120.00001D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6320
                    rsRegions.SubAreaCode = 63201
                Case -120 To -109.00001D
                    ' The switch from region 39 to 44 again happens at -120. 6930 is the short 693
                    ' times ten, and 69301 follows the same ten-plus-one rule.
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 6930
                    rsRegions.SubAreaCode = 69301
                Case -109 To -100.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 6940
                    rsRegions.SubAreaCode = 69401
                Case -100 To -96.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 6980
                    rsRegions.SubAreaCode = 69801
                Case -96 To -86.00001D
                    rsRegions.SeismicRegion = 44
                    rsRegions.GeoAreaCode = 6960
                    rsRegions.SubAreaCode = 69601
                Case -86 To -82.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1080
                    rsRegions.SubAreaCode = 10801
                Case -82 To -81.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1090
                    rsRegions.SubAreaCode = 10901
                Case -81 To -80.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1100
                    rsRegions.SubAreaCode = 11001
                ' As in the short table, the 1050 case sits between two ranges that both give 1100
                ' and 11001.
                Case -80 To -79.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1050
                    rsRegions.SubAreaCode = 10501
                Case -79 To -77.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1100
                    rsRegions.SubAreaCode = 11001
                Case -77 To -70.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1110
                    rsRegions.SubAreaCode = 11101
                Case -70 To -62.00001D
                    rsRegions.SeismicRegion = 8
                    rsRegions.GeoAreaCode = 1130
                    rsRegions.SubAreaCode = 11301
                Case -62 To -37.00001D
                    rsRegions.SeismicRegion = 35
                    rsRegions.GeoAreaCode = 5280
                    rsRegions.SubAreaCode = 52801
                Case -37 To -18.00001D
                    rsRegions.SeismicRegion = 32
                    rsRegions.GeoAreaCode = 4090
                    rsRegions.SubAreaCode = 40901
                Case -18 To -9.00001D
                    rsRegions.SeismicRegion = 32
                    rsRegions.GeoAreaCode = 4070
                    rsRegions.SubAreaCode = 40701
                ' This case and the -37 to -18.00001 case share 4090 and 40901, so -20 and 5
                ' return identical codes.
                Case -9 To 9.99999D
                    rsRegions.SeismicRegion = 32
                    rsRegions.GeoAreaCode = 4090
                    rsRegions.SubAreaCode = 40901
                Case 10 To 11.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5650
                    rsRegions.SubAreaCode = 56501
                Case 12 To 15.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5660
                    rsRegions.SubAreaCode = 56601
                Case 16 To 27.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5670
                    rsRegions.SubAreaCode = 56701
                Case 28 To 30.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5720
                    rsRegions.SubAreaCode = 57201
                Case 31 To 34.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5690
                    rsRegions.SubAreaCode = 56901
                Case 35 To 37.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5730
                    rsRegions.SubAreaCode = 57301
                Case 38 To 40.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5700
                    rsRegions.SubAreaCode = 57001
                Case 41 To 44.99999D
                    rsRegions.SeismicRegion = 37
                    rsRegions.GeoAreaCode = 5740
                    rsRegions.SubAreaCode = 57401
                Case 45 To 66.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 4250
                    rsRegions.SubAreaCode = 42501
                ' Only 67 through 67.99999 gives 4210 and 42101.
                Case 67 To 67.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 4210
                    rsRegions.SubAreaCode = 42101
                Case 68 To 77.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 4260
                    rsRegions.SubAreaCode = 42601
                ' These values repeat those of the 45 to 66.99999 case: 4250 and 42501.
                Case 78 To 91.99999D
                    rsRegions.SeismicRegion = 33
                    rsRegions.GeoAreaCode = 4250
                    rsRegions.SubAreaCode = 42501
                Case 92 To 99.99999D
                    rsRegions.SeismicRegion = 24
                    rsRegions.GeoAreaCode = 2730
                    rsRegions.SubAreaCode = 27301
                Case 100 To 106.99999D
                    rsRegions.SeismicRegion = 24
                    rsRegions.GeoAreaCode = 2740
                    rsRegions.SubAreaCode = 27401
                Case 107 To 110.99999D
                    rsRegions.SeismicRegion = 24
                    rsRegions.GeoAreaCode = 2750
                    rsRegions.SubAreaCode = 27501
                Case 111 To 117.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 2610
                    rsRegions.SubAreaCode = 26101
                Case 118 To 123.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 2680
                    rsRegions.SubAreaCode = 26801
                Case 124 To 125.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 2700
                    rsRegions.SubAreaCode = 27001
                Case 126 To 126.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 2710
                    rsRegions.SubAreaCode = 27101
                Case 127 To 130.99999D
                    rsRegions.SeismicRegion = 23
                    rsRegions.GeoAreaCode = 2720
                    rsRegions.SubAreaCode = 27201
                Case 131 To 135.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 1960
                    rsRegions.SubAreaCode = 19601
                Case 136 To 140.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 2010
                    rsRegions.SubAreaCode = 20101
                ' Only 141 up to 141.99999 gives 2020 and 20201.
                Case 141 To 141.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 2020
                    rsRegions.SubAreaCode = 20201
                Case 142 To 145.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 2000
                    rsRegions.SubAreaCode = 20001
                Case 146 To 149.99999D
                    rsRegions.SeismicRegion = 16
                    rsRegions.GeoAreaCode = 2030
                    rsRegions.SubAreaCode = 20301
                Case 150 To 153.99999D
                    rsRegions.SeismicRegion = 15
                    rsRegions.GeoAreaCode = 1900
                    rsRegions.SubAreaCode = 19001
                Case 154 To 163.99999D
                    rsRegions.SeismicRegion = 15
                    rsRegions.GeoAreaCode = 1910
                    rsRegions.SubAreaCode = 19101
                ' From 164 up to 170.99999 the codes go back to 6320 and 63201, the same as the
                ' three western 632 ranges.
                Case 164 To 170.99999D
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6320
                    rsRegions.SubAreaCode = 63201
                ' Like its short counterpart, this case has no upper limit: any Lon of 171 or more
                ' returns region 39.
                Case Is >= 171 ' Australasia
                    rsRegions.SeismicRegion = 39
                    rsRegions.GeoAreaCode = 6180
                    ' 61801 is the short table's 618 times ten, then times ten plus one, keeping
                    ' the rule used in every case above.
                    rsRegions.SubAreaCode = 61801
            End Select
        End If
        ' A new RegionCodes is built on every call, so callers never share one result object.
        Return rsRegions
    End Function

End Class
