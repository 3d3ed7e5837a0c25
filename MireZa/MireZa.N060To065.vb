Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one longitude in two tables that share the same boundaries. When GLRegions is False it
    ''' uses the short codes, and when True the extended codes. If a boundary moves, change it in
    ''' both Select blocks, or the two schemes will put the same point in different areas.
    ''' </summary>
    Private Function N060To065(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Fields are assigned only inside a matching case. A longitude below -180 matches no case,
        ' so the fields keep whatever New RegionCodes() gave them.
        Dim Result As New RegionCodes()

        ' In the short scheme, GeoAreaCode and SubAreaCode always get the same value.
        If Not GLRegions Then

            ' Select Case tests its cases from top to bottom and runs only the first one whose
            ' range contains Lon. Lon and the bounds are Decimal, so a bound such as -165.00001 is
            ' compared exactly, with no binary rounding. Any Lon from -180 upward with at most
            ' five decimal places lands in exactly one case. A value with more places that sits
            ' strictly between an upper bound and the next lower bound, such as -165.000005,
            ' matches no case and leaves Result as it was constructed.
            Select Case Lon 'This will be a number   -180 <-> +180
                ' Each upper bound ends 0.00001 below the lower bound of the next case, so
                ' neighbouring cases do not overlap. A whole-degree value such as -165 belongs to
                ' the case that starts at it.
                Case -180 To -165.00001D
                    ' The lower bound of a To range is inclusive, so Lon = -180 itself matches
                    ' here. Lon = -170 lands here too and gives region 39 with 611 in both area
                    ' fields.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                ' Worked example: -164.5 is greater than -165.00001, so the first case fails. It
                ' lies between -165 and -164.00001, so this case gives region 39 and area 620.
                ' Code 620 covers this one-degree range and also -161 to -153.00001, with 621
                ' between the two.
                Case -165 To -164.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 620
                    Result.SubAreaCode = 620
                ' Lon = -162 lands here and gives 621. Lon = -161 already falls in the next case
                ' and gives 620 again.
                Case -164 To -161.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 621
                    Result.SubAreaCode = 621
                Case -161 To -153.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 620
                    Result.SubAreaCode = 620
                ' Code 611 is used again here for a range that does not touch the first one. An
                ' area code does not identify a single longitude interval. The same happens with
                ' 620, 693, 402 and 420.
                Case -153 To -120.00001D
                    ' At 33 degrees, this is the widest closed range in the table. Together with
                    ' the first case, it gives 611 to 48 of the 60 western degrees that carry
                    ' region 39.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                Case -120 To -106.00001D
                    ' The seismic region changes exactly at -120. Lon = -120.00001 still gives 39
                    ' and 611, while -120 gives 44 and 693.
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 693
                    Result.SubAreaCode = 693
                Case -106 To -100.00001D
                    Result.SeismicRegion = 44
                    ' Code 757 sits between two 693 ranges, the same layout as 621 between two 620
                    ' ranges further west. Lon = -103 gives 757, and -100 gives 693.
                    Result.GeoAreaCode = 757
                    Result.SubAreaCode = 757
                Case -100 To -90.00001D
                    Result.SeismicRegion = 44
                    Result.GeoAreaCode = 693
                    Result.SubAreaCode = 693
                Case -90 To -83.00001D
                    ' The short codes here have only two or three digits, such as 76, 83 and 99.
                    ' Their extended forms in the other table keep the same times-10 and
                    ' times-100-plus-1 pattern, giving 760 and 7601.
                    Result.SeismicRegion = 6
                    ' Lon = -85 lands here and gives region 6 with 76 in both area fields. Region
                    ' 6 covers this case and the next, from -90 to -78.00001.
                    Result.GeoAreaCode = 76
                    Result.SubAreaCode = 76
                Case -83 To -78.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 83
                    Result.SubAreaCode = 83
                Case -78 To -77.00001D
                    ' Seismic region 8 is used by this one-degree case alone. Lon = -77.5 gives 8
                    ' and 102, while -77 moves on to region 7.
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 102
                    Result.SubAreaCode = 102
                Case -77 To -70.00001D
                    ' Region 7 spans this case and the next, from -77 to -61.00001. The area
                    ' changes from 99 to 101 at -70, while the region stays 7.
                    Result.SeismicRegion = 7
                    Result.GeoAreaCode = 99
                    Result.SubAreaCode = 99
                Case -70 To -61.00001D
                    Result.SeismicRegion = 7
                    Result.GeoAreaCode = 101
                    Result.SubAreaCode = 101
                Case -61 To -57.00001D
                    ' Region 35 covers -61 to -52.00001 with three consecutive codes, 529, 530 and
                    ' 531, one per case.
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 529
                    Result.SubAreaCode = 529
                Case -57 To -54.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 530
                    Result.SubAreaCode = 530
                Case -54 To -52.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 531
                    Result.SubAreaCode = 531
                Case -52 To -40.00001D
                    Result.SeismicRegion = 32
                    ' As with 620 and 693, code 406 is enclosed by two ranges of 402. Lon = -45
                    ' gives 402, -35 gives 406, and -25 gives 402 again.
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                Case -40 To -30.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 406
                    Result.SubAreaCode = 406
                Case -30 To -18.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                Case -18 To -13.00001D
                    ' Region 37 starts here and holds for eleven consecutive cases, up to
                    ' 46.99999, while the area code changes from case to case.
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 561
                    Result.SubAreaCode = 561
                Case -13 To -12.00001D
                    Result.SeismicRegion = 37
                    ' The codes in this run, 748, 749, 750, 752, 753 and 755, rise with longitude
                    ' but skip some numbers. A number absent from the run does not mean a
                    ' longitude is left uncovered.
                    Result.GeoAreaCode = 748
                    Result.SubAreaCode = 748
                Case -12 To -8.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 749
                    Result.SubAreaCode = 749
                Case -8 To -3.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 750
                    Result.SubAreaCode = 750
                ' This range crosses zero, so longitude 0 and small negative longitudes get the
                ' same area. From this case on, the upper bounds are written as whole degree plus
                ' .99999 rather than minus .00001, with the same non-overlap effect.
                Case -3 To 0.99999D
                    Result.SeismicRegion = 37
                    ' Worked example: -0.5, 0 and 0.99999 all give 752. Lon = 1 moves to the next
                    ' case and gives 753, and -3.00001 still gives 750.
                    Result.GeoAreaCode = 752
                    Result.SubAreaCode = 752
                Case 1 To 2.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 753
                    Result.SubAreaCode = 753
                Case 3 To 10.99999D
                    Result.SeismicRegion = 37
                    ' Lon = 7 gives 755, the last code in the 700s before the table drops to 562.
                    Result.GeoAreaCode = 755
                    Result.SubAreaCode = 755
                Case 11 To 14.99999D
                    Result.SeismicRegion = 37
                    ' From here the codes are no longer ordered by longitude, since 562, 564, 557
                    ' and 558 follow one another. The order of codes therefore cannot be used to
                    ' sort or search the ranges.
                    Result.GeoAreaCode = 562
                    Result.SubAreaCode = 562
                Case 15 To 25.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 564
                    Result.SubAreaCode = 564
                Case 26 To 34.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 557
                    Result.SubAreaCode = 557
                Case 35 To 46.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 558
                    Result.SubAreaCode = 558
                Case 47 To 49.99999D
                    ' Region 33 covers seven cases from 47 to 82.99999. Code 420 appears at 50 to
                    ' 54.99999 and again at 64 to 69.99999, with 421 between.
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 419
                    Result.SubAreaCode = 419
                Case 50 To 54.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 420
                    Result.SubAreaCode = 420
                Case 55 To 63.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 421
                    Result.SubAreaCode = 421
                Case 64 To 69.99999D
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
                    ' Seismic region 26 belongs to this case alone. Lon = 85 gives 26 and 319, and
                    ' 90 starts region 46.
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 319
                    Result.SubAreaCode = 319
                Case 90 To 97.99999D
                    ' Region 46 covers four cases from 90 to 103.99999, and two of them, at 98 and
                    ' 103, are one degree wide. Lon = 98.5 gives 706, 99 gives 707, and 103.2
                    ' gives 708.
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 704
                    Result.SubAreaCode = 704
                Case 98 To 98.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 706
                    Result.SubAreaCode = 706
                Case 99 To 102.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 707
                    Result.SubAreaCode = 707
                Case 103 To 103.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 708
                    Result.SubAreaCode = 708
                Case 104 To 115.99999D
                    ' Region 25 here and region 23 in the next case each belong to a single case.
                    ' Lon = 110 gives 25 and 301, and 117 gives 23 and 261.
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 301
                    Result.SubAreaCode = 301
                Case 116 To 118.99999D
                    Result.SeismicRegion = 23
                    Result.GeoAreaCode = 261
                    Result.SubAreaCode = 261
                Case 119 To 119.99999D
                    ' Region 22 covers five cases from 119 to 130.99999, three of them one degree
                    ' wide. Lon = 119.5 gives 253, 120.5 gives 258, 127.3 gives 248, and 128 gives
                    ' 260.
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 253
                    Result.SubAreaCode = 253
                Case 120 To 120.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 258
                    Result.SubAreaCode = 258
                Case 121 To 126.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 259
                    Result.SubAreaCode = 259
                Case 127 To 127.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 248
                    Result.SubAreaCode = 248
                Case 128 To 130.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 260
                    Result.SubAreaCode = 260
                Case 131 To 141.99999D
                    ' Seismic region 17 belongs to this case alone. Lon = 141.99999 gives 17 and
                    ' 209, while 142 moves back to region 39.
                    Result.SeismicRegion = 17
                    Result.GeoAreaCode = 209
                    Result.SubAreaCode = 209
                Case 142 To 164.99999D
                    ' Seismic region 39 appears at both ends of the table, from -180 to -120 and
                    ' from 142 upward. A region can therefore span the ±180 line, and the two ends
                    ' have to be read together.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 614
                    Result.SubAreaCode = 614
                ' This open-ended case takes every value from 165 upward, including anything
                ' beyond +180. Eastern input that is out of range therefore still gets an area
                ' here.
                Case Is >= 165
                    ' Lon = 170, 180 and 200 all land here and give region 39 with 615 in both
                    ' area fields.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 615
                    Result.SubAreaCode = 615
            End Select

        Else

            ' Each extended code comes from the short code in the same range. GeoAreaCode is the
            ' short code times 10, and SubAreaCode is the short code times 100 plus 1. For
            ' example, 611 becomes 6110 and 61101, and 76 becomes 760 and 7601. SeismicRegion
            ' matches the short table case for case. Keep to this rule when adding or editing a
            ' range.
            Select Case Lon 'This will be a number   -180 <-> +180
                ' The boundaries in this block must stay identical to the ones above. The only
                ' difference is that the extended codes replace the short ones.
                Case -180 To -165.00001D
                    ' Worked example: -170 gives region 39, GeoAreaCode 6110 and SubAreaCode
                    ' 61101. Unlike the short block, the two area fields hold different values in
                    ' every case of this block.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
                Case -165 To -164.00001D
                    Result.SeismicRegion = 39
                    ' Codes repeat here in the same positions as in the short block. So 6200 and
                    ' 62001 appear both at -165 to -164.00001 and at -161 to -153.00001.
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
                    ' Lon = -110 gives 6930 and 69301, and -103 gives 7570 and 75701, matching 693
                    ' and 757 in the short block.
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
                Case -90 To -83.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 760
                    Result.SubAreaCode = 7601
                Case -83 To -78.00001D
                    Result.SeismicRegion = 6
                    Result.GeoAreaCode = 830
                    Result.SubAreaCode = 8301
                Case -78 To -77.00001D
                    Result.SeismicRegion = 8
                    ' The number of digits in an extended code follows the short code, not the
                    ' place in the table. Here 1020 and 10201 sit next to 990 and 9901 in the
                    ' following case.
                    Result.GeoAreaCode = 1020
                    Result.SubAreaCode = 10201
                Case -77 To -70.00001D
                    Result.SeismicRegion = 7
                    Result.GeoAreaCode = 990
                    Result.SubAreaCode = 9901
                Case -70 To -61.00001D
                    Result.SeismicRegion = 7
                    Result.GeoAreaCode = 1010
                    Result.SubAreaCode = 10101
                Case -61 To -57.00001D
                    Result.SeismicRegion = 35
                    ' Region 35 keeps its three consecutive short codes after the rule is applied.
                    ' This gives 5290, 5300 and 5310, with SubAreaCodes 52901, 53001 and 53101.
                    Result.GeoAreaCode = 5290
                    Result.SubAreaCode = 52901
                Case -57 To -54.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 5300
                    Result.SubAreaCode = 53001
                Case -54 To -52.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 5310
                    Result.SubAreaCode = 53101
                Case -52 To -40.00001D
                    Result.SeismicRegion = 32
                    ' The 402, 406, 402 pattern becomes 4020, 4060, 4020 here, with SubAreaCodes
                    ' 40201, 40601 and 40201.
                    Result.GeoAreaCode = 4020
                    Result.SubAreaCode = 40201
                Case -40 To -30.00001D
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
                Case -13 To -12.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7480
                    Result.SubAreaCode = 74801
                Case -12 To -8.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7490
                    Result.SubAreaCode = 74901
                Case -8 To -3.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7500
                    Result.SubAreaCode = 75001
                Case -3 To 0.99999D
                    Result.SeismicRegion = 37
                    ' Worked example: -0.5 and 0 give region 37 with 7520 and 75201, the extended
                    ' forms of 752 from the short block.
                    Result.GeoAreaCode = 7520
                    Result.SubAreaCode = 75201
                Case 1 To 2.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7530
                    Result.SubAreaCode = 75301
                Case 3 To 10.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7550
                    Result.SubAreaCode = 75501
                Case 11 To 14.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5620
                    Result.SubAreaCode = 56201
                Case 15 To 25.99999D
                    Result.SeismicRegion = 37
                    ' Lon = 20 gives 5640 and 56401. The unordered run 5620, 5640, 5570, 5580
                    ' keeps the same order as its short codes.
                    Result.GeoAreaCode = 5640
                    Result.SubAreaCode = 56401
                Case 26 To 34.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5570
                    Result.SubAreaCode = 55701
                Case 35 To 46.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5580
                    Result.SubAreaCode = 55801
                Case 47 To 49.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4190
                    Result.SubAreaCode = 41901
                Case 50 To 54.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4200
                    Result.SubAreaCode = 42001
                Case 55 To 63.99999D
                    Result.SeismicRegion = 33
                    ' Lon = 60 gives region 33 with 4210 and 42101. Lon = 65 gives 4200 and 42001,
                    ' the same pair as Lon = 52.
                    Result.GeoAreaCode = 4210
                    Result.SubAreaCode = 42101
                Case 64 To 69.99999D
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
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3190
                    Result.SubAreaCode = 31901
                Case 90 To 97.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 7040
                    Result.SubAreaCode = 70401
                Case 98 To 98.99999D
                    Result.SeismicRegion = 46
                    ' Lon = 98.5 gives region 46 with 7060 and 70601, and 98 and 98.99999 give the
                    ' same pair. Lon = 99 gives 7070 and 70701.
                    Result.GeoAreaCode = 7060
                    Result.SubAreaCode = 70601
                Case 99 To 102.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 7070
                    Result.SubAreaCode = 70701
                Case 103 To 103.99999D
                    Result.SeismicRegion = 46
                    Result.GeoAreaCode = 7080
                    Result.SubAreaCode = 70801
                Case 104 To 115.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 3010
                    Result.SubAreaCode = 30101
                Case 116 To 118.99999D
                    Result.SeismicRegion = 23
                    ' Lon = 117 gives region 23 with 2610 and 26101, and 110 in the case above
                    ' gives region 25 with 3010 and 30101. Each single-case region is kept case
                    ' for case from the short block.
                    Result.GeoAreaCode = 2610
                    Result.SubAreaCode = 26101
                Case 119 To 119.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2530
                    Result.SubAreaCode = 25301
                Case 120 To 120.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2580
                    Result.SubAreaCode = 25801
                Case 121 To 126.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2590
                    Result.SubAreaCode = 25901
                Case 127 To 127.99999D
                    Result.SeismicRegion = 22
                    ' Lon = 127.3 gives 2480 and 24801, the extended forms of 248. The one-degree
                    ' cases at 119, 120 and 127 keep the same bounds in this block.
                    Result.GeoAreaCode = 2480
                    Result.SubAreaCode = 24801
                Case 128 To 130.99999D
                    Result.SeismicRegion = 22
                    Result.GeoAreaCode = 2600
                    Result.SubAreaCode = 26001
                Case 131 To 141.99999D
                    Result.SeismicRegion = 17
                    ' Lon = 135 gives region 17 with 2090 and 20901. This is the last case before
                    ' region 39 resumes at 142.
                    Result.GeoAreaCode = 2090
                    Result.SubAreaCode = 20901
                Case 142 To 164.99999D
                    Result.SeismicRegion = 39
                    ' Lon = 150 gives region 39 with 6140 and 61401. As in the short block, this
                    ' eastern region 39 range runs on into the open-ended case below.
                    Result.GeoAreaCode = 6140
                    Result.SubAreaCode = 61401
                Case Is >= 165
                    ' As in the short block, every value from 165 up, including 179.9, 180 and
                    ' anything beyond, gives region 39 with 6150 and 61501.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6150
                    Result.SubAreaCode = 61501
            End Select

        End If

        ' A new RegionCodes is built on every call and no state is kept between lookups, so results from
        ' earlier calls cannot leak into later ones.
        Return Result

    End Function

End Class
