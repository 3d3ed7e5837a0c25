Partial Public Class MireZa

    ''' <summary>
    ''' Returns the region and area codes for longitude Lon, in degrees, counted from -180 upward.
    ''' GLRegions selects the extended code form; otherwise the short form is used. For any given Lon,
    ''' SeismicRegion is the same in both forms.
    ''' </summary>
    Private Function N235To240(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every Case sets all three fields. A Lon that matches no Case comes back with whatever
        ' values New RegionCodes starts with: anything below -180, or a value falling in one of the gaps
        ' between bands.
        Dim mReturnValue As New RegionCodes

        ' GLRegions alone decides which of the two Select Case blocks runs, and that block sets
        ' every field of the result. For example, Lon = -179.5 with False gives 39, 611, 611, and
        ' the same Lon with True gives 39, 6110, 61101.
        If Not GLRegions Then
            ' Select Case takes the first matching range, and the To bounds are inclusive at both
            ' ends. The ranges here do not overlap, so their order changes nothing now. A new or
            ' widened range that overlaps an existing one would hide whichever Case comes later.
            ' The D suffix makes every bound a Decimal, so the comparisons are exact and values
            ' such as -178.00001 are not rounded.
            Select Case Lon
                ' Each band runs from a whole degree to five decimal places short of the next
                ' whole degree. A value with more decimals, such as -178.000005 or 11.999995,
                ' falls between two Cases and matches neither.
                Case -180D To -178.00001D
                    ' Every short-form Case writes the same number to GeoAreaCode and SubAreaCode,
                    ' so the two fields never differ in this branch. A Lon of -179.5 lands here
                    ' and returns region 39 with 611 in both code fields.
                    mReturnValue.SeismicRegion = 39
                    mReturnValue.GeoAreaCode = 611
                    mReturnValue.SubAreaCode = 611
                ' The lower bound -178 is inclusive, so Lon = -178 exactly comes here and not to
                ' the band above. Lon = -160 also returns region 39 with 612. This 28-degree band
                ' is the only place the short form produces code 612.
                Case -178D To -150.00001D
                    mReturnValue.SeismicRegion = 39
                    mReturnValue.GeoAreaCode = 612
                    mReturnValue.SubAreaCode = 612
                ' This band returns the same codes as -180 to -178 and as 145 upward. The 612 band
                ' lies between the first two of these ranges.
                Case -150D To -120.00001D
                    mReturnValue.SeismicRegion = 39
                    mReturnValue.GeoAreaCode = 611
                    mReturnValue.SubAreaCode = 611
                ' Region 44 covers just two degrees, -120 through -118.00001, under code 693. Lon
                ' = -119 returns 44, 693, 693, while -118 moves to the next Case and to region 4.
                Case -120D To -118.00001D
                    mReturnValue.SeismicRegion = 44
                    mReturnValue.GeoAreaCode = 693
                    mReturnValue.SubAreaCode = 693
                Case -118D To -111.00001D
                    ' Region 4 runs from -118 to -106.00001 and is split into four codes, 47, 48,
                    ' 49 and 52, of unequal widths: seven, two, two and one degree. Apart from 85
                    ' further east, these are the only two-digit codes in the short table.
                    mReturnValue.SeismicRegion = 4
                    mReturnValue.GeoAreaCode = 47
                    mReturnValue.SubAreaCode = 47
                Case -111D To -109.00001D
                    mReturnValue.SeismicRegion = 4
                    mReturnValue.GeoAreaCode = 48
                    mReturnValue.SubAreaCode = 48
                Case -109D To -107.00001D
                    mReturnValue.SeismicRegion = 4
                    mReturnValue.GeoAreaCode = 49
                    mReturnValue.SubAreaCode = 49
                ' This is the narrowest region 4 band, one degree wide. Lon = -106.5 returns 4,
                ' 52, 52. Lon = -106 itself fails this Case, because it lies above the upper bound
                ' -106.00001, so it goes on to region 34.
                Case -107D To -106.00001D
                    mReturnValue.SeismicRegion = 4
                    mReturnValue.GeoAreaCode = 52
                    mReturnValue.SubAreaCode = 52
                Case -106D To -97.00001D
                    ' Region 34 covers -106 to -86.00001 under two codes before region 7
                    ' interrupts it: 523 for nine degrees, then 526 for eleven.
                    mReturnValue.SeismicRegion = 34
                    mReturnValue.GeoAreaCode = 523
                    mReturnValue.SubAreaCode = 523
                Case -97D To -86.00001D
                    mReturnValue.SeismicRegion = 34
                    mReturnValue.GeoAreaCode = 526
                    mReturnValue.SubAreaCode = 526
                ' Region 7 sits between two stretches of region 34, so the same region number is
                ' not one continuous range of longitude.
                Case -86D To -78.00001D
                    mReturnValue.SeismicRegion = 7
                    mReturnValue.GeoAreaCode = 85
                    mReturnValue.SubAreaCode = 85
                Case -78D To -69.00001D
                    ' Region 34 resumes after region 7 with a third code, 515, for -78 through
                    ' -69.00001. Lon = -70 returns 34, 515, 515.
                    mReturnValue.SeismicRegion = 34
                    mReturnValue.GeoAreaCode = 515
                    mReturnValue.SubAreaCode = 515
                ' Code 402 appears on both sides of the 403 band at -48 to -43.
                Case -69D To -48.00001D
                    ' Region 32 spans the whole stretch from -69 to -18.00001, 51 degrees in
                    ' total, but its area code changes twice along the way.
                    mReturnValue.SeismicRegion = 32
                    mReturnValue.GeoAreaCode = 402
                    mReturnValue.SubAreaCode = 402
                Case -48D To -43.00001D
                    mReturnValue.SeismicRegion = 32
                    mReturnValue.GeoAreaCode = 403
                    mReturnValue.SubAreaCode = 403
                Case -43D To -18.00001D
                    mReturnValue.SeismicRegion = 32
                    mReturnValue.GeoAreaCode = 402
                    mReturnValue.SubAreaCode = 402
                Case -18D To -12.00001D
                    ' Region 37 starts here and runs without a break to 44.99999, a stretch of 63
                    ' degrees. It uses eight codes: 743, 744 and 745 west of -3, then 551 to 555.
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 743
                    mReturnValue.SubAreaCode = 743
                Case -12D To -6.00001D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 744
                    mReturnValue.SubAreaCode = 744
                Case -6D To -3.00001D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 745
                    mReturnValue.SubAreaCode = 745
                ' This is the only band holding both negative and positive longitudes. Here the
                ' upper bounds switch from the -N.00001 form to the N.99999 form, and both forms
                ' stop 0.00001 short of the next whole degree. Lon = 0 returns 37, 551, 551.
                Case -3D To 11.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 551
                    mReturnValue.SubAreaCode = 551
                Case 12D To 24.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 552
                    mReturnValue.SubAreaCode = 552
                Case 25D To 35.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 553
                    mReturnValue.SubAreaCode = 553
                ' At two degrees, 36 through 37.99999, this is the narrowest region 37 band. Lon =
                ' 37.5 returns 37, 554, 554, and Lon = 38 moves on to 555.
                Case 36D To 37.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 554
                    mReturnValue.SubAreaCode = 554
                Case 38D To 44.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 555
                    mReturnValue.SubAreaCode = 555
                ' Region 29 spans 45 to 66.99999 under three different codes: 351, 355 and 356.
                Case 45D To 59.99999D
                    mReturnValue.SeismicRegion = 29
                    mReturnValue.GeoAreaCode = 351
                    mReturnValue.SubAreaCode = 351
                Case 60D To 60.99999D
                    mReturnValue.SeismicRegion = 29
                    mReturnValue.GeoAreaCode = 355
                    mReturnValue.SubAreaCode = 355
                Case 61D To 66.99999D
                    mReturnValue.SeismicRegion = 29
                    mReturnValue.GeoAreaCode = 356
                    mReturnValue.SubAreaCode = 356
                Case 67D To 67.99999D
                    ' Region 47 occupies only 67 through 68.99999, as two one-degree bands with
                    ' codes 710 and 712. Lon = 68.2 returns 47, 712, 712.
                    mReturnValue.SeismicRegion = 47
                    mReturnValue.GeoAreaCode = 710
                    mReturnValue.SubAreaCode = 710
                Case 68D To 68.99999D
                    mReturnValue.SeismicRegion = 47
                    mReturnValue.GeoAreaCode = 712
                    mReturnValue.SubAreaCode = 712
                Case 69D To 87.99999D
                    ' Region 26 first appears here and covers 69 to 92.99999 under codes 314, 315
                    ' and 316. Code 314 alone takes nineteen of those degrees.
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 314
                    mReturnValue.SubAreaCode = 314
                Case 88D To 88.99999D
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 315
                    mReturnValue.SubAreaCode = 315
                Case 89D To 90.99999D
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 316
                    mReturnValue.SubAreaCode = 316
                ' Code 315 returns here after the 316 band, so 315 covers 88 to 88.99999 and 91 to
                ' 92.99999.
                Case 91D To 92.99999D
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 315
                    mReturnValue.SubAreaCode = 315
                Case 93D To 94.99999D
                    ' Region 25 takes 93 through 99.99999 in three bands, 294, 296 and 297, and
                    ' this splits region 26 into two separate stretches.
                    mReturnValue.SeismicRegion = 25
                    mReturnValue.GeoAreaCode = 294
                    mReturnValue.SubAreaCode = 294
                Case 95D To 96.99999D
                    mReturnValue.SeismicRegion = 25
                    mReturnValue.GeoAreaCode = 296
                    mReturnValue.SubAreaCode = 296
                Case 97D To 99.99999D
                    mReturnValue.SeismicRegion = 25
                    mReturnValue.GeoAreaCode = 297
                    mReturnValue.SubAreaCode = 297
                Case 100D To 105.99999D
                    ' Region 26 returns for 100 through 105.99999 with code 318, which its western
                    ' stretch does not use. Lon = 102 returns 26, 318, 318.
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 318
                    mReturnValue.SubAreaCode = 318
                Case 106D To 111.99999D
                    ' Region 41 has a single band of six degrees, 106 through 111.99999, with code
                    ' 664.
                    mReturnValue.SeismicRegion = 41
                    mReturnValue.GeoAreaCode = 664
                    mReturnValue.SubAreaCode = 664
                Case 112D To 117.99999D
                    ' Region 21 spans 112 to 125.99999 across five bands and four distinct codes:
                    ' 242, 243, 244 and 246. Code 243 is the only one used twice.
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 242
                    mReturnValue.SubAreaCode = 242
                Case 118D To 119.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 243
                    mReturnValue.SubAreaCode = 243
                Case 120D To 121.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 244
                    mReturnValue.SubAreaCode = 244
                ' Code 243 appears on both sides of the 244 band at 120 to 121.99999.
                Case 122D To 122.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 243
                    mReturnValue.SubAreaCode = 243
                Case 123D To 125.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 246
                    mReturnValue.SubAreaCode = 246
                Case 126D To 131.99999D
                    ' Region 20 covers 126 to 136.99999 with codes 239 and 241. Lon = 130 returns
                    ' 20, 239, 239.
                    mReturnValue.SeismicRegion = 20
                    mReturnValue.GeoAreaCode = 239
                    mReturnValue.SubAreaCode = 239
                Case 132D To 136.99999D
                    mReturnValue.SeismicRegion = 20
                    mReturnValue.GeoAreaCode = 241
                    mReturnValue.SubAreaCode = 241
                Case 137D To 144.99999D
                    ' Region 18 appears only in this band, 137 through 144.99999. Lon = 144.99999
                    ' returns 18, while Lon = 145 goes back to region 39.
                    mReturnValue.SeismicRegion = 18
                    mReturnValue.GeoAreaCode = 213
                    mReturnValue.SubAreaCode = 213
                ' This Case has no upper bound, so any Lon at or above 145, including values past
                ' 180, lands here. Nothing below -180 matches any Case.
                Case Is >= 145D
                    ' Lon = 179.99999, 180 and even 200 all reach this Case and return 39, 611,
                    ' 611. That matches the result for Lon = -179.5, so both sides of the 180
                    ' meridian agree.
                    mReturnValue.SeismicRegion = 39
                    mReturnValue.GeoAreaCode = 611
                    mReturnValue.SubAreaCode = 611
            End Select
        Else
            ' The extended form uses the same bands and the same SeismicRegion values as the short
            ' form. GeoAreaCode is the short code times 10, and SubAreaCode is that value times 10
            ' plus 1. For example, short 611 becomes 6110 and 61101, and short 47 becomes 470 and
            ' 4701. A change to a band or a code in one Select Case needs the matching change in
            ' the other.
            Select Case Lon
                ' The band edges and their gaps are the same as in the short form above.
                Case -180D To -178.00001D
                    ' Each extended pair can be checked against the short table. GeoAreaCode
                    ' divided by 10 must give the short code, and (SubAreaCode - 1) / 10 must give
                    ' GeoAreaCode. Here 6110 / 10 = 611 and (61101 - 1) / 10 = 6110.
                    mReturnValue.SeismicRegion = 39
                    mReturnValue.GeoAreaCode = 6110
                    mReturnValue.SubAreaCode = 61101
                Case -178D To -150.00001D
                    mReturnValue.SeismicRegion = 39
                    ' Code 6120 appears only in this band, just as 612 does in the short form. Lon
                    ' = -160 returns 39, 6120, 61201.
                    mReturnValue.GeoAreaCode = 6120
                    mReturnValue.SubAreaCode = 61201
                Case -150D To -120.00001D
                    mReturnValue.SeismicRegion = 39
                    mReturnValue.GeoAreaCode = 6110
                    mReturnValue.SubAreaCode = 61101
                Case -120D To -118.00001D
                    mReturnValue.SeismicRegion = 44
                    ' Short code 693 becomes 6930 and 69301. Every three-digit short code turns
                    ' into a four-digit GeoAreaCode and a five-digit SubAreaCode.
                    mReturnValue.GeoAreaCode = 6930
                    mReturnValue.SubAreaCode = 69301
                Case -118D To -111.00001D
                    mReturnValue.SeismicRegion = 4
                    ' A two-digit short code gives a three-digit GeoAreaCode and a four-digit
                    ' SubAreaCode, so extended codes have no fixed width. Lon = -115 returns 4,
                    ' 470, 4701.
                    mReturnValue.GeoAreaCode = 470
                    mReturnValue.SubAreaCode = 4701
                Case -111D To -109.00001D
                    mReturnValue.SeismicRegion = 4
                    mReturnValue.GeoAreaCode = 480
                    mReturnValue.SubAreaCode = 4801
                Case -109D To -107.00001D
                    mReturnValue.SeismicRegion = 4
                    mReturnValue.GeoAreaCode = 490
                    mReturnValue.SubAreaCode = 4901
                Case -107D To -106.00001D
                    mReturnValue.SeismicRegion = 4
                    ' Short code 52 becomes 520 and 5201 in this one-degree band. Lon = -106.5
                    ' returns 4, 520, 5201.
                    mReturnValue.GeoAreaCode = 520
                    mReturnValue.SubAreaCode = 5201
                Case -106D To -97.00001D
                    mReturnValue.SeismicRegion = 34
                    mReturnValue.GeoAreaCode = 5230
                    mReturnValue.SubAreaCode = 52301
                Case -97D To -86.00001D
                    mReturnValue.SeismicRegion = 34
                    mReturnValue.GeoAreaCode = 5260
                    mReturnValue.SubAreaCode = 52601
                Case -86D To -78.00001D
                    mReturnValue.SeismicRegion = 7
                    ' Region 7 keeps its number, while code 85 widens to 850 and 8501. Lon = -80
                    ' returns 7, 850, 8501.
                    mReturnValue.GeoAreaCode = 850
                    mReturnValue.SubAreaCode = 8501
                Case -78D To -69.00001D
                    mReturnValue.SeismicRegion = 34
                    mReturnValue.GeoAreaCode = 5150
                    mReturnValue.SubAreaCode = 51501
                Case -69D To -48.00001D
                    mReturnValue.SeismicRegion = 32
                    ' This pair, 4020 and 40201, must match the identical pair in the -43 to -18
                    ' band, because both come from short code 402.
                    mReturnValue.GeoAreaCode = 4020
                    mReturnValue.SubAreaCode = 40201
                Case -48D To -43.00001D
                    mReturnValue.SeismicRegion = 32
                    mReturnValue.GeoAreaCode = 4030
                    mReturnValue.SubAreaCode = 40301
                Case -43D To -18.00001D
                    mReturnValue.SeismicRegion = 32
                    mReturnValue.GeoAreaCode = 4020
                    mReturnValue.SubAreaCode = 40201
                Case -18D To -12.00001D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 7430
                    mReturnValue.SubAreaCode = 74301
                Case -12D To -6.00001D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 7440
                    mReturnValue.SubAreaCode = 74401
                Case -6D To -3.00001D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 7450
                    mReturnValue.SubAreaCode = 74501
                Case -3D To 11.99999D
                    mReturnValue.SeismicRegion = 37
                    ' Lon = 0 returns 37, 5510, 55101 in this branch, since this band again
                    ' contains zero.
                    mReturnValue.GeoAreaCode = 5510
                    mReturnValue.SubAreaCode = 55101
                Case 12D To 24.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 5520
                    mReturnValue.SubAreaCode = 55201
                Case 25D To 35.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 5530
                    mReturnValue.SubAreaCode = 55301
                Case 36D To 37.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 5540
                    mReturnValue.SubAreaCode = 55401
                Case 38D To 44.99999D
                    mReturnValue.SeismicRegion = 37
                    mReturnValue.GeoAreaCode = 5550
                    mReturnValue.SubAreaCode = 55501
                Case 45D To 59.99999D
                    mReturnValue.SeismicRegion = 29
                    mReturnValue.GeoAreaCode = 3510
                    mReturnValue.SubAreaCode = 35101
                Case 60D To 60.99999D
                    mReturnValue.SeismicRegion = 29
                    mReturnValue.GeoAreaCode = 3550
                    mReturnValue.SubAreaCode = 35501
                Case 61D To 66.99999D
                    mReturnValue.SeismicRegion = 29
                    mReturnValue.GeoAreaCode = 3560
                    mReturnValue.SubAreaCode = 35601
                Case 67D To 67.99999D
                    mReturnValue.SeismicRegion = 47
                    ' Short code 710 becomes 7100 and 71001. Lon = 67.5 returns 47, 7100, 71001.
                    mReturnValue.GeoAreaCode = 7100
                    mReturnValue.SubAreaCode = 71001
                Case 68D To 68.99999D
                    mReturnValue.SeismicRegion = 47
                    mReturnValue.GeoAreaCode = 7120
                    mReturnValue.SubAreaCode = 71201
                Case 69D To 87.99999D
                    mReturnValue.SeismicRegion = 26
                    ' Short code 314 becomes 3140 and 31401, covering 69 through 87.99999 just as
                    ' in the short table.
                    mReturnValue.GeoAreaCode = 3140
                    mReturnValue.SubAreaCode = 31401
                Case 88D To 88.99999D
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 3150
                    mReturnValue.SubAreaCode = 31501
                Case 89D To 90.99999D
                    mReturnValue.SeismicRegion = 26
                    mReturnValue.GeoAreaCode = 3160
                    mReturnValue.SubAreaCode = 31601
                Case 91D To 92.99999D
                    mReturnValue.SeismicRegion = 26
                    ' This pair repeats the 88 band exactly, 3150 and 31501, because both come
                    ' from short code 315.
                    mReturnValue.GeoAreaCode = 3150
                    mReturnValue.SubAreaCode = 31501
                Case 93D To 94.99999D
                    mReturnValue.SeismicRegion = 25
                    mReturnValue.GeoAreaCode = 2940
                    mReturnValue.SubAreaCode = 29401
                Case 95D To 96.99999D
                    mReturnValue.SeismicRegion = 25
                    mReturnValue.GeoAreaCode = 2960
                    mReturnValue.SubAreaCode = 29601
                Case 97D To 99.99999D
                    mReturnValue.SeismicRegion = 25
                    mReturnValue.GeoAreaCode = 2970
                    mReturnValue.SubAreaCode = 29701
                Case 100D To 105.99999D
                    mReturnValue.SeismicRegion = 26
                    ' Region 26 resumes after region 25 with 3180 and 31801. Lon = 102 returns 26,
                    ' 3180, 31801.
                    mReturnValue.GeoAreaCode = 3180
                    mReturnValue.SubAreaCode = 31801
                Case 106D To 111.99999D
                    mReturnValue.SeismicRegion = 41
                    mReturnValue.GeoAreaCode = 6640
                    mReturnValue.SubAreaCode = 66401
                Case 112D To 117.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 2420
                    mReturnValue.SubAreaCode = 24201
                Case 118D To 119.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 2430
                    mReturnValue.SubAreaCode = 24301
                Case 120D To 121.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 2440
                    mReturnValue.SubAreaCode = 24401
                Case 122D To 122.99999D
                    mReturnValue.SeismicRegion = 21
                    ' The values 2430 and 24301 repeat those of the 118 band, matching the
                    ' repeated 243 in the short table.
                    mReturnValue.GeoAreaCode = 2430
                    mReturnValue.SubAreaCode = 24301
                Case 123D To 125.99999D
                    mReturnValue.SeismicRegion = 21
                    mReturnValue.GeoAreaCode = 2460
                    mReturnValue.SubAreaCode = 24601
                Case 126D To 131.99999D
                    mReturnValue.SeismicRegion = 20
                    mReturnValue.GeoAreaCode = 2390
                    mReturnValue.SubAreaCode = 23901
                Case 132D To 136.99999D
                    mReturnValue.SeismicRegion = 20
                    mReturnValue.GeoAreaCode = 2410
                    mReturnValue.SubAreaCode = 24101
                Case 137D To 144.99999D
                    mReturnValue.SeismicRegion = 18
                    ' Short code 213 becomes 2130 and 21301. Lon = 144.99999 returns 18, 2130,
                    ' 21301, while Lon = 145 moves to the last Case.
                    mReturnValue.GeoAreaCode = 2130
                    mReturnValue.SubAreaCode = 21301
                ' As in the short form, this is the same code set as the -180 and -150 bands, with
                ' no upper limit.
                Case Is >= 145D
                    mReturnValue.SeismicRegion = 39
                    ' Any Lon from 145 up, including 180 and values beyond it, returns 39, 6110,
                    ' 61101. That is the same result this branch gives for Lon = -179.5.
                    mReturnValue.GeoAreaCode = 6110
                    mReturnValue.SubAreaCode = 61101
            End Select
        End If

        ' When no Case matched, the RegionCodes created at the start is returned unchanged rather than
        ' raising an error.
        Return mReturnValue

    End Function

End Class
