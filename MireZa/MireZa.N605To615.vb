Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees (-180 west to 180 east) to a seismic region, geographic area
    ''' code and sub-area code. Latitude is not read here, so the caller must choose this function
    ''' for the right band. GLRegions True selects the detailed coding scheme and False the basic one.
    ''' </summary>
    Private Function N605To610(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Fields are set only inside a matching Case. A Lon below -180 matches none, so this RSRV
        ' is returned as constructed.
        Dim RSRV As New RegionCodes()

        ' In the basic scheme GeoAreaCode and SubAreaCode are always the same number.
        If GLRegions = False Then
            ' Select Case checks each Case in order and runs only the first match. No two ranges
            ' in this table overlap, and there is no Case Else, so a Lon reaches at most one
            ' branch.
            Select Case Lon
                ' Each range starts on a whole degree and ends 0.00001 below the next one, so a
                ' whole-degree boundary belongs to the range to its east. For example, -168 gives
                ' area 2, not 3. The D suffix keeps the bounds Decimal, so they compare with Lon
                ' without Double rounding.
                Case -180 To -168.00001D
                    ' Seismic region 1 covers the four ranges from -180 to -142.00001 and the wrap
                    ' zone at 173 and above. For example, Lon -170 and Lon 175 both give region 1
                    ' and area 3.
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 3
                    RSRV.SubAreaCode = 3
                Case -168 To -152.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 2
                    RSRV.SubAreaCode = 2
                Case -152 To -148.00001D
                    RSRV.SeismicRegion = 1
                    ' Area 14 is a four-degree slice. For example, -150 lands here, while -152.5
                    ' gives area 2 and -148 gives area 2 again.
                    RSRV.GeoAreaCode = 14
                    RSRV.SubAreaCode = 14
                ' Codes repeat across ranges that are not adjacent. This range returns area 2, the
                ' same as -168 to -152, with area 14 between them. Keep the repeat intact when
                ' moving a boundary.
                Case -148 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 2
                    RSRV.SubAreaCode = 2
                Case -142 To -139.00001D
                    ' Seismic region 2 holds only areas 19 and 18, which together span -142 to
                    ' -124.00001. For example, -140 gives area 19 and -130 gives area 18.
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 19
                    RSRV.SubAreaCode = 19
                Case -139 To -124.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 18
                    RSRV.SubAreaCode = 18
                Case -124 To -94.00001D
                    ' Seismic region 42 appears in three separate ranges of this table: here (area
                    ' 679), -49 to -42.00001 (area 680) and 130 to 172.99999 (area 671). The
                    ' region alone does not identify a range.
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 679
                    RSRV.SubAreaCode = 679
                Case -94 To -78.00001D
                    ' Region 34 runs unbroken from -94 to -49.00001 through areas 440, 443, 442,
                    ' 445 and 444. Moving a boundary inside it changes only area codes, not the
                    ' region.
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 440
                    RSRV.SubAreaCode = 440
                Case -78 To -69.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 443
                    RSRV.SubAreaCode = 443
                Case -69 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 442
                    RSRV.SubAreaCode = 442
                Case -65 To -64.00001D
                    ' Area 445 spans a single degree. For example, -64.5 falls here, but -64
                    ' itself opens area 444.
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 445
                    RSRV.SubAreaCode = 445
                Case -64 To -49.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 444
                    RSRV.SubAreaCode = 444
                Case -49 To -42.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 680
                    RSRV.SubAreaCode = 680
                ' Area 402 is interrupted by 738 between -31 and -27, and -27 to -4 returns 402
                ' again.
                Case -42 To -31.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -31 To -27.00001D
                    ' For example, Lon -29 gives area 738, while -31.5 and -20 both give area 402.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 738
                    RSRV.SubAreaCode = 738
                Case -27 To -4.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -4 To -0.00001D
                    ' Region 36 spans -4 to 18.99999 and crosses zero. Whole-degree boundaries at
                    ' 0, 4 and 12 split it into areas 533, 534, 535 and 536.
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 533
                    RSRV.SubAreaCode = 533
                ' 0 starts the eastern ranges, while -0.00001 still falls in area 533.
                Case 0 To 3.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 534
                    RSRV.SubAreaCode = 534
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 535
                    RSRV.SubAreaCode = 535
                Case 12 To 18.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 536
                    RSRV.SubAreaCode = 536
                Case 19 To 26.99999D
                    ' Region 49 covers 19 to 84.99999 except for 55 to 62.99999, which is region
                    ' 29. For example, 50 gives region 49 with area 724, 60 gives region 29 with
                    ' area 335, and 70 gives region 49 again with area 725.
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 721
                    RSRV.SubAreaCode = 721
                Case 27 To 28.99999D
                    RSRV.SeismicRegion = 49
                    ' Area 723 is two degrees wide here, 27 to 28.99999. In N610To615 the same
                    ' area sits at 28 to 30.99999.
                    RSRV.GeoAreaCode = 723
                    RSRV.SubAreaCode = 723
                Case 29 To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 724
                    RSRV.SubAreaCode = 724
                Case 55 To 62.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 335
                    RSRV.SubAreaCode = 335
                Case 63 To 84.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 725
                    RSRV.SubAreaCode = 725
                Case 85 To 129.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 726
                    RSRV.SubAreaCode = 726
                Case 130 To 172.99999D
                    ' This eastern slice of region 42 ends at 172.99999 here but at 175.99999 in
                    ' N610To615. For example, Lon 174 gives area 3 in this function and area 671
                    ' there.
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 671
                    RSRV.SubAreaCode = 671
                ' Anything at or east of 173, including values above 180, gets the same codes as
                ' -180 to -168. This one zone spans the 180th meridian.
                Case Is >= 173
                    ' Because the clause has no upper limit, a Lon such as 200 is not rejected and
                    ' still returns region 1 and area 3.
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 3
                    RSRV.SubAreaCode = 3
            End Select
        Else
            ' The detailed scheme must keep the same ranges and seismic regions as the basic one
            ' above. Its codes derive from the basic code: GeoAreaCode is ten times it, and
            ' SubAreaCode is ten times that plus one. For example, basic 679 gives 6790 and 67901,
            ' and basic 3 gives 30 and 301. Change both branches together.
            Select Case Lon
                ' Each Case in this branch has a partner with identical bounds, in the same
                ' position, in the basic branch, so comparing the two pair by pair shows any drift
                ' between them.
                Case -180 To -168.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 301
                Case -168 To -152.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 20
                    RSRV.SubAreaCode = 201
                Case -152 To -148.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 140
                    RSRV.SubAreaCode = 1401
                ' This range and -168 to -152.00001 are not adjacent but both return 20 and 201,
                ' matching the repeated basic area 2. For example, -160 and -145 give identical
                ' results.
                Case -148 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 20
                    RSRV.SubAreaCode = 201
                Case -142 To -139.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 190
                    RSRV.SubAreaCode = 1901
                Case -139 To -124.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 180
                    RSRV.SubAreaCode = 1801
                Case -124 To -94.00001D
                    RSRV.SeismicRegion = 42
                    ' Trace for Lon -100: it is at least -124 and no more than -94.00001, so this
                    ' Case returns region 42, area 6790 and sub-area 67901. In the basic branch
                    ' the same range gives 679.
                    RSRV.GeoAreaCode = 6790
                    RSRV.SubAreaCode = 67901
                Case -94 To -78.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4400
                    RSRV.SubAreaCode = 44001
                Case -78 To -69.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4430
                    RSRV.SubAreaCode = 44301
                Case -69 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4420
                    RSRV.SubAreaCode = 44201
                Case -65 To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4450
                    RSRV.SubAreaCode = 44501
                Case -64 To -49.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4440
                    RSRV.SubAreaCode = 44401
                Case -49 To -42.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6800
                    RSRV.SubAreaCode = 68001
                Case -42 To -31.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -31 To -27.00001D
                    RSRV.SeismicRegion = 32
                    ' Lon -29 lands here and gets 7380 and 73801. In N610To615 the same Lon falls
                    ' in region 40 with area 6370 instead, because that table has no area 738.
                    RSRV.GeoAreaCode = 7380
                    RSRV.SubAreaCode = 73801
                Case -27 To -4.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -4 To -0.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5330
                    RSRV.SubAreaCode = 53301
                Case 0 To 3.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5340
                    RSRV.SubAreaCode = 53401
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5350
                    RSRV.SubAreaCode = 53501
                Case 12 To 18.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5360
                    RSRV.SubAreaCode = 53601
                Case 19 To 26.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7210
                    RSRV.SubAreaCode = 72101
                Case 27 To 28.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7230
                    RSRV.SubAreaCode = 72301
                Case 29 To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7240
                    RSRV.SubAreaCode = 72401
                Case 55 To 62.99999D
                    ' Like every seismic region in this branch, 29 is copied unchanged from the
                    ' basic branch, not derived from the area code.
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3350
                    RSRV.SubAreaCode = 33501
                Case 63 To 84.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7250
                    RSRV.SubAreaCode = 72501
                Case 85 To 129.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7260
                    RSRV.SubAreaCode = 72601
                Case 130 To 172.99999D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6710
                    RSRV.SubAreaCode = 67101
                Case Is >= 173
                    RSRV.SeismicRegion = 1
                    ' The wrap zone returns the same derived pair as -180 to -168.00001, so 179
                    ' and -179 give identical results.
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 301
            End Select
        End If

        ' Only SeismicRegion, GeoAreaCode and SubAreaCode are assigned in this function. Any other
        ' member of RegionCodes keeps the value its constructor gave it.
        Return RSRV
    End Function
    ''' <summary>
    ''' Same lookup and rules as N605To610, with its own boundaries. The wrap zone starts at 176
    ''' rather than 173, and -30 to 3.99999 is seismic region 40 rather than regions 32 and 36. A
    ''' Lon below -180 again matches no case and returns the RegionCodes as constructed.
    ''' </summary>
    Private Function N610To615(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call, so codes from one lookup never carry into the
        ' next, even when no Case matches.
        Dim RSRV As New RegionCodes()

        ' Basic codes again equal each other. GLRegions True gives the derived codes in the branch
        ' below.
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -167.00001D
                    ' The westernmost range ends at -167.00001, one degree east of where it ends
                    ' in N605To610. For example, -167.5 gives area 3 in this table but area 2
                    ' there.
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 3
                    RSRV.SubAreaCode = 3
                Case -167 To -141.00001D
                    ' In this table area 2 is one unbroken range from -167 to -141.00001, and
                    ' there is no area 14 or area 19. For example, -150 gives area 2 and -140
                    ' gives area 18.
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 2
                    RSRV.SubAreaCode = 2
                Case -141 To -127.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 18
                    RSRV.SubAreaCode = 18
                Case -127 To -93.00001D
                    ' Region 42's western range is wider here: -127 to -93.00001 instead of -124
                    ' to -94.00001. For example, -125 gives area 679 here but area 18 in
                    ' N605To610.
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 679
                    RSRV.SubAreaCode = 679
                Case -93 To -79.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 440
                    RSRV.SubAreaCode = 440
                Case -79 To -71.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 443
                    RSRV.SubAreaCode = 443
                Case -71 To -64.00001D
                    ' Area 442 takes in the -65 to -64 slice that N605To610 codes as area 445, so
                    ' this table never returns 445. For example, -64.5 gives area 442 here.
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 442
                    RSRV.SubAreaCode = 442
                Case -64 To -50.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 444
                    RSRV.SubAreaCode = 444
                Case -50 To -42.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 680
                    RSRV.SubAreaCode = 680
                Case -42 To -30.00001D
                    ' Area 402 appears only once here, from -42 to -30.00001, with no 738 split.
                    ' For example, -31 gives area 402 in this table.
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                ' Region 40 covers -30 to 3.99999 in two areas, 637 and 642. Unlike N605To610,
                ' this band has no boundary at 0, so -0.5 and 0.5 both give area 642.
                Case -30 To -10.00001D
                    RSRV.SeismicRegion = 40
                    RSRV.GeoAreaCode = 637
                    RSRV.SubAreaCode = 637
                Case -10 To 3.99999D
                    RSRV.SeismicRegion = 40
                    RSRV.GeoAreaCode = 642
                    RSRV.SubAreaCode = 642
                Case 4 To 11.99999D
                    ' Region 36 starts at 4 in this table because region 40 takes everything from
                    ' -30 up to 3.99999. Areas 533 and 534 never appear here.
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 535
                    RSRV.SubAreaCode = 535
                Case 12 To 18.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 536
                    RSRV.SubAreaCode = 536
                Case 19 To 27.99999D
                    ' Area 721 ends at 27.99999, one degree later than in N605To610. For example,
                    ' 27.5 gives area 721 here but area 723 there.
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 721
                    RSRV.SubAreaCode = 721
                Case 28 To 30.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 723
                    RSRV.SubAreaCode = 723
                Case 31 To 54.99999D
                    ' Area 724 starts at 31 here. For example, 30 gives area 723 here but area 724
                    ' in N605To610.
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 724
                    RSRV.SubAreaCode = 724
                Case 55 To 62.99999D
                    ' From 55 eastward both functions use the same boundaries and codes up to
                    ' 172.99999. For example, 60, 70 and 100 give the same results from either
                    ' function.
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 335
                    RSRV.SubAreaCode = 335
                Case 63 To 84.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 725
                    RSRV.SubAreaCode = 725
                Case 85 To 129.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 726
                    RSRV.SubAreaCode = 726
                Case 130 To 175.99999D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 671
                    RSRV.SubAreaCode = 671
                ' The wrap zone starts at 176 here. A value from 173 to 175.99999 stays in area
                ' 671, unlike in N605To610.
                Case Is >= 176
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 3
                    RSRV.SubAreaCode = 3
            End Select
        Else
            ' Must mirror the basic ranges above, using the same rule: basic 637 gives 6370 and
            ' 63701, and basic 3 gives 30 and 301.
            Select Case Lon
                ' The detailed pairs here change in step with the basic table. For example, -167.5
                ' gives 30 and 301 here, while N605To610 gives 20 and 201 for the same Lon.
                Case -180 To -167.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 301
                Case -167 To -141.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 20
                    RSRV.SubAreaCode = 201
                Case -141 To -127.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 180
                    RSRV.SubAreaCode = 1801
                Case -127 To -93.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6790
                    RSRV.SubAreaCode = 67901
                Case -93 To -79.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4400
                    RSRV.SubAreaCode = 44001
                Case -79 To -71.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4430
                    RSRV.SubAreaCode = 44301
                Case -71 To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4420
                    RSRV.SubAreaCode = 44201
                Case -64 To -50.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4440
                    RSRV.SubAreaCode = 44401
                Case -50 To -42.00001D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6800
                    RSRV.SubAreaCode = 68001
                Case -42 To -30.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -30 To -10.00001D
                    RSRV.SeismicRegion = 40
                    ' Region 40 gives 6370 and 63701 up to -10.00001, then 6420 and 64201 from
                    ' -10. Lon -10 exactly takes the second pair because each range starts on its
                    ' whole degree.
                    RSRV.GeoAreaCode = 6370
                    RSRV.SubAreaCode = 63701
                Case -10 To 3.99999D
                    RSRV.SeismicRegion = 40
                    RSRV.GeoAreaCode = 6420
                    RSRV.SubAreaCode = 64201
                Case 4 To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5350
                    RSRV.SubAreaCode = 53501
                Case 12 To 18.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5360
                    RSRV.SubAreaCode = 53601
                Case 19 To 27.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7210
                    RSRV.SubAreaCode = 72101
                Case 28 To 30.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7230
                    RSRV.SubAreaCode = 72301
                Case 31 To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7240
                    RSRV.SubAreaCode = 72401
                Case 55 To 62.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3350
                    RSRV.SubAreaCode = 33501
                Case 63 To 84.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7250
                    RSRV.SubAreaCode = 72501
                Case 85 To 129.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7260
                    RSRV.SubAreaCode = 72601
                Case 130 To 175.99999D
                    RSRV.SeismicRegion = 42
                    RSRV.GeoAreaCode = 6710
                    RSRV.SubAreaCode = 67101
                ' Values from 176 upward share 30 and 301 with the westernmost range. Lon 174
                ' instead stops at the previous Case and returns region 42 with 6710 and 67101.
                Case Is >= 176
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 301
            End Select
        End If

        ' Nothing in this function reads or writes class state. The Case chosen depends only on
        ' Lon and GLRegions.
        Return RSRV
    End Function
End Class
