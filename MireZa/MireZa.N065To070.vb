Option Strict Off
Option Explicit On
Imports CFCommon
Imports CFPlatformScalar

Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geo area code and a sub-area code for one
    ''' latitude band. Latitude is not an input, so the caller must already have picked this
    ''' function for the band. When GLRegions is False the standard codes are returned; otherwise the
    ''' finer-grained codes from the second table are returned. For a given longitude the region is
    ''' the same in both tables.
    ''' </summary>
    Private Function N065To070(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RR is created before any case is tested. A longitude that matches no case, such as
        ' anything below -180, comes back as constructed, with none of its three fields assigned.
        Dim RR As New RegionCodes
        ' Lon is cut down toward minus infinity to five decimal places, with the whole-degree part
        ' and the fraction handled separately. For -120.000003, Floor gives -121 and the fraction
        ' 0.999997 becomes 0.99999, so Lon is -120.00001 and matches the -153 range, giving 611.
        ' Without this step that value would sit between -120.00001 and -120, match no case and
        ' leave RR unassigned. For 12.3456789 the result is 12.34567, which gives 562. Because Lon
        ' is passed ByVal, the caller's variable is not changed.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D
        ' The two Select blocks must keep the same breakpoints and regions. Editing a range or a
        ' region in one table without the other makes the two code sets disagree for the same
        ' location.
        If Not GLRegions Then
            ' Each range includes both of its ends, and every break falls on a whole degree. The
            ' whole degree belongs to the band on its east side, so -165 gives 620 rather than
            ' 611, and 1 gives 753 rather than 752. Western upper bounds end in .00001 and eastern
            ' ones in .99999 so that the whole degree is left to the next case.
            Select Case Lon
                ' One code can cover separate ranges that are not next to each other. Code 611
                ' covers -180 to just below -165 and again -153 to just below -120, with 620 and
                ' 621 in between. Codes 620, 693, 402 and 420 also repeat, so changing one range
                ' of a code does not move its other ranges.
                Case -180 To -165.00001D
                    ' SeismicRegion 39 appears at both ends of the table, from -180 up to just
                    ' below -120 and again from 142 upward, while the area codes differ by side.
                    ' For example, -170 gives 39 and 611, and 170 gives 39 and 615.
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 611
                    RR.SubAreaCode = 611
                ' This span and the next are only one and three degrees wide. After truncation,
                ' -164.5 gives 620 and -163.5 gives 621, and 620 returns for -161 through
                ' -153.00001.
                Case -165 To -164.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 620
                    RR.SubAreaCode = 620
                Case -164 To -161.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 621
                    RR.SubAreaCode = 621
                Case -161 To -153.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 620
                    RR.SubAreaCode = 620
                Case -153 To -120.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 611
                    RR.SubAreaCode = 611
                ' SeismicRegion changes from 39 to 44 at -120. The region is set in each case on
                ' its own and is not worked out from the area code, since 693 and 757 both give
                ' 44.
                Case -120 To -106.00001D
                    RR.SeismicRegion = 44
                    RR.GeoAreaCode = 693
                    RR.SubAreaCode = 693
                ' This 757 span sits inside the 693 area, so -103 gives 757 while -110 and -95
                ' both give 693.
                Case -106 To -100.00001D
                    RR.SeismicRegion = 44
                    RR.GeoAreaCode = 757
                    RR.SubAreaCode = 757
                Case -100 To -90.00001D
                    RR.SeismicRegion = 44
                    RR.GeoAreaCode = 693
                    RR.SubAreaCode = 693
                ' Region 6 covers only this case and the next, from -90 up to -78.00001, with
                ' codes 76 and 83.
                Case -90 To -83.00001D
                    RR.SeismicRegion = 6
                    RR.GeoAreaCode = 76
                    RR.SubAreaCode = 76
                Case -83 To -78.00001D
                    RR.SeismicRegion = 6
                    RR.GeoAreaCode = 83
                    RR.SubAreaCode = 83
                ' This is the only case that sets region 8, and it is one degree wide. -77.5 gives
                ' 8 and 102, while -77 moves on to 7 and 99.
                Case -78 To -77.00001D
                    RR.SeismicRegion = 8
                    RR.GeoAreaCode = 102
                    RR.SubAreaCode = 102
                Case -77 To -70.00001D
                    RR.SeismicRegion = 7
                    RR.GeoAreaCode = 99
                    RR.SubAreaCode = 99
                ' Region 7 holds for two spans, giving 99 from -77 and 101 from -70 up to
                ' -61.00001.
                Case -70 To -61.00001D
                    RR.SeismicRegion = 7
                    RR.GeoAreaCode = 101
                    RR.SubAreaCode = 101
                ' Region 35 runs over three short spans from -61 to -52.00001, each with its own
                ' code: 529, 530 and 531.
                Case -61 To -57.00001D
                    RR.SeismicRegion = 35
                    RR.GeoAreaCode = 529
                    RR.SubAreaCode = 529
                Case -57 To -54.00001D
                    RR.SeismicRegion = 35
                    RR.GeoAreaCode = 530
                    RR.SubAreaCode = 530
                Case -54 To -52.00001D
                    RR.SeismicRegion = 35
                    RR.GeoAreaCode = 531
                    RR.SubAreaCode = 531
                ' Region 32 covers -52 up to -18.00001, with code 402 on both sides of the 406
                ' span. -35 gives 406, while -45 and -20 both give 402.
                Case -52 To -40.00001D
                    RR.SeismicRegion = 32
                    RR.GeoAreaCode = 402
                    RR.SubAreaCode = 402
                Case -40 To -30.00001D
                    RR.SeismicRegion = 32
                    RR.GeoAreaCode = 406
                    RR.SubAreaCode = 406
                Case -30 To -18.00001D
                    RR.SeismicRegion = 32
                    RR.GeoAreaCode = 402
                    RR.SubAreaCode = 402
                ' Region 37 begins here and holds for eleven cases in a row, up to 46.99999. No
                ' other region in the table has a longer run.
                Case -18 To -13.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 561
                    RR.SubAreaCode = 561
                Case -13 To -12.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 748
                    RR.SubAreaCode = 748
                Case -12 To -8.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 749
                    RR.SubAreaCode = 749
                Case -8 To -3.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 750
                    RR.SubAreaCode = 750
                ' This is the only range that crosses zero. Zero and positive values up to 0.99999
                ' all give 752.
                Case -3 To 0.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 752
                    RR.SubAreaCode = 752
                ' Because Lon is truncated first, 0.999999 becomes 0.99999 and still gives 752.
                ' Only a value of 1 or more reaches this case and gives 753.
                Case 1 To 2.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 753
                    RR.SubAreaCode = 753
                Case 3 To 10.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 755
                    RR.SubAreaCode = 755
                Case 11 To 14.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 562
                    RR.SubAreaCode = 562
                Case 15 To 25.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 564
                    RR.SubAreaCode = 564
                Case 26 To 34.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 557
                    RR.SubAreaCode = 557
                Case 35 To 46.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 558
                    RR.SubAreaCode = 558
                ' Region 33 spans 47 up to 82.99999 over seven cases. Code 420 is used twice, for
                ' 50 to 54.99999 and for 64 to 69.99999.
                Case 47 To 49.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 419
                    RR.SubAreaCode = 419
                Case 50 To 54.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 420
                    RR.SubAreaCode = 420
                Case 55 To 63.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 421
                    RR.SubAreaCode = 421
                Case 64 To 69.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 420
                    RR.SubAreaCode = 420
                Case 70 To 74.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 422
                    RR.SubAreaCode = 422
                Case 75 To 78.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 423
                    RR.SubAreaCode = 423
                Case 79 To 82.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 424
                    RR.SubAreaCode = 424
                ' This single case is the only one that gives region 26.
                Case 83 To 89.99999D
                    RR.SeismicRegion = 26
                    RR.GeoAreaCode = 319
                    RR.SubAreaCode = 319
                ' Region 46 covers 90 up to 103.99999 in four cases. The 98 and 103 cases are each
                ' exactly one degree wide, so 98.5 gives 706 and 103.5 gives 708.
                Case 90 To 97.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 704
                    RR.SubAreaCode = 704
                Case 98 To 98.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 706
                    RR.SubAreaCode = 706
                Case 99 To 102.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 707
                    RR.SubAreaCode = 707
                Case 103 To 103.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 708
                    RR.SubAreaCode = 708
                ' Regions 25, 23 and 22 follow in turn. Region 22 covers 119 up to 130.99999 in
                ' five cases, with one-degree spans at 119, 120 and 127.
                Case 104 To 115.99999D
                    RR.SeismicRegion = 25
                    RR.GeoAreaCode = 301
                    RR.SubAreaCode = 301
                Case 116 To 118.99999D
                    RR.SeismicRegion = 23
                    RR.GeoAreaCode = 261
                    RR.SubAreaCode = 261
                Case 119 To 119.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 253
                    RR.SubAreaCode = 253
                Case 120 To 120.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 258
                    RR.SubAreaCode = 258
                Case 121 To 126.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 259
                    RR.SubAreaCode = 259
                Case 127 To 127.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 248
                    RR.SubAreaCode = 248
                Case 128 To 130.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 260
                    RR.SubAreaCode = 260
                ' Region 17 appears only in this case, from 131 up to 141.99999.
                Case 131 To 141.99999D
                    RR.SeismicRegion = 17
                    RR.GeoAreaCode = 209
                    RR.SubAreaCode = 209
                ' Region 39 resumes here, so longitudes on both sides of the 180 meridian share
                ' region 39 but have different area codes.
                Case 142 To 164.99999D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 614
                    RR.SubAreaCode = 614
                ' This case has no upper limit, so 180 and any larger value, even one outside
                ' normal longitude, gives 615. The western end stops at -180.
                Case Is >= 165
                    ' The meridian itself gets two codes: 180 falls in this case and gives 615,
                    ' while -180 falls in the first case and gives 611.
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 615
                    RR.SubAreaCode = 615
            End Select
        Else
            ' The same truncated Lon is tested again, so a boundary value takes the matching range
            ' in both tables. For example, -165 gives 620 in the standard table and 6200 here.
            Select Case Lon
                ' Each fine-grained code is derived from the standard code for the same range.
                ' GeoAreaCode is the standard code times ten, and SubAreaCode is that result times
                ' ten plus one. For example, standard 611 becomes 6110 and 61101, and 76 becomes
                ' 760 and 7601. A band added to either table needs matching entries that follow
                ' this pattern.
                Case -180 To -165.00001D
                    ' -170 gives 39, 6110 and 61101 here, against 39, 611 and 611 in the standard
                    ' table. In this table every GeoAreaCode ends in 0 and every SubAreaCode ends
                    ' in 01.
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6110
                    RR.SubAreaCode = 61101
                Case -165 To -164.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6200
                    RR.SubAreaCode = 62001
                Case -164 To -161.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6210
                    RR.SubAreaCode = 62101
                Case -161 To -153.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6200
                    RR.SubAreaCode = 62001
                Case -153 To -120.00001D
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6110
                    RR.SubAreaCode = 61101
                Case -120 To -106.00001D
                    ' 693 maps to 6930 and 69301 in both of its spans. The 757 span between them
                    ' maps to 7570 and 75701.
                    RR.SeismicRegion = 44
                    RR.GeoAreaCode = 6930
                    RR.SubAreaCode = 69301
                Case -106 To -100.00001D
                    RR.SeismicRegion = 44
                    RR.GeoAreaCode = 7570
                    RR.SubAreaCode = 75701
                Case -100 To -90.00001D
                    RR.SeismicRegion = 44
                    RR.GeoAreaCode = 6930
                    RR.SubAreaCode = 69301
                Case -90 To -83.00001D
                    RR.SeismicRegion = 6
                    RR.GeoAreaCode = 760
                    RR.SubAreaCode = 7601
                Case -83 To -78.00001D
                    RR.SeismicRegion = 6
                    RR.GeoAreaCode = 830
                    RR.SubAreaCode = 8301
                Case -78 To -77.00001D
                    RR.SeismicRegion = 8
                    RR.GeoAreaCode = 1020
                    RR.SubAreaCode = 10201
                Case -77 To -70.00001D
                    ' The width of a fine-grained code follows the width of the standard code. 99
                    ' becomes 990 and 9901 here, while the neighbouring 102 becomes 1020 and
                    ' 10201.
                    RR.SeismicRegion = 7
                    RR.GeoAreaCode = 990
                    RR.SubAreaCode = 9901
                Case -70 To -61.00001D
                    RR.SeismicRegion = 7
                    RR.GeoAreaCode = 1010
                    RR.SubAreaCode = 10101
                Case -61 To -57.00001D
                    RR.SeismicRegion = 35
                    RR.GeoAreaCode = 5290
                    RR.SubAreaCode = 52901
                Case -57 To -54.00001D
                    RR.SeismicRegion = 35
                    RR.GeoAreaCode = 5300
                    RR.SubAreaCode = 53001
                Case -54 To -52.00001D
                    RR.SeismicRegion = 35
                    RR.GeoAreaCode = 5310
                    RR.SubAreaCode = 53101
                Case -52 To -40.00001D
                    ' The repeated standard code 402 maps to the same pair, 4020 and 40201, in
                    ' both of its spans, so the split around 4060 holds in this table too.
                    RR.SeismicRegion = 32
                    RR.GeoAreaCode = 4020
                    RR.SubAreaCode = 40201
                Case -40 To -30.00001D
                    RR.SeismicRegion = 32
                    RR.GeoAreaCode = 4060
                    RR.SubAreaCode = 40601
                Case -30 To -18.00001D
                    RR.SeismicRegion = 32
                    RR.GeoAreaCode = 4020
                    RR.SubAreaCode = 40201
                Case -18 To -13.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 5610
                    RR.SubAreaCode = 56101
                Case -13 To -12.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 7480
                    RR.SubAreaCode = 74801
                Case -12 To -8.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 7490
                    RR.SubAreaCode = 74901
                Case -8 To -3.00001D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 7500
                    RR.SubAreaCode = 75001
                Case -3 To 0.99999D
                    ' The span that crosses zero keeps its bounds here. -2.5, 0 and 0.99999 all
                    ' give 7520 and 75201.
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 7520
                    RR.SubAreaCode = 75201
                Case 1 To 2.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 7530
                    RR.SubAreaCode = 75301
                Case 3 To 10.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 7550
                    RR.SubAreaCode = 75501
                Case 11 To 14.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 5620
                    RR.SubAreaCode = 56201
                Case 15 To 25.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 5640
                    RR.SubAreaCode = 56401
                Case 26 To 34.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 5570
                    RR.SubAreaCode = 55701
                Case 35 To 46.99999D
                    RR.SeismicRegion = 37
                    RR.GeoAreaCode = 5580
                    RR.SubAreaCode = 55801
                Case 47 To 49.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4190
                    RR.SubAreaCode = 41901
                Case 50 To 54.99999D
                    ' 4200 and 42001 appear twice, matching the two 420 spans of the standard
                    ' table.
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4200
                    RR.SubAreaCode = 42001
                Case 55 To 63.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4210
                    RR.SubAreaCode = 42101
                Case 64 To 69.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4200
                    RR.SubAreaCode = 42001
                Case 70 To 74.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4220
                    RR.SubAreaCode = 42201
                Case 75 To 78.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4230
                    RR.SubAreaCode = 42301
                Case 79 To 82.99999D
                    RR.SeismicRegion = 33
                    RR.GeoAreaCode = 4240
                    RR.SubAreaCode = 42401
                Case 83 To 89.99999D
                    RR.SeismicRegion = 26
                    RR.GeoAreaCode = 3190
                    RR.SubAreaCode = 31901
                Case 90 To 97.99999D
                    ' The one-degree spans at 98 and 103 keep their own pairs in this table too:
                    ' 7060 and 70601, and 7080 and 70801.
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 7040
                    RR.SubAreaCode = 70401
                Case 98 To 98.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 7060
                    RR.SubAreaCode = 70601
                Case 99 To 102.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 7070
                    RR.SubAreaCode = 70701
                Case 103 To 103.99999D
                    RR.SeismicRegion = 46
                    RR.GeoAreaCode = 7080
                    RR.SubAreaCode = 70801
                Case 104 To 115.99999D
                    RR.SeismicRegion = 25
                    RR.GeoAreaCode = 3010
                    RR.SubAreaCode = 30101
                Case 116 To 118.99999D
                    RR.SeismicRegion = 23
                    RR.GeoAreaCode = 2610
                    RR.SubAreaCode = 26101
                Case 119 To 119.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 2530
                    RR.SubAreaCode = 25301
                Case 120 To 120.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 2580
                    RR.SubAreaCode = 25801
                Case 121 To 126.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 2590
                    RR.SubAreaCode = 25901
                Case 127 To 127.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 2480
                    RR.SubAreaCode = 24801
                Case 128 To 130.99999D
                    RR.SeismicRegion = 22
                    RR.GeoAreaCode = 2600
                    RR.SubAreaCode = 26001
                Case 131 To 141.99999D
                    RR.SeismicRegion = 17
                    RR.GeoAreaCode = 2090
                    RR.SubAreaCode = 20901
                Case 142 To 164.99999D
                    ' This span gives 6140, and the open-ended case below gives 6150. As a result,
                    ' 180 gives 6150 while -180 gives 6110.
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6140
                    RR.SubAreaCode = 61401
                Case Is >= 165
                    ' Any value of 165 or more ends here with 6150 and 61501, including values
                    ' above 180.
                    RR.SeismicRegion = 39
                    RR.GeoAreaCode = 6150
                    RR.SubAreaCode = 61501
            End Select
        End If
        ' Select Case runs only the first matching case, and every case in both tables sets all
        ' three fields. A matched result therefore never mixes codes from two cases.
        Return RR
    End Function

End Class
