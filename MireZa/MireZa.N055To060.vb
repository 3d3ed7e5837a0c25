' Maps a Decimal longitude to a RegionCodes value by matching it against one fixed table of
' longitude ranges and copying that row's three codes into a new result. Two parallel Select Case
' tables hold the rows, and GLRegions picks which one runs. Both tables share the same boundaries
' and the same SeismicRegion values row for row, and differ only in how GeoAreaCode and
' SubAreaCode are written. The function reads no class state and writes none, so calls need no
' order and give the same result for the same arguments.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, area code and sub-area code for a longitude in the latitude band
    ''' this method serves. Only Lon selects the row, and GLRegions only chooses which code table fills
    ''' the result.
    ''' </summary>
    Private Function N055To060(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A fresh RegionCodes is built on every call. If Lon matches no Case in the chosen table,
        ' it is returned exactly as constructed, with none of its fields set by this method.
        Dim rtn As New RegionCodes

        ' With GLRegions False, GeoAreaCode and SubAreaCode always get the same value. With GLRegions True,
        ' both get the longer detailed codes.
        If GLRegions = False Then
            ' Select Case tests the ranges top to bottom and stops at the first match. The ranges
            ' do not overlap, so order only matters for speed, not for which row wins. Lon is
            ' Decimal, so a bound such as -165.00001D is compared exactly, with no floating-point
            ' rounding at the edges.
            Select Case Lon
                ' Each row runs from a whole degree up to 0.00001 below the next row's whole
                ' degree, so every whole-degree boundary starts the new row. For example, Lon
                ' -165.5 is at most -165.00001 and lands here as 611, while Lon -165 goes to the
                ' next row as 620. The table starts at -180, so a Lon below -180 matches nothing
                ' in this table.
                Case -180 To -165.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 611
                    rtn.SubAreaCode = 611
                ' This row covers a single degree, so only Lon values from -165 up to -164.00001
                ' get 620 here. The same code 620 returns at -161 to -153.
                Case -165 To -164.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 620
                    rtn.SubAreaCode = 620
                Case -164 To -161.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 621
                    rtn.SubAreaCode = 621
                Case -161 To -153.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 620
                    rtn.SubAreaCode = 620
                ' Code 611 appears in two rows that are not next to each other, -180 to -165 and
                ' -153 to -120. Callers cannot rely on a GeoAreaCode standing for one unbroken
                ' longitude span. The same holds for 620, 693, 402 and 420 in this table.
                Case -153 To -120.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 611
                    rtn.SubAreaCode = 611
                ' SeismicRegion changes from 39 to 44 at Lon -120. Rows that share a SeismicRegion
                ' still carry different area codes, so the region alone does not pin down the
                ' area.
                Case -120 To -106.00001D
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 693
                    rtn.SubAreaCode = 693
                Case -106 To -100.00001D
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 757
                    rtn.SubAreaCode = 757
                Case -100 To -90.00001D
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 693
                    rtn.SubAreaCode = 693
                Case -90 To -83.00001D
                    rtn.SeismicRegion = 6
                    rtn.GeoAreaCode = 76
                    rtn.SubAreaCode = 76
                Case -83 To -78.00001D
                    rtn.SeismicRegion = 6
                    rtn.GeoAreaCode = 83
                    rtn.SubAreaCode = 83
                ' This one-degree row gives SeismicRegion 8 only for Lon -78 to -77.00001. For
                ' example, Lon -77.5 gives 8 and 102, while Lon -77 falls into the next row and
                ' gives 103.
                Case -78 To -77.00001D
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 102
                    rtn.SubAreaCode = 102
                Case -77 To -68.00001D
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 103
                    rtn.SubAreaCode = 103
                Case -68 To -61.00001D
                    rtn.SeismicRegion = 7
                    rtn.GeoAreaCode = 101
                    rtn.SubAreaCode = 101
                Case -61 To -57.00001D
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 529
                    rtn.SubAreaCode = 529
                Case -57 To -54.00001D
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 530
                    rtn.SubAreaCode = 530
                Case -54 To -50.00001D
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 531
                    rtn.SubAreaCode = 531
                Case -50 To -38.00001D
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 402
                    rtn.SubAreaCode = 402
                Case -38 To -30.00001D
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 406
                    rtn.SubAreaCode = 406
                Case -30 To -18.00001D
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 402
                    rtn.SubAreaCode = 402
                Case -18 To -13.00001D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 561
                    rtn.SubAreaCode = 561
                Case -13 To -7.00001D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 749
                    rtn.SubAreaCode = 749
                Case -7 To -3.00001D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 750
                    rtn.SubAreaCode = 750
                ' This row crosses zero, so Lon 0 and small negative values such as -0.5 both
                ' return 752. From here on the upper bounds are written as n.99999D rather than
                ' -n.00001D, but each one still sits 0.00001 below the next row's start.
                Case -3 To 0.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 752
                    rtn.SubAreaCode = 752
                Case 1 To 2.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 753
                    rtn.SubAreaCode = 753
                Case 3 To 9.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 755
                    rtn.SubAreaCode = 755
                Case 10 To 14.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 562
                    rtn.SubAreaCode = 562
                Case 15 To 26.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 564
                    rtn.SubAreaCode = 564
                Case 27 To 35.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 557
                    rtn.SubAreaCode = 557
                Case 36 To 44.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 558
                    rtn.SubAreaCode = 558
                Case 45 To 46.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 571
                    rtn.SubAreaCode = 571
                Case 47 To 48.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 419
                    rtn.SubAreaCode = 419
                ' Code 420 appears three times in this table: for 49 to 55.99999, again for 66 to
                ' 69.99999, and again for 83 to 89.99999. The rows between them carry 421 through
                ' 424.
                Case 49 To 55.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 420
                    rtn.SubAreaCode = 420
                Case 56 To 65.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 421
                    rtn.SubAreaCode = 421
                Case 66 To 69.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 420
                    rtn.SubAreaCode = 420
                Case 70 To 74.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 422
                    rtn.SubAreaCode = 422
                Case 75 To 78.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 423
                    rtn.SubAreaCode = 423
                Case 79 To 82.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 424
                    rtn.SubAreaCode = 424
                Case 83 To 89.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 420
                    rtn.SubAreaCode = 420
                Case 90 To 93.99999D
                    rtn.SeismicRegion = 46
                    rtn.GeoAreaCode = 705
                    rtn.SubAreaCode = 705
                Case 94 To 99.99999D
                    rtn.SeismicRegion = 46
                    rtn.GeoAreaCode = 706
                    rtn.SubAreaCode = 706
                Case 100 To 103.99999D
                    rtn.SeismicRegion = 46
                    rtn.GeoAreaCode = 707
                    rtn.SubAreaCode = 707
                Case 104 To 114.99999D
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 301
                    rtn.SubAreaCode = 301
                Case 115 To 118.99999D
                    rtn.SeismicRegion = 23
                    rtn.GeoAreaCode = 261
                    rtn.SubAreaCode = 261
                Case 119 To 120.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 258
                    rtn.SubAreaCode = 258
                Case 121 To 122.99999D
                    rtn.SeismicRegion = 23
                    rtn.GeoAreaCode = 262
                    rtn.SubAreaCode = 262
                Case 123 To 126.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 259
                    rtn.SubAreaCode = 259
                ' The narrowest positive-side row covers only Lon 127 to 127.99999. For example,
                ' Lon 127.5 gives SeismicRegion 22 and code 248, while Lon 128 gives 260.
                Case 127 To 127.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 248
                    rtn.SubAreaCode = 248
                Case 128 To 130.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 260
                    rtn.SubAreaCode = 260
                Case 131 To 141.99999D
                    rtn.SeismicRegion = 17
                    rtn.GeoAreaCode = 209
                    rtn.SubAreaCode = 209
                ' SeismicRegion 39 returns here after the Lon range near -180. The table begins
                ' and ends in that region, across the ±180 meridian.
                Case 142 To 164.99999D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 614
                    rtn.SubAreaCode = 614
                ' This is the only open-ended row. Every Lon of 165 or more matches it, including
                ' values above 180, so out-of-range input on the east side still returns 39 and
                ' 615 rather than nothing.
                Case Is >= 165
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 615
                    rtn.SubAreaCode = 615
            End Select
        Else
            ' The detailed table uses the same row boundaries and SeismicRegion values as the
            ' table above. Each GeoAreaCode here is the short code times 10, and each SubAreaCode
            ' is the short code times 100 plus 1. For example, short code 611 becomes 6110 and
            ' 61101.
            Select Case Lon
                ' As in the short table, a Lon below -180 matches no row. In that case rtn keeps
                ' the state it had when constructed.
                Case -180 To -165.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6110
                    rtn.SubAreaCode = 61101
                ' Short code 620 gives 6200 and 62001 (620 × 10 and 620 × 100 + 1). The same pair
                ' appears again for -161 to -153, just as 620 does in the short table.
                Case -165 To -164.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6200
                    rtn.SubAreaCode = 62001
                Case -164 To -161.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6210
                    rtn.SubAreaCode = 62101
                Case -161 To -153.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6200
                    rtn.SubAreaCode = 62001
                Case -153 To -120.00001D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6110
                    rtn.SubAreaCode = 61101
                Case -120 To -106.00001D
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 6930
                    rtn.SubAreaCode = 69301
                Case -106 To -100.00001D
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 7570
                    rtn.SubAreaCode = 75701
                Case -100 To -90.00001D
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 6930
                    rtn.SubAreaCode = 69301
                ' Two-digit short codes follow the same rule, so the detailed codes here are
                ' shorter than the others in this table. For example, 76 gives 760 and 7601, and
                ' 83 gives 830 and 8301. Code that expects a fixed number of digits would misread
                ' these rows.
                Case -90 To -83.00001D
                    rtn.SeismicRegion = 6
                    rtn.GeoAreaCode = 760
                    rtn.SubAreaCode = 7601
                Case -83 To -78.00001D
                    rtn.SeismicRegion = 6
                    rtn.GeoAreaCode = 830
                    rtn.SubAreaCode = 8301
                ' Three-digit short codes such as 102 give five-digit SubAreaCodes here: 1020 and
                ' 10201.
                Case -78 To -77.00001D
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 1020
                    rtn.SubAreaCode = 10201
                Case -77 To -68.00001D
                    rtn.SeismicRegion = 8
                    rtn.GeoAreaCode = 1030
                    rtn.SubAreaCode = 10301
                Case -68 To -61.00001D
                    rtn.SeismicRegion = 7
                    rtn.GeoAreaCode = 1010
                    rtn.SubAreaCode = 10101
                Case -61 To -57.00001D
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 5290
                    rtn.SubAreaCode = 52901
                Case -57 To -54.00001D
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 5300
                    rtn.SubAreaCode = 53001
                Case -54 To -50.00001D
                    rtn.SeismicRegion = 35
                    rtn.GeoAreaCode = 5310
                    rtn.SubAreaCode = 53101
                Case -50 To -38.00001D
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 4020
                    rtn.SubAreaCode = 40201
                Case -38 To -30.00001D
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 4060
                    rtn.SubAreaCode = 40601
                Case -30 To -18.00001D
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 4020
                    rtn.SubAreaCode = 40201
                Case -18 To -13.00001D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5610
                    rtn.SubAreaCode = 56101
                Case -13 To -7.00001D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7490
                    rtn.SubAreaCode = 74901
                Case -7 To -3.00001D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7500
                    rtn.SubAreaCode = 75001
                ' The row across zero keeps the same rule: 752 becomes 7520 and 75201. Lon 0 and
                ' Lon -0.5 both land here, just as in the short table.
                Case -3 To 0.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7520
                    rtn.SubAreaCode = 75201
                Case 1 To 2.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7530
                    rtn.SubAreaCode = 75301
                Case 3 To 9.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7550
                    rtn.SubAreaCode = 75501
                Case 10 To 14.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5620
                    rtn.SubAreaCode = 56201
                Case 15 To 26.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5640
                    rtn.SubAreaCode = 56401
                Case 27 To 35.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5570
                    rtn.SubAreaCode = 55701
                Case 36 To 44.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5580
                    rtn.SubAreaCode = 55801
                Case 45 To 46.99999D
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5710
                    rtn.SubAreaCode = 57101
                Case 47 To 48.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4190
                    rtn.SubAreaCode = 41901
                ' The three rows that give 4200 and 42001 match the three rows that give 420 in
                ' the short table. A GeoAreaCode here can therefore still stand for separate
                ' longitude spans.
                Case 49 To 55.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4200
                    rtn.SubAreaCode = 42001
                Case 56 To 65.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4210
                    rtn.SubAreaCode = 42101
                Case 66 To 69.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4200
                    rtn.SubAreaCode = 42001
                Case 70 To 74.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4220
                    rtn.SubAreaCode = 42201
                Case 75 To 78.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4230
                    rtn.SubAreaCode = 42301
                Case 79 To 82.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4240
                    rtn.SubAreaCode = 42401
                Case 83 To 89.99999D
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4200
                    rtn.SubAreaCode = 42001
                Case 90 To 93.99999D
                    rtn.SeismicRegion = 46
                    rtn.GeoAreaCode = 7050
                    rtn.SubAreaCode = 70501
                Case 94 To 99.99999D
                    rtn.SeismicRegion = 46
                    rtn.GeoAreaCode = 7060
                    rtn.SubAreaCode = 70601
                Case 100 To 103.99999D
                    rtn.SeismicRegion = 46
                    rtn.GeoAreaCode = 7070
                    rtn.SubAreaCode = 70701
                Case 104 To 114.99999D
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 3010
                    rtn.SubAreaCode = 30101
                Case 115 To 118.99999D
                    rtn.SeismicRegion = 23
                    rtn.GeoAreaCode = 2610
                    rtn.SubAreaCode = 26101
                Case 119 To 120.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 2580
                    rtn.SubAreaCode = 25801
                Case 121 To 122.99999D
                    rtn.SeismicRegion = 23
                    rtn.GeoAreaCode = 2620
                    rtn.SubAreaCode = 26201
                Case 123 To 126.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 2590
                    rtn.SubAreaCode = 25901
                ' This single-degree row matches the short table's 248 row, giving 2480 and 24801
                ' for Lon 127 to 127.99999.
                Case 127 To 127.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 2480
                    rtn.SubAreaCode = 24801
                Case 128 To 130.99999D
                    rtn.SeismicRegion = 22
                    rtn.GeoAreaCode = 2600
                    rtn.SubAreaCode = 26001
                Case 131 To 141.99999D
                    rtn.SeismicRegion = 17
                    rtn.GeoAreaCode = 2090
                    rtn.SubAreaCode = 20901
                Case 142 To 164.99999D
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6140
                    rtn.SubAreaCode = 61401
                ' Like the short table, this row has no upper bound. Any Lon of 165 or more,
                ' including values above 180, gives SeismicRegion 39 with 6150 and 61501.
                Case Is >= 165
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6150
                    rtn.SubAreaCode = 61501
            End Select
        End If

        ' rtn is returned whether or not a Case matched. Only Lon below -180 leaves it without
        ' values set here. A caller cannot tell that apart from a real match without checking the
        ' fields against what New RegionCodes gives them.
        Return rtn

    End Function

End Class
