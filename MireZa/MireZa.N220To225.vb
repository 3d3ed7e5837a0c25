Partial Public Class MireZa
#Region "Latitude and Longitude Lookup"

    ''' <summary>
    ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code, and
    ''' returns all three in one new RegionCodes. When GLRegions is False the basic area and sub-area codes are
    ''' set; otherwise the longer detailed form is set. The seismic region is the same in both
    ''' branches for every longitude range.
    ''' </summary>
    Private Function N220To225(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is made on each call, so a field that no case below assigns keeps the value
        ' a new RegionCodes starts with.
        Dim RSRVPartyData As New RegionCodes
        ' Flooring rounds toward negative infinity, so every fractional longitude moves to the
        ' whole degree at or west of it: 12.7 becomes 12 and -0.4 becomes -1. After this step Lon
        ' holds only whole numbers. Each Case below then in effect covers the integers from its
        ' lower bound up to one less than its upper bound. For example, -105 To -99 - 0.00001
        ' takes -105 through -100. The 0.00001 margins never separate two fractional inputs; they
        ' only keep each upper whole degree out of the range that ends at it.
        Lon = Decimal.Floor(Lon)

        ' Both branches test the same breakpoints in the same order. Moving a boundary in one
        ' select means moving it in all six, or the region, area and sub-area for one longitude
        ' will disagree.
        If GLRegions = False Then
            'Region 
            Select Case Lon
                ' Each range ends 0.00001 below the whole degree where the next one begins, so a
                ' value exactly on a boundary belongs only to the range that starts there. For
                ' example, Lon = -178 matches -178 To -178 - 0.00001's neighbour, -178 To -161 -
                ' 0.00001, and gets area 612 rather than 611. The bounds are Integer minus Double
                ' expressions, so they are Double values and Lon is compared as a Double.
                Case -180 To -178 - 0.00001
                    ' After flooring, only -180 and -179 reach this case, so an input such as
                    ' -179.6 becomes -180 and gets region 39. An input of -180.2 floors to -181,
                    ' below every bound, so flooring can push a value just west of -180 out of the
                    ' table.
                    RSRVPartyData.SeismicRegion = 39
                Case -178 To -161 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -161 To -157 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -157 To -150 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -150 To -120 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -120 To -117 - 0.00001
                    ' Region 44 appears only here, for the whole degrees -120, -119 and -118. An
                    ' input of -117.5 floors to -118 and still lands here, not in the range that
                    ' starts at -117.
                    RSRVPartyData.SeismicRegion = 44
                Case -117 To -109 - 0.00001
                    ' Three consecutive ranges, -117 through -110, -109 and -108, and -107 and
                    ' -106, all give region 4. They are split only because their area codes
                    ' differ: 47, 51 and 52 in the basic form.
                    RSRVPartyData.SeismicRegion = 4
                Case -109 To -107 - 0.00001
                    RSRVPartyData.SeismicRegion = 4
                Case -107 To -105 - 0.00001
                    RSRVPartyData.SeismicRegion = 4
                Case -105 To -99 - 0.00001
                    ' Region 34 runs here over -105 through -87 in three ranges, which the GeoArea
                    ' select splits into 523, 525 and 526. Changing the region for one of them
                    ' does not change the other two.
                    RSRVPartyData.SeismicRegion = 34
                Case -99 To -97 - 0.00001
                    RSRVPartyData.SeismicRegion = 34
                Case -97 To -86 - 0.00001
                    RSRVPartyData.SeismicRegion = 34
                ' Region 7 breaks the run of 34. Lon from -105 up to -86 and from -76 up to -69
                ' gives 34, while -86 To -76 gives 7.
                Case -86 To -76 - 0.00001
                    RSRVPartyData.SeismicRegion = 7
                Case -76 To -69 - 0.00001
                    ' -76 through -70 return to region 34 after the region 7 range. Their area
                    ' code, 515, is not shared with the earlier region 34 ranges.
                    RSRVPartyData.SeismicRegion = 34
                Case -69 To -48 - 0.00001
                    ' Region 32 covers -69 through -44 in the next two ranges, then -43 through
                    ' -19 in the third, with area codes 402, 403 and 402 again. So -45.5, which
                    ' floors to -46, gets 403, while -42.1, which floors to -43, gets 402.
                    RSRVPartyData.SeismicRegion = 32
                Case -48 To -43 - 0.00001
                    RSRVPartyData.SeismicRegion = 32
                Case -43 To -18 - 0.00001
                    RSRVPartyData.SeismicRegion = 32
                Case -18 To -13 - 0.00001
                    ' Region 37 starts at -18 and continues without a break through 44 across ten
                    ' ranges, up to where region 29 begins at 45.
                    RSRVPartyData.SeismicRegion = 37
                Case -13 To -6 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case -6 To -1 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                ' This range includes zero, so Lon = 0 gives region 37, and area and sub-area 551
                ' in the basic form.
                Case -1 To 10 - 0.00001
                    ' Because of the floor, any negative longitude above -1, such as -0.4, becomes
                    ' -1 and joins this range rather than the one before it. That earlier range,
                    ' -6 To -1 - 0.00001, in effect holds only -6 through -2.
                    RSRVPartyData.SeismicRegion = 37
                Case 10 To 12 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 12 To 25 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 25 To 35 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 35 To 37 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 37 To 38 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 38 To 45 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 45 To 60 - 0.00001
                    RSRVPartyData.SeismicRegion = 29
                Case 60 To 65 - 0.00001
                    RSRVPartyData.SeismicRegion = 33
                Case 65 To 68 - 0.00001
                    ' Region 29 returns for 65, 66 and 67 after region 33 covers 60 through 64.
                    ' Region 29 is therefore split into two ranges that are not adjacent, 45
                    ' through 59 and 65 through 67.
                    RSRVPartyData.SeismicRegion = 29
                Case 68 To 88 - 0.00001
                    ' Four ranges from 68 through 92 share region 26, while the GeoArea select
                    ' splits them into 314, 315, 316 and 315.
                    RSRVPartyData.SeismicRegion = 26
                Case 88 To 89 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 89 To 92 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 92 To 93 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 93 To 94 - 0.00001
                    ' Region 25 covers 93 through 101 and again 105 and 106, with region 26 in
                    ' between for 102 through 104.
                    RSRVPartyData.SeismicRegion = 25
                Case 94 To 98 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 98 To 102 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 102 To 105 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 105 To 107 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 107 To 112 - 0.00001
                    ' Region 41 comes only from 107 through 111.
                    RSRVPartyData.SeismicRegion = 41
                Case 112 To 117 - 0.00001
                    ' Region 21 spans 112 through 125 over five ranges. Their area codes are 242,
                    ' 243, 244, 243 and 247, so the region stays the same while the area code
                    ' changes four times.
                    RSRVPartyData.SeismicRegion = 21
                Case 117 To 120 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 120 To 121 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 121 To 123 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 123 To 126 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 126 To 137 - 0.00001
                    ' Region 20 covers only 126 through 136, and region 18 on the next case covers
                    ' only 137 through 144.
                    RSRVPartyData.SeismicRegion = 20
                Case 137 To 145 - 0.00001
                    RSRVPartyData.SeismicRegion = 18
                ' This open-ended case takes every value from 145 upward, including anything above
                ' 180. It gives region 39, the same value as the ranges at the western end.
                Case Is >= 145
                    RSRVPartyData.SeismicRegion = 39
                ' Lon below -180 reaches this empty Case Else, so SeismicRegion is not assigned.
                ' The other five selects end the same way and leave their field unassigned too.
                Case Else

            End Select

            'GeoArea 
            Select Case Lon
                ' Ranges that are not adjacent can share a code. -180 To -178, -150 To -120 and
                ' 145 upward all give 611. -178 To -161 and -157 To -150 both give 612, with 613
                ' between them.
                Case -180 To -178 - 0.00001
                    RSRVPartyData.GeoAreaCode = 611
                Case -178 To -161 - 0.00001
                    RSRVPartyData.GeoAreaCode = 612
                Case -161 To -157 - 0.00001
                    RSRVPartyData.GeoAreaCode = 613
                Case -157 To -150 - 0.00001
                    RSRVPartyData.GeoAreaCode = 612
                Case -150 To -120 - 0.00001
                    RSRVPartyData.GeoAreaCode = 611
                Case -120 To -117 - 0.00001
                    RSRVPartyData.GeoAreaCode = 693
                Case -117 To -109 - 0.00001
                    ' 47 is one of four two-digit codes in this select, with 51, 52 and 85. In the
                    ' detailed form these become 470, 510, 520 and 850, which have the same number
                    ' of digits as basic codes such as 611. So the GLRegions setting, not the
                    ' digit count, tells which form a result is in.
                    RSRVPartyData.GeoAreaCode = 47
                Case -109 To -107 - 0.00001
                    RSRVPartyData.GeoAreaCode = 51
                Case -107 To -105 - 0.00001
                    RSRVPartyData.GeoAreaCode = 52
                Case -105 To -99 - 0.00001
                    RSRVPartyData.GeoAreaCode = 523
                Case -99 To -97 - 0.00001
                    RSRVPartyData.GeoAreaCode = 525
                Case -97 To -86 - 0.00001
                    RSRVPartyData.GeoAreaCode = 526
                Case -86 To -76 - 0.00001
                    ' 85 is the area for -86 through -77, the only range that has region 7.
                    RSRVPartyData.GeoAreaCode = 85
                Case -76 To -69 - 0.00001
                    RSRVPartyData.GeoAreaCode = 515
                Case -69 To -48 - 0.00001
                    RSRVPartyData.GeoAreaCode = 402
                Case -48 To -43 - 0.00001
                    RSRVPartyData.GeoAreaCode = 403
                Case -43 To -18 - 0.00001
                    ' This repeats the 402 two cases above. An edit to either must be copied to
                    ' the other one, and to the matching SubArea and detailed cases.
                    RSRVPartyData.GeoAreaCode = 402
                Case -18 To -13 - 0.00001
                    RSRVPartyData.GeoAreaCode = 743
                Case -13 To -6 - 0.00001
                    RSRVPartyData.GeoAreaCode = 744
                Case -6 To -1 - 0.00001
                    RSRVPartyData.GeoAreaCode = 745
                Case -1 To 10 - 0.00001
                    RSRVPartyData.GeoAreaCode = 551
                Case 10 To 12 - 0.00001
                    RSRVPartyData.GeoAreaCode = 754
                Case 12 To 25 - 0.00001
                    RSRVPartyData.GeoAreaCode = 556
                Case 25 To 35 - 0.00001
                    ' 25 through 34 give 553, and 35 and 36 give 557, all in region 37. So 34.9
                    ' floors to 34 and gets 553, while 35.0 gets 557.
                    RSRVPartyData.GeoAreaCode = 553
                Case 35 To 37 - 0.00001
                    RSRVPartyData.GeoAreaCode = 557
                Case 37 To 38 - 0.00001
                    RSRVPartyData.GeoAreaCode = 554
                Case 38 To 45 - 0.00001
                    RSRVPartyData.GeoAreaCode = 555
                Case 45 To 60 - 0.00001
                    RSRVPartyData.GeoAreaCode = 351
                Case 60 To 65 - 0.00001
                    RSRVPartyData.GeoAreaCode = 740
                Case 65 To 68 - 0.00001
                    ' 356 goes with the second region 29 range, 65 through 67. It is separate from
                    ' 351, which is used for 45 through 59.
                    RSRVPartyData.GeoAreaCode = 356
                Case 68 To 88 - 0.00001
                    RSRVPartyData.GeoAreaCode = 314
                Case 88 To 89 - 0.00001
                    ' 315 is used for the single degree 88 and again for the single degree 92,
                    ' with 316 for 89 through 91 between them.
                    RSRVPartyData.GeoAreaCode = 315
                Case 89 To 92 - 0.00001
                    RSRVPartyData.GeoAreaCode = 316
                Case 92 To 93 - 0.00001
                    RSRVPartyData.GeoAreaCode = 315
                Case 93 To 94 - 0.00001
                    ' 93 alone gives 294, while 94 through 97 give 296. Both are in region 25.
                    RSRVPartyData.GeoAreaCode = 294
                Case 94 To 98 - 0.00001
                    RSRVPartyData.GeoAreaCode = 296
                Case 98 To 102 - 0.00001
                    RSRVPartyData.GeoAreaCode = 297
                Case 102 To 105 - 0.00001
                    ' 318 goes with the region 26 range at 102 through 104, between the region 25
                    ' codes 297 and 736.
                    RSRVPartyData.GeoAreaCode = 318
                Case 105 To 107 - 0.00001
                    RSRVPartyData.GeoAreaCode = 736
                Case 107 To 112 - 0.00001
                    RSRVPartyData.GeoAreaCode = 664
                Case 112 To 117 - 0.00001
                    RSRVPartyData.GeoAreaCode = 242
                Case 117 To 120 - 0.00001
                    RSRVPartyData.GeoAreaCode = 243
                Case 120 To 121 - 0.00001
                    ' 244 covers only the degree 120. An input of 120.9 floors to 120 and gets
                    ' 244, while 121.0 falls into the next range and gets 243 again.
                    RSRVPartyData.GeoAreaCode = 244
                Case 121 To 123 - 0.00001
                    RSRVPartyData.GeoAreaCode = 243
                Case 123 To 126 - 0.00001
                    RSRVPartyData.GeoAreaCode = 247
                Case 126 To 137 - 0.00001
                    RSRVPartyData.GeoAreaCode = 241
                Case 137 To 145 - 0.00001
                    ' 213 covers 137 through 144, the whole of region 18 in this select.
                    RSRVPartyData.GeoAreaCode = 213
                Case Is >= 145
                    ' This open-ended case repeats 611, the code of the westernmost range.
                    RSRVPartyData.GeoAreaCode = 611
                Case Else

            End Select


            'SubArea   
            Select Case Lon
                ' In the basic form the sub-area code equals the area code for every range, e.g.
                ' 47 for -117 To -109 and 740 for 60 To 65.
                Case -180 To -178 - 0.00001
                    ' The SubArea select copies the GeoArea select bound for bound and code for
                    ' code. A boundary or code edited in one must be mirrored in the other, or the
                    ' two fields of one result will name different areas.
                    RSRVPartyData.SubAreaCode = 611
                Case -178 To -161 - 0.00001
                    RSRVPartyData.SubAreaCode = 612
                Case -161 To -157 - 0.00001
                    RSRVPartyData.SubAreaCode = 613
                Case -157 To -150 - 0.00001
                    RSRVPartyData.SubAreaCode = 612
                Case -150 To -120 - 0.00001
                    RSRVPartyData.SubAreaCode = 611
                Case -120 To -117 - 0.00001
                    RSRVPartyData.SubAreaCode = 693
                Case -117 To -109 - 0.00001
                    RSRVPartyData.SubAreaCode = 47
                Case -109 To -107 - 0.00001
                    RSRVPartyData.SubAreaCode = 51
                Case -107 To -105 - 0.00001
                    RSRVPartyData.SubAreaCode = 52
                Case -105 To -99 - 0.00001
                    RSRVPartyData.SubAreaCode = 523
                Case -99 To -97 - 0.00001
                    RSRVPartyData.SubAreaCode = 525
                Case -97 To -86 - 0.00001
                    RSRVPartyData.SubAreaCode = 526
                Case -86 To -76 - 0.00001
                    RSRVPartyData.SubAreaCode = 85
                Case -76 To -69 - 0.00001
                    RSRVPartyData.SubAreaCode = 515
                Case -69 To -48 - 0.00001
                    RSRVPartyData.SubAreaCode = 402
                Case -48 To -43 - 0.00001
                    RSRVPartyData.SubAreaCode = 403
                Case -43 To -18 - 0.00001
                    RSRVPartyData.SubAreaCode = 402
                Case -18 To -13 - 0.00001
                    RSRVPartyData.SubAreaCode = 743
                Case -13 To -6 - 0.00001
                    RSRVPartyData.SubAreaCode = 744
                Case -6 To -1 - 0.00001
                    RSRVPartyData.SubAreaCode = 745
                Case -1 To 10 - 0.00001
                    ' With flooring, Lon = 0.7 becomes 0 and Lon = -0.7 becomes -1, and both get
                    ' 551 here.
                    RSRVPartyData.SubAreaCode = 551
                Case 10 To 12 - 0.00001
                    RSRVPartyData.SubAreaCode = 754
                Case 12 To 25 - 0.00001
                    RSRVPartyData.SubAreaCode = 556
                Case 25 To 35 - 0.00001
                    RSRVPartyData.SubAreaCode = 553
                Case 35 To 37 - 0.00001
                    RSRVPartyData.SubAreaCode = 557
                Case 37 To 38 - 0.00001
                    RSRVPartyData.SubAreaCode = 554
                Case 38 To 45 - 0.00001
                    RSRVPartyData.SubAreaCode = 555
                Case 45 To 60 - 0.00001
                    RSRVPartyData.SubAreaCode = 351
                Case 60 To 65 - 0.00001
                    RSRVPartyData.SubAreaCode = 740
                Case 65 To 68 - 0.00001
                    ' 356 here must match the GeoArea value for 65 through 67, since the basic
                    ' form gives equal area and sub-area codes.
                    RSRVPartyData.SubAreaCode = 356
                Case 68 To 88 - 0.00001
                    RSRVPartyData.SubAreaCode = 314
                Case 88 To 89 - 0.00001
                    RSRVPartyData.SubAreaCode = 315
                Case 89 To 92 - 0.00001
                    RSRVPartyData.SubAreaCode = 316
                Case 92 To 93 - 0.00001
                    RSRVPartyData.SubAreaCode = 315
                Case 93 To 94 - 0.00001
                    RSRVPartyData.SubAreaCode = 294
                Case 94 To 98 - 0.00001
                    RSRVPartyData.SubAreaCode = 296
                Case 98 To 102 - 0.00001
                    RSRVPartyData.SubAreaCode = 297
                Case 102 To 105 - 0.00001
                    RSRVPartyData.SubAreaCode = 318
                Case 105 To 107 - 0.00001
                    RSRVPartyData.SubAreaCode = 736
                Case 107 To 112 - 0.00001
                    RSRVPartyData.SubAreaCode = 664
                Case 112 To 117 - 0.00001
                    RSRVPartyData.SubAreaCode = 242
                Case 117 To 120 - 0.00001
                    RSRVPartyData.SubAreaCode = 243
                Case 120 To 121 - 0.00001
                    RSRVPartyData.SubAreaCode = 244
                Case 121 To 123 - 0.00001
                    RSRVPartyData.SubAreaCode = 243
                Case 123 To 126 - 0.00001
                    RSRVPartyData.SubAreaCode = 247
                Case 126 To 137 - 0.00001
                    RSRVPartyData.SubAreaCode = 241
                Case 137 To 145 - 0.00001
                    RSRVPartyData.SubAreaCode = 213
                Case Is >= 145
                    ' As in the GeoArea select, 145 and up wrap to 611.
                    RSRVPartyData.SubAreaCode = 611
                Case Else

            End Select

        Else
            'Region 
            Select Case Lon
                ' These region values repeat the basic branch range for range; GLRegions changes only
                ' the two area codes.
                Case -180 To -178 - 0.00001
                    ' If this select and the basic region select drift apart, the same longitude
                    ' would get a different region depending on GLRegions.
                    RSRVPartyData.SeismicRegion = 39
                Case -178 To -161 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -161 To -157 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -157 To -150 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -150 To -120 - 0.00001
                    RSRVPartyData.SeismicRegion = 39
                Case -120 To -117 - 0.00001
                    RSRVPartyData.SeismicRegion = 44
                Case -117 To -109 - 0.00001
                    RSRVPartyData.SeismicRegion = 4
                Case -109 To -107 - 0.00001
                    RSRVPartyData.SeismicRegion = 4
                Case -107 To -105 - 0.00001
                    RSRVPartyData.SeismicRegion = 4
                Case -105 To -99 - 0.00001
                    RSRVPartyData.SeismicRegion = 34
                Case -99 To -97 - 0.00001
                    RSRVPartyData.SeismicRegion = 34
                Case -97 To -86 - 0.00001
                    RSRVPartyData.SeismicRegion = 34
                Case -86 To -76 - 0.00001
                    RSRVPartyData.SeismicRegion = 7
                Case -76 To -69 - 0.00001
                    RSRVPartyData.SeismicRegion = 34
                Case -69 To -48 - 0.00001
                    RSRVPartyData.SeismicRegion = 32
                Case -48 To -43 - 0.00001
                    RSRVPartyData.SeismicRegion = 32
                Case -43 To -18 - 0.00001
                    RSRVPartyData.SeismicRegion = 32
                Case -18 To -13 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case -13 To -6 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case -6 To -1 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case -1 To 10 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 10 To 12 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 12 To 25 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 25 To 35 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 35 To 37 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 37 To 38 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 38 To 45 - 0.00001
                    RSRVPartyData.SeismicRegion = 37
                Case 45 To 60 - 0.00001
                    RSRVPartyData.SeismicRegion = 29
                Case 60 To 65 - 0.00001
                    RSRVPartyData.SeismicRegion = 33
                Case 65 To 68 - 0.00001
                    ' As in the basic branch, 65 through 67 give region 29 again after region 33.
                    RSRVPartyData.SeismicRegion = 29
                Case 68 To 88 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 88 To 89 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 89 To 92 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 92 To 93 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 93 To 94 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 94 To 98 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 98 To 102 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 102 To 105 - 0.00001
                    RSRVPartyData.SeismicRegion = 26
                Case 105 To 107 - 0.00001
                    RSRVPartyData.SeismicRegion = 25
                Case 107 To 112 - 0.00001
                    RSRVPartyData.SeismicRegion = 41
                Case 112 To 117 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 117 To 120 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 120 To 121 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 121 To 123 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 123 To 126 - 0.00001
                    RSRVPartyData.SeismicRegion = 21
                Case 126 To 137 - 0.00001
                    RSRVPartyData.SeismicRegion = 20
                Case 137 To 145 - 0.00001
                    RSRVPartyData.SeismicRegion = 18
                Case Is >= 145
                    RSRVPartyData.SeismicRegion = 39
                Case Else

            End Select

            'GeoArea 
            Select Case Lon
                ' Each detailed area code is the basic one times ten, e.g. 611 becomes 6110, 47
                ' becomes 470 and 740 becomes 7400.
                Case -180 To -178 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6110
                Case -178 To -161 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6120
                Case -161 To -157 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6130
                Case -157 To -150 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6120
                Case -150 To -120 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6110
                Case -120 To -117 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6930
                Case -117 To -109 - 0.00001
                    ' 470 has only three digits because the basic 47 has two. The same holds for
                    ' 510, 520 and 850.
                    RSRVPartyData.GeoAreaCode = 470
                Case -109 To -107 - 0.00001
                    RSRVPartyData.GeoAreaCode = 510
                Case -107 To -105 - 0.00001
                    RSRVPartyData.GeoAreaCode = 520
                Case -105 To -99 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5230
                Case -99 To -97 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5250
                Case -97 To -86 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5260
                Case -86 To -76 - 0.00001
                    RSRVPartyData.GeoAreaCode = 850
                Case -76 To -69 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5150
                Case -69 To -48 - 0.00001
                    RSRVPartyData.GeoAreaCode = 4020
                Case -48 To -43 - 0.00001
                    RSRVPartyData.GeoAreaCode = 4030
                Case -43 To -18 - 0.00001
                    RSRVPartyData.GeoAreaCode = 4020
                Case -18 To -13 - 0.00001
                    RSRVPartyData.GeoAreaCode = 7430
                Case -13 To -6 - 0.00001
                    RSRVPartyData.GeoAreaCode = 7440
                Case -6 To -1 - 0.00001
                    RSRVPartyData.GeoAreaCode = 7450
                Case -1 To 10 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5510
                Case 10 To 12 - 0.00001
                    RSRVPartyData.GeoAreaCode = 7540
                Case 12 To 25 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5560
                Case 25 To 35 - 0.00001
                    ' 5530 is 553 times ten. An input of 25.3 floors to 25 and gets this area
                    ' code, together with region 37 and sub-area 55301.
                    RSRVPartyData.GeoAreaCode = 5530
                Case 35 To 37 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5570
                Case 37 To 38 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5540
                Case 38 To 45 - 0.00001
                    RSRVPartyData.GeoAreaCode = 5550
                Case 45 To 60 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3510
                Case 60 To 65 - 0.00001
                    RSRVPartyData.GeoAreaCode = 7400
                Case 65 To 68 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3560
                Case 68 To 88 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3140
                Case 88 To 89 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3150
                Case 89 To 92 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3160
                Case 92 To 93 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3150
                Case 93 To 94 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2940
                Case 94 To 98 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2960
                Case 98 To 102 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2970
                Case 102 To 105 - 0.00001
                    RSRVPartyData.GeoAreaCode = 3180
                Case 105 To 107 - 0.00001
                    RSRVPartyData.GeoAreaCode = 7360
                Case 107 To 112 - 0.00001
                    RSRVPartyData.GeoAreaCode = 6640
                Case 112 To 117 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2420
                Case 117 To 120 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2430
                Case 120 To 121 - 0.00001
                    ' 2440 is for the single degree 120, between two ranges that both give 2430.
                    RSRVPartyData.GeoAreaCode = 2440
                Case 121 To 123 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2430
                Case 123 To 126 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2470
                Case 126 To 137 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2410
                Case 137 To 145 - 0.00001
                    RSRVPartyData.GeoAreaCode = 2130
                Case Is >= 145
                    ' 6110 gives 145 and above the same area code as the westernmost ranges, as in
                    ' the basic branch.
                    RSRVPartyData.GeoAreaCode = 6110
                Case Else

            End Select


            'SubArea
            Select Case Lon
                ' Each detailed sub-area code is the detailed area code times ten plus one. For
                ' example, 6110 becomes 61101 and 470 becomes 4701, so the sub-area codes here
                ' have four or five digits.
                Case -180 To -178 - 0.00001
                    ' The plus-one step makes every detailed sub-area code end in 1, while every
                    ' detailed area code ends in 0. So in the detailed form the two fields of a
                    ' result never hold the same value.
                    RSRVPartyData.SubAreaCode = 61101
                Case -178 To -161 - 0.00001
                    RSRVPartyData.SubAreaCode = 61201
                Case -161 To -157 - 0.00001
                    RSRVPartyData.SubAreaCode = 61301
                Case -157 To -150 - 0.00001
                    RSRVPartyData.SubAreaCode = 61201
                Case -150 To -120 - 0.00001
                    RSRVPartyData.SubAreaCode = 61101
                Case -120 To -117 - 0.00001
                    RSRVPartyData.SubAreaCode = 69301
                Case -117 To -109 - 0.00001
                    ' 4701, 5101, 5201 and 8501 are the only four-digit sub-area codes here. They
                    ' come from the three-digit detailed area codes 470, 510, 520 and 850.
                    RSRVPartyData.SubAreaCode = 4701
                Case -109 To -107 - 0.00001
                    RSRVPartyData.SubAreaCode = 5101
                Case -107 To -105 - 0.00001
                    RSRVPartyData.SubAreaCode = 5201
                Case -105 To -99 - 0.00001
                    RSRVPartyData.SubAreaCode = 52301
                Case -99 To -97 - 0.00001
                    RSRVPartyData.SubAreaCode = 52501
                Case -97 To -86 - 0.00001
                    RSRVPartyData.SubAreaCode = 52601
                Case -86 To -76 - 0.00001
                    RSRVPartyData.SubAreaCode = 8501
                Case -76 To -69 - 0.00001
                    RSRVPartyData.SubAreaCode = 51501
                Case -69 To -48 - 0.00001
                    RSRVPartyData.SubAreaCode = 40201
                Case -48 To -43 - 0.00001
                    RSRVPartyData.SubAreaCode = 40301
                Case -43 To -18 - 0.00001
                    RSRVPartyData.SubAreaCode = 40201
                Case -18 To -13 - 0.00001
                    RSRVPartyData.SubAreaCode = 74301
                Case -13 To -6 - 0.00001
                    RSRVPartyData.SubAreaCode = 74401
                Case -6 To -1 - 0.00001
                    RSRVPartyData.SubAreaCode = 74501
                Case -1 To 10 - 0.00001
                    ' An input of -0.4 floors to -1 and gets 55101 here, not 74501.
                    RSRVPartyData.SubAreaCode = 55101
                Case 10 To 12 - 0.00001
                    RSRVPartyData.SubAreaCode = 75401
                Case 12 To 25 - 0.00001
                    RSRVPartyData.SubAreaCode = 55601
                Case 25 To 35 - 0.00001
                    RSRVPartyData.SubAreaCode = 55301
                Case 35 To 37 - 0.00001
                    RSRVPartyData.SubAreaCode = 55701
                Case 37 To 38 - 0.00001
                    RSRVPartyData.SubAreaCode = 55401
                Case 38 To 45 - 0.00001
                    RSRVPartyData.SubAreaCode = 55501
                Case 45 To 60 - 0.00001
                    RSRVPartyData.SubAreaCode = 35101
                Case 60 To 65 - 0.00001
                    RSRVPartyData.SubAreaCode = 74001
                Case 65 To 68 - 0.00001
                    ' 35601 pairs with 3560 for 65 through 67.
                    RSRVPartyData.SubAreaCode = 35601
                Case 68 To 88 - 0.00001
                    RSRVPartyData.SubAreaCode = 31401
                Case 88 To 89 - 0.00001
                    RSRVPartyData.SubAreaCode = 31501
                Case 89 To 92 - 0.00001
                    RSRVPartyData.SubAreaCode = 31601
                Case 92 To 93 - 0.00001
                    RSRVPartyData.SubAreaCode = 31501
                Case 93 To 94 - 0.00001
                    RSRVPartyData.SubAreaCode = 29401
                Case 94 To 98 - 0.00001
                    RSRVPartyData.SubAreaCode = 29601
                Case 98 To 102 - 0.00001
                    RSRVPartyData.SubAreaCode = 29701
                Case 102 To 105 - 0.00001
                    RSRVPartyData.SubAreaCode = 31801
                Case 105 To 107 - 0.00001
                    RSRVPartyData.SubAreaCode = 73601
                Case 107 To 112 - 0.00001
                    RSRVPartyData.SubAreaCode = 66401
                Case 112 To 117 - 0.00001
                    RSRVPartyData.SubAreaCode = 24201
                Case 117 To 120 - 0.00001
                    RSRVPartyData.SubAreaCode = 24301
                Case 120 To 121 - 0.00001
                    RSRVPartyData.SubAreaCode = 24401
                Case 121 To 123 - 0.00001
                    RSRVPartyData.SubAreaCode = 24301
                Case 123 To 126 - 0.00001
                    RSRVPartyData.SubAreaCode = 24701
                Case 126 To 137 - 0.00001
                    RSRVPartyData.SubAreaCode = 24101
                Case 137 To 145 - 0.00001
                    ' 21301 pairs with 2130 for 137 through 144.
                    RSRVPartyData.SubAreaCode = 21301
                Case Is >= 145
                    ' 61101 is used for 145 and above, matching the westernmost ranges.
                    RSRVPartyData.SubAreaCode = 61101
                Case Else

            End Select

        End If

        ' Within a branch, the three selects use the same bounds and each ends with Is >= 145. So
        ' either all three fields are set, when the floored Lon is -180 or above, or none is, when
        ' it is below -180. The object is returned in both cases.
        Return RSRVPartyData

    End Function

#End Region

End Class
