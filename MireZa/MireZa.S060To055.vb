' Looks up a seismic region number plus a geographic and sub-area code for a longitude by running
' it through a fixed west-to-east list of degree bands in one Select Case. The list is written
' twice, with the same band limits and the same SeismicRegion values, and the GLRegions flag picks
' which copy runs and so which code widths come back. Every call builds a new RegionCodes and
' fills it from the one matching band, so calls share no state and need no order. The two copies
' are kept in step by hand only: a limit moved in one branch is not moved in the other.
Partial Public Class MireZa

    ''' <summary>
    ''' Picks the region and area codes for one longitude. Latitude is never tested here, so the
    ''' result only means something for a point already known to lie in the 55°S to 60°S band.
    ''' SeismicRegion is the same in both code forms; only GeoAreaCode and SubAreaCode change with
    ''' GLRegions.
    ''' </summary>
    Private Function S060To055(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' The function name serves as the result variable, so each Case writes into this one new
        ' object and it is returned unchanged when the function ends; a longitude that no Case
        ' matches comes back with whatever a fresh RegionCodes holds.
        S060To055 = New RegionCodes

        ' When GLRegions is False, the short form is used and SubAreaCode is just a copy of GeoAreaCode.
        If Not GLRegions Then
            ' Nothing below -180 matches any Case. Such a longitude returns the RegionCodes created
            ' above, with none of the three fields set here.
            Select Case Lon
                ' Bands run from west to east. Each upper limit is written as the next
                ' whole-degree boundary minus 0.00001, so the boundary itself falls into the band
                ' east of it. For example, Lon = -176 misses this Case and matches the next one,
                ' giving region 39 and code 624.
                Case -180 To -176.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 632
                    S060To055.SubAreaCode = 632
                ' Worked case: Lon = -170 lies between -176 and -168.00001, so the result is
                ' region 39 with GeoAreaCode and SubAreaCode both 624.
                Case -176 To -168.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 624
                    S060To055.SubAreaCode = 624
                ' Code 632 comes back here, between 624 and 620. It also covers -180, -153, -134
                ' and 164 onward, each as its own Case because other codes split the stretch, so
                ' changing 632 means editing every one of those Cases in both branches.
                Case -168 To -165.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 632
                    S060To055.SubAreaCode = 632
                ' A 12-degree band: any Lon from -165 up to -153.00001, for example -160, gets
                ' code 620 and stays in region 39.
                Case -165 To -153.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 620
                    S060To055.SubAreaCode = 620
                Case -153 To -144.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 632
                    S060To055.SubAreaCode = 632
                ' A code other than 632 appears for the last time in region 39 before 120°W: Lon =
                ' -140 gives 630, and Lon = -130 goes back to 632.
                Case -144 To -134.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 630
                    S060To055.SubAreaCode = 630
                Case -134 To -120.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 632
                    S060To055.SubAreaCode = 632
                ' First change of SeismicRegion: from -120 eastward the region is 44, with codes
                ' 693, 694, 698 and 699 in turn until -86.
                Case -120 To -111.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 693
                    S060To055.SubAreaCode = 693
                Case -111 To -100.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 694
                    S060To055.SubAreaCode = 694
                Case -100 To -92.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 698
                    S060To055.SubAreaCode = 698
                Case -92 To -86.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 699
                    S060To055.SubAreaCode = 699
                ' Region 8 covers -86 up to -62.00001 in five bands whose codes rise eastward as
                ' 108, 109, 111, 112 and 113. Code 110 does not appear in this table.
                Case -86 To -82.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 108
                    S060To055.SubAreaCode = 108
                Case -82 To -80.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 109
                    S060To055.SubAreaCode = 109
                Case -80 To -74.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 111
                    S060To055.SubAreaCode = 111
                Case -74 To -72.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 112
                    S060To055.SubAreaCode = 112
                ' Lon = -65 lands here, giving region 8 and code 113. Lon = -62 already belongs to
                ' the next, much wider band.
                Case -72 To -62.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 113
                    S060To055.SubAreaCode = 113
                ' One 28-degree band, the widest in the table: everything from -62 up to -34.00001
                ' gets region 35 and code 528.
                Case -62 To -34.00001D
                    S060To055.SeismicRegion = 35
                    S060To055.GeoAreaCode = 528
                    S060To055.SubAreaCode = 528
                ' Code 409 sits on both sides of 408. Lon = -20 gives 409, Lon = -10 gives 408 and
                ' Lon = 0 gives 409 again, all in region 32.
                Case -34 To -18.00001D
                    S060To055.SeismicRegion = 32
                    S060To055.GeoAreaCode = 409
                    S060To055.SubAreaCode = 409
                Case -18 To -9.00001D
                    S060To055.SeismicRegion = 32
                    S060To055.GeoAreaCode = 408
                    S060To055.SubAreaCode = 408
                ' This band crosses zero, and from here on the upper limits take the n.99999 form.
                ' They still stop just below the next whole degree, so 12 itself belongs to the
                ' next Case.
                Case -9 To 11.99999D
                    S060To055.SeismicRegion = 32
                    S060To055.GeoAreaCode = 409
                    S060To055.SubAreaCode = 409
                ' A one-degree band: only values from 12 up to 12.99999 get 575. For example, Lon
                ' = 12.5 gives region 37 and code 575, and Lon = 13 moves to 567.
                Case 12 To 12.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 575
                    S060To055.SubAreaCode = 575
                Case 13 To 27.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 567
                    S060To055.SubAreaCode = 567
                Case 28 To 30.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 572
                    S060To055.SubAreaCode = 572
                Case 31 To 39.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 573
                    S060To055.SubAreaCode = 573
                Case 40 To 46.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 574
                    S060To055.SubAreaCode = 574
                ' Code 425 covers both 47 to 67 and 78 to 94. It is split by the one-degree band
                ' at 67, which takes 421, and by 426 from 68 to 78.
                Case 47 To 66.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 425
                    S060To055.SubAreaCode = 425
                Case 67 To 67.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 421
                    S060To055.SubAreaCode = 421
                Case 68 To 77.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 426
                    S060To055.SubAreaCode = 426
                Case 78 To 93.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 425
                    S060To055.SubAreaCode = 425
                ' Region 24 runs from 94 to 132 except for 118 to 123. There the region becomes
                ' 23, so SeismicRegion cannot be taken as constant across neighbouring bands.
                Case 94 To 101.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 273
                    S060To055.SubAreaCode = 273
                Case 102 To 104.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 274
                    S060To055.SubAreaCode = 274
                Case 105 To 105.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 276
                    S060To055.SubAreaCode = 276
                Case 106 To 107.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 277
                    S060To055.SubAreaCode = 277
                Case 108 To 117.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 275
                    S060To055.SubAreaCode = 275
                ' The lone region-23 band: Lon = 120 gives region 23 with code 268, while Lon =
                ' 125 gives region 24 with code 280.
                Case 118 To 122.99999D
                    S060To055.SeismicRegion = 23
                    S060To055.GeoAreaCode = 268
                    S060To055.SubAreaCode = 268
                Case 123 To 131.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 280
                    S060To055.SubAreaCode = 280
                ' Region 16 runs from 132 up to 148. Its codes come in the order 204, 196, 205,
                ' 201, 202 and 207, which is not numeric, so they cannot be worked out from the
                ' longitude and must be read from this list.
                Case 132 To 134.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 204
                    S060To055.SubAreaCode = 204
                Case 135 To 136.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 196
                    S060To055.SubAreaCode = 196
                Case 137 To 138.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 205
                    S060To055.SubAreaCode = 205
                Case 139 To 140.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 201
                    S060To055.SubAreaCode = 201
                Case 141 To 144.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 202
                    S060To055.SubAreaCode = 202
                Case 145 To 147.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 207
                    S060To055.SubAreaCode = 207
                ' Region 15 covers 148 up to 164. Its codes run 192, 190, 193 and 191, with the
                ' one-degree band at 153 taking 190.
                Case 148 To 152.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 192
                    S060To055.SubAreaCode = 192
                Case 153 To 153.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 190
                    S060To055.SubAreaCode = 190
                Case 154 To 160.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 193
                    S060To055.SubAreaCode = 193
                Case 161 To 163.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 191
                    S060To055.SubAreaCode = 191
                ' From 164 to just under 175 the table returns to region 39 and code 632, the same
                ' values as at the western end.
                Case 164 To 174.99999D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 632
                    S060To055.SubAreaCode = 632
                ' This Case is open-ended. Any Lon at or above 175, including values past 180,
                ' takes region 39 and code 623. Only the western end has a fixed limit, at -180.
                Case Is >= 175
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 623
                    S060To055.SubAreaCode = 623
            End Select
        Else
            ' The long form uses the same band limits and the same SeismicRegion values as the
            ' short branch. GeoAreaCode is the short code times ten, and SubAreaCode is that value
            ' times ten plus one; for example, 632 becomes 6320 and then 63201. As in the short
            ' branch, a value below -180 matches no Case.
            Select Case Lon
                ' Worked case: Lon = -178 gives region 39, GeoAreaCode 6320 and SubAreaCode 63201.
                Case -180 To -176.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6320
                    S060To055.SubAreaCode = 63201
                ' Lon = -176 lands here, not in the band above, and gives 6240 and 62401, the long
                ' form of 624.
                Case -176 To -168.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6240
                    S060To055.SubAreaCode = 62401
                Case -168 To -165.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6320
                    S060To055.SubAreaCode = 63201
                Case -165 To -153.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6200
                    S060To055.SubAreaCode = 62001
                Case -153 To -144.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6320
                    S060To055.SubAreaCode = 63201
                Case -144 To -134.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6300
                    S060To055.SubAreaCode = 63001
                Case -134 To -120.00001D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6320
                    S060To055.SubAreaCode = 63201
                ' Region 44 starts here in the long form as well: 693 becomes 6930 and 69301.
                Case -120 To -111.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 6930
                    S060To055.SubAreaCode = 69301
                Case -111 To -100.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 6940
                    S060To055.SubAreaCode = 69401
                Case -100 To -92.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 6980
                    S060To055.SubAreaCode = 69801
                Case -92 To -86.00001D
                    S060To055.SeismicRegion = 44
                    S060To055.GeoAreaCode = 6990
                    S060To055.SubAreaCode = 69901
                ' Code 108 becomes 1080 and 10801 here. Each long code keeps the short code's
                ' digits followed by a 0, then a 1.
                Case -86 To -82.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 1080
                    S060To055.SubAreaCode = 10801
                Case -82 To -80.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 1090
                    S060To055.SubAreaCode = 10901
                Case -80 To -74.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 1110
                    S060To055.SubAreaCode = 11101
                Case -74 To -72.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 1120
                    S060To055.SubAreaCode = 11201
                Case -72 To -62.00001D
                    S060To055.SeismicRegion = 8
                    S060To055.GeoAreaCode = 1130
                    S060To055.SubAreaCode = 11301
                ' Lon = -50 lands in this wide band and gives region 35, 5280 and 52801.
                Case -62 To -34.00001D
                    S060To055.SeismicRegion = 35
                    S060To055.GeoAreaCode = 5280
                    S060To055.SubAreaCode = 52801
                Case -34 To -18.00001D
                    S060To055.SeismicRegion = 32
                    S060To055.GeoAreaCode = 4090
                    S060To055.SubAreaCode = 40901
                Case -18 To -9.00001D
                    S060To055.SeismicRegion = 32
                    S060To055.GeoAreaCode = 4080
                    S060To055.SubAreaCode = 40801
                ' Lon = 0 gives 4090 and 40901, the same pair as the -34 band, with 4080 and 40801
                ' between them.
                Case -9 To 11.99999D
                    S060To055.SeismicRegion = 32
                    S060To055.GeoAreaCode = 4090
                    S060To055.SubAreaCode = 40901
                ' Only 12 up to 12.99999 gets 5750 and 57501, matching the short branch's 575.
                Case 12 To 12.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 5750
                    S060To055.SubAreaCode = 57501
                Case 13 To 27.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 5670
                    S060To055.SubAreaCode = 56701
                Case 28 To 30.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 5720
                    S060To055.SubAreaCode = 57201
                Case 31 To 39.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 5730
                    S060To055.SubAreaCode = 57301
                Case 40 To 46.99999D
                    S060To055.SeismicRegion = 37
                    S060To055.GeoAreaCode = 5740
                    S060To055.SubAreaCode = 57401
                Case 47 To 66.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 4250
                    S060To055.SubAreaCode = 42501
                ' The one-degree band at 67 gives 4210 and 42101. On each side of it, 4250 and
                ' 4260 take over.
                Case 67 To 67.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 4210
                    S060To055.SubAreaCode = 42101
                Case 68 To 77.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 4260
                    S060To055.SubAreaCode = 42601
                Case 78 To 93.99999D
                    S060To055.SeismicRegion = 33
                    S060To055.GeoAreaCode = 4250
                    S060To055.SubAreaCode = 42501
                Case 94 To 101.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 2730
                    S060To055.SubAreaCode = 27301
                Case 102 To 104.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 2740
                    S060To055.SubAreaCode = 27401
                Case 105 To 105.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 2760
                    S060To055.SubAreaCode = 27601
                Case 106 To 107.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 2770
                    S060To055.SubAreaCode = 27701
                Case 108 To 117.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 2750
                    S060To055.SubAreaCode = 27501
                ' The region-23 band gives 2680 and 26801. The bands on either side stay in region
                ' 24.
                Case 118 To 122.99999D
                    S060To055.SeismicRegion = 23
                    S060To055.GeoAreaCode = 2680
                    S060To055.SubAreaCode = 26801
                Case 123 To 131.99999D
                    S060To055.SeismicRegion = 24
                    S060To055.GeoAreaCode = 2800
                    S060To055.SubAreaCode = 28001
                Case 132 To 134.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 2040
                    S060To055.SubAreaCode = 20401
                ' Code 1960 sits between 2040 and 2050. The order follows the short table exactly,
                ' and the long codes cannot be computed from the longitude either.
                Case 135 To 136.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 1960
                    S060To055.SubAreaCode = 19601
                Case 137 To 138.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 2050
                    S060To055.SubAreaCode = 20501
                Case 139 To 140.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 2010
                    S060To055.SubAreaCode = 20101
                Case 141 To 144.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 2020
                    S060To055.SubAreaCode = 20201
                Case 145 To 147.99999D
                    S060To055.SeismicRegion = 16
                    S060To055.GeoAreaCode = 2070
                    S060To055.SubAreaCode = 20701
                Case 148 To 152.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 1920
                    S060To055.SubAreaCode = 19201
                Case 153 To 153.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 1900
                    S060To055.SubAreaCode = 19001
                Case 154 To 160.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 1930
                    S060To055.SubAreaCode = 19301
                Case 161 To 163.99999D
                    S060To055.SeismicRegion = 15
                    S060To055.GeoAreaCode = 1910
                    S060To055.SubAreaCode = 19101
                ' Region 39 returns with 6320 and 63201, the same pair as the western bands.
                Case 164 To 174.99999D
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6320
                    S060To055.SubAreaCode = 63201
                ' Open-ended, as in the short branch: any Lon at or above 175, including values
                ' above 180, gives 6230 and 62301.
                Case Is >= 175
                    S060To055.SeismicRegion = 39
                    S060To055.GeoAreaCode = 6230
                    S060To055.SubAreaCode = 62301
            End Select
        End If

    End Function

End Class
