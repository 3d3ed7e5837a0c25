' Looks up a Decimal longitude and returns a RegionCodes value holding a seismic region, a
' geographic area code and a sub-area code. Control passes through two nested Select Case blocks.
' The outer block picks a table from the GLRegions flag, and the inner block tests Lon against
' fixed longitude bands; the one band that matches sets all three fields. Nothing is kept between
' calls, so calls may come in any order, and each call builds and returns its own RegionCodes.
Option Strict Off
Option Explicit On

Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude to a seismic region plus a geographic area code and sub-area code. The
    ''' longitude axis is split into fixed bands, and the first band that contains Lon decides all
    ''' three values. The GLRegions flag picks between two tables that share the same bands and the same
    ''' regions, differing only in the form of the codes.
    ''' </summary>
    Private Function N090To095(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' The function name doubles as the return variable, so every field assignment below lands
        ' on this RegionCodes value. If Lon matches no Case, the fields keep whatever New
        ' RegionCodes gave them and that value is returned as is. This happens below -180, and
        ' also for a Lon lying strictly between a band's top and the next band's start, such as
        ' -0.000005.
        N090To095 = New RegionCodes
        ' Option Strict Off lets the Boolean GLRegions be compared with the literal 0. False equals 0
        ' and takes the basic table below. True matches no Case and falls to Case Else, the
        ' detailed table.
        Select Case GLRegions
            ' Basic table: in every band the GeoAreaCode and SubAreaCode hold the same number, so
            ' on this path the sub-area adds nothing beyond the area code.
            Case 0
                ' No two bands overlap, so at most one Case can match, and reordering the Cases
                ' would change no result. Each whole-degree edge belongs to the band east of it.
                ' For example, Lon = -120 fails the first Case, whose top is -120.00001, and lands
                ' in -120 To -110.00001.
                Select Case Lon
                    ' The D suffix makes each bound a Decimal literal, like Lon, so each test is
                    ' an exact decimal comparison without Double rounding. Each band's top is the
                    ' next band's start minus 0.00001: here -120 - 0.00001 = -120.00001.
                    Case -180 To -120.00001D
                        N090To095.SeismicRegion = 39
                        N090To095.GeoAreaCode = 611
                        N090To095.SubAreaCode = 611
                    ' Region 44 with code 693 appears here and again at -95 To -92.00001, with
                    ' region 5 bands between them. A region or code therefore does not name one
                    ' contiguous band, and edits must touch both places.
                    Case -120 To -110.00001D
                        N090To095.SeismicRegion = 44
                        N090To095.GeoAreaCode = 693
                        N090To095.SubAreaCode = 693
                    Case -110 To -106.00001D
                        N090To095.SeismicRegion = 5
                        N090To095.GeoAreaCode = 63
                        N090To095.SubAreaCode = 63
                    ' The region stays 5 from -110 through -95.00001 while the area code goes 63,
                    ' then 730 for this band, then back to 63. Only the code marks this middle
                    ' band.
                    Case -106 To -100.00001D
                        N090To095.SeismicRegion = 5
                        N090To095.GeoAreaCode = 730
                        N090To095.SubAreaCode = 730
                    Case -100 To -95.00001D
                        N090To095.SeismicRegion = 5
                        N090To095.GeoAreaCode = 63
                        N090To095.SubAreaCode = 63
                    ' Worked trace: Lon = -94.5 fails every earlier Case, fits -95 To -92.00001
                    ' and returns region 44 with 693 in both code fields.
                    Case -95 To -92.00001D
                        N090To095.SeismicRegion = 44
                        N090To095.GeoAreaCode = 693
                        N090To095.SubAreaCode = 693
                    ' Region 6 runs from -92 through -78.00001 and splits into five bands, coded
                    ' 76, 77, 78, 80 and 81 in turn.
                    Case -92 To -88.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 76
                        N090To095.SubAreaCode = 76
                    Case -88 To -85.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 77
                        N090To095.SubAreaCode = 77
                    Case -85 To -83.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 78
                        N090To095.SubAreaCode = 78
                    ' A one-degree band: -83 itself matches here, while -82 already belongs to the
                    ' next band.
                    Case -83 To -82.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 80
                        N090To095.SubAreaCode = 80
                    Case -82 To -78.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 81
                        N090To095.SubAreaCode = 81
                    Case -78 To -75.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 96
                        N090To095.SubAreaCode = 96
                    Case -75 To -73.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 99
                        N090To095.SubAreaCode = 99
                    Case -73 To -72.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 101
                        N090To095.SubAreaCode = 101
                    ' Inside region 7, code 101 covers -73 To -72.00001 and -71 To -63.00001, and
                    ' this one-degree band with code 100 sits between them.
                    Case -72 To -71.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 100
                        N090To095.SubAreaCode = 100
                    Case -71 To -63.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 101
                        N090To095.SubAreaCode = 101
                    Case -63 To -60.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 97
                        N090To095.SubAreaCode = 97
                    ' Region 32 spans -60 through -18.00001 with codes 402, 406 and 402 again, so
                    ' 406 appears only from -44 to -35.00001.
                    Case -60 To -44.00001D
                        N090To095.SeismicRegion = 32
                        N090To095.GeoAreaCode = 402
                        N090To095.SubAreaCode = 402
                    Case -44 To -35.00001D
                        N090To095.SeismicRegion = 32
                        N090To095.GeoAreaCode = 406
                        N090To095.SubAreaCode = 406
                    Case -35 To -18.00001D
                        N090To095.SeismicRegion = 32
                        N090To095.GeoAreaCode = 402
                        N090To095.SubAreaCode = 402
                    ' Region 37 runs unbroken from -18 to 46.99999, across zero, while its area
                    ' code changes band by band.
                    Case -18 To -15.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 561
                        N090To095.SubAreaCode = 561
                    Case -15 To -13.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 747
                        N090To095.SubAreaCode = 747
                    Case -13 To -11.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 748
                        N090To095.SubAreaCode = 748
                    Case -11 To -8.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 747
                        N090To095.SubAreaCode = 747
                    Case -8 To -3.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 750
                        N090To095.SubAreaCode = 750
                    ' The last negative band stops at -0.00001, so Lon = 0 is not in it.
                    Case -3 To -0.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 752
                        N090To095.SubAreaCode = 752
                    ' The first positive band starts at 0, so Lon = 0 returns code 753. From here
                    ' on, tops end in .99999, because the next start minus 0.00001 is, for
                    ' example, 3 - 0.00001 = 2.99999.
                    Case 0 To 2.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 753
                        N090To095.SubAreaCode = 753
                    Case 3 To 11.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 755
                        N090To095.SubAreaCode = 755
                    Case 12 To 20.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 556
                        N090To095.SubAreaCode = 556
                    Case 21 To 22.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 564
                        N090To095.SubAreaCode = 564
                    Case 23 To 33.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 557
                        N090To095.SubAreaCode = 557
                    Case 34 To 43.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 558
                        N090To095.SubAreaCode = 558
                    Case 44 To 46.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 560
                        N090To095.SubAreaCode = 560
                    ' Region 33 starts here and is interrupted by region 26 at 76 To 79.99999. It
                    ' resumes for 80 To 81.99999 (code 424) before region 26 returns at 82.
                    Case 47 To 50.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 419
                        N090To095.SubAreaCode = 419
                    Case 51 To 53.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 420
                        N090To095.SubAreaCode = 420
                    Case 54 To 60.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 421
                        N090To095.SubAreaCode = 421
                    Case 61 To 70.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 417
                        N090To095.SubAreaCode = 417
                    Case 71 To 75.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 418
                        N090To095.SubAreaCode = 418
                    ' Lon = 76 exactly gives region 26 and code 314, while 75.99999 still gives
                    ' region 33 and code 418.
                    Case 76 To 79.99999D
                        N090To095.SeismicRegion = 26
                        N090To095.GeoAreaCode = 314
                        N090To095.SubAreaCode = 314
                    Case 80 To 81.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 424
                        N090To095.SubAreaCode = 424
                    Case 82 To 89.99999D
                        N090To095.SeismicRegion = 26
                        N090To095.GeoAreaCode = 319
                        N090To095.SubAreaCode = 319
                    ' Region 46 covers 90 through 103.99999 with codes 704, 707 and 708.
                    Case 90 To 97.99999D
                        N090To095.SeismicRegion = 46
                        N090To095.GeoAreaCode = 704
                        N090To095.SubAreaCode = 704
                    Case 98 To 99.99999D
                        N090To095.SeismicRegion = 46
                        N090To095.GeoAreaCode = 707
                        N090To095.SubAreaCode = 707
                    Case 100 To 103.99999D
                        N090To095.SeismicRegion = 46
                        N090To095.GeoAreaCode = 708
                        N090To095.SubAreaCode = 708
                    Case 104 To 107.99999D
                        N090To095.SeismicRegion = 25
                        N090To095.GeoAreaCode = 736
                        N090To095.SubAreaCode = 736
                    Case 108 To 116.99999D
                        N090To095.SeismicRegion = 25
                        N090To095.GeoAreaCode = 301
                        N090To095.SubAreaCode = 301
                    ' Region 22 covers 117 through 130.99999 in six bands. Their codes do not rise
                    ' with longitude: 248 sits between 259 and 260.
                    Case 117 To 118.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 252
                        N090To095.SubAreaCode = 252
                    Case 119 To 121.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 253
                        N090To095.SubAreaCode = 253
                    Case 122 To 123.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 257
                        N090To095.SubAreaCode = 257
                    Case 124 To 126.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 259
                        N090To095.SubAreaCode = 259
                    ' A one-degree band: only Lon from 127 up to 127.99999 gets code 248.
                    Case 127 To 127.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 248
                        N090To095.SubAreaCode = 248
                    Case 128 To 130.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 260
                        N090To095.SubAreaCode = 260
                    ' This is the only band for region 17, covering 131 through 141.99999 with
                    ' code 209.
                    Case 131 To 141.99999D
                        N090To095.SeismicRegion = 17
                        N090To095.GeoAreaCode = 209
                        N090To095.SubAreaCode = 209
                    ' Region 39 occurs at both ends of the axis, here and in the first Case from
                    ' -180, each time with a different code.
                    Case 142 To 158.99999D
                        N090To095.SeismicRegion = 39
                        N090To095.GeoAreaCode = 614
                        N090To095.SubAreaCode = 614
                    ' This Case has no upper bound, so any Lon of 159 or more, including values
                    ' above 180, gets region 39 and code 615. Example: Lon = 170.5 returns 39,
                    ' 615, 615.
                    Case Is >= 159
                        N090To095.SeismicRegion = 39
                        N090To095.GeoAreaCode = 615
                        N090To095.SubAreaCode = 615
                End Select
            ' Detailed table: same bands and regions as the basic table. Here GeoAreaCode is the
            ' basic code times 10, and SubAreaCode is the basic code times 100 plus 1. Example:
            ' basic 611 becomes 6110 and 61101.
            Case Else
                ' Any change to a band edge or region here has to be mirrored in the basic table
                ' above. Otherwise the two GLRegions settings will return different regions for
                ' the same Lon.
                Select Case Lon
                    ' Worked trace: Lon = -150 fits this first band and returns 39, 6110, 61101,
                    ' where the basic table gives 39, 611, 611.
                    Case -180 To -120.00001D
                        N090To095.SeismicRegion = 39
                        N090To095.GeoAreaCode = 6110
                        N090To095.SubAreaCode = 61101
                    Case -120 To -110.00001D
                        N090To095.SeismicRegion = 44
                        N090To095.GeoAreaCode = 6930
                        N090To095.SubAreaCode = 69301
                    ' Two-digit basic codes give shorter results. Basic 63 becomes 630 and 6301 (3
                    ' and 4 digits), while three-digit codes such as 693 give 4 and 5 digits, so
                    ' code length varies in this table.
                    Case -110 To -106.00001D
                        N090To095.SeismicRegion = 5
                        N090To095.GeoAreaCode = 630
                        N090To095.SubAreaCode = 6301
                    ' The 730 band between the two 63 bands keeps the same derivation: 7300 and
                    ' 73001.
                    Case -106 To -100.00001D
                        N090To095.SeismicRegion = 5
                        N090To095.GeoAreaCode = 7300
                        N090To095.SubAreaCode = 73001
                    Case -100 To -95.00001D
                        N090To095.SeismicRegion = 5
                        N090To095.GeoAreaCode = 630
                        N090To095.SubAreaCode = 6301
                    Case -95 To -92.00001D
                        N090To095.SeismicRegion = 44
                        N090To095.GeoAreaCode = 6930
                        N090To095.SubAreaCode = 69301
                    Case -92 To -88.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 760
                        N090To095.SubAreaCode = 7601
                    Case -88 To -85.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 770
                        N090To095.SubAreaCode = 7701
                    Case -85 To -83.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 780
                        N090To095.SubAreaCode = 7801
                    Case -83 To -82.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 800
                        N090To095.SubAreaCode = 8001
                    Case -82 To -78.00001D
                        N090To095.SeismicRegion = 6
                        N090To095.GeoAreaCode = 810
                        N090To095.SubAreaCode = 8101
                    Case -78 To -75.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 960
                        N090To095.SubAreaCode = 9601
                    Case -75 To -73.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 990
                        N090To095.SubAreaCode = 9901
                    ' Basic 101 becomes 1010 and 10101, so the detailed codes repeat in the same
                    ' non-adjacent bands as the basic ones.
                    Case -73 To -72.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 1010
                        N090To095.SubAreaCode = 10101
                    ' Basic 100 becomes 1000 and 10001, a one-degree band between the two 1010
                    ' bands.
                    Case -72 To -71.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 1000
                        N090To095.SubAreaCode = 10001
                    Case -71 To -63.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 1010
                        N090To095.SubAreaCode = 10101
                    Case -63 To -60.00001D
                        N090To095.SeismicRegion = 7
                        N090To095.GeoAreaCode = 970
                        N090To095.SubAreaCode = 9701
                    Case -60 To -44.00001D
                        N090To095.SeismicRegion = 32
                        N090To095.GeoAreaCode = 4020
                        N090To095.SubAreaCode = 40201
                    Case -44 To -35.00001D
                        N090To095.SeismicRegion = 32
                        N090To095.GeoAreaCode = 4060
                        N090To095.SubAreaCode = 40601
                    Case -35 To -18.00001D
                        N090To095.SeismicRegion = 32
                        N090To095.GeoAreaCode = 4020
                        N090To095.SubAreaCode = 40201
                    Case -18 To -15.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 5610
                        N090To095.SubAreaCode = 56101
                    Case -15 To -13.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7470
                        N090To095.SubAreaCode = 74701
                    Case -13 To -11.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7480
                        N090To095.SubAreaCode = 74801
                    Case -11 To -8.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7470
                        N090To095.SubAreaCode = 74701
                    Case -8 To -3.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7500
                        N090To095.SubAreaCode = 75001
                    Case -3 To -0.00001D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7520
                        N090To095.SubAreaCode = 75201
                    ' Lon = 0 lands here and returns 37, 7530, 75301, from basic 753 by the
                    ' times-10 and times-100-plus-1 rule.
                    Case 0 To 2.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7530
                        N090To095.SubAreaCode = 75301
                    Case 3 To 11.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 7550
                        N090To095.SubAreaCode = 75501
                    Case 12 To 20.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 5560
                        N090To095.SubAreaCode = 55601
                    Case 21 To 22.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 5640
                        N090To095.SubAreaCode = 56401
                    Case 23 To 33.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 5570
                        N090To095.SubAreaCode = 55701
                    Case 34 To 43.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 5580
                        N090To095.SubAreaCode = 55801
                    Case 44 To 46.99999D
                        N090To095.SeismicRegion = 37
                        N090To095.GeoAreaCode = 5600
                        N090To095.SubAreaCode = 56001
                    Case 47 To 50.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 4190
                        N090To095.SubAreaCode = 41901
                    Case 51 To 53.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 4200
                        N090To095.SubAreaCode = 42001
                    Case 54 To 60.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 4210
                        N090To095.SubAreaCode = 42101
                    Case 61 To 70.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 4170
                        N090To095.SubAreaCode = 41701
                    Case 71 To 75.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 4180
                        N090To095.SubAreaCode = 41801
                    ' Lon = 76 gives region 26 with 3140 and 31401, matching the basic table's
                    ' 314.
                    Case 76 To 79.99999D
                        N090To095.SeismicRegion = 26
                        N090To095.GeoAreaCode = 3140
                        N090To095.SubAreaCode = 31401
                    Case 80 To 81.99999D
                        N090To095.SeismicRegion = 33
                        N090To095.GeoAreaCode = 4240
                        N090To095.SubAreaCode = 42401
                    Case 82 To 89.99999D
                        N090To095.SeismicRegion = 26
                        N090To095.GeoAreaCode = 3190
                        N090To095.SubAreaCode = 31901
                    Case 90 To 97.99999D
                        N090To095.SeismicRegion = 46
                        N090To095.GeoAreaCode = 7040
                        N090To095.SubAreaCode = 70401
                    Case 98 To 99.99999D
                        N090To095.SeismicRegion = 46
                        N090To095.GeoAreaCode = 7070
                        N090To095.SubAreaCode = 70701
                    Case 100 To 103.99999D
                        N090To095.SeismicRegion = 46
                        N090To095.GeoAreaCode = 7080
                        N090To095.SubAreaCode = 70801
                    Case 104 To 107.99999D
                        N090To095.SeismicRegion = 25
                        N090To095.GeoAreaCode = 7360
                        N090To095.SubAreaCode = 73601
                    Case 108 To 116.99999D
                        N090To095.SeismicRegion = 25
                        N090To095.GeoAreaCode = 3010
                        N090To095.SubAreaCode = 30101
                    Case 117 To 118.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 2520
                        N090To095.SubAreaCode = 25201
                    Case 119 To 121.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 2530
                        N090To095.SubAreaCode = 25301
                    Case 122 To 123.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 2570
                        N090To095.SubAreaCode = 25701
                    Case 124 To 126.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 2590
                        N090To095.SubAreaCode = 25901
                    ' A one-degree band, as in the basic table: 127 up to 127.99999 gives 2480 and
                    ' 24801.
                    Case 127 To 127.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 2480
                        N090To095.SubAreaCode = 24801
                    Case 128 To 130.99999D
                        N090To095.SeismicRegion = 22
                        N090To095.GeoAreaCode = 2600
                        N090To095.SubAreaCode = 26001
                    ' Region 17 appears only here, with 2090 and 20901 derived from basic 209.
                    Case 131 To 141.99999D
                        N090To095.SeismicRegion = 17
                        N090To095.GeoAreaCode = 2090
                        N090To095.SubAreaCode = 20901
                    Case 142 To 158.99999D
                        N090To095.SeismicRegion = 39
                        N090To095.GeoAreaCode = 6140
                        N090To095.SubAreaCode = 61401
                    ' This Case again has no upper bound. Lon = 159 exactly, or anything larger,
                    ' returns 39, 6150, 61501.
                    Case Is >= 159
                        N090To095.SeismicRegion = 39
                        N090To095.GeoAreaCode = 6150
                        N090To095.SubAreaCode = 61501
                End Select
        End Select
    End Function

End Class
