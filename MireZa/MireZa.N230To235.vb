Partial Public Class MireZa

    ''' <summary>
    ''' Returns the region and area codes for a longitude within this latitude band. Lon is in
    ''' degrees and expected from -180 upward. GLRegions selects the detailed code set instead of the
    ''' basic one. Both Select blocks use identical band boundaries and give the same SeismicRegion
    ''' for each band, so any boundary change has to be made in both.
    ''' </summary>
    Private Function N230To235(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' res is returned even when no case matches. A Lon below -180, or one lying between two
        ' bands, comes back with none of the three fields assigned here.
        Dim res As RegionCodes = New RegionCodes
        ' In the basic set, GeoAreaCode and SubAreaCode are always the same number.
        If Not GLRegions Then
            ' Each band starts at a whole degree, inclusive, and ends 0.00001 below the next
            ' band's start. A longitude with at most five decimal places therefore lands in
            ' exactly one band; for example, -178 goes to the second case, not the first.
            Select Case Lon
                ' This first band and the final Is >= 145 case both give region 39, area 611. The
                ' stretch from 145 eastward across 180 and on to -178 therefore maps to one area.
                Case -180 To -178.00001D
                    ' No two Case ranges here overlap, so their order does not change any result.
                    ' Select Case runs only the first clause that matches. If a new range
                    ' overlapped an existing one, the clause written earlier would win for the
                    ' shared values.
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 611
                    res.SubAreaCode = 611
                ' Region 39 area 612 sits between two stretches of area 611. Merging or shifting
                ' these three cases changes which longitudes get 612.
                Case -178 To -150.00001D
                    ' Worked example: a Lon of -160.5 is at least -178 and no more than
                    ' -150.00001, so it takes this case and gets region 39 with area 612.
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 612
                    res.SubAreaCode = 612
                ' This band has the same SeismicRegion as the one before it; only the area code
                ' differs. A caller comparing SeismicRegion alone cannot tell a Lon of -160 from
                ' one of -130.
                Case -150 To -120.00001D
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 611
                    res.SubAreaCode = 611
                ' Region 44 has just this one band, two degrees wide, between the region 39
                ' stretch to the west and region 4 to the east.
                Case -120 To -118.00001D
                    res.SeismicRegion = 44
                    res.GeoAreaCode = 693
                    res.SubAreaCode = 693
                ' Region 4 holds four adjacent bands from -118 up to -106.00001, with areas 47,
                ' 48, 49 and 52. Apart from region 7's 85, these are the only basic codes below
                ' 100 in this method.
                Case -118 To -111.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 47
                    res.SubAreaCode = 47
                ' A value with more than five decimal places can fall between two bands. For
                ' example, -111.000005 is above -111.00001 but below -111, so neither this case
                ' nor the previous one takes it.
                Case -111 To -109.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 48
                    res.SubAreaCode = 48
                Case -109 To -107.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 49
                    res.SubAreaCode = 49
                ' This band is only one degree wide, so a Lon of -106.5 lands here, while -106
                ' itself already belongs to the next band.
                Case -107 To -106.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 52
                    res.SubAreaCode = 52
                ' Region 34 is split. It covers -106 to -86.00001 here and in the next case, then
                ' returns at -78 to -69.00001 after region 7's band, with a different area each
                ' time.
                Case -106 To -97.00001D
                    res.SeismicRegion = 34
                    res.GeoAreaCode = 523
                    res.SubAreaCode = 523
                Case -97 To -86.00001D
                    res.SeismicRegion = 34
                    res.GeoAreaCode = 526
                    res.SubAreaCode = 526
                ' Region 7 appears only in this band, which sits between the two stretches of
                ' region 34.
                Case -86 To -78.00001D
                    res.SeismicRegion = 7
                    res.GeoAreaCode = 85
                    res.SubAreaCode = 85
                Case -78 To -69.00001D
                    res.SeismicRegion = 34
                    res.GeoAreaCode = 515
                    res.SubAreaCode = 515
                ' Area 402 appears on both sides of area 403, which covers -48 to -43.00001. The
                ' two 402 cases must carry the same codes.
                Case -69 To -48.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 402
                    res.SubAreaCode = 402
                Case -48 To -43.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 403
                    res.SubAreaCode = 403
                Case -43 To -18.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 402
                    res.SubAreaCode = 402
                ' Region 37 holds eight consecutive bands from -18 to 44.99999, with areas 743,
                ' 744, 745 and then 551 through 555.
                Case -18 To -12.00001D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 743
                    res.SubAreaCode = 743
                Case -12 To -6.00001D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 744
                    res.SubAreaCode = 744
                Case -6 To -3.00001D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 745
                    res.SubAreaCode = 745
                ' This band crosses zero, so a Lon of 0 lands here and gets region 37, area 551.
                Case -3 To 11.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 551
                    res.SubAreaCode = 551
                Case 12 To 24.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 552
                    res.SubAreaCode = 552
                Case 25 To 35.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 553
                    res.SubAreaCode = 553
                Case 36 To 37.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 554
                    res.SubAreaCode = 554
                Case 38 To 44.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 555
                    res.SubAreaCode = 555
                ' Region 29 covers 45 to 66.99999 in three bands, areas 351, 355 and 356. The
                ' middle band, 60 to 60.99999, is one degree wide.
                Case 45 To 59.99999D
                    res.SeismicRegion = 29
                    res.GeoAreaCode = 351
                    res.SubAreaCode = 351
                Case 60 To 60.99999D
                    res.SeismicRegion = 29
                    res.GeoAreaCode = 355
                    res.SubAreaCode = 355
                Case 61 To 66.99999D
                    res.SeismicRegion = 29
                    res.GeoAreaCode = 356
                    res.SubAreaCode = 356
                ' Region 47 has two one-degree bands, at 67 and 68, with areas 710 and 712.
                Case 67 To 67.99999D
                    res.SeismicRegion = 47
                    res.GeoAreaCode = 710
                    res.SubAreaCode = 710
                Case 68 To 68.99999D
                    res.SeismicRegion = 47
                    res.GeoAreaCode = 712
                    res.SubAreaCode = 712
                ' Region 26 runs from 69 to 92.99999 over areas 314, 315 and 316. It returns at
                ' 100 to 105.99999 with area 318, after region 25's bands.
                Case 69 To 87.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 314
                    res.SubAreaCode = 314
                ' Area 315 also appears at 91 to 92.99999, on the other side of area 316. The two
                ' 315 cases must carry the same codes.
                Case 88 To 88.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 315
                    res.SubAreaCode = 315
                Case 89 To 90.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 316
                    res.SubAreaCode = 316
                Case 91 To 92.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 315
                    res.SubAreaCode = 315
                ' Region 25 takes 93 to 99.99999 in three bands. For example, a Lon of 98 lands in
                ' the third of them and gets area 297.
                Case 93 To 94.99999D
                    res.SeismicRegion = 25
                    res.GeoAreaCode = 294
                    res.SubAreaCode = 294
                Case 95 To 96.99999D
                    res.SeismicRegion = 25
                    res.GeoAreaCode = 296
                    res.SubAreaCode = 296
                Case 97 To 99.99999D
                    res.SeismicRegion = 25
                    res.GeoAreaCode = 297
                    res.SubAreaCode = 297
                Case 100 To 105.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 318
                    res.SubAreaCode = 318
                ' Region 41 appears only in this band, 106 to 111.99999.
                Case 106 To 111.99999D
                    res.SeismicRegion = 41
                    res.GeoAreaCode = 664
                    res.SubAreaCode = 664
                ' Region 21 covers 112 to 125.99999, with areas 242, 243, 244, 243 and 246 in that
                ' order.
                Case 112 To 117.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 242
                    res.SubAreaCode = 242
                ' Area 243 also appears at 122 to 122.99999, on the other side of area 244. The
                ' two 243 cases must carry the same codes.
                Case 118 To 119.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 243
                    res.SubAreaCode = 243
                Case 120 To 121.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 244
                    res.SubAreaCode = 244
                Case 122 To 122.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 243
                    res.SubAreaCode = 243
                Case 123 To 125.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 246
                    res.SubAreaCode = 246
                ' Region 20 covers 126 to 136.99999 in two bands, with areas 239 and 241.
                Case 126 To 131.99999D
                    res.SeismicRegion = 20
                    res.GeoAreaCode = 239
                    res.SubAreaCode = 239
                Case 132 To 136.99999D
                    res.SeismicRegion = 20
                    res.GeoAreaCode = 241
                    res.SubAreaCode = 241
                ' Region 18 appears only in this band. It is the last band with an upper bound;
                ' from 145 up, the open-ended case that follows takes over.
                Case 137 To 144.99999D
                    res.SeismicRegion = 18
                    res.GeoAreaCode = 213
                    res.SubAreaCode = 213
                ' This case has no upper bound, so any Lon of 145 or more, including values past
                ' 180, gets region 39, area 611.
                Case Is >= 145
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 611
                    res.SubAreaCode = 611
            End Select
        Else
            ' The detailed codes follow from the basic ones. GeoAreaCode is the basic code times
            ' 10, and SubAreaCode is the basic code times 100 plus 1. For example, basic 611 gives
            ' 6110 and 61101, and basic 47 gives 470 and 4701. Every band here keeps this relation
            ' with its matching basic band.
            Select Case Lon
                ' Each upper bound carries the D suffix, which makes it a Decimal literal of the
                ' same type as Lon.
                Case -180 To -178.00001D
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 6110
                    res.SubAreaCode = 61101
                ' Area 612 becomes 6120 and 61201 here. The 6110 bands on either side must stay
                ' equal to each other, just as the two basic 611 bands do.
                Case -178 To -150.00001D
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 6120
                    res.SubAreaCode = 61201
                Case -150 To -120.00001D
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 6110
                    res.SubAreaCode = 61101
                Case -120 To -118.00001D
                    res.SeismicRegion = 44
                    res.GeoAreaCode = 6930
                    res.SubAreaCode = 69301
                ' Basic codes under 100 give shorter detailed codes: 47 becomes 470 and 4701. The
                ' detailed codes therefore do not all have the same number of digits.
                Case -118 To -111.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 470
                    res.SubAreaCode = 4701
                Case -111 To -109.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 480
                    res.SubAreaCode = 4801
                Case -109 To -107.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 490
                    res.SubAreaCode = 4901
                Case -107 To -106.00001D
                    res.SeismicRegion = 4
                    res.GeoAreaCode = 520
                    res.SubAreaCode = 5201
                Case -106 To -97.00001D
                    res.SeismicRegion = 34
                    res.GeoAreaCode = 5230
                    res.SubAreaCode = 52301
                Case -97 To -86.00001D
                    res.SeismicRegion = 34
                    res.GeoAreaCode = 5260
                    res.SubAreaCode = 52601
                ' Region 7's basic 85 becomes 850 and 8501 in the same way.
                Case -86 To -78.00001D
                    res.SeismicRegion = 7
                    res.GeoAreaCode = 850
                    res.SubAreaCode = 8501
                Case -78 To -69.00001D
                    res.SeismicRegion = 34
                    res.GeoAreaCode = 5150
                    res.SubAreaCode = 51501
                ' The two 4020 and 40201 cases around the 4030 band mirror the basic 402 pair, so
                ' a change to one must be made to the other.
                Case -69 To -48.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4020
                    res.SubAreaCode = 40201
                Case -48 To -43.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4030
                    res.SubAreaCode = 40301
                Case -43 To -18.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4020
                    res.SubAreaCode = 40201
                Case -18 To -12.00001D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 7430
                    res.SubAreaCode = 74301
                Case -12 To -6.00001D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 7440
                    res.SubAreaCode = 74401
                Case -6 To -3.00001D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 7450
                    res.SubAreaCode = 74501
                Case -3 To 11.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 5510
                    res.SubAreaCode = 55101
                Case 12 To 24.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 5520
                    res.SubAreaCode = 55201
                Case 25 To 35.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 5530
                    res.SubAreaCode = 55301
                Case 36 To 37.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 5540
                    res.SubAreaCode = 55401
                Case 38 To 44.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 5550
                    res.SubAreaCode = 55501
                Case 45 To 59.99999D
                    res.SeismicRegion = 29
                    res.GeoAreaCode = 3510
                    res.SubAreaCode = 35101
                ' Worked example: a Lon of 60.5 takes this case and gets region 29, GeoAreaCode
                ' 3550 and SubAreaCode 35501. These are 355 times 10 and 355 times 100 plus 1.
                Case 60 To 60.99999D
                    res.SeismicRegion = 29
                    res.GeoAreaCode = 3550
                    res.SubAreaCode = 35501
                Case 61 To 66.99999D
                    res.SeismicRegion = 29
                    res.GeoAreaCode = 3560
                    res.SubAreaCode = 35601
                Case 67 To 67.99999D
                    res.SeismicRegion = 47
                    res.GeoAreaCode = 7100
                    res.SubAreaCode = 71001
                Case 68 To 68.99999D
                    res.SeismicRegion = 47
                    res.GeoAreaCode = 7120
                    res.SubAreaCode = 71201
                Case 69 To 87.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 3140
                    res.SubAreaCode = 31401
                ' 3150 and 31501 appear again at 91 to 92.99999, matching the repeated basic 315.
                Case 88 To 88.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 3150
                    res.SubAreaCode = 31501
                Case 89 To 90.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 3160
                    res.SubAreaCode = 31601
                Case 91 To 92.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 3150
                    res.SubAreaCode = 31501
                Case 93 To 94.99999D
                    res.SeismicRegion = 25
                    res.GeoAreaCode = 2940
                    res.SubAreaCode = 29401
                Case 95 To 96.99999D
                    res.SeismicRegion = 25
                    res.GeoAreaCode = 2960
                    res.SubAreaCode = 29601
                Case 97 To 99.99999D
                    res.SeismicRegion = 25
                    res.GeoAreaCode = 2970
                    res.SubAreaCode = 29701
                Case 100 To 105.99999D
                    res.SeismicRegion = 26
                    res.GeoAreaCode = 3180
                    res.SubAreaCode = 31801
                Case 106 To 111.99999D
                    res.SeismicRegion = 41
                    res.GeoAreaCode = 6640
                    res.SubAreaCode = 66401
                Case 112 To 117.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 2420
                    res.SubAreaCode = 24201
                Case 118 To 119.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 2430
                    res.SubAreaCode = 24301
                Case 120 To 121.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 2440
                    res.SubAreaCode = 24401
                ' This repeats the 2430 and 24301 of the 118 to 119.99999 band, matching the
                ' repeated basic 243 on the other side of 244.
                Case 122 To 122.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 2430
                    res.SubAreaCode = 24301
                Case 123 To 125.99999D
                    res.SeismicRegion = 21
                    res.GeoAreaCode = 2460
                    res.SubAreaCode = 24601
                Case 126 To 131.99999D
                    res.SeismicRegion = 20
                    res.GeoAreaCode = 2390
                    res.SubAreaCode = 23901
                Case 132 To 136.99999D
                    res.SeismicRegion = 20
                    res.GeoAreaCode = 2410
                    res.SubAreaCode = 24101
                ' As in the basic set, this is the last bounded band. The open-ended case below
                ' gives 6110 and 61101, the same codes as the first band at -180.
                Case 137 To 144.99999D
                    res.SeismicRegion = 18
                    res.GeoAreaCode = 2130
                    res.SubAreaCode = 21301
                ' This is the same unbounded catch-all as in the basic set. Values of 145 and
                ' above, including past 180, map to region 39.
                Case Is >= 145
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 6110
                    res.SubAreaCode = 61101
            End Select
        End If

        ' Nothing here checks or normalises Lon first. A caller that must detect a miss can only
        ' do so by comparing the returned fields with the values a fresh RegionCodes starts with.
        Return res

    End Function

End Class
