' Converts a decimal longitude into a RegionCodes value holding a seismic region, a geographic
' area code and a sub-area code. The longitude is first cut to five decimal places, rounding
' toward negative infinity. It is then matched against one of two Select Case tables of contiguous
' longitude bands, and the matching band writes all three fields. The Boolean argument picks the
' table. Each call builds and returns its own RegionCodes, so nothing is shared between calls and
' no call order is required.
Imports CFEML
Partial Public Class MireZa

#Region "HelperFunctions"

#Region "NativeLookupProcessModels"
#Region "HelperModels"
#Region "HelperModels - RegionCodes"
    ''' <summary>
    ''' Maps a longitude to a seismic region plus geographic area and sub-area codes. When GLRegions is
    ''' False the standard codes are used; when True the extended codes are used. Both branches
    ''' share the same longitude breakpoints and the same SeismicRegion values, so a boundary or
    ''' region change has to be made in both branches.
    ''' </summary>
    Private Function N010To015(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is created on every call. Each matching Case writes all three fields
        ' onto this object before it is returned, so callers never receive a result that mixes
        ' values from two bands.
        Dim tempRSRV As New RegionCodes
        ' Math.Floor on a Decimal rounds toward negative infinity. Negative inputs therefore move
        ' away from zero and positive ones move toward it. For example, 8.999995 scales to
        ' 899999.5, floors to 899999 and comes back as 8.99999, so it lands in the -9 band (code
        ' 561) and not the 9 band. Because Decimal arithmetic is checked, the multiplication
        ' throws an OverflowException when the magnitude of Lon exceeds roughly Decimal.MaxValue
        ' divided by 100000.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' The flag is tested once, so a call reads exactly one of the two tables and never mixes
        ' codes from both.
        If Not GLRegions Then

            ' Each range covers [n, next breakpoint - 0.00001], so a whole-degree value belongs to
            ' the range that starts at it. For example, Lon = -165 gives 620 and Lon = -165.5
            ' gives 611. Lon is first rounded down to five decimals, so a value such as
            ' -165.000005 is treated as -165.00001 and falls in the range below the breakpoint.
            Select Case Lon
                ' There is no Case below -180, so a longitude under -180 matches nothing. In that
                ' case the RegionCodes is returned without any of these fields set.
                Case -180 To -165.00001D
                    ' SeismicRegion 39 appears in bands that are far apart: every band from -180
                    ' up to -120.00001, and again from 145 upward at the other end of the table. A
                    ' change to region 39 must be made in each of those bands, in both tables.
                    tempRSRV.SeismicRegion = 39

                    ' In this table, every band sets GeoAreaCode and SubAreaCode to the same
                    ' number.
                    tempRSRV.GeoAreaCode = 611
                    tempRSRV.SubAreaCode = 611
                    ' VB runs only the first Case that matches, and these bands do not overlap, so
                    ' reordering the Cases would not change any result. Exit Select leaves the
                    ' block at this point.
                    Exit Select
                ' Codes are not ordered by longitude. Code 620 covers this band and also -156 to
                ' -153.00001, with code 622 in between. For example, Lon = -163 and Lon = -155
                ' both give 620, while Lon = -158 gives 622. Merging or splitting a band here
                ' changes which of those non-adjacent ranges share a code.
                Case -165 To -161.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 620
                    tempRSRV.SubAreaCode = 620
                    Exit Select
                Case -161 To -156.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 622
                    tempRSRV.SubAreaCode = 622
                    Exit Select
                Case -156 To -153.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 620
                    tempRSRV.SubAreaCode = 620
                    Exit Select
                ' This band returns 611 again, the same code as the first band. The two 611 ranges
                ' are separated by the 620, 622 and 620 bands.
                Case -153 To -120.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 611
                    tempRSRV.SubAreaCode = 611
                    Exit Select
                ' At exactly -120 the region switches from 39 to 44, because each band starts at
                ' its whole-degree lower bound. By contrast, -120.000001 floors to -120.00001 and
                ' stays in region 39.
                Case -120 To -106.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 693
                    tempRSRV.SubAreaCode = 693
                    Exit Select
                Case -106 To -100.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 757
                    tempRSRV.SubAreaCode = 757
                    Exit Select
                Case -100 To -96.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 695
                    tempRSRV.SubAreaCode = 695
                    Exit Select
                Case -96 To -86.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 696
                    tempRSRV.SubAreaCode = 696
                    Exit Select
                Case -86 To -80.00001D
                    ' Region 8 runs from -86 up to -62.00001, except for the -67 to -64.00001
                    ' band, which is region 7. Lon = -65 therefore gives region 7 and code 101,
                    ' while Lon = -63 gives region 8 and code 113.
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 104
                    tempRSRV.SubAreaCode = 104
                    Exit Select
                Case -80 To -79.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 105
                    tempRSRV.SubAreaCode = 105
                    Exit Select
                Case -79 To -78.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 106
                    tempRSRV.SubAreaCode = 106
                    Exit Select
                Case -78 To -70.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 103
                    tempRSRV.SubAreaCode = 103
                    Exit Select
                ' Code 113 appears on both sides of the region 7 band. Adjusting the -67 or -64
                ' breakpoint moves values between region 7 and region 8, not just between area
                ' codes.
                Case -70 To -67.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 113
                    tempRSRV.SubAreaCode = 113
                    Exit Select
                Case -67 To -64.00001D
                    tempRSRV.SeismicRegion = 7

                    tempRSRV.GeoAreaCode = 101
                    tempRSRV.SubAreaCode = 101
                    Exit Select
                Case -64 To -62.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 113
                    tempRSRV.SubAreaCode = 113
                    Exit Select
                ' Code 528 appears on both sides of the 529 band. Lon = -61 and Lon = -55 give
                ' 528, while Lon = -59 gives 529.
                Case -62 To -60.00001D
                    tempRSRV.SeismicRegion = 35

                    tempRSRV.GeoAreaCode = 528
                    tempRSRV.SubAreaCode = 528
                    Exit Select
                Case -60 To -58.00001D
                    tempRSRV.SeismicRegion = 35

                    tempRSRV.GeoAreaCode = 529
                    tempRSRV.SubAreaCode = 529
                    Exit Select
                Case -58 To -49.00001D
                    tempRSRV.SeismicRegion = 35

                    tempRSRV.GeoAreaCode = 528
                    tempRSRV.SubAreaCode = 528
                    Exit Select
                ' Region 32 covers the three bands from -49 up to -9.00001, with codes 402, 406
                ' and 407.
                Case -49 To -33.00001D
                    tempRSRV.SeismicRegion = 32

                    tempRSRV.GeoAreaCode = 402
                    tempRSRV.SubAreaCode = 402
                    Exit Select
                Case -33 To -18.00001D
                    tempRSRV.SeismicRegion = 32

                    tempRSRV.GeoAreaCode = 406
                    tempRSRV.SubAreaCode = 406
                    Exit Select
                Case -18 To -9.00001D
                    tempRSRV.SeismicRegion = 32

                    tempRSRV.GeoAreaCode = 407
                    tempRSRV.SubAreaCode = 407
                    Exit Select
                ' This is the only band that spans zero. Lon = 0, Lon = -8.5 and Lon = 8.99999 all
                ' give region 37 and code 561.
                Case -9 To 8.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 561
                    tempRSRV.SubAreaCode = 561
                    Exit Select
                ' From here on the lower bounds are zero or positive, so each band's upper bound
                ' is written as n.99999 instead of -n.00001. The rule is unchanged: the band ends
                ' 0.00001 below the next breakpoint.
                Case 9 To 10.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 563
                    tempRSRV.SubAreaCode = 563
                    Exit Select
                Case 11 To 12.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 565
                    tempRSRV.SubAreaCode = 565
                    Exit Select
                Case 13 To 17.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 566
                    tempRSRV.SubAreaCode = 566
                    Exit Select
                Case 18 To 29.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 567
                    tempRSRV.SubAreaCode = 567
                    Exit Select
                Case 30 To 34.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 568
                    tempRSRV.SubAreaCode = 568
                    Exit Select
                Case 35 To 40.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 570
                    tempRSRV.SubAreaCode = 570
                    Exit Select
                Case 41 To 45.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 571
                    tempRSRV.SubAreaCode = 571
                    Exit Select
                ' Code 420 is used for three separate bands: 46 to 63.99999, 69 to 69.99999 and 78
                ' to 91.99999. The 421 and 422 bands sit between them, all within region 33.
                Case 46 To 63.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 420
                    tempRSRV.SubAreaCode = 420
                    Exit Select
                Case 64 To 68.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 421
                    tempRSRV.SubAreaCode = 421
                    Exit Select
                ' This band is only one degree wide. Lon = 69.5 gives 420, while Lon = 70 already
                ' gives 422.
                Case 69 To 69.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 420
                    tempRSRV.SubAreaCode = 420
                    Exit Select
                Case 70 To 77.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 422
                    tempRSRV.SubAreaCode = 422
                    Exit Select
                Case 78 To 91.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 420
                    tempRSRV.SubAreaCode = 420
                    Exit Select
                ' Region 46 covers 92 up to 104.99999 with three codes. It is followed by the
                ' single region 25 band from 105 to 107.99999.
                Case 92 To 96.99999D
                    tempRSRV.SeismicRegion = 46

                    tempRSRV.GeoAreaCode = 705
                    tempRSRV.SubAreaCode = 705
                    Exit Select
                Case 97 To 102.99999D
                    tempRSRV.SeismicRegion = 46

                    tempRSRV.GeoAreaCode = 706
                    tempRSRV.SubAreaCode = 706
                    Exit Select
                Case 103 To 104.99999D
                    tempRSRV.SeismicRegion = 46

                    tempRSRV.GeoAreaCode = 707
                    tempRSRV.SubAreaCode = 707
                    Exit Select
                Case 105 To 107.99999D
                    tempRSRV.SeismicRegion = 25

                    tempRSRV.GeoAreaCode = 301
                    tempRSRV.SubAreaCode = 301
                    Exit Select
                ' Region 23 spans 108 up to 129.99999 across five bands. The 119 band is one
                ' degree wide and carries its own code, 262.
                Case 108 To 118.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 261
                    tempRSRV.SubAreaCode = 261
                    Exit Select
                Case 119 To 119.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 262
                    tempRSRV.SubAreaCode = 262
                    Exit Select
                Case 120 To 124.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 265
                    tempRSRV.SubAreaCode = 265
                    Exit Select
                Case 125 To 126.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 266
                    tempRSRV.SubAreaCode = 266
                    Exit Select
                Case 127 To 129.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 267
                    tempRSRV.SubAreaCode = 267
                    Exit Select
                ' Region 16 covers 130 up to 144.99999. After that, region 39 resumes.
                Case 130 To 140.99999D
                    tempRSRV.SeismicRegion = 16

                    tempRSRV.GeoAreaCode = 196
                    tempRSRV.SubAreaCode = 196
                    Exit Select
                Case 141 To 144.99999D
                    tempRSRV.SeismicRegion = 16

                    tempRSRV.GeoAreaCode = 198
                    tempRSRV.SubAreaCode = 198
                    Exit Select
                Case 145 To 164.99999D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 614
                    tempRSRV.SubAreaCode = 614
                    Exit Select
                ' Is >= 165 has no upper limit, so 165, 180, 200 or 360 all give 618. Unlike the
                ' low end of the table, no large positive value is left unmatched.
                Case Is >= 165
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 618
                    tempRSRV.SubAreaCode = 618
                    Exit Select
            End Select
        Else
            ' In this table, GeoAreaCode is the standard code times 10 and SubAreaCode is the
            ' standard code times 100 plus 1. For example, the standard 611 becomes 6110 and
            ' 61101, and 757 becomes 7570 and 75701. SeismicRegion values are the same as in the
            ' standard table.
            Select Case Lon
                ' The breakpoints here are identical to the standard branch, so the same rounding
                ' to 0.00001 and the same below -180 case apply.
                Case -180 To -165.00001D
                    ' Each band here lines up with the same band in the standard table. A new or
                    ' changed band must be made in both places to keep the times 10 and times 100
                    ' plus 1 pattern.
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6110
                    tempRSRV.SubAreaCode = 61101
                    Exit Select
                ' As in the standard table, 6200 and 62001 appear both here and in the -156 to
                ' -153.00001 band, with 6220 and 62201 between them.
                Case -165 To -161.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6200
                    tempRSRV.SubAreaCode = 62001
                    Exit Select
                Case -161 To -156.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6220
                    tempRSRV.SubAreaCode = 62201
                    Exit Select
                Case -156 To -153.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6200
                    tempRSRV.SubAreaCode = 62001
                    Exit Select
                Case -153 To -120.00001D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6110
                    tempRSRV.SubAreaCode = 61101
                    Exit Select
                Case -120 To -106.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 6930
                    tempRSRV.SubAreaCode = 69301
                    Exit Select
                Case -106 To -100.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 7570
                    tempRSRV.SubAreaCode = 75701
                    Exit Select
                Case -100 To -96.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 6950
                    tempRSRV.SubAreaCode = 69501
                    Exit Select
                Case -96 To -86.00001D
                    tempRSRV.SeismicRegion = 44

                    tempRSRV.GeoAreaCode = 6960
                    tempRSRV.SubAreaCode = 69601
                    Exit Select
                ' Region 8 is again interrupted by region 7 in the -67 to -64.00001 band. For
                ' example, Lon = -65 gives 1010 and 10101.
                Case -86 To -80.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 1040
                    tempRSRV.SubAreaCode = 10401
                    Exit Select
                Case -80 To -79.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 1050
                    tempRSRV.SubAreaCode = 10501
                    Exit Select
                Case -79 To -78.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 1060
                    tempRSRV.SubAreaCode = 10601
                    Exit Select
                Case -78 To -70.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 1030
                    tempRSRV.SubAreaCode = 10301
                    Exit Select
                Case -70 To -67.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 1130
                    tempRSRV.SubAreaCode = 11301
                    Exit Select
                Case -67 To -64.00001D
                    tempRSRV.SeismicRegion = 7

                    tempRSRV.GeoAreaCode = 1010
                    tempRSRV.SubAreaCode = 10101
                    Exit Select
                Case -64 To -62.00001D
                    tempRSRV.SeismicRegion = 8

                    tempRSRV.GeoAreaCode = 1130
                    tempRSRV.SubAreaCode = 11301
                    Exit Select
                Case -62 To -60.00001D
                    tempRSRV.SeismicRegion = 35

                    tempRSRV.GeoAreaCode = 5280
                    tempRSRV.SubAreaCode = 52801
                    Exit Select
                Case -60 To -58.00001D
                    tempRSRV.SeismicRegion = 35

                    tempRSRV.GeoAreaCode = 5290
                    tempRSRV.SubAreaCode = 52901
                    Exit Select
                Case -58 To -49.00001D
                    tempRSRV.SeismicRegion = 35

                    tempRSRV.GeoAreaCode = 5280
                    tempRSRV.SubAreaCode = 52801
                    Exit Select
                Case -49 To -33.00001D
                    tempRSRV.SeismicRegion = 32

                    tempRSRV.GeoAreaCode = 4020
                    tempRSRV.SubAreaCode = 40201
                    Exit Select
                Case -33 To -18.00001D
                    tempRSRV.SeismicRegion = 32

                    tempRSRV.GeoAreaCode = 4060
                    tempRSRV.SubAreaCode = 40601
                    Exit Select
                Case -18 To -9.00001D
                    tempRSRV.SeismicRegion = 32

                    tempRSRV.GeoAreaCode = 4070
                    tempRSRV.SubAreaCode = 40701
                    Exit Select
                ' Lon = 0 lands here and gives region 37 with 5610 and 56101, matching the
                ' standard table's 561.
                Case -9 To 8.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5610
                    tempRSRV.SubAreaCode = 56101
                    Exit Select
                Case 9 To 10.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5630
                    tempRSRV.SubAreaCode = 56301
                    Exit Select
                Case 11 To 12.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5650
                    tempRSRV.SubAreaCode = 56501
                    Exit Select
                Case 13 To 17.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5660
                    tempRSRV.SubAreaCode = 56601
                    Exit Select
                Case 18 To 29.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5670
                    tempRSRV.SubAreaCode = 56701
                    Exit Select
                Case 30 To 34.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5680
                    tempRSRV.SubAreaCode = 56801
                    Exit Select
                Case 35 To 40.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5700
                    tempRSRV.SubAreaCode = 57001
                    Exit Select
                Case 41 To 45.99999D
                    tempRSRV.SeismicRegion = 37

                    tempRSRV.GeoAreaCode = 5710
                    tempRSRV.SubAreaCode = 57101
                    Exit Select
                ' The 4200 and 42001 codes recur in three separate bands, just as 420 does in the
                ' standard table.
                Case 46 To 63.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 4200
                    tempRSRV.SubAreaCode = 42001
                    Exit Select
                Case 64 To 68.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 4210
                    tempRSRV.SubAreaCode = 42101
                    Exit Select
                Case 69 To 69.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 4200
                    tempRSRV.SubAreaCode = 42001
                    Exit Select
                Case 70 To 77.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 4220
                    tempRSRV.SubAreaCode = 42201
                    Exit Select
                Case 78 To 91.99999D
                    tempRSRV.SeismicRegion = 33

                    tempRSRV.GeoAreaCode = 4200
                    tempRSRV.SubAreaCode = 42001
                    Exit Select
                Case 92 To 96.99999D
                    tempRSRV.SeismicRegion = 46

                    tempRSRV.GeoAreaCode = 7050
                    tempRSRV.SubAreaCode = 70501
                    Exit Select
                Case 97 To 102.99999D
                    tempRSRV.SeismicRegion = 46

                    tempRSRV.GeoAreaCode = 7060
                    tempRSRV.SubAreaCode = 70601
                    Exit Select
                Case 103 To 104.99999D
                    tempRSRV.SeismicRegion = 46

                    tempRSRV.GeoAreaCode = 7070
                    tempRSRV.SubAreaCode = 70701
                    Exit Select
                Case 105 To 107.99999D
                    tempRSRV.SeismicRegion = 25

                    tempRSRV.GeoAreaCode = 3010
                    tempRSRV.SubAreaCode = 30101
                    Exit Select
                Case 108 To 118.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 2610
                    tempRSRV.SubAreaCode = 26101
                    Exit Select
                Case 119 To 119.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 2620
                    tempRSRV.SubAreaCode = 26201
                    Exit Select
                Case 120 To 124.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 2650
                    tempRSRV.SubAreaCode = 26501
                    Exit Select
                Case 125 To 126.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 2660
                    tempRSRV.SubAreaCode = 26601
                    Exit Select
                Case 127 To 129.99999D
                    tempRSRV.SeismicRegion = 23

                    tempRSRV.GeoAreaCode = 2670
                    tempRSRV.SubAreaCode = 26701
                    Exit Select
                Case 130 To 140.99999D
                    tempRSRV.SeismicRegion = 16

                    tempRSRV.GeoAreaCode = 1960
                    tempRSRV.SubAreaCode = 19601
                    Exit Select
                Case 141 To 144.99999D
                    tempRSRV.SeismicRegion = 16

                    tempRSRV.GeoAreaCode = 1980
                    tempRSRV.SubAreaCode = 19801
                    Exit Select
                Case 145 To 164.99999D
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6140
                    tempRSRV.SubAreaCode = 61401
                    Exit Select
                ' This Case has no upper limit, as in the standard table. Lon = 180 gives region
                ' 39 with 6180 and 61801.
                Case Is >= 165
                    tempRSRV.SeismicRegion = 39

                    tempRSRV.GeoAreaCode = 6180
                    tempRSRV.SubAreaCode = 61801
                    Exit Select
            End Select
        End If

        ' If no Case matched (below -180), the RegionCodes is returned exactly
        ' as constructed.
        Return tempRSRV
    End Function
#End Region
#End Region
#End Region
#End Region

End Class
