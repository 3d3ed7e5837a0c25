' Maps a longitude in decimal degrees to one of two parallel code tables and returns the three
' codes together as a RegionCodes object. The one function here is private and keeps no state
' between calls, so each result depends only on Lon and the flag. The flag picks one of two Select
' Case tables, and each table walks 43 longitude ranges from west to east. Control stops at the
' first range that holds Lon. The two tables use the same edges and SeismicRegion values and
' differ only in how the two area codes are written.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in
    ''' degrees. Both branches use the same band edges, and GLRegions only picks which code scheme is
    ''' written. A boundary moved in one branch must be moved in the other.
    ''' </summary>
    Private Function N490To495(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is built on each call and handed back to the caller. When no Case
        ' matches, its three fields keep whatever values its constructor leaves in them.
        Dim oRSRV As New RegionCodes

        ' With GLRegions False the plain scheme is written, in which GeoAreaCode and SubAreaCode
        ' always hold the same number.
        If GLRegions = False Then
            ' Select Case tests clauses top to bottom and runs only the first one whose range
            ' holds Lon. The To bounds are inclusive at both ends. The ranges here don't overlap,
            ' so their order matters only for the open-ended Is >= 164 clause, which must stay
            ' last.
            Select Case Lon
                ' West of -3 each range ends at .00001 below the next whole degree, so a
                ' whole-degree edge belongs to the band east of it. For example, Lon = -165 fails
                ' this case and matches the next one, giving codes 17, while -165.5 stays here
                ' with codes 16.
                Case -180 To -165.00001D
                    oRSRV.SeismicRegion = 1
                    oRSRV.GeoAreaCode = 16
                    oRSRV.SubAreaCode = 16
                Case -165 To -142.00001D
                    oRSRV.SeismicRegion = 1
                    oRSRV.GeoAreaCode = 17
                    oRSRV.SubAreaCode = 17
                ' Example: Lon = -142 lands here with region 2 and code 21, while -142.5 falls in
                ' the range above with region 1 and code 17.
                Case -142 To -132.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 21
                    oRSRV.SubAreaCode = 21
                Case -132 To -123.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 25
                    oRSRV.SubAreaCode = 25
                Case -123 To -114.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 23
                    oRSRV.SubAreaCode = 23
                Case -114 To -110.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 24
                    oRSRV.SubAreaCode = 24
                Case -110 To -102.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 438
                    oRSRV.SubAreaCode = 438
                Case -102 To -95.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 439
                    oRSRV.SubAreaCode = 439
                Case -95 To -79.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 441
                    oRSRV.SubAreaCode = 441
                Case -79 To -67.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 447
                    oRSRV.SubAreaCode = 447
                Case -67 To -65.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 448
                    oRSRV.SubAreaCode = 448
                Case -65 To -61.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 450
                    oRSRV.SubAreaCode = 450
                Case -61 To -59.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 454
                    oRSRV.SubAreaCode = 454
                Case -59 To -53.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 455
                    oRSRV.SubAreaCode = 455
                ' A band only one degree wide sits between code 455 and the start of region 32.
                ' Moving -53 or -52 changes both neighbours as well.
                Case -53 To -52.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 446
                    oRSRV.SubAreaCode = 446
                ' Code 402 is used here and again for -24 to -3.00001, with 403 between them.
                ' Moving the -34 or -24 edge resizes both the 403 slice and one of the 402 slices.
                Case -52 To -34.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 402
                    oRSRV.SubAreaCode = 402
                Case -34 To -24.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 403
                    oRSRV.SubAreaCode = 403
                Case -24 To -3.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 402
                    oRSRV.SubAreaCode = 402
                ' This range straddles the prime meridian, and the edge style changes here. From
                ' this range east, each range ends at .99999, so a whole degree such as 6 still
                ' belongs to the band that starts at it. Example: Lon = 0 gives region 36 and code
                ' 538, and Lon = 6 gives code 543.
                Case -3 To 5.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 538
                    oRSRV.SubAreaCode = 538
                Case 6 To 12.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 543
                    oRSRV.SubAreaCode = 543
                Case 13 To 18.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 547
                    oRSRV.SubAreaCode = 547
                Case 19 To 22.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 548
                    oRSRV.SubAreaCode = 548
                ' One range covers 24 degrees with a single region and code, from 23 up to
                ' 46.99999.
                Case 23 To 46.99999D
                    oRSRV.SeismicRegion = 30
                    oRSRV.GeoAreaCode = 357
                    oRSRV.SubAreaCode = 357
                Case 47 To 64.99999D
                    oRSRV.SeismicRegion = 29
                    oRSRV.GeoAreaCode = 336
                    oRSRV.SubAreaCode = 336
                Case 65 To 74.99999D
                    oRSRV.SeismicRegion = 48
                    oRSRV.GeoAreaCode = 713
                    oRSRV.SubAreaCode = 713
                Case 75 To 85.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 329
                    oRSRV.SubAreaCode = 329
                ' From 88 to 117, codes 333 and 334 alternate over five ranges, so one code stands
                ' for several separate stretches. Changing a code must be done in each of its
                ' ranges.
                Case 86 To 87.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 331
                    oRSRV.SubAreaCode = 331
                Case 88 To 90.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 333
                    oRSRV.SubAreaCode = 333
                Case 91 To 93.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 334
                    oRSRV.SubAreaCode = 334
                Case 94 To 98.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 333
                    oRSRV.SubAreaCode = 333
                Case 99 To 106.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 334
                    oRSRV.SubAreaCode = 334
                Case 107 To 116.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 333
                    oRSRV.SubAreaCode = 333
                ' Code 657 appears on both sides of 658, at 117 to 119.99999 and at 126 to
                ' 130.99999.
                Case 117 To 119.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 657
                    oRSRV.SubAreaCode = 657
                Case 120 To 125.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 658
                    oRSRV.SubAreaCode = 658
                Case 126 To 130.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 657
                    oRSRV.SubAreaCode = 657
                Case 131 To 136.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 656
                    oRSRV.SubAreaCode = 656
                Case 137 To 140.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 661
                    oRSRV.SubAreaCode = 661
                Case 141 To 144.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 662
                    oRSRV.SubAreaCode = 662
                Case 145 To 147.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 663
                    oRSRV.SubAreaCode = 663
                ' Region 19 starts at 148 and runs to 163.99999 in three ranges.
                Case 148 To 152.99999D
                    oRSRV.SeismicRegion = 19
                    oRSRV.GeoAreaCode = 220
                    oRSRV.SubAreaCode = 220
                Case 153 To 156.99999D
                    oRSRV.SeismicRegion = 19
                    oRSRV.GeoAreaCode = 221
                    oRSRV.SubAreaCode = 221
                Case 157 To 163.99999D
                    oRSRV.SeismicRegion = 19
                    oRSRV.GeoAreaCode = 222
                    oRSRV.SubAreaCode = 222
                ' This open-ended clause catches 164 and everything above it, including values
                ' past 180. It repeats the -180 band's values, so longitudes just east and just
                ' west of the antimeridian both get region 1 and code 16.
                Case Is >= 164
                    oRSRV.SeismicRegion = 1
                    oRSRV.GeoAreaCode = 16
                    oRSRV.SubAreaCode = 16
                ' Any Lon below -180 reaches this empty branch, and the result keeps its
                ' constructor values.
                Case Else
            End Select
        Else
            ' The GL branch writes GeoAreaCode as the plain code times ten and SubAreaCode as the
            ' plain code times one hundred plus one. For example, plain 438 becomes 4380 and
            ' 43801, and plain 16 becomes 160 and 1601. SeismicRegion values match the plain
            ' branch.
            Select Case Lon
                ' The same .00001 edge rule as the plain table holds here, so Lon = -165 goes to
                ' the next range, with codes 170 and 1701.
                Case -180 To -165.00001D
                    oRSRV.SeismicRegion = 1
                    oRSRV.GeoAreaCode = 160
                    oRSRV.SubAreaCode = 1601
                Case -165 To -142.00001D
                    oRSRV.SeismicRegion = 1
                    oRSRV.GeoAreaCode = 170
                    oRSRV.SubAreaCode = 1701
                Case -142 To -132.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 210
                    oRSRV.SubAreaCode = 2101
                Case -132 To -123.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 250
                    oRSRV.SubAreaCode = 2501
                Case -123 To -114.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 230
                    oRSRV.SubAreaCode = 2301
                Case -114 To -110.00001D
                    oRSRV.SeismicRegion = 2
                    oRSRV.GeoAreaCode = 240
                    oRSRV.SubAreaCode = 2401
                Case -110 To -102.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4380
                    oRSRV.SubAreaCode = 43801
                Case -102 To -95.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4390
                    oRSRV.SubAreaCode = 43901
                Case -95 To -79.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4410
                    oRSRV.SubAreaCode = 44101
                Case -79 To -67.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4470
                    oRSRV.SubAreaCode = 44701
                Case -67 To -65.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4480
                    oRSRV.SubAreaCode = 44801
                Case -65 To -61.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4500
                    oRSRV.SubAreaCode = 45001
                Case -61 To -59.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4540
                    oRSRV.SubAreaCode = 45401
                Case -59 To -53.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4550
                    oRSRV.SubAreaCode = 45501
                Case -53 To -52.00001D
                    oRSRV.SeismicRegion = 34
                    oRSRV.GeoAreaCode = 4460
                    oRSRV.SubAreaCode = 44601
                ' As in the plain table, 4020 and 40201 are used here and again from -24, with
                ' 4030 and 40301 between them.
                Case -52 To -34.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4020
                    oRSRV.SubAreaCode = 40201
                Case -34 To -24.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4030
                    oRSRV.SubAreaCode = 40301
                Case -24 To -3.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4020
                    oRSRV.SubAreaCode = 40201
                ' The edge style changes to .99999 at this range, matching the plain table, so Lon
                ' = 6 goes to 5430 and 54301.
                Case -3 To 5.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 5380
                    oRSRV.SubAreaCode = 53801
                Case 6 To 12.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 5430
                    oRSRV.SubAreaCode = 54301
                Case 13 To 18.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 5470
                    oRSRV.SubAreaCode = 54701
                Case 19 To 22.99999D
                    oRSRV.SeismicRegion = 36
                    oRSRV.GeoAreaCode = 5480
                    oRSRV.SubAreaCode = 54801
                Case 23 To 46.99999D
                    oRSRV.SeismicRegion = 30
                    oRSRV.GeoAreaCode = 3570
                    oRSRV.SubAreaCode = 35701
                Case 47 To 64.99999D
                    oRSRV.SeismicRegion = 29
                    oRSRV.GeoAreaCode = 3360
                    oRSRV.SubAreaCode = 33601
                Case 65 To 74.99999D
                    oRSRV.SeismicRegion = 48
                    oRSRV.GeoAreaCode = 7130
                    oRSRV.SubAreaCode = 71301
                Case 75 To 85.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3290
                    oRSRV.SubAreaCode = 32901
                Case 86 To 87.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3310
                    oRSRV.SubAreaCode = 33101
                Case 88 To 90.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3330
                    oRSRV.SubAreaCode = 33301
                Case 91 To 93.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3340
                    oRSRV.SubAreaCode = 33401
                ' 3330 and 3340 alternate across 88 to 117 just as 333 and 334 do in the plain
                ' table. Both tables must be kept in step range by range.
                Case 94 To 98.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3330
                    oRSRV.SubAreaCode = 33301
                Case 99 To 106.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3340
                    oRSRV.SubAreaCode = 33401
                Case 107 To 116.99999D
                    oRSRV.SeismicRegion = 28
                    oRSRV.GeoAreaCode = 3330
                    oRSRV.SubAreaCode = 33301
                Case 117 To 119.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6570
                    oRSRV.SubAreaCode = 65701
                Case 120 To 125.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6580
                    oRSRV.SubAreaCode = 65801
                Case 126 To 130.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6570
                    oRSRV.SubAreaCode = 65701
                Case 131 To 136.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6560
                    oRSRV.SubAreaCode = 65601
                Case 137 To 140.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6610
                    oRSRV.SubAreaCode = 66101
                Case 141 To 144.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6620
                    oRSRV.SubAreaCode = 66201
                Case 145 To 147.99999D
                    oRSRV.SeismicRegion = 41
                    oRSRV.GeoAreaCode = 6630
                    oRSRV.SubAreaCode = 66301
                Case 148 To 152.99999D
                    oRSRV.SeismicRegion = 19
                    oRSRV.GeoAreaCode = 2200
                    oRSRV.SubAreaCode = 22001
                Case 153 To 156.99999D
                    oRSRV.SeismicRegion = 19
                    oRSRV.GeoAreaCode = 2210
                    oRSRV.SubAreaCode = 22101
                Case 157 To 163.99999D
                    oRSRV.SeismicRegion = 19
                    oRSRV.GeoAreaCode = 2220
                    oRSRV.SubAreaCode = 22201
                ' This clause must stay last, as in the plain table. It gives 164 and above the
                ' -180 band's values, 160 and 1601 with region 1.
                Case Is >= 164
                    oRSRV.SeismicRegion = 1
                    oRSRV.GeoAreaCode = 160
                    oRSRV.SubAreaCode = 1601
                ' Lon below -180 leaves the fields at their constructor values here too, so both
                ' schemes behave the same for input outside the table.
                Case Else
            End Select
        End If

        ' The same object is returned whichever branch ran. A caller can't tell a matched range
        ' from the Case Else path except by checking the field values it gets back.
        Return oRSRV
    End Function

End Class
