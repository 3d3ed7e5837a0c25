Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in decimal degrees to seismic region and area codes for this function's
    ''' band only. Latitude is not an input, so the caller has already picked this function. GLRegions
    ''' chooses standard or finer-grid area codes, and SeismicRegion is the same either way.
    ''' </summary>
    Private Function N245To250(ByVal Lon As Decimal, ByVal GLRegions As Boolean _
            ) As RegionCodes
        ' R is created before the Select and always returned. A Lon below -180 matches no Case and
        ' comes back with whatever fields RegionCodes has on construction.
        Dim R As New RegionCodes
        ' In the standard branch, GeoAreaCode and SubAreaCode always hold the same number.
        If GLRegions = False Then
            ' Select Case runs only the first Case that contains Lon. The 47 bands here do not
            ' overlap, so reordering them would not change any result. Keeping them in
            ' west-to-east order lets each one be checked against its twin in the fine-grid Select
            ' below.
            Select Case Lon
                ' Each band includes its lower integer degree and stops 0.00001 short of the next
                ' one, so a boundary such as -150 belongs to the band to its east. Lon is Decimal,
                ' so these limits compare exactly.
                Case -180 To -150.00001D
                    ' Every matched Case assigns all three fields, so a Lon that finds a band
                    ' leaves none of R's fields at their constructed values. Lon -170 lands here
                    ' and yields region 39 with area 612.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 612
                    R.SubAreaCode = 612
                ' Area 611 also covers 145 to 176.99999 further down, and 612 covers both -180 to
                ' -150.00001 and 177 upward. The codes therefore run 611, 612, 611 eastward across
                ' the antimeridian, and that order must stay intact.
                Case -150 To -120.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 611
                    R.SubAreaCode = 611
                ' This one-degree band is the only one that gives region 44. Lon -120.00001 still
                ' falls in the band above and gets 611, while -120 and -119.5 land here and get
                ' 693.
                Case -120 To -119.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 693
                    R.SubAreaCode = 693
                ' Region 4 spans three consecutive bands from -119 up to -108.00001, with areas
                ' 47, 48 and 49 in eastward order. Lon -115.25 gives region 4 and area 47.
                Case -119 To -113.00001D
                    R.SeismicRegion = 4
                    R.GeoAreaCode = 47
                    R.SubAreaCode = 47
                Case -113 To -110.00001D
                    R.SeismicRegion = 4
                    R.GeoAreaCode = 48
                    R.SubAreaCode = 48
                Case -110 To -108.00001D
                    R.SeismicRegion = 4
                    R.GeoAreaCode = 49
                    R.SubAreaCode = 49
                ' Region 34 covers the five bands from -108 to -69.00001. Lon -100 lands here and
                ' gets area 523, while -97 exactly moves on to area 526 in the next Case.
                Case -108 To -97.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 523
                    R.SubAreaCode = 523
                Case -97 To -82.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 526
                    R.SubAreaCode = 526
                Case -82 To -80.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 514
                    R.SubAreaCode = 514
                Case -80 To -72.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 515
                    R.SubAreaCode = 515
                Case -72 To -69.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 513
                    R.SubAreaCode = 513
                ' Region 32 takes three bands from -69 to -18.00001, with area 403 between two
                ' stretches of 402. Lon -60 gives 402, Lon -45 gives 403 and Lon -30 gives 402
                ' again.
                Case -69 To -48.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402
                Case -48 To -43.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 403
                    R.SubAreaCode = 403
                ' 402 is used again here, on both sides of 403, so this band is not a copy to
                ' merge with the -69 band.
                Case -43 To -18.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402
                ' Region 37 runs through eight bands from -18 to 44.99999 and crosses longitude
                ' zero without a break in the region number. Only the area code changes at each
                ' band edge.
                Case -18 To -12.00001D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 743
                    R.SubAreaCode = 743
                Case -12 To -7.00001D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 744
                    R.SubAreaCode = 744
                Case -7 To -4.00001D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 745
                    R.SubAreaCode = 745
                ' From this band on, upper limits are written as N.99999 instead of -N.00001. Both
                ' forms mean the same 0.00001 gap below the next integer degree.
                Case -4 To 9.99999D
                    ' Longitude zero falls inside this 14-degree band, so Lon 0 returns region 37
                    ' and area 551, and Lon 9.99999 still does.
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 551
                    R.SubAreaCode = 551
                ' Lon 20 lands here and gets area 552. Lon 25 moves on to 553 in the next Case.
                Case 10 To 24.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 552
                    R.SubAreaCode = 552
                Case 25 To 35.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 553
                    R.SubAreaCode = 553
                ' This band covers one degree: 36 through 36.99999 give area 554, and 37 begins
                ' area 555 in the next Case.
                Case 36 To 36.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 554
                    R.SubAreaCode = 554
                Case 37 To 44.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 555
                    R.SubAreaCode = 555
                ' Region 29 begins at 45 and holds for three bands up to 65.99999, with areas 351,
                ' 355 and 356.
                Case 45 To 56.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 351
                    R.SubAreaCode = 351
                Case 57 To 60.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 355
                    R.SubAreaCode = 355
                Case 61 To 65.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 356
                    R.SubAreaCode = 356
                ' Region 47 covers only 66 to 70.99999, split at 68 into areas 710 and 712.
                Case 66 To 67.99999D
                    R.SeismicRegion = 47
                    R.GeoAreaCode = 710
                    R.SubAreaCode = 710
                Case 68 To 70.99999D
                    R.SeismicRegion = 47
                    R.GeoAreaCode = 712
                    R.SubAreaCode = 712
                Case 71 To 87.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 308
                    R.SubAreaCode = 308
                ' Region 26 has four bands here, between 71 and 92.99999. Lon 90.5 falls in 89 to
                ' 90.99999 and gets area 316, while both 88.2 and 92 get 315.
                Case 88 To 88.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 315
                    R.SubAreaCode = 315
                Case 89 To 90.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 316
                    R.SubAreaCode = 316
                ' 315 repeats on both sides of 316, covering 88 and 91 to 92.99999.
                Case 91 To 92.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 315
                    R.SubAreaCode = 315
                ' Region 25 holds for 93 to 98.99999 only, in three two-degree bands with areas
                ' 294, 296 and 297.
                Case 93 To 94.99999D
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 294
                    R.SubAreaCode = 294
                Case 95 To 96.99999D
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 296
                    R.SubAreaCode = 296
                Case 97 To 98.99999D
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 297
                    R.SubAreaCode = 297
                ' Region 26 resumes after the region 25 bands, so SeismicRegion does not change
                ' monotonically with longitude.
                Case 99 To 104.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 318
                    R.SubAreaCode = 318
                ' Region 41 appears in this one band only, so Lon 110 returns region 41 and area
                ' 664.
                Case 105 To 113.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 664
                    R.SubAreaCode = 664
                ' Region 21 spans five bands from 114 to 125.99999. Lon 121.5 gives area 244, and
                ' both 119.2 and 122.8 give 243.
                Case 114 To 118.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 242
                    R.SubAreaCode = 242
                Case 119 To 119.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 243
                    R.SubAreaCode = 243
                Case 120 To 121.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 244
                    R.SubAreaCode = 244
                ' 243 covers both 119 and 122, with 244 between them.
                Case 122 To 122.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 243
                    R.SubAreaCode = 243
                Case 123 To 125.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 246
                    R.SubAreaCode = 246
                ' Region 20 covers 126 to 136.99999 in three bands, with areas 238, 239 and 241.
                Case 126 To 126.99999D
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 238
                    R.SubAreaCode = 238
                Case 127 To 131.99999D
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 239
                    R.SubAreaCode = 239
                Case 132 To 136.99999D
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 241
                    R.SubAreaCode = 241
                ' Region 18 appears only for 137 to 144.99999, always with area 213.
                Case 137 To 144.99999D
                    R.SeismicRegion = 18
                    R.GeoAreaCode = 213
                    R.SubAreaCode = 213
                ' Lon 160 lands here and gets region 39 with area 611, the same pair that Lon -135
                ' gets in the second Case.
                Case 145 To 176.99999D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 611
                    R.SubAreaCode = 611
                ' This Case has no upper limit, so any Lon of 180 or more also gets region 39 and
                ' area 612. That matches the -180 band across the antimeridian.
                Case Is >= 177
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 612
                    R.SubAreaCode = 612
            End Select
        Else
            ' The fine-grid codes derive from the standard ones. GeoAreaCode is the standard code
            ' times 10, and SubAreaCode is the standard code times 100 plus 1. For example, 612
            ' gives 6120 and 61201, and 47 gives 470 and 4701.
            Select Case Lon
                ' These band limits repeat the standard branch one for one. A boundary moved in
                ' one Select must be moved in the other, or the two code sets will disagree for
                ' the same Lon.
                Case -180 To -150.00001D
                    ' In this first fine-grid band, Lon -170 gives region 39, GeoAreaCode 6120 and
                    ' SubAreaCode 61201. The region is the same one the standard branch returns
                    ' for that Lon.
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6120
                    R.SubAreaCode = 61201
                Case -150 To -120.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6110
                    R.SubAreaCode = 61101
                Case -120 To -119.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 6930
                    R.SubAreaCode = 69301
                Case -119 To -113.00001D
                    R.SeismicRegion = 4
                    R.GeoAreaCode = 470
                    R.SubAreaCode = 4701
                Case -113 To -110.00001D
                    R.SeismicRegion = 4
                    R.GeoAreaCode = 480
                    R.SubAreaCode = 4801
                Case -110 To -108.00001D
                    R.SeismicRegion = 4
                    R.GeoAreaCode = 490
                    R.SubAreaCode = 4901
                ' Traced through the rule, standard area 523 for Lon -100 becomes 523 times 10,
                ' which is 5230, and 523 times 100 plus 1, which is 52301.
                Case -108 To -97.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 5230
                    R.SubAreaCode = 52301
                Case -97 To -82.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 5260
                    R.SubAreaCode = 52601
                Case -82 To -80.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 5140
                    R.SubAreaCode = 51401
                Case -80 To -72.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 5150
                    R.SubAreaCode = 51501
                Case -72 To -69.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 5130
                    R.SubAreaCode = 51301
                Case -69 To -48.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201
                Case -48 To -43.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4030
                    R.SubAreaCode = 40301
                ' 4020 and 40201 return here after the 4030 band, following the standard branch,
                ' where area 402 repeats on both sides of 403.
                Case -43 To -18.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201
                Case -18 To -12.00001D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7430
                    R.SubAreaCode = 74301
                Case -12 To -7.00001D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7440
                    R.SubAreaCode = 74401
                Case -7 To -4.00001D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 7450
                    R.SubAreaCode = 74501
                ' Lon 0 gives 5510 and 55101 here, the fine-grid form of the standard 551.
                Case -4 To 9.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5510
                    R.SubAreaCode = 55101
                Case 10 To 24.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5520
                    R.SubAreaCode = 55201
                Case 25 To 35.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5530
                    R.SubAreaCode = 55301
                Case 36 To 36.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5540
                    R.SubAreaCode = 55401
                Case 37 To 44.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5550
                    R.SubAreaCode = 55501
                Case 45 To 56.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 3510
                    R.SubAreaCode = 35101
                Case 57 To 60.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 3550
                    R.SubAreaCode = 35501
                Case 61 To 65.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 3560
                    R.SubAreaCode = 35601
                Case 66 To 67.99999D
                    R.SeismicRegion = 47
                    R.GeoAreaCode = 7100
                    R.SubAreaCode = 71001
                Case 68 To 70.99999D
                    R.SeismicRegion = 47
                    R.GeoAreaCode = 7120
                    R.SubAreaCode = 71201
                Case 71 To 87.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3080
                    R.SubAreaCode = 30801
                Case 88 To 88.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3150
                    R.SubAreaCode = 31501
                Case 89 To 90.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3160
                    R.SubAreaCode = 31601
                ' 3150 and 31501 repeat the codes of the 88 to 88.99999 band, in step with the
                ' standard 315 on both sides of 316.
                Case 91 To 92.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3150
                    R.SubAreaCode = 31501
                Case 93 To 94.99999D
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 2940
                    R.SubAreaCode = 29401
                Case 95 To 96.99999D
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 2960
                    R.SubAreaCode = 29601
                Case 97 To 98.99999D
                    R.SeismicRegion = 25
                    R.GeoAreaCode = 2970
                    R.SubAreaCode = 29701
                ' Region 26 resumes after region 25 here as well, so the sequence of regions along
                ' longitude is the same in both branches.
                Case 99 To 104.99999D
                    R.SeismicRegion = 26
                    R.GeoAreaCode = 3180
                    R.SubAreaCode = 31801
                Case 105 To 113.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 6640
                    R.SubAreaCode = 66401
                Case 114 To 118.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 2420
                    R.SubAreaCode = 24201
                Case 119 To 119.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 2430
                    R.SubAreaCode = 24301
                Case 120 To 121.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 2440
                    R.SubAreaCode = 24401
                ' 2430 and 24301 repeat the codes of the 119 band, in step with the standard 243
                ' on both sides of 244.
                Case 122 To 122.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 2430
                    R.SubAreaCode = 24301
                Case 123 To 125.99999D
                    R.SeismicRegion = 21
                    R.GeoAreaCode = 2460
                    R.SubAreaCode = 24601
                Case 126 To 126.99999D
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 2380
                    R.SubAreaCode = 23801
                Case 127 To 131.99999D
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 2390
                    R.SubAreaCode = 23901
                Case 132 To 136.99999D
                    R.SeismicRegion = 20
                    R.GeoAreaCode = 2410
                    R.SubAreaCode = 24101
                Case 137 To 144.99999D
                    R.SeismicRegion = 18
                    R.GeoAreaCode = 2130
                    R.SubAreaCode = 21301
                ' Lon 160 yields 6110 and 61101 here, the fine-grid form of the standard 611,
                ' which also appears for -150 to -120.00001.
                Case 145 To 176.99999D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6110
                    R.SubAreaCode = 61101
                ' As in the standard branch, this unbounded Case returns 6120 and 61201 for 177
                ' and above, including values past 180. That matches the first fine-grid band
                ' across the antimeridian.
                Case Is >= 177
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6120
                    R.SubAreaCode = 61201
            End Select
        End If
        ' No Case returns early. Each one assigns its three fields and falls through to this
        ' single Return, so GLRegions changes only which Select fills R, never how the result is
        ' handed back.
        Return R
    End Function

End Class
