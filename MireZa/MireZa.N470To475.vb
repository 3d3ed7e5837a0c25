' Maps a longitude, passed as a Decimal, to a seismic region number and a pair of area codes by
' testing it against a fixed chain of longitude bands running eastward from -180. The Boolean flag
' picks one of two parallel tables that share the same band edges and the same SeismicRegion
' values; they differ only in how the two area codes are written. Each call builds a fresh
' RegionCodes, fills at most one set of three fields and returns it, so nothing is kept between
' calls. The open band at 164 and above gives the same result as the band starting at -180, so the
' table wraps around the ±180 meridian.
Partial Public Class MireZa
    ''' <summary>
    ''' Only Lon decides the result; no latitude enters the lookup. Each Case X To Y arm is a closed
    ''' interval, inclusive at both ends, compared in Decimal, so the bounds are exact and not
    ''' subject to floating-point rounding.
    ''' </summary>
    Private Function N470To475(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        ' Fields that no arm writes keep whatever a new RegionCodes holds. For example, a
        ' longitude below -180 matches no arm in either table and comes back in that state.
        Dim rtv As New RegionCodes
        ' When GLRegions is False, the short form is used: GeoAreaCode and SubAreaCode hold the same
        ' value. Any other value takes the long-form branch below.
        If GLRegions = False Then
            ' Select Case tries the arms from top to bottom and takes the first match. Each band's
            ' top is written as the next edge minus 0.00001, so an integer edge belongs to the
            ' band to its east. For example, Lon = -165 is above -165.00001, so it skips the first
            ' arm and lands in -165 To -142.00001, giving region 1 and code 17.
            Select Case Lon
                ' -180 is the lowest value any arm accepts in this table. Any smaller longitude,
                ' such as -181, falls through every case.
                Case -180 To -165.00001D
                    rtv.SeismicRegion = 1
                    rtv.GeoAreaCode = 16
                    rtv.SubAreaCode = 16
                Case -165 To -142.00001D
                    rtv.SeismicRegion = 1
                    rtv.GeoAreaCode = 17
                    rtv.SubAreaCode = 17
                Case -142 To -132.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 21
                    rtv.SubAreaCode = 21
                Case -132 To -125.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 26
                    rtv.SubAreaCode = 26
                Case -125 To -124.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 27
                    rtv.SubAreaCode = 27
                Case -124 To -117.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 29
                    rtv.SubAreaCode = 29
                Case -117 To -116.00001D
                    rtv.SeismicRegion = 3
                    rtv.GeoAreaCode = 33
                    rtv.SubAreaCode = 33
                ' The region number jumps here from 3 to 34, and the codes jump from 33 to 456.
                ' Neither the regions nor the codes rise with longitude, so they cannot be
                ' computed from the band position and must be read from this table.
                Case -116 To -104.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 456
                    rtv.SubAreaCode = 456
                Case -104 To -97.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 461
                    rtv.SubAreaCode = 461
                Case -97 To -90.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 464
                    rtv.SubAreaCode = 464
                Case -90 To -86.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 468
                    rtv.SubAreaCode = 468
                Case -86 To -79.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 441
                    rtv.SubAreaCode = 441
                Case -79 To -70.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 447
                    rtv.SubAreaCode = 447
                Case -70 To -68.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 448
                    rtv.SubAreaCode = 448
                Case -68 To -64.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 451
                    rtv.SubAreaCode = 451
                Case -64 To -59.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 454
                    rtv.SubAreaCode = 454
                Case -59 To -52.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 455
                    rtv.SubAreaCode = 455
                ' This band and the later -24 To -5.00001 band both yield region 32 with code 402,
                ' and the -34 band between them yields 403. The same codes can therefore come from
                ' two separate longitude ranges.
                Case -52 To -34.00001D
                    rtv.SeismicRegion = 32
                    rtv.GeoAreaCode = 402
                    rtv.SubAreaCode = 402
                Case -34 To -24.00001D
                    rtv.SeismicRegion = 32
                    rtv.GeoAreaCode = 403
                    rtv.SubAreaCode = 403
                Case -24 To -5.00001D
                    rtv.SeismicRegion = 32
                    rtv.GeoAreaCode = 402
                    rtv.SubAreaCode = 402
                ' This band straddles zero, and from here on the upper bounds take the form
                ' n.99999 rather than -n.00001, with the same effect. For example, Lon = 0 gives
                ' region 36 and code 538, Lon = 6.99999 still gives 538, and Lon = 7 moves on to
                ' 544.
                Case -5 To 6.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 538
                    rtv.SubAreaCode = 538
                Case 7 To 8.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 544
                    rtv.SubAreaCode = 544
                ' This band is only one degree wide, and its code 543 is lower than the 544 of the
                ' band to its west. Keep both in mind if the edges around 9 and 10 are moved.
                Case 9 To 9.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 543
                    rtv.SubAreaCode = 543
                Case 10 To 16.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 546
                    rtv.SubAreaCode = 546
                Case 17 To 21.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 549
                    rtv.SubAreaCode = 549
                Case 22 To 27.99999D
                    rtv.SeismicRegion = 30
                    rtv.GeoAreaCode = 358
                    rtv.SubAreaCode = 358
                Case 28 To 47.99999D
                    rtv.SeismicRegion = 30
                    rtv.GeoAreaCode = 357
                    rtv.SubAreaCode = 357
                Case 48 To 64.99999D
                    rtv.SeismicRegion = 29
                    rtv.GeoAreaCode = 336
                    rtv.SubAreaCode = 336
                ' Region 48 sits between bands of regions 29 and 28, so a run of equal region
                ' numbers is not contiguous in longitude.
                Case 65 To 74.99999D
                    rtv.SeismicRegion = 48
                    rtv.GeoAreaCode = 713
                    rtv.SubAreaCode = 713
                Case 75 To 81.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 329
                    rtv.SubAreaCode = 329
                Case 82 To 85.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 331
                    rtv.SubAreaCode = 331
                Case 86 To 90.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 332
                    rtv.SubAreaCode = 332
                Case 91 To 118.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 334
                    rtv.SubAreaCode = 334
                Case 119 To 129.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 658
                    rtv.SubAreaCode = 658
                Case 130 To 134.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 657
                    rtv.SubAreaCode = 657
                Case 135 To 140.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 661
                    rtv.SubAreaCode = 661
                Case 141 To 143.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 662
                    rtv.SubAreaCode = 662
                Case 144 To 145.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 663
                    rtv.SubAreaCode = 663
                Case 146 To 149.99999D
                    rtv.SeismicRegion = 19
                    rtv.GeoAreaCode = 220
                    rtv.SubAreaCode = 220
                Case 150 To 154.99999D
                    rtv.SeismicRegion = 19
                    rtv.GeoAreaCode = 221
                    rtv.SubAreaCode = 221
                Case 155 To 163.99999D
                    rtv.SeismicRegion = 19
                    rtv.GeoAreaCode = 222
                    rtv.SubAreaCode = 222
                ' This open-ended arm catches 164, 180 and anything larger, with nothing capping
                ' it at 180. It repeats the result of the -180 band, so both sides of the ±180
                ' meridian report region 1 and code 16.
                Case Is >= 164
                    rtv.SeismicRegion = 1
                    rtv.GeoAreaCode = 16
                    rtv.SubAreaCode = 16
            End Select
        Else
            ' This long-form table reuses every band edge and SeismicRegion from the short form.
            ' In each arm, GeoAreaCode is the short code times 10, and SubAreaCode is that value
            ' times 10 plus 1. For example, the -116 band's 456 becomes 4560 and 45601.
            Select Case Lon
                ' Band edges here must stay identical to those in the short-form table. If one
                ' table changes and the other does not, the same longitude will give different
                ' regions depending on the flag.
                Case -180 To -165.00001D
                    rtv.SeismicRegion = 1
                    rtv.GeoAreaCode = 160
                    ' This follows the 10× and 10×+1 rule: short code 16 becomes 160, and then 160
                    ' × 10 + 1 = 1601.
                    rtv.SubAreaCode = 1601
                Case -165 To -142.00001D
                    rtv.SeismicRegion = 1
                    rtv.GeoAreaCode = 170
                    rtv.SubAreaCode = 1701
                Case -142 To -132.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 210
                    rtv.SubAreaCode = 2101
                Case -132 To -125.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 260
                    rtv.SubAreaCode = 2601
                Case -125 To -124.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 270
                    rtv.SubAreaCode = 2701
                Case -124 To -117.00001D
                    rtv.SeismicRegion = 2
                    rtv.GeoAreaCode = 290
                    rtv.SubAreaCode = 2901
                Case -117 To -116.00001D
                    rtv.SeismicRegion = 3
                    rtv.GeoAreaCode = 330
                    rtv.SubAreaCode = 3301
                Case -116 To -104.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4560
                    rtv.SubAreaCode = 45601
                Case -104 To -97.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4610
                    rtv.SubAreaCode = 46101
                Case -97 To -90.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4640
                    rtv.SubAreaCode = 46401
                Case -90 To -86.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4680
                    rtv.SubAreaCode = 46801
                Case -86 To -79.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4410
                    rtv.SubAreaCode = 44101
                Case -79 To -70.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4470
                    rtv.SubAreaCode = 44701
                Case -70 To -68.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4480
                    rtv.SubAreaCode = 44801
                Case -68 To -64.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4510
                    rtv.SubAreaCode = 45101
                Case -64 To -59.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4540
                    rtv.SubAreaCode = 45401
                Case -59 To -52.00001D
                    rtv.SeismicRegion = 34
                    rtv.GeoAreaCode = 4550
                    rtv.SubAreaCode = 45501
                ' As in the short form, this band and the -24 band both map to 4020 and 40201, so
                ' equal codes do not imply adjacent longitudes.
                Case -52 To -34.00001D
                    rtv.SeismicRegion = 32
                    rtv.GeoAreaCode = 4020
                    rtv.SubAreaCode = 40201
                Case -34 To -24.00001D
                    rtv.SeismicRegion = 32
                    rtv.GeoAreaCode = 4030
                    rtv.SubAreaCode = 40301
                Case -24 To -5.00001D
                    rtv.SeismicRegion = 32
                    rtv.GeoAreaCode = 4020
                    rtv.SubAreaCode = 40201
                ' Lon = 0 lands in this band and returns region 36 with 5380 and 53801, matching
                ' short code 538 under the 10× rule.
                Case -5 To 6.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 5380
                    rtv.SubAreaCode = 53801
                Case 7 To 8.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 5440
                    rtv.SubAreaCode = 54401
                Case 9 To 9.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 5430
                    rtv.SubAreaCode = 54301
                Case 10 To 16.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 5460
                    rtv.SubAreaCode = 54601
                Case 17 To 21.99999D
                    rtv.SeismicRegion = 36
                    rtv.GeoAreaCode = 5490
                    rtv.SubAreaCode = 54901
                Case 22 To 27.99999D
                    rtv.SeismicRegion = 30
                    rtv.GeoAreaCode = 3580
                    rtv.SubAreaCode = 35801
                Case 28 To 47.99999D
                    rtv.SeismicRegion = 30
                    rtv.GeoAreaCode = 3570
                    rtv.SubAreaCode = 35701
                Case 48 To 64.99999D
                    rtv.SeismicRegion = 29
                    rtv.GeoAreaCode = 3360
                    rtv.SubAreaCode = 33601
                Case 65 To 74.99999D
                    rtv.SeismicRegion = 48
                    rtv.GeoAreaCode = 7130
                    rtv.SubAreaCode = 71301
                Case 75 To 81.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 3290
                    rtv.SubAreaCode = 32901
                Case 82 To 85.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 3310
                    rtv.SubAreaCode = 33101
                Case 86 To 90.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 3320
                    rtv.SubAreaCode = 33201
                Case 91 To 118.99999D
                    rtv.SeismicRegion = 28
                    rtv.GeoAreaCode = 3340
                    rtv.SubAreaCode = 33401
                Case 119 To 129.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 6580
                    rtv.SubAreaCode = 65801
                Case 130 To 134.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 6570
                    rtv.SubAreaCode = 65701
                Case 135 To 140.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 6610
                    rtv.SubAreaCode = 66101
                Case 141 To 143.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 6620
                    rtv.SubAreaCode = 66201
                Case 144 To 145.99999D
                    rtv.SeismicRegion = 41
                    rtv.GeoAreaCode = 6630
                    rtv.SubAreaCode = 66301
                Case 146 To 149.99999D
                    rtv.SeismicRegion = 19
                    rtv.GeoAreaCode = 2200
                    rtv.SubAreaCode = 22001
                Case 150 To 154.99999D
                    rtv.SeismicRegion = 19
                    rtv.GeoAreaCode = 2210
                    rtv.SubAreaCode = 22101
                Case 155 To 163.99999D
                    rtv.SeismicRegion = 19
                    rtv.GeoAreaCode = 2220
                    rtv.SubAreaCode = 22201
                ' This open arm mirrors the -180 band exactly, returning 160 and 1601, so
                ' longitudes at or beyond 164 wrap to the same long-form codes as the far west.
                Case Is >= 164
                    rtv.SeismicRegion = 1
                    rtv.GeoAreaCode = 160
                    rtv.SubAreaCode = 1601
            End Select
        End If

        ' Exactly one Select Case arm, or none, has filled rtv. The caller gets a new RegionCodes on
        ' every call.
        Return rtv
    End Function
End Class
