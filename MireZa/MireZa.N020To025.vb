' Maps a longitude within one latitude band to a seismic region number, a geographic area code and
' a sub-area code, through a single private function of the partial class MireZa. The GLRegions
' flag picks one of two parallel Select Case tables. Each table walks contiguous longitude ranges
' eastward from -180 and fills a new RegionCodes value from the one range that holds Lon. Nothing
' is stored between calls, so the result depends only on the two arguments, and calls can come in
' any order.
Partial Public Class MireZa


    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude inside this latitude band. When
    ''' GLRegions is True, the more detailed code set in the second Select is used instead of the first.
    ''' The band edges and SeismicRegion values are the same in both branches, so an edit to one
    ''' branch needs the same edit in the other.
    ''' </summary>
    Private Function N020To025(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Lon must be at least -180. A smaller value matches no case, so r is returned exactly as
        ' New RegionCodes left it.
        Dim r As New RegionCodes
        ' In this branch every case writes the same three-digit number to both GeoAreaCode and
        ' SubAreaCode, so Lon = -170 gives SeismicRegion 39 with GeoAreaCode 611 and SubAreaCode
        ' 611.
        If Not GLRegions Then
            ' Each range includes its western edge and stops 0.00001 short of the next edge, so a
            ' whole-degree boundary belongs to the range east of it. Lon = -161 matches the -161
            ' case and gets 622, while -161.00001 still gets 620. A longitude with more than five
            ' decimals that lands between one upper bound and the next lower bound matches no
            ' case.
            Select Case Lon
                ' One area code can cover several separate spans. 611 appears here and again from
                ' -153 to -120, with 620 and 622 between them, so a code alone does not pin down
                ' one longitude range.
                Case -180 To -165.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 611 : r.SubAreaCode = 611
                Case -165 To -161.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 620 : r.SubAreaCode = 620
                Case -161 To -156.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 622 : r.SubAreaCode = 622
                Case -156 To -153.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 620 : r.SubAreaCode = 620
                Case -153 To -120.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 611 : r.SubAreaCode = 611
                Case -120 To -106.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 693 : r.SubAreaCode = 693
                Case -106 To -100.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 757 : r.SubAreaCode = 757
                Case -100 To -96.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 695 : r.SubAreaCode = 695
                Case -96 To -86.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 696 : r.SubAreaCode = 696
                ' From here to -62 the region number goes 6, 6, 8, 8, 7, 8 while the area codes
                ' change at each edge, so a case's region cannot be read off its neighbours.
                ' Region and area must be edited together on the same line.
                Case -86 To -83.00001 : r.SeismicRegion = 6 : r.GeoAreaCode = 76 : r.SubAreaCode = 76
                Case -83 To -79.00001 : r.SeismicRegion = 6 : r.GeoAreaCode = 83 : r.SubAreaCode = 83
                Case -79 To -77.00001 : r.SeismicRegion = 8 : r.GeoAreaCode = 102 : r.SubAreaCode = 102
                Case -77 To -67.00001 : r.SeismicRegion = 8 : r.GeoAreaCode = 103 : r.SubAreaCode = 103
                Case -67 To -64.00001 : r.SeismicRegion = 7 : r.GeoAreaCode = 101 : r.SubAreaCode = 101
                Case -64 To -62.00001 : r.SeismicRegion = 8 : r.GeoAreaCode = 113 : r.SubAreaCode = 113
                Case -62 To -60.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 528 : r.SubAreaCode = 528
                Case -60 To -57.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 529 : r.SubAreaCode = 529
                Case -57 To -56.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 530 : r.SubAreaCode = 530
                ' Between -62 and -49, 528 and 530 interleave. 528 covers -62 to -60, -56 to -55
                ' and -53 to -49, and 530 covers -57 to -56 and -55 to -54. Moving one
                ' whole-degree edge here shifts which of the two codes a longitude receives.
                Case -56 To -55.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 528 : r.SubAreaCode = 528
                Case -55 To -54.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 530 : r.SubAreaCode = 530
                Case -54 To -53.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 531 : r.SubAreaCode = 531
                Case -53 To -49.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 528 : r.SubAreaCode = 528
                Case -49 To -34.00001 : r.SeismicRegion = 32 : r.GeoAreaCode = 402 : r.SubAreaCode = 402
                Case -34 To -20.00001 : r.SeismicRegion = 32 : r.GeoAreaCode = 406 : r.SubAreaCode = 406
                Case -20 To -18.00001 : r.SeismicRegion = 32 : r.GeoAreaCode = 402 : r.SubAreaCode = 402
                ' The lower bound crosses zero here, so from this line on the upper bounds are
                ' written as n.99999 rather than -n.00001. The rule is unchanged: Lon = 8.99999
                ' gives 561 and Lon = 9 gives 562.
                Case -18 To 8.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 561 : r.SubAreaCode = 561
                Case 9 To 15.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 562 : r.SubAreaCode = 562
                Case 16 To 17.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 566 : r.SubAreaCode = 566
                Case 18 To 30.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 567 : r.SubAreaCode = 567
                Case 31 To 34.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 568 : r.SubAreaCode = 568
                Case 35 To 40.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 570 : r.SubAreaCode = 570
                Case 41 To 46.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 571 : r.SubAreaCode = 571
                Case 47 To 61.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 420 : r.SubAreaCode = 420
                Case 62 To 67.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 421 : r.SubAreaCode = 421
                Case 68 To 69.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 420 : r.SubAreaCode = 420
                Case 70 To 74.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 422 : r.SubAreaCode = 422
                Case 75 To 79.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 423 : r.SubAreaCode = 423
                ' Area 420 is used for three disjoint spans in region 33: 47 to 62, 68 to 70 and
                ' 80 to 90. Areas 421, 422 and 423 sit between them.
                Case 80 To 89.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 420 : r.SubAreaCode = 420
                Case 90 To 95.99999 : r.SeismicRegion = 46 : r.GeoAreaCode = 705 : r.SubAreaCode = 705
                Case 96 To 100.99999 : r.SeismicRegion = 46 : r.GeoAreaCode = 706 : r.SubAreaCode = 706
                Case 101 To 104.99999 : r.SeismicRegion = 46 : r.GeoAreaCode = 707 : r.SubAreaCode = 707
                Case 105 To 110.99999 : r.SeismicRegion = 25 : r.GeoAreaCode = 301 : r.SubAreaCode = 301
                Case 111 To 117.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 261 : r.SubAreaCode = 261
                Case 118 To 124.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 262 : r.SubAreaCode = 262
                ' This case spans a single degree, so Lon = 125.5 gives 263 and Lon = 126 moves on
                ' to 266.
                Case 125 To 125.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 263 : r.SubAreaCode = 263
                Case 126 To 127.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 266 : r.SubAreaCode = 266
                Case 128 To 129.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 267 : r.SubAreaCode = 267
                Case 130 To 140.99999 : r.SeismicRegion = 16 : r.GeoAreaCode = 196 : r.SubAreaCode = 196
                Case 141 To 144.99999 : r.SeismicRegion = 16 : r.GeoAreaCode = 198 : r.SubAreaCode = 198
                Case 145 To 164.99999 : r.SeismicRegion = 39 : r.GeoAreaCode = 614 : r.SubAreaCode = 614
                ' The last case has no upper limit, so any Lon of 165 or more, including values
                ' past 180, gets region 39 and area 618.
                Case Is >= 165 : r.SeismicRegion = 39 : r.GeoAreaCode = 618 : r.SubAreaCode = 618
            End Select
        Else
            ' Each GL code is derived from the matching plain code in the first table. GeoAreaCode
            ' is the plain code times 10, and SubAreaCode is the plain code times 100 plus 1. So
            ' 611 becomes 6110 and 61101, and 757 becomes 7570 and 75701. A new range needs
            ' entries in both tables that keep this relation.
            Select Case Lon
                ' Lon = -170 lands here and gives 39, 6110 and 61101, against 39, 611 and 611 from
                ' the first table for the same longitude.
                Case -180 To -165.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 6110 : r.SubAreaCode = 61101
                Case -165 To -161.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 6200 : r.SubAreaCode = 62001
                Case -161 To -156.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 6220 : r.SubAreaCode = 62201
                Case -156 To -153.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 6200 : r.SubAreaCode = 62001
                Case -153 To -120.00001 : r.SeismicRegion = 39 : r.GeoAreaCode = 6110 : r.SubAreaCode = 61101
                Case -120 To -106.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 6930 : r.SubAreaCode = 69301
                Case -106 To -100.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 7570 : r.SubAreaCode = 75701
                Case -100 To -96.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 6950 : r.SubAreaCode = 69501
                Case -96 To -86.00001 : r.SeismicRegion = 44 : r.GeoAreaCode = 6960 : r.SubAreaCode = 69601
                ' Two-digit plain codes follow the same rule, so 76 becomes 760 and 7601, and 83
                ' becomes 830 and 8301. Because of this, GL codes do not all have the same number
                ' of digits.
                Case -86 To -83.00001 : r.SeismicRegion = 6 : r.GeoAreaCode = 760 : r.SubAreaCode = 7601
                Case -83 To -79.00001 : r.SeismicRegion = 6 : r.GeoAreaCode = 830 : r.SubAreaCode = 8301
                Case -79 To -77.00001 : r.SeismicRegion = 8 : r.GeoAreaCode = 1020 : r.SubAreaCode = 10201
                Case -77 To -67.00001 : r.SeismicRegion = 8 : r.GeoAreaCode = 1030 : r.SubAreaCode = 10301
                Case -67 To -64.00001 : r.SeismicRegion = 7 : r.GeoAreaCode = 1010 : r.SubAreaCode = 10101
                Case -64 To -62.00001 : r.SeismicRegion = 8 : r.GeoAreaCode = 1130 : r.SubAreaCode = 11301
                Case -62 To -60.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5280 : r.SubAreaCode = 52801
                Case -60 To -57.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5290 : r.SubAreaCode = 52901
                Case -57 To -56.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5300 : r.SubAreaCode = 53001
                Case -56 To -55.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5280 : r.SubAreaCode = 52801
                Case -55 To -54.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5300 : r.SubAreaCode = 53001
                Case -54 To -53.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5310 : r.SubAreaCode = 53101
                Case -53 To -49.00001 : r.SeismicRegion = 35 : r.GeoAreaCode = 5280 : r.SubAreaCode = 52801
                Case -49 To -34.00001 : r.SeismicRegion = 32 : r.GeoAreaCode = 4020 : r.SubAreaCode = 40201
                Case -34 To -20.00001 : r.SeismicRegion = 32 : r.GeoAreaCode = 4060 : r.SubAreaCode = 40601
                Case -20 To -18.00001 : r.SeismicRegion = 32 : r.GeoAreaCode = 4020 : r.SubAreaCode = 40201
                ' The -18 to 9 span uses area 5610 and sub-area 56101. Those match the plain 561
                ' through the times-10 and times-100-plus-1 rule, and the edges are identical to
                ' the first table.
                Case -18 To 8.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5610 : r.SubAreaCode = 56101
                Case 9 To 15.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5620 : r.SubAreaCode = 56201
                Case 16 To 17.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5660 : r.SubAreaCode = 56601
                Case 18 To 30.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5670 : r.SubAreaCode = 56701
                Case 31 To 34.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5680 : r.SubAreaCode = 56801
                Case 35 To 40.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5700 : r.SubAreaCode = 57001
                Case 41 To 46.99999 : r.SeismicRegion = 37 : r.GeoAreaCode = 5710 : r.SubAreaCode = 57101
                Case 47 To 61.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 4200 : r.SubAreaCode = 42001
                Case 62 To 67.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 4210 : r.SubAreaCode = 42101
                Case 68 To 69.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 4200 : r.SubAreaCode = 42001
                Case 70 To 74.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 4220 : r.SubAreaCode = 42201
                Case 75 To 79.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 4230 : r.SubAreaCode = 42301
                Case 80 To 89.99999 : r.SeismicRegion = 33 : r.GeoAreaCode = 4200 : r.SubAreaCode = 42001
                Case 90 To 95.99999 : r.SeismicRegion = 46 : r.GeoAreaCode = 7050 : r.SubAreaCode = 70501
                Case 96 To 100.99999 : r.SeismicRegion = 46 : r.GeoAreaCode = 7060 : r.SubAreaCode = 70601
                Case 101 To 104.99999 : r.SeismicRegion = 46 : r.GeoAreaCode = 7070 : r.SubAreaCode = 70701
                Case 105 To 110.99999 : r.SeismicRegion = 25 : r.GeoAreaCode = 3010 : r.SubAreaCode = 30101
                Case 111 To 117.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 2610 : r.SubAreaCode = 26101
                Case 118 To 124.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 2620 : r.SubAreaCode = 26201
                Case 125 To 125.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 2630 : r.SubAreaCode = 26301
                Case 126 To 127.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 2660 : r.SubAreaCode = 26601
                Case 128 To 129.99999 : r.SeismicRegion = 23 : r.GeoAreaCode = 2670 : r.SubAreaCode = 26701
                Case 130 To 140.99999 : r.SeismicRegion = 16 : r.GeoAreaCode = 1960 : r.SubAreaCode = 19601
                Case 141 To 144.99999 : r.SeismicRegion = 16 : r.GeoAreaCode = 1980 : r.SubAreaCode = 19801
                Case 145 To 164.99999 : r.SeismicRegion = 39 : r.GeoAreaCode = 6140 : r.SubAreaCode = 61401
                ' Like the first table, this open-ended case catches every Lon of 165 or more,
                ' including values past 180.
                Case Is >= 165 : r.SeismicRegion = 39 : r.GeoAreaCode = 6180 : r.SubAreaCode = 61801
            End Select
        End If

        ' The ranges in each table do not overlap, so at most one case runs per call and r carries
        ' the values from that single line.
        Return r

    End Function


End Class
