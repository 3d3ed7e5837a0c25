Partial Public Class MireZa
    ''' <summary>
    ''' Cases are checked top to bottom and the first match wins. Each upper bound is the next lower
    ''' bound minus 0.00001, so a whole-degree value belongs to the interval that starts at it. For
    ''' example, Lon = -167 falls in the second case and gives region 1, area 2, sub-area 2.
    ''' </summary>
    Private Function N615To620(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Lon below -180 matches no case in either branch, so r is returned as constructed here,
        ' with whatever values RegionCodes gives its fields by default.
        Dim r As New RegionCodes

        ' When GLRegions is False this branch gives the standard codes, and in it GeoAreaCode and
        ' SubAreaCode always carry the same value. When GLRegions is True the extended branch is used.
        If GLRegions = False Then

            'Lon
            Select Case Lon
                ' Lon is Decimal, so bounds such as -167.00001D and 3.99999D compare exactly and
                ' no binary floating-point rounding moves a value across an edge.
                Case -180 To -167.00001D
                    ' The lowest case starts at -180 exactly. For example, Lon = -172.5 satisfies
                    ' -180 <= Lon <= -167.00001, so it returns region 1 with code 3 in both
                    ' fields.
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 3
                    r.SubAreaCode = 3
                Case -167 To -141.00001D
                    ' This span uses code 2. In N620To625 the same stretch of longitude is split
                    ' among 674, 3, 676 and 1, so the two bands give different codes here.
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 2
                    r.SubAreaCode = 2
                ' SeismicRegion 2 is set only in this case of the standard branch, so every
                ' standard result with region 2 also has code 18.
                Case -141 To -127.00001D
                    r.SeismicRegion = 2
                    r.GeoAreaCode = 18
                    r.SubAreaCode = 18
                ' Region 42 is set in three separate intervals of this table: -127 to -93, -50 to
                ' -42, and 130 to 176. SeismicRegion alone therefore cannot identify an interval.
                ' For example, Lon = -100 passes the first three cases and stops here with code
                ' 679.
                Case -127 To -93.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                ' Region 34 covers four adjacent cases from -93 to -50 with codes 440, 443, 442
                ' and 444. In this band 443 lies west of 442, so Lon = -75 returns 443 and Lon =
                ' -68 returns 442.
                Case -93 To -79.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 440
                    r.SubAreaCode = 440
                Case -79 To -71.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 443
                    r.SubAreaCode = 443
                Case -71 To -64.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 442
                    r.SubAreaCode = 442
                Case -64 To -50.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 444
                    r.SubAreaCode = 444
                ' Region 42 returns here between region 34 on the west and region 32 on the east,
                ' with code 680.
                Case -50 To -42.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -42 To -30.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 402
                    r.SubAreaCode = 402
                Case -30 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 637
                    r.SubAreaCode = 637
                ' This interval crosses zero. Lon = 0 and Lon = 3.5 both return region 40 with
                ' code 642, while Lon = 4 moves to the next case.
                Case -10 To 3.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                ' From here on the bounds are positive, so an upper bound is written as .99999
                ' rather than .00001. The rule is unchanged: 12 minus 0.00001 is 11.99999, the
                ' bound used by this case.
                Case 4 To 11.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 535
                    r.SubAreaCode = 535
                Case 12 To 18.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 536
                    r.SubAreaCode = 536
                Case 19 To 27.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 721
                    r.SubAreaCode = 721
                Case 28 To 30.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 723
                    r.SubAreaCode = 723
                Case 31 To 54.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 724
                    r.SubAreaCode = 724
                ' Region 29 is set only in this case. It separates the region 49 intervals for 724
                ' and 725, so region 49 alone does not mark one contiguous span.
                Case 55 To 62.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 335
                    r.SubAreaCode = 335
                Case 63 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 725
                    r.SubAreaCode = 725
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                ' This is the last bounded case. Lon from 130 up to 175.99999 returns region 42
                ' with code 671, and the wrap case below takes over at 176.
                Case 130 To 175.99999D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 671
                    r.SubAreaCode = 671
                ' Lon at or above 176 gets the same codes as the first case, so the band wraps
                ' across the 180 meridian. Values above 180 also land here.
                Case Is >= 176
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 3
                    r.SubAreaCode = 3
            End Select
        Else

            'lon
            Select Case Lon
                ' The extended table keeps the standard table's intervals and SeismicRegion
                ' values. GeoAreaCode is the standard code times 10, and SubAreaCode is that
                ' result times 10 plus 1. For example, standard 679 becomes 6790 and 67901. Any
                ' change to a bound in one table needs the same change in the other.
                Case -180 To -167.00001D
                    ' Standard code 3 gives 30 and 301 here, following the times-10 rule stated
                    ' above. Lon = -172.5 therefore returns region 1, 30, 301 in this branch.
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 30
                    r.SubAreaCode = 301
                Case -167 To -141.00001D
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 20
                    r.SubAreaCode = 201
                Case -141 To -127.00001D
                    r.SeismicRegion = 2
                    ' Standard code 18 gives 180 and 1801. SeismicRegion is still 2, so a caller
                    ' reading only SeismicRegion sees the same value in both modes.
                    r.GeoAreaCode = 180
                    r.SubAreaCode = 1801
                Case -127 To -93.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -93 To -79.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4400
                    r.SubAreaCode = 44001
                Case -79 To -71.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4430
                    r.SubAreaCode = 44301
                Case -71 To -64.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4420
                    r.SubAreaCode = 44201
                Case -64 To -50.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4440
                    r.SubAreaCode = 44401
                Case -50 To -42.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -42 To -30.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4020
                    r.SubAreaCode = 40201
                Case -30 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6370
                    r.SubAreaCode = 63701
                ' Lon = 0 returns 6420 and 64201 here, matching the standard 642 for the same
                ' point.
                Case -10 To 3.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 4 To 11.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 5350
                    r.SubAreaCode = 53501
                Case 12 To 18.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 5360
                    r.SubAreaCode = 53601
                Case 19 To 27.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7210
                    r.SubAreaCode = 72101
                Case 28 To 30.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7230
                    r.SubAreaCode = 72301
                Case 31 To 54.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7240
                    r.SubAreaCode = 72401
                Case 55 To 62.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 3350
                    r.SubAreaCode = 33501
                Case 63 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7250
                    r.SubAreaCode = 72501
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                Case 130 To 175.99999D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6710
                    r.SubAreaCode = 67101
                ' As in the standard branch, Lon at or above 176 wraps to the codes of the first
                ' case.
                Case Is >= 176
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 30
                    r.SubAreaCode = 301
            End Select
        End If

        ' r is created on each call, so separate calls share no RegionCodes state through this
        ' function.
        Return r
    End Function

    ''' <summary>
    ''' This follows the same layout and first-match rule as N615To620, but the boundaries differ
    ''' and there are more splits. An interval edge in one band says nothing about where the edges
    ''' fall in the other.
    ''' </summary>
    Private Function N620To625(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' r starts as a fresh RegionCodes and keeps its construction values only when no case
        ' matches. Because the last case has no upper limit, that happens only for Lon below -180.
        Dim r As New RegionCodes

        ' GLRegions False selects the standard codes. In this branch GeoAreaCode and SubAreaCode
        ' are set to the same value in every case.
        If GLRegions = False Then

            'Lon
            Select Case Lon
                ' Region 1 with code 3 is interrupted by two region 42 strips, from -170 to -169
                ' and from -166 to -161. The interval between those strips repeats the first
                ' case's codes.
                Case -180 To -170.00001D
                    ' For example, Lon = -175 returns region 1 with code 3. Lon = -170 skips this
                    ' case and matches the next one.
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 3
                    r.SubAreaCode = 3
                ' This strip is one degree wide. For example, Lon = -169.5 returns region 42 with
                ' code 674, and Lon = -169 already falls back to region 1 with code 3.
                Case -170 To -169.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 674
                    r.SubAreaCode = 674
                Case -169 To -166.00001D
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 3
                    r.SubAreaCode = 3
                Case -166 To -161.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 676
                    r.SubAreaCode = 676
                ' This band uses code 1 for -161 to -141, while N615To620 uses code 2 over its own
                ' -167 to -141 stretch.
                Case -161 To -141.00001D
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 1
                    r.SubAreaCode = 1
                ' The east edge of region 2 is -129 here but -127 in N615To620. So Lon = -128
                ' returns region 2 here and region 42 there.
                Case -141 To -129.00001D
                    r.SeismicRegion = 2
                    r.GeoAreaCode = 18
                    r.SubAreaCode = 18
                ' Code 679 spans -129 to -91 here, which is wider on both sides than the -127 to
                ' -93 span in N615To620.
                Case -129 To -91.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                ' Lon = -85 returns region 34 with code 440 in both bands, even though the edges
                ' of this case differ from N615To620's.
                Case -91 To -80.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 440
                    r.SubAreaCode = 440
                ' Code 442 covers both -80 to -78 and -72 to -70, with 443 between them, so a code
                ' does not mark one contiguous interval.
                Case -80 To -78.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 442
                    r.SubAreaCode = 442
                Case -78 To -72.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 443
                    r.SubAreaCode = 443
                Case -72 To -70.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 442
                    r.SubAreaCode = 442
                ' Region 42 with code 682 interrupts region 34 between the second 442 span and the
                ' 444 span. Code 682 is not set anywhere in N615To620.
                Case -70 To -64.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 682
                    r.SubAreaCode = 682
                Case -64 To -51.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 444
                    r.SubAreaCode = 444
                Case -51 To -40.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -40 To -30.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 402
                    r.SubAreaCode = 402
                Case -30 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 637
                    r.SubAreaCode = 637
                ' The east edge here is 4.99999, not 3.99999 as in N615To620. Lon = 4.5 therefore
                ' returns 642 in this band but 535 in that one.
                Case -10 To 4.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                Case 5 To 11.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 535
                    r.SubAreaCode = 535
                Case 12 To 19.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 536
                    r.SubAreaCode = 536
                Case 20 To 29.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 721
                    r.SubAreaCode = 721
                ' This case is two degrees wide, so Lon = 30 and Lon = 31.5 return 723, and Lon =
                ' 32 moves on to 724.
                Case 30 To 31.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 723
                    r.SubAreaCode = 723
                Case 32 To 54.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 724
                    r.SubAreaCode = 724
                Case 55 To 62.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 335
                    r.SubAreaCode = 335
                Case 63 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 725
                    r.SubAreaCode = 725
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                ' This band has no wrap case. Everything from 130 upward, including values above
                ' 180, gets region 42 and code 671.
                Case Is >= 130
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 671
                    r.SubAreaCode = 671
            End Select
        Else

            'lon
            Select Case Lon
                ' Extended codes follow the same rule as in N615To620. For example, standard 674
                ' becomes 6740 and 67401, and standard 1 becomes 10 and 101.
                Case -180 To -170.00001D
                    ' The extended cases repeat the standard bounds above case for case. Lon =
                    ' -175 returns region 1 with 30 and 301.
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 30
                    r.SubAreaCode = 301
                Case -170 To -169.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6740
                    r.SubAreaCode = 67401
                Case -169 To -166.00001D
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 30
                    r.SubAreaCode = 301
                Case -166 To -161.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6760
                    r.SubAreaCode = 67601
                ' Standard code 1 gives 10 and 101. The separate region 1 intervals coded 3 give
                ' 30 and 301, so the extended codes still tell the two apart.
                Case -161 To -141.00001D
                    r.SeismicRegion = 1
                    r.GeoAreaCode = 10
                    r.SubAreaCode = 101
                Case -141 To -129.00001D
                    r.SeismicRegion = 2
                    r.GeoAreaCode = 180
                    r.SubAreaCode = 1801
                Case -129 To -91.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -91 To -80.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4400
                    r.SubAreaCode = 44001
                ' 4420 and 44201 appear in two cases here, mirroring the two standard 442 spans on
                ' either side of 443.
                Case -80 To -78.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4420
                    r.SubAreaCode = 44201
                Case -78 To -72.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4430
                    r.SubAreaCode = 44301
                Case -72 To -70.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4420
                    r.SubAreaCode = 44201
                ' Standard 682 gives 6820 and 68201. As in the standard branch, this code appears
                ' only in this band's table, not in N615To620.
                Case -70 To -64.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6820
                    r.SubAreaCode = 68201
                Case -64 To -51.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4440
                    r.SubAreaCode = 44401
                Case -51 To -40.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -40 To -30.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4020
                    r.SubAreaCode = 40201
                Case -30 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6370
                    r.SubAreaCode = 63701
                Case -10 To 4.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 5 To 11.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 5350
                    r.SubAreaCode = 53501
                Case 12 To 19.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 5360
                    r.SubAreaCode = 53601
                Case 20 To 29.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7210
                    r.SubAreaCode = 72101
                Case 30 To 31.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7230
                    r.SubAreaCode = 72301
                Case 32 To 54.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7240
                    r.SubAreaCode = 72401
                Case 55 To 62.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 3350
                    r.SubAreaCode = 33501
                Case 63 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7250
                    r.SubAreaCode = 72501
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                ' As in the standard branch there is no wrap case, so Lon = 178 returns region 42
                ' with 6710 here but region 1 with 30 in N615To620's extended table.
                Case Is >= 130
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6710
                    r.SubAreaCode = 67101
            End Select
        End If

        ' As in N615To620, every matched case sets all three fields, so a returned value mixes no
        ' fields from different cases.
        Return r
    End Function

End Class
