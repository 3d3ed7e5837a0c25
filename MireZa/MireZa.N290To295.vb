Option Strict Off
Option Explicit On
Partial Public Class MireZa

    ''' <summary>
    ''' Picks a seismic region, an area code and a sub-area code for a longitude in degrees, from
    ''' -180 upward. GLRegions selects the code scheme. Both branches list the same longitude bands in the
    ''' same order and with the same region numbers, so a bound changed in one branch must be
    ''' changed in the other.
    ''' </summary>
    Private Function N290To295(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' If no Case matches, this instance is returned with whatever values New gave it. That
        ' happens for longitudes below -180, and for values that fall between a band's upper end
        ' and the next band's lower bound.
        Dim value As New RegionCodes

        ' Basic scheme. Here SubAreaCode always equals GeoAreaCode.
        If GLRegions = False Then

            ' Each band includes its lower bound and ends five decimal places below the next
            ' bound, so -165 itself falls in the 611 band. A Decimal with more places, such as
            ' -165.000005, lies between two bands and matches no Case. The Decimal literals
            ' compare exactly, with no floating-point rounding at the edges.
            Select Case Lon
                ' This band and the Is >= 177 band both give area 612, so the area spans the ±180
                ' line.
                Case -180D To -165.00001D
                    ' Worked example: Lon = -170 satisfies -180 <= -170 <= -165.00001, so it takes
                    ' this arm and gets region 39 with area and sub-area 612. Lon = -180 itself
                    ' also lands here because a To range includes its lower end.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 612
                    value.SubAreaCode = 612

                ' Area 611 appears again for 144 up to 177, on the other side of the ±180 line.
                Case -165D To -122.00001D
                    ' Lon = -150 gives region 39, area 611. The upper end -122.00001 leaves -122
                    ' itself to the next arm, so moving a shared bound means editing the upper end
                    ' of one arm and the lower end of the next, in both branches.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 611
                    value.SubAreaCode = 611

                Case -122D To -116.00001D
                    ' Region 4 covers four adjoining bands from -122 up to just below -109, with
                    ' areas 47, 48, 49 and 50 in ascending order; for example Lon = -120.5 gives
                    ' area 47.
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 47
                    value.SubAreaCode = 47

                Case -116D To -114.00001D
                    ' Lon = -116 exactly lands in this arm with area 48, not area 47, because the
                    ' arm before it stops at -116.00001.
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 48
                    value.SubAreaCode = 48

                Case -114D To -112.00001D
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 49
                    value.SubAreaCode = 49

                Case -112D To -109.00001D
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 50
                    value.SubAreaCode = 50

                Case -109D To -105.00001D
                    ' Region 34 starts here and runs through nine bands up to just below -69. Its
                    ' areas go 521, 518, 500, 503, 504, 526, 508, 514, 513, so an area cannot be
                    ' worked out from a band's position and must be read from its arm.
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 521
                    value.SubAreaCode = 521

                Case -105D To -100.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 518
                    value.SubAreaCode = 518

                Case -100D To -95.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 500
                    value.SubAreaCode = 500

                Case -95D To -94.00001D
                    ' This band is one degree wide: Lon = -94.5 gives area 503, while -94 falls to
                    ' the next arm with area 504.
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 503
                    value.SubAreaCode = 503

                Case -94D To -89.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 504
                    value.SubAreaCode = 504

                Case -89D To -86.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 526
                    value.SubAreaCode = 526

                Case -86D To -83.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 508
                    value.SubAreaCode = 508

                Case -83D To -80.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 514
                    value.SubAreaCode = 514

                Case -80D To -69.00001D
                    ' This is the widest band in region 34, eleven degrees; Lon = -75 gives area
                    ' 513, and Lon = -69 moves on to region 32.
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 513
                    value.SubAreaCode = 513

                ' Area 402 appears again for -38 up to -22, with area 403 between the two bands.
                Case -69D To -47.00001D
                    value.SeismicRegion = 32
                    value.GeoAreaCode = 402
                    value.SubAreaCode = 402

                Case -47D To -38.00001D
                    ' Lon = -40 gives area 403, while -38 itself goes back to area 402, so area
                    ' 402 alone stands for two separate longitude ranges.
                    value.SeismicRegion = 32
                    value.GeoAreaCode = 403
                    value.SubAreaCode = 403

                Case -38D To -22.00001D
                    value.SeismicRegion = 32
                    value.GeoAreaCode = 402
                    value.SubAreaCode = 402

                Case -22D To -11.00001D
                    ' Region 31 covers three adjoining bands from -22 up to just below 10, with
                    ' areas 394, 395 and 396.
                    value.SeismicRegion = 31
                    value.GeoAreaCode = 394
                    value.SubAreaCode = 394

                Case -11D To -5.00001D
                    value.SeismicRegion = 31
                    value.GeoAreaCode = 395
                    value.SubAreaCode = 395

                Case -5D To 9.99999D
                    ' This band crosses zero, so Lon = 0 gives region 31, area 396. Negative upper
                    ' ends are written as .00001 past a whole degree and positive ones as .99999;
                    ' both stop exactly 0.00001 short of the next lower bound, for example
                    ' -5.00001 against -5 and 9.99999 against 10.
                    value.SeismicRegion = 31
                    value.GeoAreaCode = 396
                    value.SubAreaCode = 396

                Case 10D To 24.99999D
                    value.SeismicRegion = 37
                    value.GeoAreaCode = 552
                    value.SubAreaCode = 552

                Case 25D To 34.99999D
                    value.SeismicRegion = 37
                    value.GeoAreaCode = 553
                    value.SubAreaCode = 553

                Case 35D To 43.99999D
                    value.SeismicRegion = 37
                    value.GeoAreaCode = 555
                    value.SubAreaCode = 555

                Case 44D To 46.99999D
                    ' Region 30 has only this band; Lon = 45 gives area 375, and Lon = 47 moves on
                    ' to region 29.
                    value.SeismicRegion = 30
                    value.GeoAreaCode = 375
                    value.SubAreaCode = 375

                Case 47D To 48.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 351
                    value.SubAreaCode = 351

                Case 49D To 49.99999D
                    ' One-degree band: Lon = 49.5 gives area 352, and Lon = 50 moves on to area
                    ' 353.
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 352
                    value.SubAreaCode = 352

                Case 50D To 60.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 353
                    value.SubAreaCode = 353

                Case 61D To 64.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 354
                    value.SubAreaCode = 354

                Case 65D To 71.99999D
                    ' Region 47 has two bands, areas 710 and 712; Lon = 70 gives 710 and Lon = 73
                    ' gives 712.
                    value.SeismicRegion = 47
                    value.GeoAreaCode = 710
                    value.SubAreaCode = 710

                Case 72D To 73.99999D
                    value.SeismicRegion = 47
                    value.GeoAreaCode = 712
                    value.SubAreaCode = 712

                Case 74D To 79.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 308
                    value.SubAreaCode = 308

                Case 80D To 80.99999D
                    ' Another one-degree band: Lon = 80.5 gives area 309, and Lon = 81 gives area
                    ' 310.
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 309
                    value.SubAreaCode = 309

                Case 81D To 83.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 310
                    value.SubAreaCode = 310

                ' Area 306 appears again for 97 up to 99, with area 313 between the two bands.
                Case 84D To 93.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 306
                    value.SubAreaCode = 306

                Case 94D To 96.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 313
                    value.SubAreaCode = 313

                Case 97D To 98.99999D
                    ' Lon = 98 gives area 306 again, the same result as Lon = 90, while Lon = 95
                    ' between them gives 313.
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 306
                    value.SubAreaCode = 306

                Case 99D To 108.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 307
                    value.SubAreaCode = 307

                Case 109D To 122.99999D
                    ' Region 41 spans two bands, areas 664 and 666, from 109 up to just below 126.
                    value.SeismicRegion = 41
                    value.GeoAreaCode = 664
                    value.SubAreaCode = 664

                Case 123D To 125.99999D
                    value.SeismicRegion = 41
                    value.GeoAreaCode = 666
                    value.SubAreaCode = 666

                Case 126D To 128.99999D
                    ' Region 20 spans four bands whose areas run 234, 238, 239, 237; the 239 band
                    ' holds only values from 131 up to 131.99999.
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 234
                    value.SubAreaCode = 234

                Case 129D To 130.99999D
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 238
                    value.SubAreaCode = 238

                Case 131D To 131.99999D
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 239
                    value.SubAreaCode = 239

                Case 132D To 136.99999D
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 237
                    value.SubAreaCode = 237

                Case 137D To 143.99999D
                    ' Region 18 has only this band, so Lon = 140 gives area 211 and Lon = 144
                    ' returns to region 39.
                    value.SeismicRegion = 18
                    value.GeoAreaCode = 211
                    value.SubAreaCode = 211

                Case 144D To 176.99999D
                    ' Lon = 160 gives region 39, area 611, the same codes as Lon = -150 on the
                    ' other side of the ±180 line.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 611
                    value.SubAreaCode = 611

                ' This Case has no upper limit and longitudes are not wrapped, so any value from
                ' 177 upward lands here, including values above 180.
                Case Is >= 177D
                    ' Lon = 180 and Lon = 200 both land here with area 612, the same codes as Lon
                    ' = -170.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 612
                    value.SubAreaCode = 612

            End Select
        Else

            ' Extended scheme. GeoAreaCode is the basic code times 10, and SubAreaCode is the
            ' basic code times 100 plus 1. For example, basic 612 becomes 6120 and 61201, and
            ' basic 47 becomes 470 and 4701. Each band below must keep to this rule against its
            ' basic counterpart.
            Select Case Lon
                Case -180D To -165.00001D
                    ' Worked example of the extended rule: Lon = -170 gives region 39 as in the
                    ' basic branch, GeoAreaCode 612 × 10 = 6120 and SubAreaCode 612 × 100 + 1 =
                    ' 61201.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 6120
                    value.SubAreaCode = 61201

                Case -165D To -122.00001D
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 6110
                    value.SubAreaCode = 61101

                Case -122D To -116.00001D
                    ' Basic code 47 gives 470 and 4701, so the extended codes from the basic 47 to
                    ' 50 bands have three and four digits, while those from three-digit basic
                    ' codes have four and five.
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 470
                    value.SubAreaCode = 4701

                Case -116D To -114.00001D
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 480
                    value.SubAreaCode = 4801

                Case -114D To -112.00001D
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 490
                    value.SubAreaCode = 4901

                ' Extended area 500 here comes from basic area 50. It is numerically equal to the
                ' basic area 500 used for -100 up to -95, so codes from the two schemes must not
                ' be compared or mixed.
                Case -112D To -109.00001D
                    value.SeismicRegion = 4
                    value.GeoAreaCode = 500
                    ' Sub-area 5001 is 50 × 100 + 1, which differs from 50001, the extended
                    ' sub-area of the basic 500 band.
                    value.SubAreaCode = 5001

                Case -109D To -105.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5210
                    value.SubAreaCode = 52101

                Case -105D To -100.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5180
                    value.SubAreaCode = 51801

                ' Basic area 500 becomes 5000 here, not 500.
                Case -100D To -95.00001D
                    ' 500 × 10 = 5000 and 500 × 100 + 1 = 50001, so this band and the -112 band
                    ' differ in both extended fields even though the basic GeoAreaCode here equals
                    ' the extended GeoAreaCode there.
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5000
                    value.SubAreaCode = 50001

                Case -95D To -94.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5030
                    value.SubAreaCode = 50301

                Case -94D To -89.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5040
                    value.SubAreaCode = 50401

                Case -89D To -86.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5260
                    value.SubAreaCode = 52601

                Case -86D To -83.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5080
                    value.SubAreaCode = 50801

                Case -83D To -80.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5140
                    value.SubAreaCode = 51401

                Case -80D To -69.00001D
                    value.SeismicRegion = 34
                    value.GeoAreaCode = 5130
                    value.SubAreaCode = 51301

                Case -69D To -47.00001D
                    ' Both 402 pieces map to the same extended pair, so Lon = -60 and Lon = -30
                    ' both give 4020 and 40201.
                    value.SeismicRegion = 32
                    value.GeoAreaCode = 4020
                    value.SubAreaCode = 40201

                Case -47D To -38.00001D
                    value.SeismicRegion = 32
                    value.GeoAreaCode = 4030
                    value.SubAreaCode = 40301

                Case -38D To -22.00001D
                    value.SeismicRegion = 32
                    value.GeoAreaCode = 4020
                    value.SubAreaCode = 40201

                Case -22D To -11.00001D
                    value.SeismicRegion = 31
                    value.GeoAreaCode = 3940
                    value.SubAreaCode = 39401

                Case -11D To -5.00001D
                    value.SeismicRegion = 31
                    value.GeoAreaCode = 3950
                    value.SubAreaCode = 39501

                Case -5D To 9.99999D
                    ' Lon = 0 gives region 31 with 3960 and 39601, the scaled forms of basic 396.
                    value.SeismicRegion = 31
                    value.GeoAreaCode = 3960
                    value.SubAreaCode = 39601

                Case 10D To 24.99999D
                    value.SeismicRegion = 37
                    value.GeoAreaCode = 5520
                    value.SubAreaCode = 55201

                Case 25D To 34.99999D
                    value.SeismicRegion = 37
                    value.GeoAreaCode = 5530
                    value.SubAreaCode = 55301

                Case 35D To 43.99999D
                    value.SeismicRegion = 37
                    value.GeoAreaCode = 5550
                    value.SubAreaCode = 55501

                Case 44D To 46.99999D
                    value.SeismicRegion = 30
                    value.GeoAreaCode = 3750
                    value.SubAreaCode = 37501

                Case 47D To 48.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 3510
                    value.SubAreaCode = 35101

                Case 49D To 49.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 3520
                    value.SubAreaCode = 35201

                Case 50D To 60.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 3530
                    value.SubAreaCode = 35301

                Case 61D To 64.99999D
                    value.SeismicRegion = 29
                    value.GeoAreaCode = 3540
                    value.SubAreaCode = 35401

                Case 65D To 71.99999D
                    ' SeismicRegion is the same value as in the basic scheme, so Lon = 70 gives
                    ' region 47 in both branches; only the two area fields are scaled.
                    value.SeismicRegion = 47
                    value.GeoAreaCode = 7100
                    value.SubAreaCode = 71001

                Case 72D To 73.99999D
                    value.SeismicRegion = 47
                    value.GeoAreaCode = 7120
                    value.SubAreaCode = 71201

                Case 74D To 79.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3080
                    value.SubAreaCode = 30801

                Case 80D To 80.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3090
                    value.SubAreaCode = 30901

                Case 81D To 83.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3100
                    value.SubAreaCode = 31001

                Case 84D To 93.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3060
                    value.SubAreaCode = 30601

                Case 94D To 96.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3130
                    value.SubAreaCode = 31301

                Case 97D To 98.99999D
                    ' The second 306 piece maps to 3060 and 30601, the same pair as the 84 to
                    ' 93.99999 arm.
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3060
                    value.SubAreaCode = 30601

                Case 99D To 108.99999D
                    value.SeismicRegion = 26
                    value.GeoAreaCode = 3070
                    value.SubAreaCode = 30701

                Case 109D To 122.99999D
                    value.SeismicRegion = 41
                    value.GeoAreaCode = 6640
                    value.SubAreaCode = 66401

                Case 123D To 125.99999D
                    value.SeismicRegion = 41
                    value.GeoAreaCode = 6660
                    value.SubAreaCode = 66601

                Case 126D To 128.99999D
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 2340
                    value.SubAreaCode = 23401

                Case 129D To 130.99999D
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 2380
                    value.SubAreaCode = 23801

                Case 131D To 131.99999D
                    value.SeismicRegion = 20
                    value.GeoAreaCode = 2390
                    value.SubAreaCode = 23901

                Case 132D To 136.99999D
                    value.SeismicRegion = 20
                    ' Basic 237 gives 2370 and 23701, so the extended codes keep the same
                    ' non-ascending order as the basic run 234, 238, 239, 237.
                    value.GeoAreaCode = 2370
                    value.SubAreaCode = 23701

                Case 137D To 143.99999D
                    value.SeismicRegion = 18
                    value.GeoAreaCode = 2110
                    value.SubAreaCode = 21101

                Case 144D To 176.99999D
                    ' Like the -165 arm, this one gives 6110 and 61101, so both sides of the ±180
                    ' line share one extended pair.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 6110
                    value.SubAreaCode = 61101

                Case Is >= 177D
                    ' Unbounded like its basic counterpart: Lon = 250 gives region 39 with 6120
                    ' and 61201.
                    value.SeismicRegion = 39
                    value.GeoAreaCode = 6120
                    value.SubAreaCode = 61201

            End Select
        End If


        ' Only one Case runs, so each field holds the values of a single band, or the defaults
        ' when nothing matched.
        Return value

    End Function

End Class
