Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Binary
Imports CFEGL2


Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to the seismic region, geographic area code and sub-area code for this
    ''' band. GLRegions False gives the short codes and True gives the detailed codes. Both Select blocks
    ''' use the same boundaries in the same order, so a boundary moved in one must be moved in the
    ''' other or the two code sets will disagree for the same longitude.
    ''' </summary>
    Private Function S055To050(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before the GLRegions branch, so whichever Select runs writes into this one
        ' instance. At most one Case assigns its three fields, because no two Case ranges share a
        ' value. The order of the cases therefore affects only how many comparisons run, not which
        ' case wins.
        Dim answer As New RegionCodes
        ' GLRegions only chooses how the codes are written. Both blocks test Lon against the same
        ' intervals and assign the same SeismicRegion, so one longitude differs between the two
        ' calls only in GeoAreaCode and SubAreaCode. For example, Lon = -100 gives 44/698/698 here
        ' and 44/6980/69801 in the Else block.
        If Not GLRegions Then
            ' Each Case is a closed range that starts on a whole degree and ends 0.00001 below the
            ' next boundary. A value exactly on a boundary therefore belongs to the interval to
            ' its east. For example, Lon = -176 falls in "-176 To -168.00001D" and gets 624, not
            ' 632. Lon is Decimal, so these comparisons are exact and no rounding moves a value
            ' across a boundary.
            Select Case Lon
                ' A Lon below -180 matches no case in either block. The fields are then left as
                ' New RegionCodes sets them, and the caller gets no signal that the longitude was out of
                ' range.
                Case -180 To -176.00001D
                    ' In the short-code block, GeoAreaCode and SubAreaCode always carry the same
                    ' value.
                    answer.SeismicRegion = 39
                    ' Region 39 covers seven adjacent intervals from -180 up to -120.00001, then
                    ' returns from 164 upward. Within the first run, codes 624, 620 and 630 each
                    ' cut into 632.
                    answer.GeoAreaCode = 632
                    answer.SubAreaCode = 632
                ' Lon = -170.5 lies between -176 and -168.00001, so it gets region 39, code 624.
                ' Lon = -167 moves on to the next case and gets 632 again.
                Case -176 To -168.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 624
                    answer.SubAreaCode = 624
                Case -168 To -165.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 632
                    answer.SubAreaCode = 632
                ' Lon = -160 satisfies -165 <= -160 <= -153.00001, so it takes region 39 with code
                ' 620. Lon = -153 exactly fails this upper bound and is caught by the next case as
                ' 632.
                Case -165 To -153.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 620
                    answer.SubAreaCode = 620
                Case -153 To -144.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 632
                    answer.SubAreaCode = 632
                ' 630 is the last inner code in the first region 39 run. It cuts into 632 from
                ' -144 through -134.00001, and 632 then resumes at -134 and runs to -120.00001
                ' before region 44 begins.
                Case -144 To -134.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 630
                    answer.SubAreaCode = 630
                Case -134 To -120.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 632
                    answer.SubAreaCode = 632
                ' The region changes here from 39 to 44. Lon = -120 exactly gets 693, because the
                ' previous case stops at -120.00001.
                Case -120 To -111.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 693
                    answer.SubAreaCode = 693
                Case -111 To -100.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 694
                    answer.SubAreaCode = 694
                ' Lon = -95 satisfies -100 <= -95 <= -92.00001 and gets region 44, code 698. Lon =
                ' -92 goes on to 699.
                Case -100 To -92.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 698
                    answer.SubAreaCode = 698
                Case -92 To -86.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 699
                    answer.SubAreaCode = 699
                ' Lon = -85 gives region 8, code 108. Region 8 covers five adjacent intervals from
                ' -86 to -62.00001 with one code per interval, and no code repeats within it.
                Case -86 To -82.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 108
                    answer.SubAreaCode = 108
                Case -82 To -80.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 109
                    answer.SubAreaCode = 109
                Case -80 To -74.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 111
                    answer.SubAreaCode = 111
                Case -74 To -72.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 112
                    answer.SubAreaCode = 112
                Case -72 To -62.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 113
                    answer.SubAreaCode = 113
                ' This is the widest single interval in the band, 28 degrees. Any Lon from -62 up
                ' to -34.00001, such as -50, gives region 35, code 528.
                Case -62 To -34.00001D
                    answer.SeismicRegion = 35
                    answer.GeoAreaCode = 528
                    answer.SubAreaCode = 528
                ' Code 409 is split by the 408 interval from -18 to -9 and resumes from -9 to 12,
                ' so it also maps to two separate spans.
                Case -34 To -18.00001D
                    answer.SeismicRegion = 32
                    answer.GeoAreaCode = 409
                    answer.SubAreaCode = 409
                ' 408 covers only -18 up to -9.00001. Lon = -10 gives 408, while Lon = -9 goes on
                ' to the next case and gets 409.
                Case -18 To -9.00001D
                    answer.SeismicRegion = 32
                    answer.GeoAreaCode = 408
                    answer.SubAreaCode = 408
                ' "12 - 0.00001D" is a constant Decimal expression equal to 11.99999. It follows
                ' the same boundary rule as the "-9.00001D" style used for the negative
                ' longitudes.
                Case -9 To 12 - 0.00001D
                    answer.SeismicRegion = 32
                    answer.GeoAreaCode = 409
                    answer.SubAreaCode = 409
                ' The narrowest intervals are one degree wide, as here. Lon = 12.5 gives 575,
                ' while Lon = 13 starts the 567 interval.
                Case 12 To 13 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 575
                    answer.SubAreaCode = 575
                ' This 567 interval spans 15 degrees. Lon = 20 satisfies 13 <= 20 <= 27.99999 and
                ' gets region 37, code 567.
                Case 13 To 28 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 567
                    answer.SubAreaCode = 567
                Case 28 To 31 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 572
                    answer.SubAreaCode = 572
                Case 31 To 40 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 573
                    answer.SubAreaCode = 573
                ' Lon = 46.99999 still gets 574 in region 37. Lon = 47 switches to region 33, code
                ' 425, in the next case.
                Case 40 To 47 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 574
                    answer.SubAreaCode = 574
                ' Code 425 is interrupted by 421 and 426 and resumes from 78 to 94.
                Case 47 To 67 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 425
                    answer.SubAreaCode = 425
                ' 421 covers only 67 up to 67.99999. Lon = 67.5 gives region 33, code 421, and Lon
                ' = 68 gives 426.
                Case 67 To 68 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 421
                    answer.SubAreaCode = 421
                Case 68 To 78 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 426
                    answer.SubAreaCode = 426
                ' Lon = 80 gets code 425 here, the same code that Lon = 50 gets in the 47 to
                ' 66.99999 interval.
                Case 78 To 94 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 425
                    answer.SubAreaCode = 425
                ' Region 24 starts at 94 and runs to 131.99999, apart from the region 23 interval
                ' at 118. Its codes go 273, 274, 276, 277, 275 and then 280, so they do not rise
                ' with longitude.
                Case 94 To 102 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 273
                    answer.SubAreaCode = 273
                Case 102 To 105 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 274
                    answer.SubAreaCode = 274
                Case 105 To 106 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 276
                    answer.SubAreaCode = 276
                Case 106 To 108 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 277
                    answer.SubAreaCode = 277
                Case 108 To 118 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 275
                    answer.SubAreaCode = 275
                ' Region 23 sits between two region 24 intervals. SeismicRegion is not monotonic
                ' in longitude, so it cannot be found by a range search on region alone.
                Case 118 To 123 - 0.00001D
                    ' Lon = 118 exactly starts region 23, because the 275 interval ends at
                    ' 117.99999. Lon = 123 returns to region 24 with code 280.
                    answer.SeismicRegion = 23
                    answer.GeoAreaCode = 268
                    answer.SubAreaCode = 268
                Case 123 To 132 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 280
                    answer.SubAreaCode = 280
                ' Region 16 covers 132 to 147.99999 in six intervals. For example, Lon = 140 falls
                ' in 139 To 140.99999 and gets code 201.
                Case 132 To 135 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 204
                    answer.SubAreaCode = 204
                Case 135 To 137 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 196
                    answer.SubAreaCode = 196
                Case 137 To 139 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 205
                    answer.SubAreaCode = 205
                Case 139 To 141 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 201
                    answer.SubAreaCode = 201
                Case 141 To 145 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 202
                    answer.SubAreaCode = 202
                Case 145 To 148 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 207
                    answer.SubAreaCode = 207
                Case 148 To 153 - 0.00001D
                    ' Region 15 starts here. Lon = 150.25 gives 192, and Lon = 153 exactly gives
                    ' 190 from the next case.
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 192
                    answer.SubAreaCode = 192
                Case 153 To 154 - 0.00001D
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 190
                    answer.SubAreaCode = 190
                Case 154 To 161 - 0.00001D
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 193
                    answer.SubAreaCode = 193
                Case 161 To 164 - 0.00001D
                    ' Lon = 163.99999 still gets region 15, code 191. Lon = 164 goes back to
                    ' region 39 in the next case.
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 191
                    answer.SubAreaCode = 191
                ' Code 632 is not one contiguous span. It returns here and also covers -180 to
                ' -176, -168 to -165, -153 to -144 and -134 to -120. A lookup from code back to
                ' longitude will find several separate intervals.
                Case 164 To 175 - 0.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 632
                    answer.SubAreaCode = 632
                ' This open-ended case takes every value from 175 upward, including 180 and
                ' anything greater. Only values below -180 fall through without a match.
                Case Is >= 175
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 623
                    answer.SubAreaCode = 623
            End Select
        Else
            ' Detailed codes follow a fixed rule: GeoAreaCode is the short code times 10, and
            ' SubAreaCode is the short code times 100 plus 1. For example, short code 632 becomes
            ' 6320 and 63201. SeismicRegion is the same in both blocks. Keep this rule when adding
            ' or editing a row.
            Select Case Lon
                Case -180 To -176.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6320
                    answer.SubAreaCode = 63201
                ' Lon = -170 gets 624 in the short-code block and 6240 and 62401 here, which
                ' follows the times 10 and times 100 plus 1 rule.
                Case -176 To -168.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6240
                    answer.SubAreaCode = 62401
                Case -168 To -165.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6320
                    answer.SubAreaCode = 63201
                Case -165 To -153.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6200
                    answer.SubAreaCode = 62001
                Case -153 To -144.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6320
                    answer.SubAreaCode = 63201
                Case -144 To -134.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6300
                    answer.SubAreaCode = 63001
                Case -134 To -120.00001D
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6320
                    answer.SubAreaCode = 63201
                ' Lon = -115 gives region 44 with 6930 and 69301, the detailed form of short code
                ' 693.
                Case -120 To -111.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 6930
                    answer.SubAreaCode = 69301
                Case -111 To -100.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 6940
                    answer.SubAreaCode = 69401
                Case -100 To -92.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 6980
                    answer.SubAreaCode = 69801
                Case -92 To -86.00001D
                    answer.SeismicRegion = 44
                    answer.GeoAreaCode = 6990
                    answer.SubAreaCode = 69901
                Case -86 To -82.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 1080
                    answer.SubAreaCode = 10801
                Case -82 To -80.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 1090
                    answer.SubAreaCode = 10901
                Case -80 To -74.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 1110
                    answer.SubAreaCode = 11101
                Case -74 To -72.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 1120
                    answer.SubAreaCode = 11201
                Case -72 To -62.00001D
                    answer.SeismicRegion = 8
                    answer.GeoAreaCode = 1130
                    answer.SubAreaCode = 11301
                ' Lon = -50 gives region 35 with 5280 and 52801, matching short code 528.
                Case -62 To -34.00001D
                    answer.SeismicRegion = 35
                    answer.GeoAreaCode = 5280
                    answer.SubAreaCode = 52801
                Case -34 To -18.00001D
                    answer.SeismicRegion = 32
                    answer.GeoAreaCode = 4090
                    answer.SubAreaCode = 40901
                Case -18 To -9.00001D
                    answer.SeismicRegion = 32
                    answer.GeoAreaCode = 4080
                    answer.SubAreaCode = 40801
                ' Lon = 0 satisfies -9 <= 0 <= 11.99999 and gets region 32 with 4090 and 40901.
                ' This is the same pair as the -34 to -18.00001 interval above.
                Case -9 To 12 - 0.00001D
                    answer.SeismicRegion = 32
                    answer.GeoAreaCode = 4090
                    answer.SubAreaCode = 40901
                Case 12 To 13 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 5750
                    answer.SubAreaCode = 57501
                Case 13 To 28 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 5670
                    answer.SubAreaCode = 56701
                Case 28 To 31 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 5720
                    answer.SubAreaCode = 57201
                Case 31 To 40 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 5730
                    answer.SubAreaCode = 57301
                Case 40 To 47 - 0.00001D
                    answer.SeismicRegion = 37
                    answer.GeoAreaCode = 5740
                    answer.SubAreaCode = 57401
                Case 47 To 67 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 4250
                    answer.SubAreaCode = 42501
                ' Lon = 67.5 gives 4210 and 42101 here, the detailed form of 421 in the short-code
                ' block.
                Case 67 To 68 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 4210
                    answer.SubAreaCode = 42101
                Case 68 To 78 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 4260
                    answer.SubAreaCode = 42601
                Case 78 To 94 - 0.00001D
                    answer.SeismicRegion = 33
                    answer.GeoAreaCode = 4250
                    answer.SubAreaCode = 42501
                ' Lon = 100 gives region 24 with 2730 and 27301.
                Case 94 To 102 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 2730
                    answer.SubAreaCode = 27301
                Case 102 To 105 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 2740
                    answer.SubAreaCode = 27401
                Case 105 To 106 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 2760
                    answer.SubAreaCode = 27601
                Case 106 To 108 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 2770
                    answer.SubAreaCode = 27701
                Case 108 To 118 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 2750
                    answer.SubAreaCode = 27501
                Case 118 To 123 - 0.00001D
                    ' The region 23 interval keeps its region in this block as well. Lon = 120
                    ' gives 23, 2680 and 26801.
                    answer.SeismicRegion = 23
                    answer.GeoAreaCode = 2680
                    answer.SubAreaCode = 26801
                Case 123 To 132 - 0.00001D
                    answer.SeismicRegion = 24
                    answer.GeoAreaCode = 2800
                    answer.SubAreaCode = 28001
                Case 132 To 135 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 2040
                    answer.SubAreaCode = 20401
                Case 135 To 137 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 1960
                    answer.SubAreaCode = 19601
                Case 137 To 139 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 2050
                    answer.SubAreaCode = 20501
                Case 139 To 141 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 2010
                    answer.SubAreaCode = 20101
                Case 141 To 145 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 2020
                    answer.SubAreaCode = 20201
                Case 145 To 148 - 0.00001D
                    answer.SeismicRegion = 16
                    answer.GeoAreaCode = 2070
                    answer.SubAreaCode = 20701
                Case 148 To 153 - 0.00001D
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 1920
                    answer.SubAreaCode = 19201
                Case 153 To 154 - 0.00001D
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 1900
                    answer.SubAreaCode = 19001
                Case 154 To 161 - 0.00001D
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 1930
                    answer.SubAreaCode = 19301
                Case 161 To 164 - 0.00001D
                    answer.SeismicRegion = 15
                    answer.GeoAreaCode = 1910
                    answer.SubAreaCode = 19101
                Case 164 To 175 - 0.00001D
                    ' 6320/63201 returns here for 164 through 174.99999, just as the short-code
                    ' block returns to 632 after the region 15 run.
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6320
                    answer.SubAreaCode = 63201
                ' Like the short-code block, this catches 175 and above, including 180 and
                ' anything greater.
                Case Is >= 175
                    ' Lon = 175 and Lon = 180 both land here and get region 39, 6230 and 62301,
                    ' the detailed form of 623.
                    answer.SeismicRegion = 39
                    answer.GeoAreaCode = 6230
                    answer.SubAreaCode = 62301
            End Select
        End If
        ' Returns a new RegionCodes on every call. When no case matched, the three fields hold whatever
        ' the RegionCodes constructor set.
        Return answer
    End Function

End Class
