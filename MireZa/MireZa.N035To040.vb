Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one longitude within this band and returns its seismic region, geographic area code
    ''' and sub-area code. The ElseIf chain stops at the first range that contains Lon, and the
    ''' ranges run in ascending order without overlapping. If Lon matches no range, Rsrv is returned
    ''' exactly as it was constructed. This happens for values below -180.0.
    ''' </summary>
    Private Function N035To040(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Rsrv is written by at most one If chain below, and each matched range sets all three of
        ' SeismicRegion, GeoAreaCode and SubAreaCode, so a result never mixes fields from two
        ' ranges. The ranges and codes match those in N030To035, here written as If tests on a
        ' truncated copy of Lon instead of Select Case ranges.
        Dim Rsrv As New RegionCodes
        ' z holds Lon truncated at the fifth decimal. Lon itself is never changed, and only z is
        ' compared with the range bounds. Both branches compute z with the same expression before
        ' their chains.
        Dim z As Decimal

        ' When GLRegions is False, the standard codes are used, and SubAreaCode repeats GeoAreaCode.
        ' When GLRegions is True, the extended codes are used.
        If GLRegions = False Then
            ' Decimal.Floor rounds toward negative infinity, not toward zero, so negative values
            ' move west. For example, -100.000003 times 100000 is -10000000.3, which floors to
            ' -10000001 and gives -100.00001. That value falls in the -106.0 to -100.00001 range,
            ' not the one starting at -100.0. If Lon is large enough that the product leaves the
            ' Decimal range, an OverflowException is raised here and the chain is never reached.
            z = Decimal.Floor(Lon * 100000D) / 100000D
            ' West of zero, each range ends 0.00001 below the next range's start, for example at
            ' -165.00001 before -165.0. Lon is rounded down to five decimals first, so a value such
            ' as -165.000005 becomes -165.00001. Decimal literals are exact, so the bounds are compared
            ' exactly as written.
            If (z >= -180.0D) AndAlso (z <= -165.00001D) Then
                ' A Lon of exactly -180.0 lands here, because the lower bound is inclusive. A Lon
                ' of -180.000001 floors to -180.00001, fails this test and every later one, and
                ' leaves Rsrv as constructed.
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 611
                ' The same code can appear in ranges that are not next to each other. Code 611
                ' covers both -180.0 to -165.00001 and -153.0 to -120.00001, with 620 and 622 in
                ' between. Look for repeated codes before merging or reordering ranges.
                Rsrv.SubAreaCode = 611
            ElseIf (z >= -165.0D) AndAlso (z <= -161.00001D) Then
                ' A Lon of exactly -165.0 is caught here and not by the range above, because that
                ' range stops at -165.00001. A point on a boundary therefore belongs to the range
                ' that starts there.
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 620
                Rsrv.SubAreaCode = 620
            ElseIf (z >= -161.0D) AndAlso (z <= -156.00001D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 622
                Rsrv.SubAreaCode = 622
            ElseIf (z >= -156.0D) AndAlso (z <= -153.00001D) Then
                ' Code 620 comes back here after the 622 range. The seismic region stays 39
                ' through all five ranges from -180.0 to -120.00001.
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 620
                Rsrv.SubAreaCode = 620
            ElseIf (z >= -153.0D) AndAlso (z <= -120.00001D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 611
                Rsrv.SubAreaCode = 611
            ElseIf (z >= -120.0D) AndAlso (z <= -106.00001D) Then
                ' Region 44 begins at -120.0. SeismicRegion is written per range and is not
                ' derived from the area code, so changing an area code does not move a point to
                ' another region.
                Rsrv.SeismicRegion = 44
                Rsrv.GeoAreaCode = 693
                Rsrv.SubAreaCode = 693
            ElseIf (z >= -106.0D) AndAlso (z <= -100.00001D) Then
                Rsrv.SeismicRegion = 44
                Rsrv.GeoAreaCode = 757
                Rsrv.SubAreaCode = 757
            ElseIf (z >= -100.0D) AndAlso (z <= -89.00001D) Then
                ' Area 693 lies on both sides of the 757 range. For example, -103.5 gives 757,
                ' while -99.0 gives 693.
                Rsrv.SeismicRegion = 44
                Rsrv.GeoAreaCode = 693
                Rsrv.SubAreaCode = 693
            ElseIf (z >= -89.0D) AndAlso (z <= -83.00001D) Then
                Rsrv.SeismicRegion = 6
                Rsrv.GeoAreaCode = 76
                Rsrv.SubAreaCode = 76
            ElseIf (z >= -83.0D) AndAlso (z <= -78.00001D) Then
                Rsrv.SeismicRegion = 6
                Rsrv.GeoAreaCode = 83
                Rsrv.SubAreaCode = 83
            ElseIf (z >= -78.0D) AndAlso (z <= -77.00001D) Then
                Rsrv.SeismicRegion = 8
                Rsrv.GeoAreaCode = 102
                Rsrv.SubAreaCode = 102
            ElseIf (z >= -77.0D) AndAlso (z <= -67.00001D) Then
                Rsrv.SeismicRegion = 8
                Rsrv.GeoAreaCode = 103
                Rsrv.SubAreaCode = 103
            ElseIf (z >= -67.0D) AndAlso (z <= -64.00001D) Then
                ' Region 7 sits between ranges that carry region 8 on both sides. Region numbers
                ' therefore do not rise or fall with longitude and cannot be inferred from
                ' neighbouring ranges.
                Rsrv.SeismicRegion = 7
                Rsrv.GeoAreaCode = 101
                Rsrv.SubAreaCode = 101
            ElseIf (z >= -64.0D) AndAlso (z <= -62.00001D) Then
                Rsrv.SeismicRegion = 8
                Rsrv.GeoAreaCode = 113
                Rsrv.SubAreaCode = 113
            ElseIf (z >= -62.0D) AndAlso (z <= -60.00001D) Then
                ' Region 35 covers -62.0 to -50.00001 across five ranges, with 528 at both ends
                ' and 529 to 531 in between.
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 528
                Rsrv.SubAreaCode = 528
            ElseIf (z >= -60.0D) AndAlso (z <= -58.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 529
                Rsrv.SubAreaCode = 529
            ElseIf (z >= -58.0D) AndAlso (z <= -54.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 530
                Rsrv.SubAreaCode = 530
            ElseIf (z >= -54.0D) AndAlso (z <= -52.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 531
                Rsrv.SubAreaCode = 531
            ElseIf (z >= -52.0D) AndAlso (z <= -50.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 528
                Rsrv.SubAreaCode = 528
            ElseIf (z >= -50.0D) AndAlso (z <= -35.00001D) Then
                ' Region 32 spans -50.0 to -18.00001, and 402 appears on both sides of the 406
                ' range between -35.0 and -26.00001.
                Rsrv.SeismicRegion = 32
                Rsrv.GeoAreaCode = 402
                Rsrv.SubAreaCode = 402
            ElseIf (z >= -35.0D) AndAlso (z <= -26.00001D) Then
                Rsrv.SeismicRegion = 32
                Rsrv.GeoAreaCode = 406
                Rsrv.SubAreaCode = 406
            ElseIf (z >= -26.0D) AndAlso (z <= -18.00001D) Then
                Rsrv.SeismicRegion = 32
                Rsrv.GeoAreaCode = 402
                Rsrv.SubAreaCode = 402
            ElseIf (z >= -18.0D) AndAlso (z <= 8.99999D) Then
                ' This range crosses zero. From here on, upper bounds are written as x.99999
                ' instead of -x.00001, and both forms stop 0.00001 short of the next start. For
                ' example, 8.999995 floors to 8.99999 and matches here, while 9.0 goes to 562.
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 561
                Rsrv.SubAreaCode = 561
            ElseIf (z >= 9.0D) AndAlso (z <= 14.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 562
                Rsrv.SubAreaCode = 562
            ElseIf (z >= 15.0D) AndAlso (z <= 16.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 564
                Rsrv.SubAreaCode = 564
            ElseIf (z >= 17.0D) AndAlso (z <= 18.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 566
                Rsrv.SubAreaCode = 566
            ElseIf (z >= 19.0D) AndAlso (z <= 30.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 567
                Rsrv.SubAreaCode = 567
            ElseIf (z >= 31.0D) AndAlso (z <= 33.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 568
                Rsrv.SubAreaCode = 568
            ElseIf (z >= 34.0D) AndAlso (z <= 41.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 570
                Rsrv.SubAreaCode = 570
            ElseIf (z >= 42.0D) AndAlso (z <= 46.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 571
                Rsrv.SubAreaCode = 571
            ElseIf (z >= 47.0D) AndAlso (z <= 47.99999D) Then
                ' This one-degree range, 47.0 to 47.99999, is the only one that gives 419, and
                ' region 33 starts here.
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 419
                Rsrv.SubAreaCode = 419
            ElseIf (z >= 48.0D) AndAlso (z <= 59.99999D) Then
                ' Area 420 is used for three separate ranges: 48.0 to 59.99999, 68.0 to 69.99999
                ' and 80.0 to 89.99999. A lookup from area code back to longitude would therefore
                ' find more than one span.
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 420
                Rsrv.SubAreaCode = 420
            ElseIf (z >= 60.0D) AndAlso (z <= 67.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 421
                Rsrv.SubAreaCode = 421
            ElseIf (z >= 68.0D) AndAlso (z <= 69.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 420
                Rsrv.SubAreaCode = 420
            ElseIf (z >= 70.0D) AndAlso (z <= 74.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 422
                Rsrv.SubAreaCode = 422
            ElseIf (z >= 75.0D) AndAlso (z <= 79.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 423
                Rsrv.SubAreaCode = 423
            ElseIf (z >= 80.0D) AndAlso (z <= 89.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 420
                Rsrv.SubAreaCode = 420
            ElseIf (z >= 90.0D) AndAlso (z <= 95.99999D) Then
                ' Region 46 covers 90.0 to 103.99999 in three adjacent ranges, 705, 706 and 707.
                Rsrv.SeismicRegion = 46
                Rsrv.GeoAreaCode = 705
                Rsrv.SubAreaCode = 705
            ElseIf (z >= 96.0D) AndAlso (z <= 100.99999D) Then
                Rsrv.SeismicRegion = 46
                Rsrv.GeoAreaCode = 706
                Rsrv.SubAreaCode = 706
            ElseIf (z >= 101.0D) AndAlso (z <= 103.99999D) Then
                Rsrv.SeismicRegion = 46
                Rsrv.GeoAreaCode = 707
                Rsrv.SubAreaCode = 707
            ElseIf (z >= 104.0D) AndAlso (z <= 112.99999D) Then
                ' Region 25 has a single range. The ranges on each side carry regions 46 and 23.
                Rsrv.SeismicRegion = 25
                Rsrv.GeoAreaCode = 301
                Rsrv.SubAreaCode = 301
            ElseIf (z >= 113.0D) AndAlso (z <= 117.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 261
                Rsrv.SubAreaCode = 261
            ElseIf (z >= 118.0D) AndAlso (z <= 124.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 262
                Rsrv.SubAreaCode = 262
            ElseIf (z >= 125.0D) AndAlso (z <= 127.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 263
                Rsrv.SubAreaCode = 263
            ElseIf (z >= 128.0D) AndAlso (z <= 130.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 264
                Rsrv.SubAreaCode = 264
            ElseIf (z >= 131.0D) AndAlso (z <= 141.99999D) Then
                ' Region 17 applies only from 131.0 to 141.99999. At 142.0 the region returns to
                ' 39, the same region used for the westernmost ranges, so region 39 appears at
                ' both ends of the chain.
                Rsrv.SeismicRegion = 17
                Rsrv.GeoAreaCode = 209
                Rsrv.SubAreaCode = 209
            ElseIf (z >= 142.0D) AndAlso (z <= 164.99999D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 614
                Rsrv.SubAreaCode = 614
            ElseIf (z >= 165.0D) AndAlso (z <= 170.99999D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 615
                Rsrv.SubAreaCode = 615
            ElseIf (z >= 171.0D) Then
                ' This last test has no upper bound, so every z from 171.0 upward, including
                ' values past 180.0 such as 200, gets region 39 and area 618. The chain has no
                ' matching catch-all below -180.0, so only the eastern end accepts out-of-range
                ' input.
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 618
                Rsrv.SubAreaCode = 618
            End If
        Else
            ' The extended branch uses the same ranges and seismic regions as the standard branch.
            ' Any change to a range boundary has to be made in both branches, or the two code sets
            ' will disagree for the same longitude.
            z = Decimal.Floor(Lon * 100000D) / 100000D
            ' The tests run in the same order as the standard chain, so for any Lon both branches
            ' stop at the range in the same position with the same seismic region. Only
            ' GeoAreaCode and SubAreaCode differ.
            If (z >= -180.0D) AndAlso (z <= -165.00001D) Then
                Rsrv.SeismicRegion = 39
                ' Extended codes follow from the standard code. GeoAreaCode is the standard code
                ' times 10, and SubAreaCode is the standard code times 100 plus 1. For example,
                ' 611 becomes 6110 and 61101, and 76 becomes 760 and 7601. Every range in this
                ' band gets sub-area 1.
                Rsrv.GeoAreaCode = 6110
                Rsrv.SubAreaCode = 61101
            ElseIf (z >= -165.0D) AndAlso (z <= -161.00001D) Then
                ' For example, -163.2 stays -163.2 after truncation. It fails the first range
                ' because it is above -165.00001 and passes -165.0 to -161.00001, giving region
                ' 39, 6200 and 62001.
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6200
                Rsrv.SubAreaCode = 62001
            ElseIf (z >= -161.0D) AndAlso (z <= -156.00001D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6220
                Rsrv.SubAreaCode = 62201
            ElseIf (z >= -156.0D) AndAlso (z <= -153.00001D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6200
                Rsrv.SubAreaCode = 62001
            ElseIf (z >= -153.0D) AndAlso (z <= -120.00001D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6110
                Rsrv.SubAreaCode = 61101
            ElseIf (z >= -120.0D) AndAlso (z <= -106.00001D) Then
                Rsrv.SeismicRegion = 44
                Rsrv.GeoAreaCode = 6930
                Rsrv.SubAreaCode = 69301
            ElseIf (z >= -106.0D) AndAlso (z <= -100.00001D) Then
                Rsrv.SeismicRegion = 44
                Rsrv.GeoAreaCode = 7570
                Rsrv.SubAreaCode = 75701
            ElseIf (z >= -100.0D) AndAlso (z <= -89.00001D) Then
                Rsrv.SeismicRegion = 44
                Rsrv.GeoAreaCode = 6930
                Rsrv.SubAreaCode = 69301
            ElseIf (z >= -89.0D) AndAlso (z <= -83.00001D) Then
                ' This range and the next are the only ones whose extended codes come from
                ' two-digit standard codes. They give a three-digit GeoAreaCode and a four-digit
                ' SubAreaCode, so code that splits sub-area codes by digit position must allow for
                ' both lengths.
                Rsrv.SeismicRegion = 6
                Rsrv.GeoAreaCode = 760
                Rsrv.SubAreaCode = 7601
            ElseIf (z >= -83.0D) AndAlso (z <= -78.00001D) Then
                Rsrv.SeismicRegion = 6
                Rsrv.GeoAreaCode = 830
                Rsrv.SubAreaCode = 8301
            ElseIf (z >= -78.0D) AndAlso (z <= -77.00001D) Then
                Rsrv.SeismicRegion = 8
                Rsrv.GeoAreaCode = 1020
                Rsrv.SubAreaCode = 10201
            ElseIf (z >= -77.0D) AndAlso (z <= -67.00001D) Then
                Rsrv.SeismicRegion = 8
                Rsrv.GeoAreaCode = 1030
                Rsrv.SubAreaCode = 10301
            ElseIf (z >= -67.0D) AndAlso (z <= -64.00001D) Then
                ' Region 7 with 1010 and 10101 matches the standard 101. The extended branch keeps
                ' the same region numbering, which is not in longitude order.
                Rsrv.SeismicRegion = 7
                Rsrv.GeoAreaCode = 1010
                Rsrv.SubAreaCode = 10101
            ElseIf (z >= -64.0D) AndAlso (z <= -62.00001D) Then
                Rsrv.SeismicRegion = 8
                Rsrv.GeoAreaCode = 1130
                Rsrv.SubAreaCode = 11301
            ElseIf (z >= -62.0D) AndAlso (z <= -60.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 5280
                Rsrv.SubAreaCode = 52801
            ElseIf (z >= -60.0D) AndAlso (z <= -58.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 5290
                Rsrv.SubAreaCode = 52901
            ElseIf (z >= -58.0D) AndAlso (z <= -54.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 5300
                Rsrv.SubAreaCode = 53001
            ElseIf (z >= -54.0D) AndAlso (z <= -52.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 5310
                Rsrv.SubAreaCode = 53101
            ElseIf (z >= -52.0D) AndAlso (z <= -50.00001D) Then
                Rsrv.SeismicRegion = 35
                Rsrv.GeoAreaCode = 5280
                Rsrv.SubAreaCode = 52801
            ElseIf (z >= -50.0D) AndAlso (z <= -35.00001D) Then
                Rsrv.SeismicRegion = 32
                Rsrv.GeoAreaCode = 4020
                Rsrv.SubAreaCode = 40201
            ElseIf (z >= -35.0D) AndAlso (z <= -26.00001D) Then
                Rsrv.SeismicRegion = 32
                Rsrv.GeoAreaCode = 4060
                Rsrv.SubAreaCode = 40601
            ElseIf (z >= -26.0D) AndAlso (z <= -18.00001D) Then
                Rsrv.SeismicRegion = 32
                Rsrv.GeoAreaCode = 4020
                Rsrv.SubAreaCode = 40201
            ElseIf (z >= -18.0D) AndAlso (z <= 8.99999D) Then
                ' This range runs from -18.0 to 8.99999, about 27 degrees. Only the -153.0 to
                ' -120.00001 range, at 33 degrees, is wider.
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5610
                Rsrv.SubAreaCode = 56101
            ElseIf (z >= 9.0D) AndAlso (z <= 14.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5620
                Rsrv.SubAreaCode = 56201
            ElseIf (z >= 15.0D) AndAlso (z <= 16.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5640
                Rsrv.SubAreaCode = 56401
            ElseIf (z >= 17.0D) AndAlso (z <= 18.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5660
                Rsrv.SubAreaCode = 56601
            ElseIf (z >= 19.0D) AndAlso (z <= 30.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5670
                Rsrv.SubAreaCode = 56701
            ElseIf (z >= 31.0D) AndAlso (z <= 33.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5680
                Rsrv.SubAreaCode = 56801
            ElseIf (z >= 34.0D) AndAlso (z <= 41.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5700
                Rsrv.SubAreaCode = 57001
            ElseIf (z >= 42.0D) AndAlso (z <= 46.99999D) Then
                Rsrv.SeismicRegion = 37
                Rsrv.GeoAreaCode = 5710
                Rsrv.SubAreaCode = 57101
            ElseIf (z >= 47.0D) AndAlso (z <= 47.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4190
                Rsrv.SubAreaCode = 41901
            ElseIf (z >= 48.0D) AndAlso (z <= 59.99999D) Then
                ' The pair 4200 and 42001 is used for three ranges, matching the repeated standard
                ' 420. A point at 69.0 and one at 85.0 both get 42001.
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4200
                Rsrv.SubAreaCode = 42001
            ElseIf (z >= 60.0D) AndAlso (z <= 67.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4210
                Rsrv.SubAreaCode = 42101
            ElseIf (z >= 68.0D) AndAlso (z <= 69.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4200
                Rsrv.SubAreaCode = 42001
            ElseIf (z >= 70.0D) AndAlso (z <= 74.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4220
                Rsrv.SubAreaCode = 42201
            ElseIf (z >= 75.0D) AndAlso (z <= 79.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4230
                Rsrv.SubAreaCode = 42301
            ElseIf (z >= 80.0D) AndAlso (z <= 89.99999D) Then
                Rsrv.SeismicRegion = 33
                Rsrv.GeoAreaCode = 4200
                Rsrv.SubAreaCode = 42001
            ElseIf (z >= 90.0D) AndAlso (z <= 95.99999D) Then
                Rsrv.SeismicRegion = 46
                Rsrv.GeoAreaCode = 7050
                Rsrv.SubAreaCode = 70501
            ElseIf (z >= 96.0D) AndAlso (z <= 100.99999D) Then
                Rsrv.SeismicRegion = 46
                Rsrv.GeoAreaCode = 7060
                Rsrv.SubAreaCode = 70601
            ElseIf (z >= 101.0D) AndAlso (z <= 103.99999D) Then
                Rsrv.SeismicRegion = 46
                Rsrv.GeoAreaCode = 7070
                Rsrv.SubAreaCode = 70701
            ElseIf (z >= 104.0D) AndAlso (z <= 112.99999D) Then
                Rsrv.SeismicRegion = 25
                Rsrv.GeoAreaCode = 3010
                Rsrv.SubAreaCode = 30101
            ElseIf (z >= 113.0D) AndAlso (z <= 117.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 2610
                Rsrv.SubAreaCode = 26101
            ElseIf (z >= 118.0D) AndAlso (z <= 124.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 2620
                Rsrv.SubAreaCode = 26201
            ElseIf (z >= 125.0D) AndAlso (z <= 127.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 2630
                Rsrv.SubAreaCode = 26301
            ElseIf (z >= 128.0D) AndAlso (z <= 130.99999D) Then
                Rsrv.SeismicRegion = 23
                Rsrv.GeoAreaCode = 2640
                Rsrv.SubAreaCode = 26401
            ElseIf (z >= 131.0D) AndAlso (z <= 141.99999D) Then
                Rsrv.SeismicRegion = 17
                Rsrv.GeoAreaCode = 2090
                Rsrv.SubAreaCode = 20901
            ElseIf (z >= 142.0D) AndAlso (z <= 164.99999D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6140
                Rsrv.SubAreaCode = 61401
            ElseIf (z >= 165.0D) AndAlso (z <= 170.99999D) Then
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6150
                Rsrv.SubAreaCode = 61501
            ElseIf (z >= 171.0D) Then
                ' Like its standard counterpart, this test is open-ended, so any z of 171.0 or
                ' more gives region 39, 6180 and 61801.
                Rsrv.SeismicRegion = 39
                Rsrv.GeoAreaCode = 6180
                Rsrv.SubAreaCode = 61801
            End If
        End If

        ' The returned object carries the codes of the matched range, or the values it was
        ' constructed with when no range matched.
        Return Rsrv

    End Function

End Class
