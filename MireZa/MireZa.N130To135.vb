' Looks up a set of region codes for a Decimal longitude. The longitude is matched against a fixed
' ladder of ranges running west to east from -180, and the matching range sets a seismic region
' number, a geographic area code and a sub-area code on a fresh RegionCodes. The GLRegions flag
' picks one of two code tables that use the same ranges and give the same seismic region for each
' range. In the extended table GeoAreaCode is the plain code times ten and SubAreaCode is that
' value times ten plus one, so plain 754 becomes 7540 and 75401. No state is kept between calls,
' and nothing has to be called first.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class MireZa

    ''' <summary>
    ''' Only the longitude and the table flag decide the result, so every call with the same two
    ''' arguments gives the same three numbers. At most one Case fills the RegionCodes built below.
    ''' </summary>
    Private Function N130To135(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is built on every call, so the caller can keep or change the result without
        ' affecting other lookups. A longitude that matches no Case comes back with the fields
        ' exactly as New RegionCodes left them.
        Dim MyRSRV As New RegionCodes

        ' With GLRegions False the plain set is used, and GeoAreaCode and SubAreaCode are always the
        ' same number.
        If GLRegions = False Then

            ' Select Case tests the Cases top to bottom and stops at the first match. The ranges
            ' rise in order and do not overlap, so a longitude can match at most one. Each upper
            ' bound sits just under the next lower bound, so a whole-number boundary belongs to
            ' the range that starts there. For example, -120 gives region 44 and code 693, while
            ' -120.00001 still gives region 39 and code 611.
            Select Case Lon
                ' Both ends are inclusive, so -180 itself matches here. Any longitude below -180
                ' matches no Case in this table.
                Case -180 To -120.00001D
                    MyRSRV.SeismicRegion = 39 ' 0.39-Aleutian Islands
                    MyRSRV.GeoAreaCode = 611
                    MyRSRV.SubAreaCode = 611
                ' Trace: Lon = -115 is above -120.00001, so it skips the first range and lands
                ' here, giving region 44 and 693 in both code fields.
                Case -120 To -113.00001D
                    MyRSRV.SeismicRegion = 44 'OS South of 55 Degree
                    MyRSRV.GeoAreaCode = 693
                    MyRSRV.SubAreaCode = 693
                ' Six neighbouring ranges from -113 to -90.00001 all give region 5, so only the
                ' area code (63, 730, 65, 67, 68 or 71) tells them apart.
                Case -113 To -106.00001D
                    MyRSRV.SeismicRegion = 5 'O.5-Columbia
                    MyRSRV.GeoAreaCode = 63
                    MyRSRV.SubAreaCode = 63
                Case -106 To -104.00001D
                    MyRSRV.SeismicRegion = 5 'O.5-Columbia
                    MyRSRV.GeoAreaCode = 730
                    MyRSRV.SubAreaCode = 730
                Case -104 To -98.00001D
                    MyRSRV.SeismicRegion = 5 'O.5-Columbia
                    MyRSRV.GeoAreaCode = 65
                    MyRSRV.SubAreaCode = 65
                Case -98 To -96.00001D
                    MyRSRV.SeismicRegion = 5 '0.5-Columbia
                    MyRSRV.GeoAreaCode = 67
                    MyRSRV.SubAreaCode = 67
                Case -96 To -92.00001D
                    MyRSRV.SeismicRegion = 5 '0.5-Columbia
                    MyRSRV.GeoAreaCode = 68
                    MyRSRV.SubAreaCode = 68
                Case -92 To -90.00001D
                    MyRSRV.SeismicRegion = 5 '0.5-Columbia
                    MyRSRV.GeoAreaCode = 71
                    MyRSRV.SubAreaCode = 71
                ' Region 6 covers -90 to -83.00001 in three ranges. Their codes run 73, 72, 75,
                ' not in rising order, so nothing may assume that area codes grow with longitude.
                Case -90 To -88.00001D
                    MyRSRV.SeismicRegion = 6 '0.6_Blair
                    MyRSRV.GeoAreaCode = 73
                    MyRSRV.SubAreaCode = 73
                Case -88 To -87.00001D
                    MyRSRV.SeismicRegion = 6 '0.6-Blair
                    MyRSRV.GeoAreaCode = 72
                    MyRSRV.SubAreaCode = 72
                Case -87 To -83.00001D
                    MyRSRV.SeismicRegion = 6 '0.6-Blair
                    MyRSRV.GeoAreaCode = 75
                    MyRSRV.SubAreaCode = 75
                ' The widest single range in this table, twenty degrees from -83 to -63.00001,
                ' gives code 94.
                Case -83 To -63.00001D
                    MyRSRV.SeismicRegion = 7 'O.7-Cameron
                    MyRSRV.GeoAreaCode = 94
                    MyRSRV.SubAreaCode = 94
                Case -63 To -59.00001D
                    MyRSRV.SeismicRegion = 7 '0.7_Cameron
                    MyRSRV.GeoAreaCode = 95
                    MyRSRV.SubAreaCode = 95
                ' Code 402 is set here and again for -43 to -18.00001, with 403 for the narrower
                ' band between, so one area code can stand for two separate longitude ranges.
                Case -59 To -48.00001D
                    MyRSRV.SeismicRegion = 32 '3.2-Society Islands
                    MyRSRV.GeoAreaCode = 402
                    MyRSRV.SubAreaCode = 402
                Case -48 To -43.00001D
                    MyRSRV.SeismicRegion = 32 '3.2-Society Islands
                    MyRSRV.GeoAreaCode = 403
                    MyRSRV.SubAreaCode = 403
                Case -43 To -18.00001D
                    MyRSRV.SeismicRegion = 32 '3.2-Society Islands
                    MyRSRV.GeoAreaCode = 402
                    MyRSRV.SubAreaCode = 402
                ' Ten consecutive ranges from here to 47.99999 all give region 37. They carry only
                ' nine distinct area codes, because 754 is used twice.
                Case -18 To -12.00001D
                    MyRSRV.SeismicRegion = 37 '3.7_India
                    MyRSRV.GeoAreaCode = 746
                    MyRSRV.SubAreaCode = 746
                Case -12 To -3.00001D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 745
                    MyRSRV.SubAreaCode = 745
                ' This range straddles zero, so -3 up to 0.99999 gives 751. Lon is Decimal and
                ' keeps its fractions, so a value such as 0.999995 lies above this range and below
                ' the next and matches no Case. The same holds just under each whole-number
                ' boundary in both tables.
                Case -3 To 0.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 751
                    MyRSRV.SubAreaCode = 751
                ' Trace: Lon = 2.5 lands here and returns region 37 with 754 in both code fields.
                ' Lon = 8 also returns 754, through the range starting at 7, with 755 for 4 to
                ' 6.99999 in between.
                Case 1 To 3.99999D
                    MyRSRV.SeismicRegion = 37 ' ADJ 2019-03 3.7 India
                    MyRSRV.GeoAreaCode = 754
                    MyRSRV.SubAreaCode = 754
                Case 4 To 6.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 755
                    MyRSRV.SubAreaCode = 755
                Case 7 To 11.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 754
                    MyRSRV.SubAreaCode = 754
                ' Trace: Lon = 20 gives region 37 and 556. Lon = 22 starts the next range and
                ' gives 557.
                Case 12 To 21.99999D
                    MyRSRV.SeismicRegion = 37 '3.7_India
                    MyRSRV.GeoAreaCode = 556
                    MyRSRV.SubAreaCode = 556
                Case 22 To 35.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 557
                    MyRSRV.SubAreaCode = 557
                Case 36 To 42.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 558
                    MyRSRV.SubAreaCode = 558
                Case 43 To 47.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 555
                    MyRSRV.SubAreaCode = 555
                ' Region 33 covers 48 to 72.99999 in four ranges. Code 740 for 57 to 59.99999
                ' breaks the run of 415, 416 and 417.
                Case 48 To 51.99999D
                    MyRSRV.SeismicRegion = 33 '3.3-Seychelles
                    MyRSRV.GeoAreaCode = 415
                    MyRSRV.SubAreaCode = 415
                Case 52 To 56.99999D
                    MyRSRV.SeismicRegion = 33 '3.3_Seychelles
                    MyRSRV.GeoAreaCode = 416
                    MyRSRV.SubAreaCode = 416
                Case 57 To 59.99999D
                    MyRSRV.SeismicRegion = 33 '3.3- Seychelles
                    MyRSRV.GeoAreaCode = 740
                    MyRSRV.SubAreaCode = 740
                Case 60 To 72.99999D
                    MyRSRV.SeismicRegion = 33 '3.3-Seychelles
                    MyRSRV.GeoAreaCode = 417
                    MyRSRV.SubAreaCode = 417
                ' Region 26 covers 73 to 89.99999 with two codes, 314 and then 319 from 81.
                Case 73 To 80.99999D
                    MyRSRV.SeismicRegion = 26 '2.6_Northumberland
                    MyRSRV.GeoAreaCode = 314
                    MyRSRV.SubAreaCode = 314
                Case 81 To 89.99999D
                    MyRSRV.SeismicRegion = 26 '2.6-Northumberland
                    MyRSRV.GeoAreaCode = 319
                    MyRSRV.SubAreaCode = 319
                ' In this table, region 46 and code 703 come only from this range.
                Case 90 To 96.99999D
                    MyRSRV.SeismicRegion = 46 '4.6_Sunda
                    MyRSRV.GeoAreaCode = 703
                    MyRSRV.SubAreaCode = 703
                ' Region 25 covers 97 to 116.99999 in five ranges, with codes 298, 733, 735, 736
                ' and 301.
                Case 97 To 98.99999D
                    MyRSRV.SeismicRegion = 25 '2.5-Sulu
                    MyRSRV.GeoAreaCode = 298
                    MyRSRV.SubAreaCode = 298
                Case 99 To 102.99999D
                    MyRSRV.SeismicRegion = 25 '2.5_Sulu
                    MyRSRV.GeoAreaCode = 733
                    MyRSRV.SubAreaCode = 733
                Case 103 To 107.99999D
                    MyRSRV.SeismicRegion = 25 '2.5-Sulu
                    MyRSRV.GeoAreaCode = 735
                    MyRSRV.SubAreaCode = 735
                Case 108 To 109.99999D
                    MyRSRV.SeismicRegion = 25 'O.5-Sulu
                    MyRSRV.GeoAreaCode = 736
                    MyRSRV.SubAreaCode = 736
                Case 110 To 116.99999D
                    MyRSRV.SeismicRegion = 25 '2.5-Sulu
                    MyRSRV.GeoAreaCode = 301
                    MyRSRV.SubAreaCode = 301
                ' Region 22 covers 117 to 130.99999. Code 248 is used both here and for 125 to
                ' 127.99999, with 250 and 249 in between.
                Case 117 To 119.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 248
                    MyRSRV.SubAreaCode = 248
                Case 120 To 121.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 250
                    MyRSRV.SubAreaCode = 250
                Case 122 To 124.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 249
                    MyRSRV.SubAreaCode = 249
                Case 125 To 127.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 248
                    MyRSRV.SubAreaCode = 248
                Case 128 To 130.99999D
                    MyRSRV.SeismicRegion = 22 '2.2- Western Australia
                    MyRSRV.GeoAreaCode = 260
                    MyRSRV.SubAreaCode = 260
                ' From here to 149.99999 the region changes every few degrees: 20, 18, 17, 18, 17,
                ' 18. Regions 17 and 18 therefore each appear in more than one separate range.
                Case 131 To 136.99999D
                    MyRSRV.SeismicRegion = 20 '2.0_quesland
                    MyRSRV.GeoAreaCode = 241
                    MyRSRV.SubAreaCode = 241
                Case 137 To 140.99999D
                    MyRSRV.SeismicRegion = 18 '1.8_South Eastern Australian
                    MyRSRV.GeoAreaCode = 214
                    MyRSRV.SubAreaCode = 214
                ' The two region-17 ranges, 141 to 143.99999 and 146 to 147.99999, share code 210.
                ' The region-18 ranges around them each get a different code: 214, 216 and 215.
                Case 141 To 143.99999D
                    MyRSRV.SeismicRegion = 17 'Ll. 7- Macquarie
                    MyRSRV.GeoAreaCode = 210
                    MyRSRV.SubAreaCode = 210
                Case 144 To 145.99999D
                    MyRSRV.SeismicRegion = 18 '1.8_South Eastern Australian
                    MyRSRV.GeoAreaCode = 216
                    MyRSRV.SubAreaCode = 216
                Case 146 To 147.99999D
                    MyRSRV.SeismicRegion = 17 'Ll. 7- Macquarie
                    MyRSRV.GeoAreaCode = 210
                    MyRSRV.SubAreaCode = 210
                Case 148 To 149.99999D
                    MyRSRV.SeismicRegion = 18 '1.8_South Eastern Australian
                    MyRSRV.GeoAreaCode = 215
                    MyRSRV.SubAreaCode = 215
                ' From 150 the table returns to region 39 and code 611, the same pair given for
                ' -180 to -120.00001, so both ends of the longitude scale share this result.
                Case 150 To 158.99999D
                    MyRSRV.SeismicRegion = 39 '0.39- Aleutian Islands
                    MyRSRV.GeoAreaCode = 611
                    MyRSRV.SubAreaCode = 611
                ' This Case has no upper limit, unlike the lower limit at -180. Any longitude of
                ' 159 or more matches, including values above 180, and gets region 39 and 615.
                Case Is >= 159
                    MyRSRV.SeismicRegion = 39 ' 0.39- Aleutian Islands
                    MyRSRV.GeoAreaCode = 615
                    MyRSRV.SubAreaCode = 615
            End Select

        Else 'GLRegions = True

            ' The Cases below repeat the plain table's ranges and seismic regions exactly; only
            ' the two code fields differ. When a range or code changes in one table, the matching
            ' Case in the other must change with it. The relation between the tables must also
            ' hold, so that GeoAreaCode divided by 10 and SubAreaCode divided by 100 both give
            ' back the plain code.
            Select Case Lon
                ' Trace: Lon = -150 gives region 39, GeoAreaCode 6110 and SubAreaCode 61101,
                ' against 611 in both fields from the plain table.
                Case -180 To -120.00001D
                    MyRSRV.SeismicRegion = 39 ' 0.39-Aleutian Islands
                    MyRSRV.GeoAreaCode = 6110
                    MyRSRV.SubAreaCode = 61101
                Case -120 To -113.00001D
                    MyRSRV.SeismicRegion = 44 'OS South of 55 Degree
                    MyRSRV.GeoAreaCode = 6930
                    MyRSRV.SubAreaCode = 69301
                ' Plain 63 becomes 630 and 6301. Two-digit plain codes give three-digit
                ' GeoAreaCodes, the same length as plain codes such as 611, so code length alone
                ' does not show which table produced a value.
                Case -113 To -106.00001D
                    MyRSRV.SeismicRegion = 5 'O.5-Columbia
                    MyRSRV.GeoAreaCode = 630
                    MyRSRV.SubAreaCode = 6301
                ' Plain 730 becomes 7300 and 73001 here.
                Case -106 To -104.00001D
                    MyRSRV.SeismicRegion = 5 'O.5-Columbia
                    MyRSRV.GeoAreaCode = 7300
                    MyRSRV.SubAreaCode = 73001
                Case -104 To -98.00001D
                    MyRSRV.SeismicRegion = 5 'O.5-Columbia
                    MyRSRV.GeoAreaCode = 650
                    MyRSRV.SubAreaCode = 6501
                Case -98 To -96.00001D
                    MyRSRV.SeismicRegion = 5 '0.5-Columbia
                    MyRSRV.GeoAreaCode = 670
                    MyRSRV.SubAreaCode = 6701
                Case -96 To -92.00001D
                    MyRSRV.SeismicRegion = 5 '0.5-Columbia
                    MyRSRV.GeoAreaCode = 680
                    MyRSRV.SubAreaCode = 6801
                Case -92 To -90.00001D
                    MyRSRV.SeismicRegion = 5 '0.5-Columbia
                    MyRSRV.GeoAreaCode = 710
                    MyRSRV.SubAreaCode = 7101
                Case -90 To -88.00001D
                    MyRSRV.SeismicRegion = 6 '0.6_Blair
                    ' Extended 730 here comes from plain 73. It equals the plain GeoAreaCode 730
                    ' returned for -106 to -104, so a code can only be read correctly together
                    ' with the GLRegions value that produced it.
                    MyRSRV.GeoAreaCode = 730
                    ' SubAreaCode 7301 differs from the 73001 of the -106 to -104 range, so within
                    ' this table the two ranges remain distinct in both fields.
                    MyRSRV.SubAreaCode = 7301
                Case -88 To -87.00001D
                    MyRSRV.SeismicRegion = 6 '0.6-Blair
                    MyRSRV.GeoAreaCode = 720
                    MyRSRV.SubAreaCode = 7201
                Case -87 To -83.00001D
                    MyRSRV.SeismicRegion = 6 '0.6-Blair
                    MyRSRV.GeoAreaCode = 750
                    MyRSRV.SubAreaCode = 7501
                Case -83 To -63.00001D
                    MyRSRV.SeismicRegion = 7 'O.7-Cameron
                    MyRSRV.GeoAreaCode = 940
                    MyRSRV.SubAreaCode = 9401
                Case -63 To -59.00001D
                    MyRSRV.SeismicRegion = 7 '0.7_Cameron
                    MyRSRV.GeoAreaCode = 950
                    MyRSRV.SubAreaCode = 9501
                ' As in the plain table, 4020 and 40201 appear for both -59 to -48.00001 and -43
                ' to -18.00001, with 4030 and 40301 between them.
                Case -59 To -48.00001D
                    MyRSRV.SeismicRegion = 32 '3.2-Society Islands
                    MyRSRV.GeoAreaCode = 4020
                    MyRSRV.SubAreaCode = 40201
                Case -48 To -43.00001D
                    MyRSRV.SeismicRegion = 32 '3.2-Society Islands
                    MyRSRV.GeoAreaCode = 4030
                    MyRSRV.SubAreaCode = 40301
                Case -43 To -18.00001D
                    MyRSRV.SeismicRegion = 32 '3.2-Society Islands
                    MyRSRV.GeoAreaCode = 4020
                    MyRSRV.SubAreaCode = 40201
                Case -18 To -12.00001D
                    MyRSRV.SeismicRegion = 37 '3.7_India
                    MyRSRV.GeoAreaCode = 7460
                    MyRSRV.SubAreaCode = 74601
                Case -12 To -3.00001D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 7450
                    MyRSRV.SubAreaCode = 74501
                ' Trace: Lon = 0 falls in -3 to 0.99999 and gives 37, 7510 and 75101. Lon = 1
                ' moves to the next range and gives 7540 and 75401.
                Case -3 To 0.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 7510
                    MyRSRV.SubAreaCode = 75101
                Case 1 To 3.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 7540
                    MyRSRV.SubAreaCode = 75401
                Case 4 To 6.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 7550
                    MyRSRV.SubAreaCode = 75501
                ' Same pair as the 1 to 3.99999 range, 7540 and 75401, matching the repeated 754
                ' in the plain table.
                Case 7 To 11.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 7540
                    MyRSRV.SubAreaCode = 75401
                Case 12 To 21.99999D
                    MyRSRV.SeismicRegion = 37 '3.7_India
                    MyRSRV.GeoAreaCode = 5560
                    MyRSRV.SubAreaCode = 55601
                Case 22 To 35.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 5570
                    MyRSRV.SubAreaCode = 55701
                Case 36 To 42.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 5580
                    MyRSRV.SubAreaCode = 55801
                Case 43 To 47.99999D
                    MyRSRV.SeismicRegion = 37 '3.7-India
                    MyRSRV.GeoAreaCode = 5550
                    MyRSRV.SubAreaCode = 55501
                Case 48 To 51.99999D
                    MyRSRV.SeismicRegion = 33 '3.3-Seychelles
                    MyRSRV.GeoAreaCode = 4150
                    MyRSRV.SubAreaCode = 41501
                Case 52 To 56.99999D
                    MyRSRV.SeismicRegion = 33 '3.3_Seychelles
                    MyRSRV.GeoAreaCode = 4160
                    MyRSRV.SubAreaCode = 41601
                ' Plain 740 becomes 7400 and 74001, while its neighbours 415 to 417 become 4150 to
                ' 4170.
                Case 57 To 59.99999D
                    MyRSRV.SeismicRegion = 33 '3.3- Seychelles
                    MyRSRV.GeoAreaCode = 7400
                    MyRSRV.SubAreaCode = 74001
                Case 60 To 72.99999D
                    MyRSRV.SeismicRegion = 33 '3.3-Seychelles
                    MyRSRV.GeoAreaCode = 4170
                    MyRSRV.SubAreaCode = 41701
                Case 73 To 80.99999D
                    MyRSRV.SeismicRegion = 26 '2.6_Northumberland
                    MyRSRV.GeoAreaCode = 3140
                    MyRSRV.SubAreaCode = 31401
                Case 81 To 89.99999D
                    MyRSRV.SeismicRegion = 26 '2.6-Northumberland
                    MyRSRV.GeoAreaCode = 3190
                    MyRSRV.SubAreaCode = 31901
                ' Trace: Lon = 95 gives region 46, 7030 and 70301.
                Case 90 To 96.99999D
                    MyRSRV.SeismicRegion = 46 '4.6_Sunda
                    MyRSRV.GeoAreaCode = 7030
                    MyRSRV.SubAreaCode = 70301
                Case 97 To 98.99999D
                    MyRSRV.SeismicRegion = 25 '2.5-Sulu
                    MyRSRV.GeoAreaCode = 2980
                    MyRSRV.SubAreaCode = 29801
                Case 99 To 102.99999D
                    MyRSRV.SeismicRegion = 25 '2.5_Sulu
                    MyRSRV.GeoAreaCode = 7330
                    MyRSRV.SubAreaCode = 73301
                Case 103 To 107.99999D
                    MyRSRV.SeismicRegion = 25 '2.5-Sulu
                    MyRSRV.GeoAreaCode = 7350
                    MyRSRV.SubAreaCode = 73501
                Case 108 To 109.99999D
                    MyRSRV.SeismicRegion = 25 'O.5-Sulu
                    MyRSRV.GeoAreaCode = 7360
                    MyRSRV.SubAreaCode = 73601
                Case 110 To 116.99999D
                    MyRSRV.SeismicRegion = 25 '2.5-Sulu
                    MyRSRV.GeoAreaCode = 3010
                    MyRSRV.SubAreaCode = 30101
                Case 117 To 119.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 2480
                    MyRSRV.SubAreaCode = 24801
                Case 120 To 121.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 2500
                    MyRSRV.SubAreaCode = 25001
                Case 122 To 124.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 2490
                    MyRSRV.SubAreaCode = 24901
                ' This range shares 2480 and 24801 with 117 to 119.99999.
                Case 125 To 127.99999D
                    MyRSRV.SeismicRegion = 22 '2.2-Western Australia
                    MyRSRV.GeoAreaCode = 2480
                    MyRSRV.SubAreaCode = 24801
                Case 128 To 130.99999D
                    MyRSRV.SeismicRegion = 22 '2.2- Western Australia
                    MyRSRV.GeoAreaCode = 2600
                    MyRSRV.SubAreaCode = 26001
                Case 131 To 136.99999D
                    MyRSRV.SeismicRegion = 20 '2.0_quesland
                    MyRSRV.GeoAreaCode = 2410
                    MyRSRV.SubAreaCode = 24101
                Case 137 To 140.99999D
                    MyRSRV.SeismicRegion = 18 '1.8_South Eastern Australian
                    MyRSRV.GeoAreaCode = 2140
                    MyRSRV.SubAreaCode = 21401
                ' The region-17 ranges again share one code pair, 2100 and 21001, at 141 and at
                ' 146.
                Case 141 To 143.99999D
                    MyRSRV.SeismicRegion = 17 'Ll. 7- Macquarie
                    MyRSRV.GeoAreaCode = 2100
                    MyRSRV.SubAreaCode = 21001
                Case 144 To 145.99999D
                    MyRSRV.SeismicRegion = 18 '1.8_South Eastern Australian
                    MyRSRV.GeoAreaCode = 2160
                    MyRSRV.SubAreaCode = 21601
                Case 146 To 147.99999D
                    MyRSRV.SeismicRegion = 17 'Ll. 7- Macquarie
                    MyRSRV.GeoAreaCode = 2100
                    MyRSRV.SubAreaCode = 21001
                Case 148 To 149.99999D
                    MyRSRV.SeismicRegion = 18 '1.8_South Eastern Australian
                    MyRSRV.GeoAreaCode = 2150
                    MyRSRV.SubAreaCode = 21501
                ' Returns to 6110 and 61101, matching the -180 to -120.00001 range at the start of
                ' this table.
                Case 150 To 158.99999D
                    MyRSRV.SeismicRegion = 39 '0.39- Aleutian Islands
                    MyRSRV.GeoAreaCode = 6110
                    MyRSRV.SubAreaCode = 61101
                ' Any Lon of 159 or more, including values above 180, gets 6150 and 61501.
                Case Is >= 159
                    MyRSRV.SeismicRegion = 39 ' 0.39- Aleutian Islands
                    MyRSRV.GeoAreaCode = 6150
                    MyRSRV.SubAreaCode = 61501
            End Select

        End If

        ' The return value is never Nothing, since MyRSRV is created at the top. Callers must read
        ' its fields to tell a longitude that matched no Case from one that did.
        Return MyRSRV

    End Function

End Class
