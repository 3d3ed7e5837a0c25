' Maps a longitude to three region codes using one fixed table of longitude ranges, and returns
' them in a new RegionCodes. The one method first floors the longitude to five decimals, then
' walks one of two parallel Select Case tables, chosen by GLRegions. Both tables use the same
' breakpoints and SeismicRegion values and differ only in how GeoAreaCode and SubAreaCode are
' written. The method reads and writes no field of MireZa, so calls need no set order.
Partial Public Class MireZa

    ''' <summary>
    ''' Lon is taken in degrees, and only the lower side is bounded by the table. The Decimal type
    ''' keeps the five-decimal breakpoints exact in comparisons, which binary floating point could
    ''' not. Lon is passed ByVal, so the rounding below changes only the local copy, not the
    ''' caller's variable. Multiplying by 100000D throws OverflowException once the absolute value
    ''' of Lon passes about 7.9E+23, the Decimal maximum divided by 100000.
    ''' </summary>
    Private Function N070To075(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude that matches no case, which only happens below -180, is returned exactly as
        ' New RegionCodes created it. Callers cannot tell that apart from a match by any flag.
        Dim data As New RegionCodes

        ' Round down to five decimals so every value lands in the range its whole-degree bounds imply.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' When GLRegions is False, the short scheme applies and SubAreaCode always equals GeoAreaCode,
        ' for example 611 and 611.
        If Not GLRegions Then
            ' Cases are tested top to bottom and the first match wins. From -180 upward the ranges
            ' neither overlap nor leave gaps, so moving a case would not change any result as long
            ' as its bounds stay as they are. Integer bounds such as -180 are widened to Decimal
            ' for the comparison.
            Select Case Lon
                ' Each range runs from an integer breakpoint up to 0.00001 below the next one, so
                ' a whole-degree longitude belongs to the eastern range. For example, -165.5 gives
                ' 39/611 and -165 gives 39/620. The D suffix keeps each bound a Decimal literal,
                ' so comparisons with Lon stay in Decimal. A value strictly between -165.00001 and
                ' -165 falls inside neither bound, so Lon is rounded down to five decimals first.
                Case -180 To -165.00001D
                    ' SeismicRegion 39 appears at both ends of the table, so the codes wrap around
                    ' the 180 degree line. For example, -179.9 gives 39/611 and 170 gives 39/615.
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 611
                    data.SubAreaCode = 611
                ' This is the only range between two stretches of 611, so 611 covers two disjoint
                ' ranges. For example, -160 gives 620 while both -170 and -150 give 611. Going
                ' back from a code to a longitude can therefore yield more than one range.
                Case -165 To -153.00001D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 620
                    data.SubAreaCode = 620
                Case -153 To -120.00001D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 611
                    data.SubAreaCode = 611
                ' SeismicRegion 44 with code 693 covers -120 to -106.00001 and again -97 to
                ' -91.00001, with region 5 in between. So neither SeismicRegion nor GeoAreaCode
                ' rises steadily with longitude, and a lookup cannot rely on that order.
                Case -120 To -106.00001D
                    data.SeismicRegion = 44
                    data.GeoAreaCode = 693
                    data.SubAreaCode = 693
                Case -106 To -100.00001D
                    data.SeismicRegion = 5
                    data.GeoAreaCode = 730
                    data.SubAreaCode = 730
                ' For example, -98.5 is unchanged by the flooring, matches here and gives 5/63.
                ' Exactly -97 moves on to the next case and gives 44/693.
                Case -100 To -97.00001D
                    data.SeismicRegion = 5
                    data.GeoAreaCode = 63
                    data.SubAreaCode = 63
                Case -97 To -91.00001D
                    data.SeismicRegion = 44
                    data.GeoAreaCode = 693
                    data.SubAreaCode = 693
                Case -91 To -86.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 76
                    data.SubAreaCode = 76
                Case -86 To -83.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 77
                    data.SubAreaCode = 77
                ' Codes 83 and 81 alternate over one- and two-degree ranges from -83 to -78.00001.
                ' Traced: -82.5 gives 83, -81 gives 81, -79.5 gives 83 and -78.5 gives 81. Each of
                ' these narrow ranges depends on the exact breakpoints.
                Case -83 To -82.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 83
                    data.SubAreaCode = 83
                Case -82 To -80.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 81
                    data.SubAreaCode = 81
                Case -80 To -79.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 83
                    data.SubAreaCode = 83
                Case -79 To -78.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 81
                    data.SubAreaCode = 81
                Case -78 To -77.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 82
                    data.SubAreaCode = 82
                Case -77 To -72.00001D
                    data.SeismicRegion = 7
                    data.GeoAreaCode = 99
                    data.SubAreaCode = 99
                Case -72 To -61.00001D
                    data.SeismicRegion = 7
                    data.GeoAreaCode = 101
                    data.SubAreaCode = 101
                Case -61 To -57.00001D
                    data.SeismicRegion = 35
                    data.GeoAreaCode = 529
                    data.SubAreaCode = 529
                ' Code 402 appears on both sides of the 406 range. For example, -50 gives 402, -35
                ' gives 406 and -20 gives 402 again, all with SeismicRegion 32.
                Case -57 To -40.00001D
                    data.SeismicRegion = 32
                    data.GeoAreaCode = 402
                    data.SubAreaCode = 402
                Case -40 To -32.00001D
                    data.SeismicRegion = 32
                    data.GeoAreaCode = 406
                    data.SubAreaCode = 406
                Case -32 To -18.00001D
                    data.SeismicRegion = 32
                    data.GeoAreaCode = 402
                    data.SubAreaCode = 402
                Case -18 To -15.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 561
                    data.SubAreaCode = 561
                Case -15 To -11.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 748
                    data.SubAreaCode = 748
                Case -11 To -8.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 749
                    data.SubAreaCode = 749
                Case -8 To -3.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 750
                    data.SubAreaCode = 750
                ' This range spans zero and is the only one whose lower bound is negative and
                ' whose upper bound is positive. So 0, -2.5 and 0.5 all give 37/752. The first
                ' whole degree past it is 1, which gives 753.
                Case -3 To 0.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 752
                    data.SubAreaCode = 752
                Case 1 To 2.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 753
                    data.SubAreaCode = 753
                Case 3 To 11.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 755
                    data.SubAreaCode = 755
                Case 12 To 14.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 562
                    data.SubAreaCode = 562
                Case 15 To 24.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 564
                    data.SubAreaCode = 564
                Case 25 To 33.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 557
                    data.SubAreaCode = 557
                Case 34 To 46.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 558
                    data.SubAreaCode = 558
                ' SeismicRegion 33 runs from 47 through 82.99999 in six cases, and code 420
                ' appears twice within it. For example, 52 gives 420, 60 gives 421 and 65 gives
                ' 420 again.
                Case 47 To 49.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 419
                    data.SubAreaCode = 419
                Case 50 To 54.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 420
                    data.SubAreaCode = 420
                Case 55 To 62.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 421
                    data.SubAreaCode = 421
                Case 63 To 69.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 420
                    data.SubAreaCode = 420
                Case 70 To 74.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 422
                    data.SubAreaCode = 422
                Case 75 To 78.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 423
                    data.SubAreaCode = 423
                Case 79 To 82.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 424
                    data.SubAreaCode = 424
                ' Code 319 with SeismicRegion 26 is a single seven-degree range, from 83 to
                ' 89.99999. Exactly 90 starts the three region 46 cases: 704, 707 and 708.
                Case 83 To 89.99999D
                    data.SeismicRegion = 26
                    data.GeoAreaCode = 319
                    data.SubAreaCode = 319
                Case 90 To 97.99999D
                    data.SeismicRegion = 46
                    data.GeoAreaCode = 704
                    data.SubAreaCode = 704
                Case 98 To 100.99999D
                    data.SeismicRegion = 46
                    data.GeoAreaCode = 707
                    data.SubAreaCode = 707
                Case 101 To 103.99999D
                    data.SeismicRegion = 46
                    data.GeoAreaCode = 708
                    data.SubAreaCode = 708
                Case 104 To 115.99999D
                    data.SeismicRegion = 25
                    data.GeoAreaCode = 301
                    data.SubAreaCode = 301
                Case 116 To 117.99999D
                    data.SeismicRegion = 23
                    data.GeoAreaCode = 261
                    data.SubAreaCode = 261
                Case 118 To 120.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 253
                    data.SubAreaCode = 253
                Case 121 To 126.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 259
                    data.SubAreaCode = 259
                ' This is the narrowest range, one whole degree. Traced: 127.999999 times 100000
                ' is 12799999.9, which floors to 12799999 and becomes 127.99999, so it stays here
                ' with 248. Exactly 128 gives 260.
                Case 127 To 127.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 248
                    data.SubAreaCode = 248
                Case 128 To 130.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 260
                    data.SubAreaCode = 260
                Case 131 To 141.99999D
                    data.SeismicRegion = 17
                    data.GeoAreaCode = 209
                    data.SubAreaCode = 209
                ' This is the widest closed range in the table, twenty degrees. For example, 150
                ' gives 39/614 and 161.999999 floors to 161.99999, so it also gives 614.
                Case 142 To 161.99999D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 614
                    data.SubAreaCode = 614
                ' The case is open-ended, so longitudes past 180 are not rejected and map like
                ' those between 162 and 180. For example, 181 or 200 gives 39/615.
                Case Is >= 162
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 615
                    data.SubAreaCode = 615
            End Select
        Else
            ' When GLRegions is True, the long scheme applies. GeoAreaCode is the short code times 10,
            ' and SubAreaCode is that value times 10 plus 1. For example, 611 becomes 6110 and
            ' 61101, and 63 becomes 630 and 6301. The breakpoints and SeismicRegion values must
            ' match the short branch case for case.
            Select Case Lon
                ' Traced in this scheme: -170 gives 39, 6110 and 61101. The same input with
                ' GLRegions False gives 39, 611 and 611, so the two branches agree on
                ' SeismicRegion and on the range chosen.
                Case -180 To -165.00001D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 6110
                    data.SubAreaCode = 61101
                Case -165 To -153.00001D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 6200
                    data.SubAreaCode = 62001
                Case -153 To -120.00001D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 6110
                    data.SubAreaCode = 61101
                Case -120 To -106.00001D
                    data.SeismicRegion = 44
                    data.GeoAreaCode = 6930
                    data.SubAreaCode = 69301
                Case -106 To -100.00001D
                    data.SeismicRegion = 5
                    data.GeoAreaCode = 7300
                    data.SubAreaCode = 73001
                ' Short codes below 100 stay shorter in this scheme. 63 becomes 630 and 6301,
                ' while 611 becomes 6110 and 61101. So GeoAreaCode has three or four digits and
                ' SubAreaCode four or five, and no fixed digit width holds across cases.
                Case -100 To -97.00001D
                    data.SeismicRegion = 5
                    data.GeoAreaCode = 630
                    data.SubAreaCode = 6301
                Case -97 To -91.00001D
                    data.SeismicRegion = 44
                    data.GeoAreaCode = 6930
                    data.SubAreaCode = 69301
                Case -91 To -86.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 760
                    data.SubAreaCode = 7601
                Case -86 To -83.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 770
                    data.SubAreaCode = 7701
                Case -83 To -82.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 830
                    data.SubAreaCode = 8301
                Case -82 To -80.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 810
                    data.SubAreaCode = 8101
                Case -80 To -79.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 830
                    data.SubAreaCode = 8301
                Case -79 To -78.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 810
                    data.SubAreaCode = 8101
                Case -78 To -77.00001D
                    data.SeismicRegion = 6
                    data.GeoAreaCode = 820
                    data.SubAreaCode = 8201
                ' In every case of this branch, SubAreaCode is GeoAreaCode times 10 plus 1. So
                ' integer division of SubAreaCode by 10 gives back GeoAreaCode, for example 9901 \
                ' 10 = 990 and 10101 \ 10 = 1010.
                Case -77 To -72.00001D
                    data.SeismicRegion = 7
                    data.GeoAreaCode = 990
                    data.SubAreaCode = 9901
                Case -72 To -61.00001D
                    data.SeismicRegion = 7
                    data.GeoAreaCode = 1010
                    data.SubAreaCode = 10101
                Case -61 To -57.00001D
                    data.SeismicRegion = 35
                    data.GeoAreaCode = 5290
                    data.SubAreaCode = 52901
                Case -57 To -40.00001D
                    data.SeismicRegion = 32
                    data.GeoAreaCode = 4020
                    data.SubAreaCode = 40201
                Case -40 To -32.00001D
                    data.SeismicRegion = 32
                    data.GeoAreaCode = 4060
                    data.SubAreaCode = 40601
                Case -32 To -18.00001D
                    data.SeismicRegion = 32
                    data.GeoAreaCode = 4020
                    data.SubAreaCode = 40201
                Case -18 To -15.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 5610
                    data.SubAreaCode = 56101
                Case -15 To -11.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 7480
                    data.SubAreaCode = 74801
                Case -11 To -8.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 7490
                    data.SubAreaCode = 74901
                Case -8 To -3.00001D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 7500
                    data.SubAreaCode = 75001
                ' As in the short table, zero falls in this range. For example, 0 gives 37, 7520
                ' and 75201, and 0.99999 gives the same values.
                Case -3 To 0.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 7520
                    data.SubAreaCode = 75201
                Case 1 To 2.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 7530
                    data.SubAreaCode = 75301
                Case 3 To 11.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 7550
                    data.SubAreaCode = 75501
                Case 12 To 14.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 5620
                    data.SubAreaCode = 56201
                Case 15 To 24.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 5640
                    data.SubAreaCode = 56401
                Case 25 To 33.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 5570
                    data.SubAreaCode = 55701
                Case 34 To 46.99999D
                    data.SeismicRegion = 37
                    data.GeoAreaCode = 5580
                    data.SubAreaCode = 55801
                Case 47 To 49.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4190
                    data.SubAreaCode = 41901
                Case 50 To 54.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4200
                    data.SubAreaCode = 42001
                Case 55 To 62.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4210
                    data.SubAreaCode = 42101
                Case 63 To 69.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4200
                    data.SubAreaCode = 42001
                Case 70 To 74.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4220
                    data.SubAreaCode = 42201
                Case 75 To 78.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4230
                    data.SubAreaCode = 42301
                Case 79 To 82.99999D
                    data.SeismicRegion = 33
                    data.GeoAreaCode = 4240
                    data.SubAreaCode = 42401
                Case 83 To 89.99999D
                    data.SeismicRegion = 26
                    data.GeoAreaCode = 3190
                    data.SubAreaCode = 31901
                Case 90 To 97.99999D
                    data.SeismicRegion = 46
                    data.GeoAreaCode = 7040
                    data.SubAreaCode = 70401
                Case 98 To 100.99999D
                    data.SeismicRegion = 46
                    data.GeoAreaCode = 7070
                    data.SubAreaCode = 70701
                Case 101 To 103.99999D
                    data.SeismicRegion = 46
                    data.GeoAreaCode = 7080
                    data.SubAreaCode = 70801
                Case 104 To 115.99999D
                    data.SeismicRegion = 25
                    data.GeoAreaCode = 3010
                    data.SubAreaCode = 30101
                Case 116 To 117.99999D
                    data.SeismicRegion = 23
                    data.GeoAreaCode = 2610
                    data.SubAreaCode = 26101
                Case 118 To 120.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 2530
                    data.SubAreaCode = 25301
                Case 121 To 126.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 2590
                    data.SubAreaCode = 25901
                ' This is the one-degree range again in the long scheme. For example, 127.5 gives
                ' 22, 2480 and 24801, and exactly 128 gives 22, 2600 and 26001.
                Case 127 To 127.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 2480
                    data.SubAreaCode = 24801
                Case 128 To 130.99999D
                    data.SeismicRegion = 22
                    data.GeoAreaCode = 2600
                    data.SubAreaCode = 26001
                Case 131 To 141.99999D
                    data.SeismicRegion = 17
                    data.GeoAreaCode = 2090
                    data.SubAreaCode = 20901
                Case 142 To 161.99999D
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 6140
                    data.SubAreaCode = 61401
                ' Like the short branch, this case has no upper bound. For example, 250 gives 39,
                ' 6150 and 61501, the same result as 170.
                Case Is >= 162
                    data.SeismicRegion = 39
                    data.GeoAreaCode = 6150
                    data.SubAreaCode = 61501
            End Select
        End If

        ' A new RegionCodes is built on each call, so callers never share one result instance between
        ' calls.
        Return data
    End Function

End Class
