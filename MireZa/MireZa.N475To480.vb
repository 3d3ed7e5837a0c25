Option Strict Off

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to region, area and sub-area codes, where GLRegions selects the scheme. Both
    ''' branches use the same longitude boundaries, so a boundary moved in one branch must be moved
    ''' in the other as well.
    ''' </summary>
    Private Function N475To480(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The result is created before any case is tested. A longitude that no case matches, such
        ' as one below -180, returns this object with its fields left as created.
        N475To480 = New RegionCodes
        ' Standard scheme: GeoAreaCode and SubAreaCode are always equal in this branch.
        If Not GLRegions Then
            ' Lon is Decimal, so bounds such as -165.00001D and 6.99999D compare exactly, with no
            ' floating-point rounding. Each whole-degree boundary belongs to the range to its
            ' east. For example, -165 falls in the second case (area 17), not the first (area 16),
            ' and 7 falls in area 544, not 538.
            Select Case Lon
                ' The bounds assume longitudes given to at most five decimal places. A value such
                ' as -165.000005 lies above -165.00001 and below -165, so no case matches it.
                Case -180 To -165.00001D
                    ' Each field is set through the function name, which in Visual Basic acts as
                    ' the return variable. When End Function is reached, the object it holds is
                    ' returned, so no Return statement is needed. With Lon = -170, this arm gives
                    ' region 1 and area 16.
                    N475To480.SeismicRegion = 1
                    N475To480.GeoAreaCode = 16
                    N475To480.SubAreaCode = 16
                ' For Lon = -150: -150 is at least -165 and at most -142.00001, so this arm runs
                ' and gives region 1, area 17. A Lon of exactly -142 skips it and goes on to area
                ' 21.
                Case -165 To -142.00001D
                    N475To480.SeismicRegion = 1
                    N475To480.GeoAreaCode = 17
                    N475To480.SubAreaCode = 17
                ' Region 2 covers four consecutive ranges, from -142 up to -117.00001, with areas
                ' 21, 26, 27 and 29. A new breakpoint inside that span needs its own area code in
                ' both branches.
                Case -142 To -132.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 21
                    N475To480.SubAreaCode = 21
                Case -132 To -125.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 26
                    N475To480.SubAreaCode = 26
                ' This strip is one degree wide: only -125 through -124.00001 gives area 27. For
                ' example, -124.5 lands here, while -124 moves on to area 29.
                Case -125 To -124.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 27
                    N475To480.SubAreaCode = 27
                Case -124 To -117.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 29
                    N475To480.SubAreaCode = 29
                ' Region 3 occurs in this one-degree strip only. So -116.5 gives region 3, area
                ' 33, while the values on either side give region 2 or region 34.
                Case -117 To -116.00001D
                    N475To480.SeismicRegion = 3
                    N475To480.GeoAreaCode = 33
                    N475To480.SubAreaCode = 33
                ' Region 34 runs through ten consecutive ranges, from -116 up to -52.00001. The
                ' breakpoints inside it change only the area code, not the region.
                Case -116 To -104.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 456
                    N475To480.SubAreaCode = 456
                Case -104 To -97.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 461
                    N475To480.SubAreaCode = 461
                ' Lon = -95.5 is at least -97 and at most -90.00001, so it gives region 34, area
                ' 464.
                Case -97 To -90.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 464
                    N475To480.SubAreaCode = 464
                Case -90 To -86.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 468
                    N475To480.SubAreaCode = 468
                ' Area codes are not ordered by longitude: 468 lies west of this 441 range, and
                ' 447 follows it to the east. A larger code does not mean a larger longitude.
                Case -86 To -79.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 441
                    N475To480.SubAreaCode = 441
                Case -79 To -70.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 447
                    N475To480.SubAreaCode = 447
                Case -70 To -68.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 448
                    N475To480.SubAreaCode = 448
                Case -68 To -64.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 451
                    N475To480.SubAreaCode = 451
                Case -64 To -59.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 454
                    N475To480.SubAreaCode = 454
                Case -59 To -52.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 455
                    N475To480.SubAreaCode = 455
                ' Area 402 is returned for two ranges, this one and -24 to -5.00001, with area 403
                ' between them. Changing the code for one of these ranges does not change the
                ' other.
                Case -52 To -34.00001D
                    N475To480.SeismicRegion = 32
                    N475To480.GeoAreaCode = 402
                    N475To480.SubAreaCode = 402
                ' Area 403 covers -34 through -24.00001. For Lon = -30, this arm gives region 32,
                ' area 403.
                Case -34 To -24.00001D
                    N475To480.SeismicRegion = 32
                    N475To480.GeoAreaCode = 403
                    N475To480.SubAreaCode = 403
                Case -24 To -5.00001D
                    N475To480.SeismicRegion = 32
                    N475To480.GeoAreaCode = 402
                    N475To480.SubAreaCode = 402
                ' This range spans 0, so it covers both negative and positive longitudes. The
                ' bound style changes here as well: ranges to the west end at .00001 past the next
                ' whole degree, and ranges to the east end at .99999 below it.
                Case -5 To 6.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 538
                    N475To480.SubAreaCode = 538
                ' For Lon = 8.5, this arm gives area 544. The next range, 9 to 9.99999, carries
                ' the lower code 543, so these codes are not in longitude order either.
                Case 7 To 8.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 544
                    N475To480.SubAreaCode = 544
                ' Only values from 9 up to 9.99999 land here. The five-decimal gap also exists on
                ' this side: 9.999995 is above 9.99999 and below 10, so no case matches it.
                Case 9 To 9.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 543
                    N475To480.SubAreaCode = 543
                Case 10 To 16.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 546
                    N475To480.SubAreaCode = 546
                Case 17 To 21.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 549
                    N475To480.SubAreaCode = 549
                ' Region 30 covers two ranges: 22 to 27.99999 with area 358, and 28 to 47.99999
                ' with area 357. The western range has the larger code.
                Case 22 To 27.99999D
                    N475To480.SeismicRegion = 30
                    N475To480.GeoAreaCode = 358
                    N475To480.SubAreaCode = 358
                Case 28 To 47.99999D
                    N475To480.SeismicRegion = 30
                    N475To480.GeoAreaCode = 357
                    N475To480.SubAreaCode = 357
                ' Region 29 is returned for this single range only, so Lon = 55 gives region 29,
                ' area 336.
                Case 48 To 64.99999D
                    N475To480.SeismicRegion = 29
                    N475To480.GeoAreaCode = 336
                    N475To480.SubAreaCode = 336
                ' The region number does not follow longitude order. Region 48 sits between
                ' regions 29 and 28.
                Case 65 To 74.99999D
                    N475To480.SeismicRegion = 48
                    N475To480.GeoAreaCode = 713
                    N475To480.SubAreaCode = 713
                ' Region 28 spans four ranges from 75 up to 118.99999, with areas 329, 331, 332
                ' and 334 in that order.
                Case 75 To 81.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 329
                    N475To480.SubAreaCode = 329
                Case 82 To 85.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 331
                    N475To480.SubAreaCode = 331
                Case 86 To 90.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 332
                    N475To480.SubAreaCode = 332
                ' At 28 degrees, this is the widest bounded range in the table. Lon = 100 gives
                ' region 28, area 334.
                Case 91 To 118.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 334
                    N475To480.SubAreaCode = 334
                ' Region 41 covers five ranges from 119 up to 145.99999. Lon = 125 gives area 658,
                ' and Lon = 132 gives the lower code 657.
                Case 119 To 129.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 658
                    N475To480.SubAreaCode = 658
                Case 130 To 134.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 657
                    N475To480.SubAreaCode = 657
                Case 135 To 140.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 661
                    N475To480.SubAreaCode = 661
                Case 141 To 143.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 662
                    N475To480.SubAreaCode = 662
                Case 144 To 145.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 663
                    N475To480.SubAreaCode = 663
                ' Region 19 covers three ranges from 146 up to 163.99999, with areas 220, 221 and
                ' 222.
                Case 146 To 149.99999D
                    N475To480.SeismicRegion = 19
                    N475To480.GeoAreaCode = 220
                    N475To480.SubAreaCode = 220
                Case 150 To 154.99999D
                    N475To480.SeismicRegion = 19
                    N475To480.GeoAreaCode = 221
                    N475To480.SubAreaCode = 221
                ' This is the last bounded range. A Lon of exactly 164 does not match it and falls
                ' through to Case Is >= 164.
                Case 155 To 163.99999D
                    N475To480.SeismicRegion = 19
                    N475To480.GeoAreaCode = 222
                    N475To480.SubAreaCode = 222
                ' Longitudes of 164 and above return the same codes as -180 to -165.00001, so this
                ' area wraps across ±180. For example, both 170 and -170 give region 1, area 16.
                ' There is no upper bound, so values above 180 also land here.
                Case Is >= 164
                    N475To480.SeismicRegion = 1
                    N475To480.GeoAreaCode = 16
                    N475To480.SubAreaCode = 16
           End Select
        Else
            ' Extended scheme: the seismic region matches the standard branch. GeoAreaCode is the
            ' standard code × 10, and SubAreaCode is the standard code × 100 + 1. For example,
            ' standard 456 becomes GeoAreaCode 4560 and SubAreaCode 45601.
            Select Case Lon
                ' The extended branch uses the same longitude breakpoints as the standard branch,
                ' and as N470To475 in this class. Lon = -170 lands here.
                Case -180 To -165.00001D
                    ' Extended codes for the first standard area: 16 × 10 = 160 and 16 × 100 + 1 =
                    ' 1601.
                    N475To480.SeismicRegion = 1
                    N475To480.GeoAreaCode = 160
                    N475To480.SubAreaCode = 1601
                ' Standard area 17 becomes 170 and 1701 here. For Lon = -150, the result is region
                ' 1, GeoAreaCode 170, SubAreaCode 1701.
                Case -165 To -142.00001D
                    N475To480.SeismicRegion = 1
                    N475To480.GeoAreaCode = 170
                    N475To480.SubAreaCode = 1701
                Case -142 To -132.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 210
                    N475To480.SubAreaCode = 2101
                Case -132 To -125.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 260
                    N475To480.SubAreaCode = 2601
                Case -125 To -124.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 270
                    N475To480.SubAreaCode = 2701
                Case -124 To -117.00001D
                    N475To480.SeismicRegion = 2
                    N475To480.GeoAreaCode = 290
                    N475To480.SubAreaCode = 2901
                Case -117 To -116.00001D
                    N475To480.SeismicRegion = 3
                    N475To480.GeoAreaCode = 330
                    N475To480.SubAreaCode = 3301
                Case -116 To -104.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4560
                    N475To480.SubAreaCode = 45601
                ' Standard 461 gives 461 × 10 = 4610 and 461 × 100 + 1 = 46101, for a Lon such as
                ' -100.
                Case -104 To -97.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4610
                    N475To480.SubAreaCode = 46101
                Case -97 To -90.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4640
                    N475To480.SubAreaCode = 46401
                Case -90 To -86.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4680
                    N475To480.SubAreaCode = 46801
                Case -86 To -79.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4410
                    N475To480.SubAreaCode = 44101
                Case -79 To -70.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4470
                    N475To480.SubAreaCode = 44701
                Case -70 To -68.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4480
                    N475To480.SubAreaCode = 44801
                Case -68 To -64.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4510
                    N475To480.SubAreaCode = 45101
                Case -64 To -59.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4540
                    N475To480.SubAreaCode = 45401
                Case -59 To -52.00001D
                    N475To480.SeismicRegion = 34
                    N475To480.GeoAreaCode = 4550
                    N475To480.SubAreaCode = 45501
                ' As in the standard branch, 4020/40201 is returned both here and for -24 to
                ' -5.00001.
                Case -52 To -34.00001D
                    N475To480.SeismicRegion = 32
                    N475To480.GeoAreaCode = 4020
                    N475To480.SubAreaCode = 40201
                ' For Lon = -30 this gives region 32, GeoAreaCode 4030 (403 × 10) and SubAreaCode
                ' 40301 (403 × 100 + 1).
                Case -34 To -24.00001D
                    N475To480.SeismicRegion = 32
                    N475To480.GeoAreaCode = 4030
                    N475To480.SubAreaCode = 40301
                Case -24 To -5.00001D
                    N475To480.SeismicRegion = 32
                    N475To480.GeoAreaCode = 4020
                    N475To480.SubAreaCode = 40201
                ' Lon = 0 lands here and gives region 36 with 5380 and 53801, the extended forms
                ' of standard 538.
                Case -5 To 6.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 5380
                    N475To480.SubAreaCode = 53801
                Case 7 To 8.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 5440
                    N475To480.SubAreaCode = 54401
                ' As in the standard branch, 9 to 9.99999 gives 5430, which is lower than the 5440
                ' returned for 7 to 8.99999.
                Case 9 To 9.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 5430
                    N475To480.SubAreaCode = 54301
                Case 10 To 16.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 5460
                    N475To480.SubAreaCode = 54601
                Case 17 To 21.99999D
                    N475To480.SeismicRegion = 36
                    N475To480.GeoAreaCode = 5490
                    N475To480.SubAreaCode = 54901
                Case 22 To 27.99999D
                    N475To480.SeismicRegion = 30
                    N475To480.GeoAreaCode = 3580
                    N475To480.SubAreaCode = 35801
                Case 28 To 47.99999D
                    N475To480.SeismicRegion = 30
                    N475To480.GeoAreaCode = 3570
                    N475To480.SubAreaCode = 35701
                Case 48 To 64.99999D
                    N475To480.SeismicRegion = 29
                    N475To480.GeoAreaCode = 3360
                    N475To480.SubAreaCode = 33601
                ' Region 48 keeps its number here. Only the area codes change form, with 713
                ' becoming 7130 and 71301.
                Case 65 To 74.99999D
                    N475To480.SeismicRegion = 48
                    N475To480.GeoAreaCode = 7130
                    N475To480.SubAreaCode = 71301
                Case 75 To 81.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 3290
                    N475To480.SubAreaCode = 32901
                Case 82 To 85.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 3310
                    N475To480.SubAreaCode = 33101
                Case 86 To 90.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 3320
                    N475To480.SubAreaCode = 33201
                ' Lon = 100 gives region 28 with 3340 and 33401, which is standard 334 scaled by
                ' 10, and by 100 plus 1.
                Case 91 To 118.99999D
                    N475To480.SeismicRegion = 28
                    N475To480.GeoAreaCode = 3340
                    N475To480.SubAreaCode = 33401
                Case 119 To 129.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 6580
                    N475To480.SubAreaCode = 65801
                Case 130 To 134.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 6570
                    N475To480.SubAreaCode = 65701
                Case 135 To 140.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 6610
                    N475To480.SubAreaCode = 66101
                Case 141 To 143.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 6620
                    N475To480.SubAreaCode = 66201
                Case 144 To 145.99999D
                    N475To480.SeismicRegion = 41
                    N475To480.GeoAreaCode = 6630
                    N475To480.SubAreaCode = 66301
                Case 146 To 149.99999D
                    N475To480.SeismicRegion = 19
                    N475To480.GeoAreaCode = 2200
                    N475To480.SubAreaCode = 22001
                Case 150 To 154.99999D
                    N475To480.SeismicRegion = 19
                    N475To480.GeoAreaCode = 2210
                    N475To480.SubAreaCode = 22101
                ' Standard 222 gives 2220 and 22201. The largest value this arm accepts is
                ' 163.99999.
                Case 155 To 163.99999D
                    N475To480.SeismicRegion = 19
                    N475To480.GeoAreaCode = 2220
                    N475To480.SubAreaCode = 22201
                ' Like the standard branch, this wraps to the codes for -180 to -165.00001 and has
                ' no upper bound.
                Case Is >= 164
                    ' In this branch, Lon = 170 and Lon = -170 both give region 1 with 160 and
                    ' 1601, so the area runs on unbroken across ±180.
                    N475To480.SeismicRegion = 1
                    N475To480.GeoAreaCode = 160
                    ' For each Lon that matches, the two branches set the same SeismicRegion.
                    ' GLRegions changes only the form of GeoAreaCode and SubAreaCode.
                    N475To480.SubAreaCode = 1601
            End Select
        End If
    End Function

End Class
