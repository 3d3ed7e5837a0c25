Partial Public Class MireZa

#Region "Private Methods"

    ''' <summary>
    ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code. The
    ''' longitude table is held twice, once per code set, and both tables must keep the same
    ''' boundaries and the same SeismicRegion values. Changing a boundary in one table and not the
    ''' other makes the two code sets disagree about where an event lies.
    ''' </summary>
    Private Function N135To140(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' R is created anew on each call and is the only value the method builds. Every case below
        ' writes all three of its fields, so a returned R either carries one case's full set of
        ' codes or has none of them set here.
        Dim R As New RegionCodes

        ' When GLRegions is False the basic code set is used, and GeoAreaCode and SubAreaCode always
        ' hold the same value.
        If Not GLRegions Then

            ' Each case starts at a whole degree and runs to just below the next whole degree. For
            ' example, -120 To -113.00001 takes -120 and -113.5 but leaves -113 to the next case.
            ' The cases do not overlap, so their order does not change which one matches.
            Select Case Math.Floor(Lon)

                ' No case takes a longitude below -180, so such input returns R exactly as it was
                ' constructed, with none of its fields set here.
                Case -180 To -120.00001D

                    ' Math.Floor turns the longitude into a whole number before any case is
                    ' tested, so this case sees only the integers -180 to -121. For example,
                    ' -120.4 floors to -121 and lands here, while -120.0 stays -120 and goes to
                    ' the next case.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 611
                    R.SubAreaCode = 611

                Case -120 To -113.00001D

                    ' Because the selector is always a whole number, the .00001 tails on the upper
                    ' bounds act only as "below the next whole degree". No floored value can fall
                    ' between two cases, so every longitude of -180 or more finds exactly one
                    ' case.
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 693
                    R.SubAreaCode = 693

                Case -113 To -106.00001D

                    ' Region 5 holds the six consecutive cases from -113 up to below -90, with
                    ' areas 63, 730, 65, 67, 68 and 71. Changing the region of this stretch means
                    ' editing each of them here and again in the extended branch.
                    R.SeismicRegion = 5
                    R.GeoAreaCode = 63
                    R.SubAreaCode = 63

                Case -106 To -104.00001D

                    ' Only the floored values -106 and -105 reach this case. That is a longitude
                    ' from -106 up to but not including -104, so the area is two degrees wide.
                    R.SeismicRegion = 5
                    R.GeoAreaCode = 730
                    R.SubAreaCode = 730

                Case -104 To -98.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 65
                    R.SubAreaCode = 65

                Case -98 To -96.00001D

                    ' Floored -98 and -97 match here. -96.5 floors to -97 and still gets area 67,
                    ' while -96.0 moves on to area 68.
                    R.SeismicRegion = 5
                    R.GeoAreaCode = 67
                    R.SubAreaCode = 67

                Case -96 To -92.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 68
                    R.SubAreaCode = 68

                Case -92 To -90.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 71
                    R.SubAreaCode = 71

                Case -90 To -88.00001D

                    ' Example: -88.4 floors to -89, which lies in -90 To -88.00001, so the result
                    ' is region 6 and area 73. Flooring moves negative values further from zero,
                    ' so a fractional part never pushes a value into the case to its east.
                    R.SeismicRegion = 6
                    R.GeoAreaCode = 73
                    R.SubAreaCode = 73

                Case -88 To -87.00001D

                    ' This is the narrowest case in the table, since only the floored value -88
                    ' matches. Any longitude from -88 up to below -87 gets area 72, so -87.2
                    ' floors to -88 and lands here rather than in area 75.
                    R.SeismicRegion = 6
                    R.GeoAreaCode = 72
                    R.SubAreaCode = 72

                Case -87 To -83.00001D

                    R.SeismicRegion = 6
                    R.GeoAreaCode = 75
                    R.SubAreaCode = 75

                Case -83 To -63.00001D

                    ' Twenty whole degrees, floored -83 through -64, all map to area 94. A new
                    ' area inside this span would need this case split into separate ranges, both
                    ' here and in the extended branch.
                    R.SeismicRegion = 7
                    R.GeoAreaCode = 94
                    R.SubAreaCode = 94

                Case -63 To -59.00001D

                    R.SeismicRegion = 7
                    R.GeoAreaCode = 95
                    R.SubAreaCode = 95

                Case -59 To -48.00001D

                    ' Region 32 covers the three cases from -59 up to below -18, which carry areas
                    ' 402, 403 and 402 again.
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402

                Case -48 To -43.00001D

                    R.SeismicRegion = 32
                    R.GeoAreaCode = 403
                    R.SubAreaCode = 403

                ' Area 402 appears again here because 403 splits it at -48 to -43. Merging the two
                ' 402 cases would swallow that gap.
                Case -43 To -18.00001D

                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402

                Case -18 To -12.00001D

                    ' Region 37 starts here and runs through ten consecutive cases, from -18 up to
                    ' below 48, crossing the zero meridian on the way.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 746
                    R.SubAreaCode = 746

                Case -12 To -3.00001D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 745
                    R.SubAreaCode = 745

                Case -3 To 0.99999D

                    ' Example: 0.7 floors to 0 and -0.3 floors to -1, so both fall in -3 To
                    ' 0.99999 and get area 751. A longitude of exactly 1.0 is the first to get
                    ' area 754.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 751
                    R.SubAreaCode = 751

                Case 1 To 3.99999D

                    ' Both 3.5 and 3.99999 floor to 3 and stay here. A longitude of 4.0 is the
                    ' first to get area 755.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 754
                    R.SubAreaCode = 754

                Case 4 To 6.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 755
                    R.SubAreaCode = 755

                ' Area 754 is split by 755 at 4 to 7, so it needs two separate cases.
                Case 7 To 11.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 754
                    R.SubAreaCode = 754

                Case 12 To 21.99999D

                    ' This is a ten-degree span, floored 12 through 21. 21.9 still gets area 556,
                    ' and 22.0 gets 557.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 556
                    R.SubAreaCode = 556

                Case 22 To 35.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 557
                    R.SubAreaCode = 557

                Case 36 To 42.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 558
                    R.SubAreaCode = 558

                Case 43 To 47.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 555
                    R.SubAreaCode = 555

                Case 48 To 51.99999D

                    ' Region 33 holds the four cases from 48 up to below 73. Area 740 in the third
                    ' case breaks the run of 415, 416 and 417.
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 415
                    R.SubAreaCode = 415

                Case 52 To 56.99999D

                    R.SeismicRegion = 33
                    R.GeoAreaCode = 416
                    R.SubAreaCode = 416

                Case 57 To 59.99999D

                    R.SeismicRegion = 33
                    R.GeoAreaCode = 740
                    R.SubAreaCode = 740

                Case 60 To 72.99999D

                    R.SeismicRegion = 33
                    R.GeoAreaCode = 417
                    R.SubAreaCode = 417

                Case 73 To 80.99999D

                    R.SeismicRegion = 26
                    R.GeoAreaCode = 314
                    R.SubAreaCode = 314

                Case 81 To 89.99999D

                    R.SeismicRegion = 26
                    R.GeoAreaCode = 319
                    R.SubAreaCode = 319

                Case 90 To 96.99999D

                    ' Region 46 appears only in this case, in both branches. Moving its bounds
                    ' therefore changes the Region 26 and Region 25 cases on either side of it.
                    R.SeismicRegion = 46
                    R.GeoAreaCode = 703
                    R.SubAreaCode = 703

                Case 97 To 98.99999D

                    ' Region 25 runs over the five cases from 97 up to below 117. It starts at 97
                    ' and sits just east of the single Region 46 case.
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 298
                    R.SubAreaCode = 298

                Case 99 To 102.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 733
                    R.SubAreaCode = 733

                Case 103 To 107.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 735
                    R.SubAreaCode = 735

                Case 108 To 109.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 736
                    R.SubAreaCode = 736

                Case 110 To 116.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 301
                    R.SubAreaCode = 301

                Case 117 To 119.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 248
                    R.SubAreaCode = 248

                Case 120 To 121.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 250
                    R.SubAreaCode = 250

                Case 122 To 124.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 249
                    R.SubAreaCode = 249

                ' Area 248 appears again after 250 and 249, so 117 to 128 cannot be collapsed into
                ' a single case.
                Case 125 To 127.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 248
                    R.SubAreaCode = 248

                Case 128 To 130.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 260
                    R.SubAreaCode = 260

                Case 131 To 136.99999D

                    ' Region 20 appears only in this case, which covers floored 131 through 136.
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 241
                    R.SubAreaCode = 241

                Case 137 To 140.99999D

                    R.SeismicRegion = 18
                    R.GeoAreaCode = 214
                    R.SubAreaCode = 214

                ' From 137 to 150 the cases alternate between regions 17 and 18, and 141 to 144
                ' and 146 to 148 both give area 210. Each two- or three-degree step therefore
                ' needs its own case.
                Case 141 To 143.99999D

                    R.SeismicRegion = 17
                    R.GeoAreaCode = 210
                    R.SubAreaCode = 210

                Case 144 To 145.99999D

                    ' Area 216 belongs to region 18 and sits between two region 17 cases that both
                    ' give area 210. Widening this case narrows one or both of those neighbours.
                    R.SeismicRegion = 18
                    R.GeoAreaCode = 216
                    R.SubAreaCode = 216

                Case 146 To 147.99999D

                    R.SeismicRegion = 17
                    R.GeoAreaCode = 210
                    R.SubAreaCode = 210

                Case 148 To 149.99999D

                    R.SeismicRegion = 18
                    R.GeoAreaCode = 215
                    R.SubAreaCode = 215

                ' These codes match the -180 to -120 case, so area 611 covers both sides of the
                ' ±180 meridian.
                Case 150 To 158.99999D

                    ' Longitudes from 150 up to below 159 floor to 150 through 158 and land here.
                    ' A longitude of 159.0 is the first to get area 615.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 611
                    R.SubAreaCode = 611

                ' This case has no upper bound, so it also takes anything above 180.
                Case Is >= 159

                    ' Example: 179.5 floors to 179 and lands here, and so does 200, because only a
                    ' lower bound is tested.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 615
                    R.SubAreaCode = 615

            End Select

        Else

            ' The extended set keeps the same SeismicRegion and multiplies the basic area code by
            ' 10. The sub-area code is that result times 10 plus 1. For example, basic 611 becomes
            ' GeoAreaCode 6110 and SubAreaCode 61101, and basic 63 becomes 630 and 6301.
            Select Case Math.Floor(Lon)

                Case -180 To -120.00001D

                    ' This branch picks its case exactly as the basic branch does, with the same
                    ' floored selector and the same bounds. Only GeoAreaCode and SubAreaCode take
                    ' different values.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6110
                    R.SubAreaCode = 61101

                Case -120 To -113.00001D

                    R.SeismicRegion = 44
                    ' Example: basic 693 times 10 gives 6930, and 6930 times 10 plus 1 gives
                    ' 69301. Every extended pair in this branch can be checked against its basic
                    ' code this way.
                    R.GeoAreaCode = 6930
                    R.SubAreaCode = 69301

                Case -113 To -106.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 630
                    R.SubAreaCode = 6301

                ' The basic code 730 for this span becomes 7300 and 73001 under the same rule, not
                ' 730.
                Case -106 To -104.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 7300
                    R.SubAreaCode = 73001

                Case -104 To -98.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 650
                    R.SubAreaCode = 6501

                Case -98 To -96.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 670
                    R.SubAreaCode = 6701

                Case -96 To -92.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 680
                    R.SubAreaCode = 6801

                Case -92 To -90.00001D

                    R.SeismicRegion = 5
                    R.GeoAreaCode = 710
                    R.SubAreaCode = 7101

                ' Extended GeoAreaCode 730 here stands for the -90 to -88 span in region 6. Basic
                ' code 730 stands for the -106 to -104 span in region 5. Codes from the two sets
                ' cannot be compared without knowing GLRegions.
                Case -90 To -88.00001D

                    R.SeismicRegion = 6
                    R.GeoAreaCode = 730
                    R.SubAreaCode = 7301

                Case -88 To -87.00001D

                    R.SeismicRegion = 6
                    R.GeoAreaCode = 720
                    R.SubAreaCode = 7201

                Case -87 To -83.00001D

                    R.SeismicRegion = 6
                    R.GeoAreaCode = 750
                    R.SubAreaCode = 7501

                Case -83 To -63.00001D

                    ' A three-digit GeoAreaCode such as 940 can come from either set, because
                    ' basic codes have two or three digits and extended ones three or four. Code
                    ' length alone does not tell the sets apart.
                    R.SeismicRegion = 7
                    R.GeoAreaCode = 940
                    R.SubAreaCode = 9401

                Case -63 To -59.00001D

                    R.SeismicRegion = 7
                    R.GeoAreaCode = 950
                    R.SubAreaCode = 9501

                Case -59 To -48.00001D

                    ' As in the basic branch, 4020 and 40201 cover both -59 to -48 and -43 to -18,
                    ' with 4030 between them.
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201

                Case -48 To -43.00001D

                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4030
                    R.SubAreaCode = 40301

                Case -43 To -18.00001D

                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201

                Case -18 To -12.00001D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7460
                    R.SubAreaCode = 74601

                Case -12 To -3.00001D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7450
                    R.SubAreaCode = 74501

                Case -3 To 0.99999D

                    ' Example: -2.5 floors to -3, the lowest value of this case, so it gets 7510
                    ' and 75101.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7510
                    R.SubAreaCode = 75101

                Case 1 To 3.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7540
                    R.SubAreaCode = 75401

                Case 4 To 6.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7550
                    R.SubAreaCode = 75501

                Case 7 To 11.99999D

                    ' 7540 and 75401 repeat the pair from the 1 To 3.99999 case, mirroring the way
                    ' basic area 754 is split by 755.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7540
                    R.SubAreaCode = 75401

                Case 12 To 21.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5560
                    R.SubAreaCode = 55601

                Case 22 To 35.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5570
                    R.SubAreaCode = 55701

                Case 36 To 42.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5580
                    R.SubAreaCode = 55801

                Case 43 To 47.99999D

                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5550
                    R.SubAreaCode = 55501

                Case 48 To 51.99999D

                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4150
                    R.SubAreaCode = 41501

                Case 52 To 56.99999D

                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4160
                    R.SubAreaCode = 41601

                Case 57 To 59.99999D

                    ' Basic 740 becomes 7400 here, so 7400 sits between 4160 and 4170 in the same
                    ' way that 740 sits between 416 and 417.
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 7400
                    R.SubAreaCode = 74001

                Case 60 To 72.99999D

                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4170
                    R.SubAreaCode = 41701

                Case 73 To 80.99999D

                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3140
                    R.SubAreaCode = 31401

                Case 81 To 89.99999D

                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3190
                    R.SubAreaCode = 31901

                Case 90 To 96.99999D

                    R.SeismicRegion = 46
                    R.GeoAreaCode = 7030
                    R.SubAreaCode = 70301

                Case 97 To 98.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 2980
                    R.SubAreaCode = 29801

                Case 99 To 102.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 7330
                    R.SubAreaCode = 73301

                Case 103 To 107.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 7350
                    R.SubAreaCode = 73501

                Case 108 To 109.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 7360
                    R.SubAreaCode = 73601

                Case 110 To 116.99999D

                    R.SeismicRegion = 25
                    R.GeoAreaCode = 3010
                    R.SubAreaCode = 30101

                Case 117 To 119.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 2480
                    R.SubAreaCode = 24801

                Case 120 To 121.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 2500
                    R.SubAreaCode = 25001

                Case 122 To 124.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 2490
                    R.SubAreaCode = 24901

                Case 125 To 127.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 2480
                    R.SubAreaCode = 24801

                Case 128 To 130.99999D

                    R.SeismicRegion = 22
                    R.GeoAreaCode = 2600
                    R.SubAreaCode = 26001

                Case 131 To 136.99999D

                    R.SeismicRegion = 20
                    R.GeoAreaCode = 2410
                    R.SubAreaCode = 24101

                Case 137 To 140.99999D

                    ' Between 137 and 150 the extended codes run 2140, 2100, 2160, 2100, 2150,
                    ' tracking the basic 214, 210, 216, 210, 215 case for case.
                    R.SeismicRegion = 18
                    R.GeoAreaCode = 2140
                    R.SubAreaCode = 21401

                Case 141 To 143.99999D

                    R.SeismicRegion = 17
                    R.GeoAreaCode = 2100
                    R.SubAreaCode = 21001

                Case 144 To 145.99999D

                    R.SeismicRegion = 18
                    R.GeoAreaCode = 2160
                    R.SubAreaCode = 21601

                Case 146 To 147.99999D

                    R.SeismicRegion = 17
                    R.GeoAreaCode = 2100
                    R.SubAreaCode = 21001

                Case 148 To 149.99999D

                    R.SeismicRegion = 18
                    R.GeoAreaCode = 2150
                    R.SubAreaCode = 21501

                Case 150 To 158.99999D

                    ' 6110 and 61101 match the -180 To -120.00001 case, so the extended set also
                    ' gives both ends of the longitude range the same area.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6110
                    R.SubAreaCode = 61101

                Case Is >= 159

                    ' Like its basic twin, this last case has only a lower bound. For example, 180
                    ' gives 6150 and 61501.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6150
                    R.SubAreaCode = 61501

            End Select

        End If

        ' Both branches fill R through the same Select Case, so R is returned unchanged only when
        ' no case matched.
        Return R

    End Function

#End Region

End Class
