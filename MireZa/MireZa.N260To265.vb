Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to the seismic region, area code and sub-area code for this
    ''' band. Each case starts on a whole degree and ends 0.00001 short of where the next case
    ''' starts. A value exactly on a boundary therefore belongs to the higher case: Lon = -150 falls
    ''' in the -150 case and gets area 611, not 612. GLRegions = False gives the basic codes; any other
    ''' value gives the extended set, which uses the same boundaries and seismic regions.
    ''' </summary>
    Private Function N260To265(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' At most one case fills this object in. A longitude below -180 matches no case in either
        ' branch, so it comes back with whatever values New gave it. There is no error or default
        ' region for that input.
        Dim TmpRSRV As New RegionCodes
        ' Both branches list the same boundaries in the same order. A range changed in one branch
        ' and not the other makes the basic and extended codes disagree for the same longitude.
        If GLRegions = False Then
            ' Lon is Decimal, so bounds such as -150.00001D compare exactly, with no binary
            ' rounding at the edges of a range.
            Select Case Math.Floor(Lon)
                ' -180 here and 180 in the last case both give region 39 and area 612. The same
                ' meridian written either way yields one answer.
                Case -180 To -150.00001D
                    ' Math.Floor picks the case from the whole degree at or below Lon, so the
                    ' Select value is always a whole number and the fractional upper bounds never
                    ' come into play. For example, -150.5 floors to -151 and lands here with 612,
                    ' while -149.5 floors to -150 and gets 611 from the next case.
                    TmpRSRV.SeismicRegion = 39
                    TmpRSRV.GeoAreaCode = 612
                    ' In every case of this basic branch SubAreaCode is set to the same number as
                    ' GeoAreaCode. Only the extended branch makes the two fields differ.
                    TmpRSRV.SubAreaCode = 612
                Case -150 To -120.00001D
                    ' Flooring rounds negative fractions away from zero. So -120.3 becomes -121
                    ' and still takes 611 here, and only -120 or anything above it reaches the
                    ' area 47 case.
                    TmpRSRV.SeismicRegion = 39
                    TmpRSRV.GeoAreaCode = 611
                    TmpRSRV.SubAreaCode = 611
                Case -120 To -114.00001D
                    ' Seismic region 4 spans three neighbouring cases, areas 47, 48 and 49, from
                    ' -120 up to -109. A seismic region therefore does not identify a single area.
                    TmpRSRV.SeismicRegion = 4
                    TmpRSRV.GeoAreaCode = 47
                    TmpRSRV.SubAreaCode = 47
                Case -114 To -112.00001D
                    ' The floored values -114 and -113 are the only ones that select this case.
                    ' Any Lon from -114 up to but not including -112 gets area 48.
                    TmpRSRV.SeismicRegion = 4
                    TmpRSRV.GeoAreaCode = 48
                    TmpRSRV.SubAreaCode = 48
                Case -112 To -109.00001D
                    ' Only the floored values -112, -111 and -110 land here. For example, -109.2
                    ' floors to -110 and still gets area 49.
                    TmpRSRV.SeismicRegion = 4
                    TmpRSRV.GeoAreaCode = 49
                    TmpRSRV.SubAreaCode = 49
                Case -109 To -100.00001D
                    ' Region 34 runs across seven cases from -109 up to -69. Their area codes 522,
                    ' 518, 520, 526, 514, 515 and 513 are not in numeric order, so the cases must
                    ' stay ordered by longitude and not by code.
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 522
                    TmpRSRV.SubAreaCode = 522
                Case -100 To -98.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 518
                    TmpRSRV.SubAreaCode = 518
                Case -98 To -97.00001D
                    ' This case covers a single degree, and only a floored value of -98 selects
                    ' it. For example, -97.2 floors to -98 and gets 520, while -97 exactly moves
                    ' on to 526.
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 520
                    TmpRSRV.SubAreaCode = 520
                Case -97 To -83.00001D
                    ' This is the widest span in region 34. Every floored value from -97 through
                    ' -84 gets area 526.
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 526
                    TmpRSRV.SubAreaCode = 526
                Case -83 To -80.00001D
                    ' Only the floored values -83, -82 and -81 select area 514.
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 514
                    TmpRSRV.SubAreaCode = 514
                Case -80 To -74.00001D
                    ' The floored values -80 through -75 give area 515. The next case starts at
                    ' -74 with 513.
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 515
                    TmpRSRV.SubAreaCode = 515
                Case -74 To -69.00001D
                    ' Area 513 ends the region-34 run. A floored value of -69 already belongs to
                    ' the region-32 case below.
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 513
                    TmpRSRV.SubAreaCode = 513
                ' Area 402 covers two separate spans, -69 up to -48 and -42 up to -22, with 403
                ' between them. One area code does not map back to one contiguous range.
                Case -69 To -48.00001D
                    ' Region 32 covers the three cases from -69 up to -22. Seismic region alone
                    ' cannot tell 402 from 403.
                    TmpRSRV.SeismicRegion = 32
                    TmpRSRV.GeoAreaCode = 402
                    TmpRSRV.SubAreaCode = 402
                Case -48 To -42.00001D
                    ' Only the floored values -48 through -43 get 403. For example, -42.5 floors
                    ' to -43 and stays here.
                    TmpRSRV.SeismicRegion = 32
                    TmpRSRV.GeoAreaCode = 403
                    TmpRSRV.SubAreaCode = 403
                Case -42 To -22.00001D
                    TmpRSRV.SeismicRegion = 32
                    TmpRSRV.GeoAreaCode = 402
                    TmpRSRV.SubAreaCode = 402
                Case -22 To -15.00001D
                    ' Region 31 occurs only in this case. It covers the floored values -22 through
                    ' -16.
                    TmpRSRV.SeismicRegion = 31
                    TmpRSRV.GeoAreaCode = 394
                    TmpRSRV.SubAreaCode = 394
                Case -15 To -9.00001D
                    ' -9.5 floors to -10 and lands here with 743. Only -9 and the values above it
                    ' reach 744.
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 743
                    TmpRSRV.SubAreaCode = 743
                Case -9 To -7.00001D
                    ' Only the floored values -9 and -8 select this case, so Lon from -9 up to but
                    ' not including -7 gets 744.
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 744
                    TmpRSRV.SubAreaCode = 744
                Case -7 To 9.99999D
                    ' This case runs across zero with no special handling of the sign. -0.5 floors
                    ' to -1 and 0.5 floors to 0, and both get 551.
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 551
                    TmpRSRV.SubAreaCode = 551
                Case 10 To 24.99999D
                    ' The floored values 10 through 24 give 552. Region 37 carries on through 553,
                    ' 554 and 555 up to 44.
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 552
                    TmpRSRV.SubAreaCode = 552
                Case 25 To 33.99999D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 553
                    TmpRSRV.SubAreaCode = 553
                Case 34 To 35.99999D
                    ' Only the floored values 34 and 35 give 554.
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 554
                    TmpRSRV.SubAreaCode = 554
                Case 36 To 43.99999D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 555
                    TmpRSRV.SubAreaCode = 555
                Case 44 To 51.99999D
                    ' Region 29 covers 351 through 354, from 44 up to 65. Unlike the region-34
                    ' run, these codes rise with longitude.
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 351
                    TmpRSRV.SubAreaCode = 351
                Case 52 To 52.99999D
                    ' Only a floored value of 52 selects 352. For example, 52.9 floors to 52, and
                    ' 53 moves on to 353.
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 352
                    TmpRSRV.SubAreaCode = 352
                Case 53 To 61.99999D
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 353
                    TmpRSRV.SubAreaCode = 353
                Case 62 To 64.99999D
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 354
                    TmpRSRV.SubAreaCode = 354
                Case 65 To 68.99999D
                    ' Region 47 covers only the two cases 710 and 712, from 65 up to 71.
                    TmpRSRV.SeismicRegion = 47
                    TmpRSRV.GeoAreaCode = 710
                    TmpRSRV.SubAreaCode = 710
                Case 69 To 70.99999D
                    TmpRSRV.SeismicRegion = 47
                    TmpRSRV.GeoAreaCode = 712
                    TmpRSRV.SubAreaCode = 712
                Case 71 To 83.99999D
                    ' Region 26 appears in two separate stretches, 71 up to 95 and 99 up to 104,
                    ' with region 25 in between. Region numbers, like area codes, do not map back
                    ' to one range.
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 308
                    TmpRSRV.SubAreaCode = 308
                Case 84 To 87.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 309
                    TmpRSRV.SubAreaCode = 309
                Case 88 To 89.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 315
                    TmpRSRV.SubAreaCode = 315
                Case 90 To 94.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 317
                    TmpRSRV.SubAreaCode = 317
                Case 95 To 95.99999D
                    ' Only a floored value of 95 gives region 25 with area 294.
                    TmpRSRV.SeismicRegion = 25
                    TmpRSRV.GeoAreaCode = 294
                    TmpRSRV.SubAreaCode = 294
                Case 96 To 97.99999D
                    TmpRSRV.SeismicRegion = 25
                    TmpRSRV.GeoAreaCode = 296
                    TmpRSRV.SubAreaCode = 296
                Case 98 To 98.99999D
                    ' Only a floored value of 98 selects 297. The next whole degree switches back
                    ' to region 26.
                    TmpRSRV.SeismicRegion = 25
                    TmpRSRV.GeoAreaCode = 297
                    TmpRSRV.SubAreaCode = 297
                ' Area 318 likewise covers two spans, 99 up to 102 and 103 up to 104, with 307 in
                ' the single degree between them.
                Case 99 To 101.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 318
                    TmpRSRV.SubAreaCode = 318
                Case 102 To 102.99999D
                    ' Only a floored value of 102 gets 307. Both neighbouring degrees give 318.
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 307
                    TmpRSRV.SubAreaCode = 307
                Case 103 To 103.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 318
                    TmpRSRV.SubAreaCode = 318
                Case 104 To 116.99999D
                    ' Region 41 occurs only here. It covers the floored values 104 through 116
                    ' with area 664.
                    TmpRSRV.SeismicRegion = 41
                    TmpRSRV.GeoAreaCode = 664
                    TmpRSRV.SubAreaCode = 664
                Case 117 To 120.99999D
                    ' Region 21 covers 242, 243 and 245 from 117 up to 126. No case in this branch
                    ' gives 244.
                    TmpRSRV.SeismicRegion = 21
                    TmpRSRV.GeoAreaCode = 242
                    TmpRSRV.SubAreaCode = 242
                Case 121 To 122.99999D
                    TmpRSRV.SeismicRegion = 21
                    TmpRSRV.GeoAreaCode = 243
                    TmpRSRV.SubAreaCode = 243
                Case 123 To 125.99999D
                    TmpRSRV.SeismicRegion = 21
                    TmpRSRV.GeoAreaCode = 245
                    TmpRSRV.SubAreaCode = 245
                Case 126 To 129.99999D
                    ' Region 20 covers 238, 239 and 240 from 126 up to 137.
                    TmpRSRV.SeismicRegion = 20
                    TmpRSRV.GeoAreaCode = 238
                    TmpRSRV.SubAreaCode = 238
                Case 130 To 131.99999D
                    TmpRSRV.SeismicRegion = 20
                    TmpRSRV.GeoAreaCode = 239
                    TmpRSRV.SubAreaCode = 239
                Case 132 To 136.99999D
                    TmpRSRV.SeismicRegion = 20
                    TmpRSRV.GeoAreaCode = 240
                    TmpRSRV.SubAreaCode = 240
                Case 137 To 144.99999D
                    ' Region 18 occurs only in this case, for the floored values 137 through 144.
                    TmpRSRV.SeismicRegion = 18
                    TmpRSRV.GeoAreaCode = 212
                    TmpRSRV.SubAreaCode = 212
                ' The table wraps across 180. From 145 up to 177 gives the same 39/611 as -150 up
                ' to -120. From 177 upwards gives the same 39/612 as -180 up to -150.
                Case 145 To 176.99999D
                    ' 144.5 floors to 144 and stays with area 212, while 145.0 and above get 611.
                    TmpRSRV.SeismicRegion = 39
                    TmpRSRV.GeoAreaCode = 611
                    TmpRSRV.SubAreaCode = 611
                ' This case is open-ended, so anything from 177 on lands here, including values
                ' past 180. The low end has no matching open case.
                Case Is >= 177
                    ' For example, 179.9 floors to 179 and 180 stays 180. Both land here with 612,
                    ' the same as -180.
                    TmpRSRV.SeismicRegion = 39
                    TmpRSRV.GeoAreaCode = 612
                    TmpRSRV.SubAreaCode = 612
            End Select
        Else
            ' Same boundaries and seismic regions as the basic branch; only the area and sub-area
            ' codes differ.
            Select Case Math.Floor(Lon)
                ' The extended branch floors Lon the same way. A given Lon therefore selects the
                ' case at the same position as in the basic branch; for example, -150.5 floors to
                ' -151 and gets 6120 and 61201, matching basic 612.
                Case -180 To -150.00001D
                    TmpRSRV.SeismicRegion = 39
                    ' Extended codes follow the basic ones by a fixed rule. The area code is the
                    ' basic code times ten, and the sub-area code is that value times ten plus
                    ' one. For example, basic 612 becomes 6120 and 61201, and basic 47 becomes 470
                    ' and 4701. A new case added here should keep the rule so the two sets stay
                    ' convertible.
                    TmpRSRV.GeoAreaCode = 6120
                    ' Every extended sub-area code in this branch ends in 01. Within this band,
                    ' each extended area code pairs with exactly one sub-area code.
                    TmpRSRV.SubAreaCode = 61201
                Case -150 To -120.00001D
                    TmpRSRV.SeismicRegion = 39
                    TmpRSRV.GeoAreaCode = 6110
                    TmpRSRV.SubAreaCode = 61101
                Case -120 To -114.00001D
                    TmpRSRV.SeismicRegion = 4
                    ' The extended codes for 47, 48 and 49 have three and four digits, while the
                    ' rest have four and five. Their width varies, so they should be compared as
                    ' numbers and not by digit count.
                    TmpRSRV.GeoAreaCode = 470
                    TmpRSRV.SubAreaCode = 4701
                Case -114 To -112.00001D
                    TmpRSRV.SeismicRegion = 4
                    TmpRSRV.GeoAreaCode = 480
                    TmpRSRV.SubAreaCode = 4801
                Case -112 To -109.00001D
                    TmpRSRV.SeismicRegion = 4
                    TmpRSRV.GeoAreaCode = 490
                    TmpRSRV.SubAreaCode = 4901
                Case -109 To -100.00001D
                    TmpRSRV.SeismicRegion = 34
                    ' The region-34 cases here keep the same unordered sequence as in the basic
                    ' branch, now written as 5220, 5180, 5200, 5260, 5140, 5150 and 5130.
                    TmpRSRV.GeoAreaCode = 5220
                    TmpRSRV.SubAreaCode = 52201
                Case -100 To -98.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 5180
                    TmpRSRV.SubAreaCode = 51801
                Case -98 To -97.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 5200
                    TmpRSRV.SubAreaCode = 52001
                Case -97 To -83.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 5260
                    TmpRSRV.SubAreaCode = 52601
                Case -83 To -80.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 5140
                    TmpRSRV.SubAreaCode = 51401
                Case -80 To -74.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 5150
                    TmpRSRV.SubAreaCode = 51501
                Case -74 To -69.00001D
                    TmpRSRV.SeismicRegion = 34
                    TmpRSRV.GeoAreaCode = 5130
                    TmpRSRV.SubAreaCode = 51301
                Case -69 To -48.00001D
                    TmpRSRV.SeismicRegion = 32
                    ' 4020 appears again after the 4030 case, exactly as 402 does in the basic
                    ' branch. Both stretches give the same sub-area code, 40201.
                    TmpRSRV.GeoAreaCode = 4020
                    TmpRSRV.SubAreaCode = 40201
                Case -48 To -42.00001D
                    TmpRSRV.SeismicRegion = 32
                    TmpRSRV.GeoAreaCode = 4030
                    TmpRSRV.SubAreaCode = 40301
                Case -42 To -22.00001D
                    TmpRSRV.SeismicRegion = 32
                    TmpRSRV.GeoAreaCode = 4020
                    TmpRSRV.SubAreaCode = 40201
                Case -22 To -15.00001D
                    TmpRSRV.SeismicRegion = 31
                    ' Region 31 again occurs only here. 3940 and 39401 follow from basic 394.
                    TmpRSRV.GeoAreaCode = 3940
                    TmpRSRV.SubAreaCode = 39401
                Case -15 To -9.00001D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 7430
                    TmpRSRV.SubAreaCode = 74301
                Case -9 To -7.00001D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 7440
                    TmpRSRV.SubAreaCode = 74401
                Case -7 To 9.99999D
                    TmpRSRV.SeismicRegion = 37
                    ' As in the basic branch this case runs across zero. -0.5 and 0.5 both get
                    ' 5510 and 55101.
                    TmpRSRV.GeoAreaCode = 5510
                    TmpRSRV.SubAreaCode = 55101
                Case 10 To 24.99999D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 5520
                    TmpRSRV.SubAreaCode = 55201
                Case 25 To 33.99999D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 5530
                    TmpRSRV.SubAreaCode = 55301
                Case 34 To 35.99999D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 5540
                    TmpRSRV.SubAreaCode = 55401
                Case 36 To 43.99999D
                    TmpRSRV.SeismicRegion = 37
                    TmpRSRV.GeoAreaCode = 5550
                    TmpRSRV.SubAreaCode = 55501
                Case 44 To 51.99999D
                    TmpRSRV.SeismicRegion = 29
                    ' The region-29 codes 3510 to 3540 rise with longitude, following 351 to 354
                    ' in the basic branch.
                    TmpRSRV.GeoAreaCode = 3510
                    TmpRSRV.SubAreaCode = 35101
                Case 52 To 52.99999D
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 3520
                    TmpRSRV.SubAreaCode = 35201
                Case 53 To 61.99999D
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 3530
                    TmpRSRV.SubAreaCode = 35301
                Case 62 To 64.99999D
                    TmpRSRV.SeismicRegion = 29
                    TmpRSRV.GeoAreaCode = 3540
                    TmpRSRV.SubAreaCode = 35401
                Case 65 To 68.99999D
                    TmpRSRV.SeismicRegion = 47
                    ' 7100 and 7120 follow from basic 710 and 712. No case in this branch gives
                    ' 7110.
                    TmpRSRV.GeoAreaCode = 7100
                    TmpRSRV.SubAreaCode = 71001
                Case 69 To 70.99999D
                    TmpRSRV.SeismicRegion = 47
                    TmpRSRV.GeoAreaCode = 7120
                    TmpRSRV.SubAreaCode = 71201
                Case 71 To 83.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 3080
                    TmpRSRV.SubAreaCode = 30801
                Case 84 To 87.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 3090
                    TmpRSRV.SubAreaCode = 30901
                Case 88 To 89.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 3150
                    TmpRSRV.SubAreaCode = 31501
                Case 90 To 94.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 3170
                    TmpRSRV.SubAreaCode = 31701
                Case 95 To 95.99999D
                    TmpRSRV.SeismicRegion = 25
                    TmpRSRV.GeoAreaCode = 2940
                    TmpRSRV.SubAreaCode = 29401
                Case 96 To 97.99999D
                    TmpRSRV.SeismicRegion = 25
                    TmpRSRV.GeoAreaCode = 2960
                    TmpRSRV.SubAreaCode = 29601
                Case 98 To 98.99999D
                    TmpRSRV.SeismicRegion = 25
                    TmpRSRV.GeoAreaCode = 2970
                    TmpRSRV.SubAreaCode = 29701
                Case 99 To 101.99999D
                    TmpRSRV.SeismicRegion = 26
                    ' 3180 and 31801 cover 99 up to 102 here and again at 103. 3070 sits between
                    ' them for the single degree 102.
                    TmpRSRV.GeoAreaCode = 3180
                    TmpRSRV.SubAreaCode = 31801
                Case 102 To 102.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 3070
                    TmpRSRV.SubAreaCode = 30701
                Case 103 To 103.99999D
                    TmpRSRV.SeismicRegion = 26
                    TmpRSRV.GeoAreaCode = 3180
                    TmpRSRV.SubAreaCode = 31801
                Case 104 To 116.99999D
                    TmpRSRV.SeismicRegion = 41
                    ' Region 41 with 6640 covers the floored values 104 through 116, the same span
                    ' as basic 664.
                    TmpRSRV.GeoAreaCode = 6640
                    TmpRSRV.SubAreaCode = 66401
                Case 117 To 120.99999D
                    TmpRSRV.SeismicRegion = 21
                    TmpRSRV.GeoAreaCode = 2420
                    TmpRSRV.SubAreaCode = 24201
                Case 121 To 122.99999D
                    TmpRSRV.SeismicRegion = 21
                    TmpRSRV.GeoAreaCode = 2430
                    TmpRSRV.SubAreaCode = 24301
                Case 123 To 125.99999D
                    TmpRSRV.SeismicRegion = 21
                    TmpRSRV.GeoAreaCode = 2450
                    TmpRSRV.SubAreaCode = 24501
                Case 126 To 129.99999D
                    TmpRSRV.SeismicRegion = 20
                    ' Region 20 here gives 2380, 2390 and 2400, from 126 up to 137.
                    TmpRSRV.GeoAreaCode = 2380
                    TmpRSRV.SubAreaCode = 23801
                Case 130 To 131.99999D
                    TmpRSRV.SeismicRegion = 20
                    TmpRSRV.GeoAreaCode = 2390
                    TmpRSRV.SubAreaCode = 23901
                Case 132 To 136.99999D
                    TmpRSRV.SeismicRegion = 20
                    TmpRSRV.GeoAreaCode = 2400
                    TmpRSRV.SubAreaCode = 24001
                Case 137 To 144.99999D
                    TmpRSRV.SeismicRegion = 18
                    ' 2120 and 21201 follow from basic 212. They are the only region-18 codes in
                    ' this band.
                    TmpRSRV.GeoAreaCode = 2120
                    TmpRSRV.SubAreaCode = 21201
                Case 145 To 176.99999D
                    TmpRSRV.SeismicRegion = 39
                    ' These are the same 6110 and 61101 as the -150 up to -120 case, so the
                    ' extended codes wrap across 180 the way the basic ones do.
                    TmpRSRV.GeoAreaCode = 6110
                    TmpRSRV.SubAreaCode = 61101
                Case Is >= 177
                    TmpRSRV.SeismicRegion = 39
                    ' Open-ended like its basic twin, this case catches every floored value of 177
                    ' or more, including 180 and anything above it, and gives 6120 and 61201.
                    TmpRSRV.GeoAreaCode = 6120
                    TmpRSRV.SubAreaCode = 61201
            End Select
        End If
        ' A new object is built on every call and nothing is kept between calls.
        Return TmpRSRV
    End Function

End Class
