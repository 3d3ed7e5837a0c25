' Classifies a longitude into three integer codes, returned together in a RegionCodes object: a
' seismic region, a geographic area code and a sub-area code. The single method first truncates
' the longitude to five decimal places. It then walks one of two parallel Select Case tables,
' whose rows are contiguous longitude ranges running west to east from -180. The Boolean argument
' only chooses which table is read. No fields of the class are read or written here, so calls need
' no particular order and each result depends only on the two arguments.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code. GLRegions picks
    ''' the coding: False gives the plain codes and True gives the extended ones. The longitude
    ''' breakpoints and the seismic regions are the same in both branches, so a change to one table
    ''' must be copied into the other.
    ''' </summary>
    Private Function N095To100(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' For every truncated Lon of -180 or more, exactly one Case in the chosen branch matches,
        ' because each range starts 0.00001 above where the previous one ended. All three fields
        ' are therefore assigned once and never overwritten.
        Dim aRsrv As New RegionCodes
        ' The longitude is cut to five decimals toward the west, so that it lands in one range.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D
        ' In this branch every Case writes the same number into GeoAreaCode and SubAreaCode, so
        ' the two fields carry identical values in the plain coding.
        If Not GLRegions Then
            ' Cases are tested top to bottom and the first match runs. Each To range includes both
            ' of its ends, and Decimal values compare exactly. A breakpoint therefore belongs to
            ' the range it opens: Lon = -120 matches -120 To -110.00001 and yields region 44 and
            ' code 693, not the row above.
            Select Case Lon
                ' Nothing matches a longitude below -180. The fields are then left unset by this
                ' method, and the caller gets back an RegionCodes holding only what New RegionCodes put there.
                Case -180D To -120.00001D
                    ' Seismic region 39 appears both here at the western end and again from 142
                    ' eastward, with different area codes (611 here, 614 and 615 there). The
                    ' region alone does not tell which end of the table a longitude came from.
                    aRsrv.SeismicRegion = 39
                    aRsrv.GeoAreaCode = 611
                    aRsrv.SubAreaCode = 611
                ' The upper bounds stop 0.00001 short of the next breakpoint. A longitude with
                ' more than five decimals that lands in that sliver, such as -120.000005, has
                ' already been cut to -120.00001 and so matches the range west of the breakpoint.
                Case -120D To -110.00001D
                    aRsrv.SeismicRegion = 44
                    aRsrv.GeoAreaCode = 693
                    aRsrv.SubAreaCode = 693
                ' Code 63 is used for two separate ranges, this one and -100 To -95.00001, with
                ' 730 between them. The two rows are independent, so changing the code for one
                ' range does not change the other, and they cannot be merged into a single Case.
                Case -110D To -106.00001D
                    aRsrv.SeismicRegion = 5
                    aRsrv.GeoAreaCode = 63
                    aRsrv.SubAreaCode = 63
                Case -106D To -100.00001D
                    aRsrv.SeismicRegion = 5
                    aRsrv.GeoAreaCode = 730
                    aRsrv.SubAreaCode = 730
                Case -100D To -95.00001D
                    aRsrv.SeismicRegion = 5
                    aRsrv.GeoAreaCode = 63
                    aRsrv.SubAreaCode = 63
                ' Region 44 and code 693 repeat the values of the -120 To -110.00001 row, after
                ' three rows of region 5 in between.
                Case -95D To -92.00001D
                    aRsrv.SeismicRegion = 44
                    aRsrv.GeoAreaCode = 693
                    aRsrv.SubAreaCode = 693
                Case -92D To -88.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 76
                    aRsrv.SubAreaCode = 76
                Case -88D To -85.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 77
                    aRsrv.SubAreaCode = 77
                Case -85D To -83.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 78
                    aRsrv.SubAreaCode = 78
                Case -83D To -82.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 80
                    aRsrv.SubAreaCode = 80
                Case -82D To -78.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 81
                    aRsrv.SubAreaCode = 81
                Case -78D To -75.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 96
                    aRsrv.SubAreaCode = 96
                Case -75D To -73.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 99
                    aRsrv.SubAreaCode = 99
                ' Codes 101, 100 and 101 alternate over these three rows, so 100 covers only -72
                ' up to -71.00001. For example, -71.5 gives 100 while -71 gives 101.
                Case -73D To -72.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 101
                    aRsrv.SubAreaCode = 101
                Case -72D To -71.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 100
                    aRsrv.SubAreaCode = 100
                Case -71D To -63.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 101
                    aRsrv.SubAreaCode = 101
                Case -63D To -60.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 97
                    aRsrv.SubAreaCode = 97
                ' Rows starting at -60 and -35 both give 402, separated by 406 for -44 To
                ' -35.00001, and all three rows share region 32.
                Case -60D To -44.00001D
                    aRsrv.SeismicRegion = 32
                    aRsrv.GeoAreaCode = 402
                    aRsrv.SubAreaCode = 402
                Case -44D To -35.00001D
                    aRsrv.SeismicRegion = 32
                    aRsrv.GeoAreaCode = 406
                    aRsrv.SubAreaCode = 406
                Case -35D To -18.00001D
                    aRsrv.SeismicRegion = 32
                    aRsrv.GeoAreaCode = 402
                    aRsrv.SubAreaCode = 402
                ' Region 37 runs through thirteen consecutive rows from here up to 46.99999, while
                ' the area code changes from row to row.
                Case -18D To -15.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 561
                    aRsrv.SubAreaCode = 561
                ' Code 747 is used twice, here and at -11 To -8.00001, with 748 for the two
                ' degrees between.
                Case -15D To -13.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 747
                    aRsrv.SubAreaCode = 747
                Case -13D To -11.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 748
                    aRsrv.SubAreaCode = 748
                Case -11D To -8.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 747
                    aRsrv.SubAreaCode = 747
                Case -8D To -3.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 750
                    aRsrv.SubAreaCode = 750
                ' This range ends at -0.00001 and the next one starts at 0. A value such as
                ' -0.000005 has already been cut to -0.00001 and so matches this range.
                Case -3D To -0.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 752
                    aRsrv.SubAreaCode = 752
                ' On the positive side the upper bounds end in .99999, which works the same way as
                ' the negative side's -x.00001 bounds. 2.999999 is cut to 2.99999 and stays in
                ' this row, while exactly 3 starts the next.
                Case 0D To 2.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 753
                    aRsrv.SubAreaCode = 753
                Case 3D To 11.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 755
                    aRsrv.SubAreaCode = 755
                Case 12D To 20.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 556
                    aRsrv.SubAreaCode = 556
                Case 21D To 22.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 564
                    aRsrv.SubAreaCode = 564
                Case 23D To 33.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 557
                    aRsrv.SubAreaCode = 557
                Case 34D To 43.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 558
                    aRsrv.SubAreaCode = 558
                Case 44D To 46.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 560
                    aRsrv.SubAreaCode = 560
                ' Region 33 begins at 47 and holds for five rows through 75.99999.
                Case 47D To 50.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 419
                    aRsrv.SubAreaCode = 419
                Case 51D To 53.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 420
                    aRsrv.SubAreaCode = 420
                Case 54D To 60.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 421
                    aRsrv.SubAreaCode = 421
                Case 61D To 70.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 417
                    aRsrv.SubAreaCode = 417
                Case 71D To 75.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 418
                    aRsrv.SubAreaCode = 418
                ' The seismic region switches 33, 26, 33, 26 over these rows, so regions are not
                ' ordered by longitude and a row's region cannot be inferred from its neighbours.
                Case 76D To 79.99999D
                    aRsrv.SeismicRegion = 26
                    aRsrv.GeoAreaCode = 314
                    aRsrv.SubAreaCode = 314
                Case 80D To 81.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 424
                    aRsrv.SubAreaCode = 424
                Case 82D To 89.99999D
                    aRsrv.SeismicRegion = 26
                    aRsrv.GeoAreaCode = 319
                    aRsrv.SubAreaCode = 319
                ' Region 46 starts at 90 and covers three rows, with codes 704, 707 and 708,
                ' through 103.99999.
                Case 90D To 97.99999D
                    aRsrv.SeismicRegion = 46
                    aRsrv.GeoAreaCode = 704
                    aRsrv.SubAreaCode = 704
                Case 98D To 99.99999D
                    aRsrv.SeismicRegion = 46
                    aRsrv.GeoAreaCode = 707
                    aRsrv.SubAreaCode = 707
                Case 100D To 103.99999D
                    aRsrv.SeismicRegion = 46
                    aRsrv.GeoAreaCode = 708
                    aRsrv.SubAreaCode = 708
                Case 104D To 107.99999D
                    aRsrv.SeismicRegion = 25
                    aRsrv.GeoAreaCode = 736
                    aRsrv.SubAreaCode = 736
                Case 108D To 116.99999D
                    aRsrv.SeismicRegion = 25
                    aRsrv.GeoAreaCode = 301
                    aRsrv.SubAreaCode = 301
                Case 117D To 118.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 252
                    aRsrv.SubAreaCode = 252
                Case 119D To 121.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 253
                    aRsrv.SubAreaCode = 253
                Case 122D To 123.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 257
                    aRsrv.SubAreaCode = 257
                Case 124D To 126.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 259
                    aRsrv.SubAreaCode = 259
                ' This row spans one degree only: 127.5 gives code 248, while 126.99999 still
                ' gives 259 and 128 gives 260.
                Case 127D To 127.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 248
                    aRsrv.SubAreaCode = 248
                Case 128D To 130.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 260
                    aRsrv.SubAreaCode = 260
                ' Region 17 occurs only in this row of the table, covering 131 through 141.99999.
                Case 131D To 141.99999D
                    aRsrv.SeismicRegion = 17
                    aRsrv.GeoAreaCode = 209
                    aRsrv.SubAreaCode = 209
                Case 142D To 158.99999D
                    aRsrv.SeismicRegion = 39
                    aRsrv.GeoAreaCode = 614
                    aRsrv.SubAreaCode = 614
                ' This Case has no upper limit, so any Lon of 159 or more gets region 39 and code
                ' 615, including values past 180 such as 200. Only the western end of the table
                ' has a cutoff.
                Case Is >= 159D
                    aRsrv.SeismicRegion = 39
                    aRsrv.GeoAreaCode = 615
                    aRsrv.SubAreaCode = 615
            End Select
        Else
            ' The extended codes follow the plain ones row by row. GeoAreaCode is the plain code
            ' times 10, and SubAreaCode is that result times 10 plus 1. For example, 611 becomes
            ' 6110 and 61101, and the two-digit 63 becomes 630 and 6301, so code widths differ
            ' between rows.
            Select Case Lon
                ' This is the same first row as the plain branch, and a Lon below -180 falls
                ' through every Case here too.
                Case -180D To -120.00001D
                    aRsrv.SeismicRegion = 39
                    aRsrv.GeoAreaCode = 6110
                    aRsrv.SubAreaCode = 61101
                Case -120D To -110.00001D
                    aRsrv.SeismicRegion = 44
                    aRsrv.GeoAreaCode = 6930
                    aRsrv.SubAreaCode = 69301
                ' The extended codes here have only three and four digits because the plain code
                ' 63 has two. The pair 630 and 6301 comes back at -100 To -95.00001.
                Case -110D To -106.00001D
                    aRsrv.SeismicRegion = 5
                    aRsrv.GeoAreaCode = 630
                    aRsrv.SubAreaCode = 6301
                Case -106D To -100.00001D
                    aRsrv.SeismicRegion = 5
                    aRsrv.GeoAreaCode = 7300
                    aRsrv.SubAreaCode = 73001
                Case -100D To -95.00001D
                    aRsrv.SeismicRegion = 5
                    aRsrv.GeoAreaCode = 630
                    aRsrv.SubAreaCode = 6301
                Case -95D To -92.00001D
                    aRsrv.SeismicRegion = 44
                    aRsrv.GeoAreaCode = 6930
                    aRsrv.SubAreaCode = 69301
                Case -92D To -88.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 760
                    aRsrv.SubAreaCode = 7601
                Case -88D To -85.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 770
                    aRsrv.SubAreaCode = 7701
                Case -85D To -83.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 780
                    aRsrv.SubAreaCode = 7801
                Case -83D To -82.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 800
                    aRsrv.SubAreaCode = 8001
                Case -82D To -78.00001D
                    aRsrv.SeismicRegion = 6
                    aRsrv.GeoAreaCode = 810
                    aRsrv.SubAreaCode = 8101
                Case -78D To -75.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 960
                    aRsrv.SubAreaCode = 9601
                Case -75D To -73.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 990
                    aRsrv.SubAreaCode = 9901
                Case -73D To -72.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 1010
                    aRsrv.SubAreaCode = 10101
                Case -72D To -71.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 1000
                    aRsrv.SubAreaCode = 10001
                Case -71D To -63.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 1010
                    aRsrv.SubAreaCode = 10101
                Case -63D To -60.00001D
                    aRsrv.SeismicRegion = 7
                    aRsrv.GeoAreaCode = 970
                    aRsrv.SubAreaCode = 9701
                ' Both split ranges of region 32 keep the same extended pair, 4020 and 40201, just
                ' as they share 402 in the plain coding.
                Case -60D To -44.00001D
                    aRsrv.SeismicRegion = 32
                    aRsrv.GeoAreaCode = 4020
                    aRsrv.SubAreaCode = 40201
                Case -44D To -35.00001D
                    aRsrv.SeismicRegion = 32
                    aRsrv.GeoAreaCode = 4060
                    aRsrv.SubAreaCode = 40601
                Case -35D To -18.00001D
                    aRsrv.SeismicRegion = 32
                    aRsrv.GeoAreaCode = 4020
                    aRsrv.SubAreaCode = 40201
                Case -18D To -15.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 5610
                    aRsrv.SubAreaCode = 56101
                Case -15D To -13.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7470
                    aRsrv.SubAreaCode = 74701
                Case -13D To -11.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7480
                    aRsrv.SubAreaCode = 74801
                Case -11D To -8.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7470
                    aRsrv.SubAreaCode = 74701
                Case -8D To -3.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7500
                    aRsrv.SubAreaCode = 75001
                Case -3D To -0.00001D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7520
                    aRsrv.SubAreaCode = 75201
                Case 0D To 2.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7530
                    aRsrv.SubAreaCode = 75301
                Case 3D To 11.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 7550
                    aRsrv.SubAreaCode = 75501
                Case 12D To 20.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 5560
                    aRsrv.SubAreaCode = 55601
                Case 21D To 22.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 5640
                    aRsrv.SubAreaCode = 56401
                Case 23D To 33.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 5570
                    aRsrv.SubAreaCode = 55701
                Case 34D To 43.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 5580
                    aRsrv.SubAreaCode = 55801
                Case 44D To 46.99999D
                    aRsrv.SeismicRegion = 37
                    aRsrv.GeoAreaCode = 5600
                    aRsrv.SubAreaCode = 56001
                Case 47D To 50.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 4190
                    aRsrv.SubAreaCode = 41901
                Case 51D To 53.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 4200
                    aRsrv.SubAreaCode = 42001
                Case 54D To 60.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 4210
                    aRsrv.SubAreaCode = 42101
                Case 61D To 70.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 4170
                    aRsrv.SubAreaCode = 41701
                Case 71D To 75.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 4180
                    aRsrv.SubAreaCode = 41801
                Case 76D To 79.99999D
                    aRsrv.SeismicRegion = 26
                    aRsrv.GeoAreaCode = 3140
                    aRsrv.SubAreaCode = 31401
                Case 80D To 81.99999D
                    aRsrv.SeismicRegion = 33
                    aRsrv.GeoAreaCode = 4240
                    aRsrv.SubAreaCode = 42401
                Case 82D To 89.99999D
                    aRsrv.SeismicRegion = 26
                    aRsrv.GeoAreaCode = 3190
                    aRsrv.SubAreaCode = 31901
                Case 90D To 97.99999D
                    aRsrv.SeismicRegion = 46
                    aRsrv.GeoAreaCode = 7040
                    aRsrv.SubAreaCode = 70401
                Case 98D To 99.99999D
                    aRsrv.SeismicRegion = 46
                    aRsrv.GeoAreaCode = 7070
                    aRsrv.SubAreaCode = 70701
                Case 100D To 103.99999D
                    aRsrv.SeismicRegion = 46
                    aRsrv.GeoAreaCode = 7080
                    aRsrv.SubAreaCode = 70801
                Case 104D To 107.99999D
                    aRsrv.SeismicRegion = 25
                    aRsrv.GeoAreaCode = 7360
                    aRsrv.SubAreaCode = 73601
                Case 108D To 116.99999D
                    aRsrv.SeismicRegion = 25
                    aRsrv.GeoAreaCode = 3010
                    aRsrv.SubAreaCode = 30101
                Case 117D To 118.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 2520
                    aRsrv.SubAreaCode = 25201
                Case 119D To 121.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 2530
                    aRsrv.SubAreaCode = 25301
                Case 122D To 123.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 2570
                    aRsrv.SubAreaCode = 25701
                Case 124D To 126.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 2590
                    aRsrv.SubAreaCode = 25901
                Case 127D To 127.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 2480
                    aRsrv.SubAreaCode = 24801
                Case 128D To 130.99999D
                    aRsrv.SeismicRegion = 22
                    aRsrv.GeoAreaCode = 2600
                    aRsrv.SubAreaCode = 26001
                Case 131D To 141.99999D
                    aRsrv.SeismicRegion = 17
                    aRsrv.GeoAreaCode = 2090
                    aRsrv.SubAreaCode = 20901
                Case 142D To 158.99999D
                    aRsrv.SeismicRegion = 39
                    aRsrv.GeoAreaCode = 6140
                    aRsrv.SubAreaCode = 61401
                ' As in the plain branch, the eastern end is open, so longitudes above 180 are
                ' coded 6150 and 61501 instead of being left unassigned.
                Case Is >= 159D
                    aRsrv.SeismicRegion = 39
                    aRsrv.GeoAreaCode = 6150
                    aRsrv.SubAreaCode = 61501
            End Select
        End If
        ' A new RegionCodes is returned on every call. When no case matched, its fields were never
        ' assigned here.
        Return aRsrv
    End Function
End Class
