' Finds which longitude band a value falls in and returns that band's seismic region and area
' codes as a RegionCodes. The input is first cut to five decimal places, rounding toward negative
' infinity, so every value lands either on a whole-degree lower bound or on a bound ending in
' .99999 or .00001. A flag then chooses one of two parallel Select Case tables with the same band
' edges and the same regions. The second table carries longer codes derived from the first.
' Nothing is kept between calls, and nothing outside the returned object is changed.
Imports System.io
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, an area code and a sub-area code. When GLRegions
    ''' is False, both codes hold the same short value. When it is True, the long codes are used.
    ''' Both tables split the longitude at the same whole degrees and give each band the same
    ''' SeismicRegion, so a band added or moved in one branch must be matched in the other.
    ''' </summary>
    Private Function N465To470(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call, and its fields are only set when a Case matches. A
        ' Lon below -180 comes back with the field
        ' values the RegionCodes was created with.
        Dim RSRV As New RegionCodes
        ' Floors Lon to five decimal places so it has the same precision as the Case upper bounds,
        ' and no value can slip into the gap between one band's end and the next band's start. For
        ' 12.3456789, Floor gives 12 and the fraction 0.3456789 times 100000 is 34567.89, which
        ' floors to 34567 and divides back to 0.34567, giving 12.34567. For -0.0000001, Floor
        ' gives -1 and the fraction 0.9999999 scales to 99999.99, which floors to 99999, giving
        ' -0.00001, so a value just below zero stays below zero.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D
        ' In this branch every Case writes the same number to GeoAreaCode and SubAreaCode, for
        ' example 456 and 456.
        If GLRegions = False Then
            ' Only the first Case has a lower limit. The last Case is open above, so any floored
            ' Lon of -180 or more gets codes, and that includes values above 180.
            Select Case Lon
                ' Each band runs from a whole degree up to five decimal places short of the next
                ' one. So a whole-degree boundary always belongs to the band that starts there:
                ' -165 itself goes to the next Case, not this one. A Lon with finer precision,
                ' such as -165.000005, is first rounded down to five decimal places, so it
                ' falls in the band below the boundary. The D
                ' suffix keeps the bounds Decimal, so the comparisons with Lon are exact. Cases
                ' are tested top to bottom and the first match wins. Because the ranges do not
                ' overlap, their order does not change the result, but keeping them sorted by
                ' longitude makes gaps and overlaps easy to spot.
                Case -180 To -165.00001D
                    ' This band gets the same three values as the open band at 164 and above.
                    ' Longitudes on both sides of 180 degrees therefore share one set of codes.
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 16
                    RSRV.SubAreaCode = 16
                Case -165 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 17
                    RSRV.SubAreaCode = 17
                ' SeismicRegion 2 runs without a break from -142 to -117.00001, split into five
                ' area codes: 21, 26, 27, 28 and 29.
                Case -142 To -132.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 21
                    RSRV.SubAreaCode = 21
                Case -132 To -125.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 26
                    RSRV.SubAreaCode = 26
                Case -125 To -124.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 27
                    RSRV.SubAreaCode = 27
                Case -124 To -123.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 28
                    RSRV.SubAreaCode = 28
                Case -123 To -117.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 29
                    RSRV.SubAreaCode = 29
                ' SeismicRegion 3 is used only by this three-degree band.
                Case -117 To -114.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 33
                    RSRV.SubAreaCode = 33
                Case -114 To -104.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 456
                    RSRV.SubAreaCode = 456
                ' For negative Lon the bands read from more negative to less negative. For
                ' example, -97.5 lies between -104 and -97.00001 and gets 461, while -97 itself
                ' and -96.5 get 464.
                Case -104 To -97.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 461
                    RSRV.SubAreaCode = 461
                Case -97 To -92.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 464
                    RSRV.SubAreaCode = 464
                Case -92 To -90.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 466
                    RSRV.SubAreaCode = 466
                Case -90 To -84.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 468
                    RSRV.SubAreaCode = 468
                Case -84 To -79.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 441
                    RSRV.SubAreaCode = 441
                Case -79 To -70.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 447
                    RSRV.SubAreaCode = 447
                Case -70 To -68.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 475
                    RSRV.SubAreaCode = 475
                Case -68 To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 451
                    RSRV.SubAreaCode = 451
                Case -64 To -62.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 453
                    RSRV.SubAreaCode = 453
                Case -62 To -59.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 452
                    RSRV.SubAreaCode = 452
                ' SeismicRegion 32 with area 402 appears in three separate bands: this one, the
                ' one from -52 and the one from -23. They are separated by the bands for 455 and
                ' 403, so a change to area 402 must be made in all three Cases and again in the
                ' long-code branch.
                Case -59 To -56.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                ' SeismicRegion goes back to 34 for this band, between two SeismicRegion 32 bands,
                ' so a region is not always one unbroken range of longitude.
                Case -56 To -52.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 455
                    RSRV.SubAreaCode = 455
                Case -52 To -35.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -35 To -23.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403
                Case -23 To -5.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -5 To -2.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 539
                    RSRV.SubAreaCode = 539
                ' This band spans zero. An input of 0 or a small negative value such as -0.3
                ' floors to a value inside it: -0.3 becomes -1 plus 0.7, which is -0.3 again, and
                ' gets 538.
                Case -2 To 5.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 538
                    RSRV.SubAreaCode = 538
                ' An input of 5.999999 floors to 5.99999 and stays in the 538 band above. Only a
                ' value of 6 or more reaches 544.
                Case 6 To 9.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 544
                    RSRV.SubAreaCode = 544
                Case 10 To 12.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 545
                    RSRV.SubAreaCode = 545
                ' This band is one degree wide, so only floored values from 13 to 13.99999 map to
                ' 546.
                Case 13 To 13.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 546
                    RSRV.SubAreaCode = 546
                ' SeismicRegion 31 is used only by this band, and it has SeismicRegion 36 bands on
                ' both sides.
                Case 14 To 16.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 383
                    RSRV.SubAreaCode = 383
                Case 17 To 20.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 549
                    RSRV.SubAreaCode = 549
                Case 21 To 27.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 358
                    RSRV.SubAreaCode = 358
                Case 28 To 48.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 357
                    RSRV.SubAreaCode = 357
                ' Area 336 is split around 338. Both 49 to 49.99999 and 53 to 64.99999 give 336,
                ' while 50 to 52.99999 gives 338.
                Case 49 To 49.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336
                Case 50 To 52.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 338
                    RSRV.SubAreaCode = 338
                Case 53 To 64.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336
                ' SeismicRegion 48 appears in this band alone.
                Case 65 To 74.99999D
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 713
                    RSRV.SubAreaCode = 713
                Case 75 To 81.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 329
                    RSRV.SubAreaCode = 329
                Case 82 To 84.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 331
                    RSRV.SubAreaCode = 331
                Case 85 To 90.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 332
                    RSRV.SubAreaCode = 332
                ' At 26 whole degrees, from 91 to 116.99999, this is the widest band that has an
                ' upper bound.
                Case 91 To 116.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 334
                    RSRV.SubAreaCode = 334
                ' SeismicRegion 41 covers 117 to 145.99999 across five bands, with the area codes
                ' 658, 657, 661, 662 and 663 in that order.
                Case 117 To 132.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 658
                    RSRV.SubAreaCode = 658
                Case 133 To 134.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 657
                    RSRV.SubAreaCode = 657
                Case 135 To 140.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 661
                    RSRV.SubAreaCode = 661
                Case 141 To 143.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 662
                    RSRV.SubAreaCode = 662
                Case 144 To 145.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 663
                    RSRV.SubAreaCode = 663
                ' SeismicRegion 19 covers 146 to 163.99999 in three bands, and the open band that
                ' follows them goes back to SeismicRegion 1.
                Case 146 To 148.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 220
                    RSRV.SubAreaCode = 220
                Case 149 To 153.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 221
                    RSRV.SubAreaCode = 221
                Case 154 To 163.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 222
                    RSRV.SubAreaCode = 222
                ' This Case has no upper bound, so 179.5, 180 and any larger value get these
                ' codes. A new band above 164 would have to be placed before this Case, because a
                ' Case listed after it could never match.
                Case Is >= 164
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 16
                    RSRV.SubAreaCode = 16
            End Select
        Else
            ' Each band here keeps the SeismicRegion of the matching short-code band. GeoAreaCode
            ' becomes the short code times ten, and SubAreaCode the short code times 100 plus 1,
            ' so the short 456 becomes 4560 and 45601.
            Select Case Lon
                ' The bounds and their order are the same as in the first branch. A band edge
                ' changed in one Select Case must also be changed in the other, or the two code
                ' sets will put the same longitude in different bands.
                Case -180 To -165.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 160
                    RSRV.SubAreaCode = 1601
                Case -165 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 170
                    RSRV.SubAreaCode = 1701
                Case -142 To -132.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 210
                    RSRV.SubAreaCode = 2101
                Case -132 To -125.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 260
                    RSRV.SubAreaCode = 2601
                Case -125 To -124.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 270
                    RSRV.SubAreaCode = 2701
                Case -124 To -123.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 280
                    RSRV.SubAreaCode = 2801
                Case -123 To -117.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 290
                    RSRV.SubAreaCode = 2901
                Case -117 To -114.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 330
                    RSRV.SubAreaCode = 3301
                ' The short code 456 has three digits, so its SubAreaCode, 456 times 100 plus 1,
                ' has five digits: 45601.
                Case -114 To -104.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4560
                    RSRV.SubAreaCode = 45601
                Case -104 To -97.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4610
                    RSRV.SubAreaCode = 46101
                Case -97 To -92.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4640
                    RSRV.SubAreaCode = 46401
                Case -92 To -90.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4660
                    RSRV.SubAreaCode = 46601
                Case -90 To -84.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4680
                    RSRV.SubAreaCode = 46801
                Case -84 To -79.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4410
                    RSRV.SubAreaCode = 44101
                Case -79 To -70.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4470
                    RSRV.SubAreaCode = 44701
                Case -70 To -68.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4750
                    RSRV.SubAreaCode = 47501
                Case -68 To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4510
                    RSRV.SubAreaCode = 45101
                Case -64 To -62.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4530
                    RSRV.SubAreaCode = 45301
                Case -62 To -59.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4520
                    RSRV.SubAreaCode = 45201
                ' Long codes 4020 and 40201 appear in three bands, matching the three split bands
                ' for area 402 in the first branch.
                Case -59 To -56.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -56 To -52.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4550
                    RSRV.SubAreaCode = 45501
                Case -52 To -35.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -35 To -23.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301
                Case -23 To -5.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -5 To -2.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5390
                    RSRV.SubAreaCode = 53901
                Case -2 To 5.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5380
                    RSRV.SubAreaCode = 53801
                Case 6 To 9.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5440
                    RSRV.SubAreaCode = 54401
                Case 10 To 12.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5450
                    RSRV.SubAreaCode = 54501
                Case 13 To 13.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5460
                    RSRV.SubAreaCode = 54601
                ' SeismicRegion 31 with 3830 and 38301 applies to this band only, the same as 383
                ' in the short branch.
                Case 14 To 16.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3830
                    RSRV.SubAreaCode = 38301
                Case 17 To 20.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5490
                    RSRV.SubAreaCode = 54901
                Case 21 To 27.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3580
                    RSRV.SubAreaCode = 35801
                Case 28 To 48.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3570
                    RSRV.SubAreaCode = 35701
                ' As in the short branch, 3360 and 33601 are split around the 3380 band from 50 to
                ' 52.99999.
                Case 49 To 49.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601
                Case 50 To 52.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3380
                    RSRV.SubAreaCode = 33801
                Case 53 To 64.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601
                Case 65 To 74.99999D
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 7130
                    RSRV.SubAreaCode = 71301
                Case 75 To 81.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3290
                    RSRV.SubAreaCode = 32901
                Case 82 To 84.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3310
                    RSRV.SubAreaCode = 33101
                Case 85 To 90.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3320
                    RSRV.SubAreaCode = 33201
                Case 91 To 116.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3340
                    RSRV.SubAreaCode = 33401
                Case 117 To 132.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6580
                    RSRV.SubAreaCode = 65801
                Case 133 To 134.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6570
                    RSRV.SubAreaCode = 65701
                Case 135 To 140.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6610
                    RSRV.SubAreaCode = 66101
                Case 141 To 143.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6620
                    RSRV.SubAreaCode = 66201
                Case 144 To 145.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6630
                    RSRV.SubAreaCode = 66301
                Case 146 To 148.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2200
                    RSRV.SubAreaCode = 22001
                Case 149 To 153.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2210
                    RSRV.SubAreaCode = 22101
                Case 154 To 163.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2220
                    RSRV.SubAreaCode = 22201
                ' The open band repeats the -180 band's values 160 and 1601, so both sides of 180
                ' degrees share codes here too.
                Case Is >= 164
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 160
                    RSRV.SubAreaCode = 1601
            End Select
        End If
        ' Assigning to the function name sets the return value. The RegionCodes is returned whether or
        ' not any Case matched.
        N465To470 = RSRV
    End Function
End Class
