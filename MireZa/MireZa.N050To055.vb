' Maps a Decimal longitude to a fixed SeismicRegion, GeoAreaCode and SubAreaCode for one latitude
' band, as one member of the partial class MireZa. N050To055 creates a RegionCodes, picks one of
' two parallel Select Case tables by the GLRegions flag, and fills all three fields from the first
' longitude range that contains Lon. The ranges run west to east from -180 with no overlap, so
' case order decides nothing except readability. The function reads and writes no class state, so
' calls need no particular order and repeated calls with the same arguments give the same codes.
Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one longitude within this latitude band. The result is RegionCodes with SeismicRegion,
    ''' GeoAreaCode and SubAreaCode set from a fixed table. The GLRegions flag picks the code form: False
    ''' gives the short codes, True gives the extended codes. Both branches use the same longitude
    ''' boundaries and the same SeismicRegion values, so any boundary change must be made in both
    ''' Select blocks.
    ''' </summary>
    Private Function N050To055(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every matched case sets all three fields. If Lon falls in no case, Result is returned
        ' exactly as New RegionCodes left it.
        Dim Result As New RegionCodes
        ' The test compares against False, so only False selects the short table. In this table
        ' GeoAreaCode and SubAreaCode always carry the same number, for example 611 and 611, so a
        ' code edit here must change both assignments.
        If GLRegions = False Then
            ' Each Case a To b is inclusive at both ends, and Select Case takes the first case
            ' that holds. On the negative side each upper bound sits 0.00001 past the next whole
            ' degree, as in -165.00001, so a whole degree such as -165 falls into the case that
            ' starts at it.
            Select Case Lon
                ' -180 itself matches here, but anything below -180 matches no case and leaves
                ' Result at its default. Example: Lon = -170 lies in -180 to -165.00001 and gives
                ' SeismicRegion 39 with 611/611.
                Case -180 To -165.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                ' Code 620 covers both -165 to -164.00001 and -161 to -153.00001, with 621 between
                ' them. Example: Lon = -162.5 gives 621, while -164.5 and -158 both give 620.
                Case -165 To -164.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 620
                    Result.SubAreaCode = 620
                Case -164 To -161.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 621
                    Result.SubAreaCode = 621
                Case -161 To -153.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 620
                    Result.SubAreaCode = 620
                ' Code 611 repeats here after the 620 and 621 strip, so it covers two separate
                ' ranges. Changing what 611 means for this band takes edits to this case and to
                ' the first case.
                Case -153 To -120.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                ' SeismicRegion switches from 39 to 44 at -120 exactly. Within region 44 the code
                ' 693 lies on both sides of the 757 range from -106 to -100.00001. Example: -103
                ' gives 757, while -110 and -95 give 693.
                Case -120 To -106.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 693
                    Result.SubAreaCode = 693
                Case -106 To -100.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 757
                    Result.SubAreaCode = 757
                Case -100 To -90.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 693
                    Result.SubAreaCode = 693
                ' From -90 the table moves to SeismicRegion 6 with codes 76 and 83. These are the
                ' only two-digit short codes in the band, which matters in the extended table
                ' below.
                Case -90 To -83.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 76
                    Result.SubAreaCode = 76
                Case -83 To -78.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 83
                    Result.SubAreaCode = 83
                ' This range is one degree wide, -78 to -77.00001. It is the only place in the
                ' band that gives 102.
                Case -78 To -77.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 102
                    Result.SubAreaCode = 102
                Case -77 To -68.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 103
                    Result.SubAreaCode = 103
                ' SeismicRegion 7 appears only in this range, -68 to -61.00001. Example: Lon = -65
                ' gives 7 with 101/101.
                Case -68 To -61.00001D
                    Result.SeismicRegion = 7
                    Result.GeoAreaCode = 101
                    Result.SubAreaCode = 101
                Case -61 To -57.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 529
                    Result.SubAreaCode = 529
                Case -57 To -54.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 530
                    Result.SubAreaCode = 530
                Case -54 To -50.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 531
                    Result.SubAreaCode = 531
                ' In SeismicRegion 32, code 402 lies on both sides of 406, which covers -38 to
                ' -30.00001. Example: -35 gives 406, while -45 and -20 give 402.
                Case -50 To -38.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                Case -38 To -30.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 406
                    Result.SubAreaCode = 406
                Case -30 To -18.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                Case -18 To -13.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 561
                    Result.SubAreaCode = 561
                Case -13 To -7.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 749
                    Result.SubAreaCode = 749
                Case -7 To -3.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 750
                    Result.SubAreaCode = 750
                ' This range crosses zero. It runs from -3 to 0.99999, so the meridian itself and
                ' small positive values land here. Example: Lon = 0 and Lon = 0.5 both give 752.
                Case -3 To 0.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 752
                    Result.SubAreaCode = 752
                ' From here on the bounds are positive, and each upper bound is one whole degree
                ' minus 0.00001, as in 2.99999. The next case begins at the whole degree, so 3
                ' goes to the following case.
                Case 1 To 2.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 753
                    Result.SubAreaCode = 753
                Case 3 To 9.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 755
                    Result.SubAreaCode = 755
                Case 10 To 14.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 562
                    Result.SubAreaCode = 562
                Case 15 To 26.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 564
                    Result.SubAreaCode = 564
                Case 27 To 35.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 557
                    Result.SubAreaCode = 557
                Case 36 To 44.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 558
                    Result.SubAreaCode = 558
                Case 45 To 46.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 571
                    Result.SubAreaCode = 571
                ' SeismicRegion 33 covers 47 through 89.99999. Code 420 appears in three separate
                ' ranges (49 to 55.99999, 66 to 69.99999 and 83 to 89.99999), so it must be kept
                ' the same in all three cases.
                Case 47 To 48.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 419
                    Result.SubAreaCode = 419
                Case 49 To 55.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 420
                    Result.SubAreaCode = 420
                Case 56 To 65.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 421
                    Result.SubAreaCode = 421
                Case 66 To 69.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 420
                    Result.SubAreaCode = 420
                Case 70 To 74.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 422
                    Result.SubAreaCode = 422
                Case 75 To 78.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 423
                    Result.SubAreaCode = 423
                Case 79 To 82.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 424
                    Result.SubAreaCode = 424
                Case 83 To 89.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 420
                    Result.SubAreaCode = 420
                ' SeismicRegion 46 begins at exactly 90 and covers three adjacent codes, 705, 706
                ' and 707, up to 103.99999.
                Case 90 To 93.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 705
                    Result.SubAreaCode = 705
                Case 94 To 99.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 706
                    Result.SubAreaCode = 706
                Case 100 To 103.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 707
                    Result.SubAreaCode = 707
                ' One wide range, 104 to 114.99999, gives SeismicRegion 25 and code 301. No other
                ' case in the band uses region 25.
                Case 104 To 114.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 301
                    Result.SubAreaCode = 301
                ' Between 115 and 130.99999 SeismicRegion does not run in one block. It goes 23,
                ' 22, 23, 22 across neighbouring ranges. Example: 117 gives 23, 120 gives 22, 122
                ' gives 23, and 125 gives 22.
                Case 115 To 118.99999D
                    Result.SeismicRegion = 23
                    Result.GeoAreaCode = 261
                    Result.SubAreaCode = 261
                Case 119 To 120.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 258
                    Result.SubAreaCode = 258
                Case 121 To 122.99999D
                    Result.SeismicRegion = 23
                    Result.GeoAreaCode = 262
                    Result.SubAreaCode = 262
                Case 123 To 126.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 259
                    Result.SubAreaCode = 259
                ' This case covers only 127 to 127.99999. It is the one-degree slot for code 248
                ' inside SeismicRegion 22.
                Case 127 To 127.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 248
                    Result.SubAreaCode = 248
                Case 128 To 130.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 260
                    Result.SubAreaCode = 260
                ' SeismicRegion 17 covers 131 to 141.99999 with the single code 209.
                Case 131 To 141.99999D
                    Result.SeismicRegion = 17
                    Result.GeoAreaCode = 209
                    Result.SubAreaCode = 209
                ' From 142 the table returns to SeismicRegion 39, the same region as the western
                ' end. This links the two ends of the band across the 180 degree line.
                Case 142 To 164.99999D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 614
                    Result.SubAreaCode = 614
                ' This case has no upper limit, so 180 and any larger value, such as 200, give 39
                ' with 615/615. At the western end, values below -180 get no match at all.
                Case Is >= 165
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 615
                    Result.SubAreaCode = 615
            End Select
        Else
            ' This table has the same bounds and SeismicRegion values as the short table. In every
            ' case GeoAreaCode is the short code times ten, and SubAreaCode is the short code
            ' times 100 plus 1. Example: short 611 becomes 6110 and 61101, and short 530 becomes
            ' 5300 and 53001.
            Select Case Lon
                ' Lon = -170 matches here just as in the short table. It gives 39 with 6110/61101,
                ' where the short table gives 611/611.
                Case -180 To -165.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
                Case -165 To -164.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6200
                    Result.SubAreaCode = 62001
                Case -164 To -161.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6210
                    Result.SubAreaCode = 62101
                Case -161 To -153.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6200
                    Result.SubAreaCode = 62001
                Case -153 To -120.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
                Case -120 To -106.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 6930
                    Result.SubAreaCode = 69301
                Case -106 To -100.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 7570
                    Result.SubAreaCode = 75701
                Case -100 To -90.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 6930
                    Result.SubAreaCode = 69301
                ' The short code 76 has two digits, so the times-ten and times-100-plus-1 rule
                ' gives 760 and 7601. These are one digit shorter than most codes in this table,
                ' and the next case gives 830 and 8301 the same way.
                Case -90 To -83.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 760
                    Result.SubAreaCode = 7601
                Case -83 To -78.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 830
                    Result.SubAreaCode = 8301
                ' The three-digit short code 102 gives 1020 and 10201, so extended codes here can
                ' be four or five digits long depending on the short code.
                Case -78 To -77.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1020
                    Result.SubAreaCode = 10201
                Case -77 To -68.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1030
                    Result.SubAreaCode = 10301
                Case -68 To -61.00001D
                    Result.SeismicRegion = 7
                    Result.GeoAreaCode = 1010
                    Result.SubAreaCode = 10101
                Case -61 To -57.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 5290
                    Result.SubAreaCode = 52901
                Case -57 To -54.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 5300
                    Result.SubAreaCode = 53001
                Case -54 To -50.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 5310
                    Result.SubAreaCode = 53101
                Case -50 To -38.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4020
                    Result.SubAreaCode = 40201
                Case -38 To -30.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4060
                    Result.SubAreaCode = 40601
                Case -30 To -18.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4020
                    Result.SubAreaCode = 40201
                Case -18 To -13.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5610
                    Result.SubAreaCode = 56101
                Case -13 To -7.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7490
                    Result.SubAreaCode = 74901
                Case -7 To -3.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7500
                    Result.SubAreaCode = 75001
                ' The same zero-crossing range as the short table. -0.5, 0 and 0.99999 all give 37
                ' with 7520/75201.
                Case -3 To 0.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7520
                    Result.SubAreaCode = 75201
                Case 1 To 2.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7530
                    Result.SubAreaCode = 75301
                Case 3 To 9.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7550
                    Result.SubAreaCode = 75501
                Case 10 To 14.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5620
                    Result.SubAreaCode = 56201
                Case 15 To 26.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5640
                    Result.SubAreaCode = 56401
                Case 27 To 35.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5570
                    Result.SubAreaCode = 55701
                Case 36 To 44.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5580
                    Result.SubAreaCode = 55801
                Case 45 To 46.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5710
                    Result.SubAreaCode = 57101
                Case 47 To 48.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4190
                    Result.SubAreaCode = 41901
                Case 49 To 55.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4200
                    Result.SubAreaCode = 42001
                ' Codes 4200 and 42001 come back in three separate ranges here as well, mirroring
                ' the three 420 cases of the short table.
                Case 56 To 65.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4210
                    Result.SubAreaCode = 42101
                Case 66 To 69.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4200
                    Result.SubAreaCode = 42001
                Case 70 To 74.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4220
                    Result.SubAreaCode = 42201
                Case 75 To 78.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4230
                    Result.SubAreaCode = 42301
                Case 79 To 82.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4240
                    Result.SubAreaCode = 42401
                Case 83 To 89.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4200
                    Result.SubAreaCode = 42001
                Case 90 To 93.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 7050
                    Result.SubAreaCode = 70501
                Case 94 To 99.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 7060
                    Result.SubAreaCode = 70601
                Case 100 To 103.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 7070
                    Result.SubAreaCode = 70701
                Case 104 To 114.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 3010
                    Result.SubAreaCode = 30101
                Case 115 To 118.99999D
                    Result.SeismicRegion = 23
                    Result.GeoAreaCode = 2610
                    Result.SubAreaCode = 26101
                ' Worked case: Lon = 120.5 gives SeismicRegion 22, GeoAreaCode 2580 and
                ' SubAreaCode 25801. With GLRegions False the same input gives 258/258.
                Case 119 To 120.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2580
                    Result.SubAreaCode = 25801
                Case 121 To 122.99999D
                    Result.SeismicRegion = 23
                    Result.GeoAreaCode = 2620
                    Result.SubAreaCode = 26201
                Case 123 To 126.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2590
                    Result.SubAreaCode = 25901
                ' This one-degree slot from 127 to 127.99999 gives 2480 and 24801, matching short
                ' code 248.
                Case 127 To 127.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2480
                    Result.SubAreaCode = 24801
                Case 128 To 130.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2600
                    Result.SubAreaCode = 26001
                Case 131 To 141.99999D
                    Result.SeismicRegion = 17
                    Result.GeoAreaCode = 2090
                    Result.SubAreaCode = 20901
                Case 142 To 164.99999D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6140
                    Result.SubAreaCode = 61401
                ' This is the same open-ended upper case as in the short table. Lon = 170 or 180
                ' gives 39 with 6150/61501.
                Case Is >= 165
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6150
                    Result.SubAreaCode = 61501
            End Select
        End If
        ' A single exit for both branches. Lon values that matched no case return the untouched
        ' default RegionCodes.
        Return Result
    End Function
End Class
