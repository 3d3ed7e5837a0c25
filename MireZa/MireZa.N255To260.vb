' Maps a longitude to a seismic region number, a geographic area code and a sub-area code,
' returned together in one RegionCodes object. The function truncates the longitude to five
' decimal places and matches it against an ordered run of ranges on whole-degree boundaries, from
' -180 eastward. A Boolean picks one of two parallel tables, and the two tables share every
' boundary and region number. Each call builds its own result, and no state is kept between calls.
' Option Strict Off allows implicit narrowing conversions anywhere in this file, so a change to a
' field's type here would not be caught at compile time.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area and sub-area codes for a longitude in the
    ''' latitude band this function covers. When GLRegions is False it uses the standard coding, and when
    ''' it is True it uses the alternate, more detailed coding. Both branches use the same longitude
    ''' boundaries and the same SeismicRegion values. Only the area and sub-area codes differ, so a
    ''' boundary change must be made in both Select blocks.
    ''' </summary>
    Private Function N255To260(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim retVal As RegionCodes

        ' A new RegionCodes is created on every call, and only three of its fields are written
        ' below. When Lon is below -180, no Case matches in either branch, so the object is
        ' returned with those fields exactly as New left them.
        retVal = New RegionCodes

        ' GLRegions only chooses which table is used and never shifts a boundary. For any Lon,
        ' both branches land on the case in the same position, with the same SeismicRegion.
        If (Not GLRegions) Then
            ' Select Case ranges include both ends. Each upper bound therefore stops 0.00001 below
            ' the next lower bound, so a whole-degree boundary belongs to exactly one case. For
            ' example, -150 falls in the second case, not the first. Lon is Decimal, so the
            ' comparison against these bounds is exact. Lon is first rounded down to five decimal
            ' places, so a value between one upper bound and the next lower bound takes the lower case.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' The first case and the Is >= 177 case both give region 39 with code 612. The
                ' ranges -150 To -120.00001 and 145 To 176.99999 both give 611. The band therefore
                ' wraps across the 180th meridian, so longitudes from 177 east share codes with
                ' -180 to -150.
                Case -180 To -150.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 612
                    retVal.SubAreaCode = 612
                ' Worked example: Lon = -135.5 scales to -13550000, floors unchanged and divides
                ' back to -135.5. That value falls in -150 To -120.00001, giving region 39 with
                ' area and sub-area 611.
                Case -150 To -120.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 611
                    retVal.SubAreaCode = 611
                ' Region 4 covers -120 up to -108 in three consecutive cases that differ only in
                ' area code (47, 48, 49).
                Case -120 To -113.00001D
                    retVal.SeismicRegion = 4
                    retVal.GeoAreaCode = 47
                    retVal.SubAreaCode = 47
                Case -113 To -111.00001D
                    retVal.SeismicRegion = 4
                    retVal.GeoAreaCode = 48
                    retVal.SubAreaCode = 48
                Case -111 To -108.00001D
                    retVal.SeismicRegion = 4
                    retVal.GeoAreaCode = 49
                    retVal.SubAreaCode = 49
                ' Region 34 spans six cases from -108 to -69 with uneven widths. An edited bound
                ' must still be the next lower bound minus 0.00001. A value left in a gap matches
                ' no case and keeps its constructor values, and with an overlap the earlier case
                ' wins, because Select Case takes the first match.
                Case -108 To -98.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 522
                    retVal.SubAreaCode = 522
                ' Worked example: Lon = -97.000001 scales to -9700000.1, floors to -9700001 and
                ' becomes -97.00001. That value lands in this one-degree case (518), not in the
                ' -97 case (526) below.
                Case -98 To -97.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 518
                    retVal.SubAreaCode = 518
                Case -97 To -82.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 526
                    retVal.SubAreaCode = 526
                Case -82 To -80.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 514
                    retVal.SubAreaCode = 514
                Case -80 To -73.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 515
                    retVal.SubAreaCode = 515
                Case -73 To -69.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 513
                    retVal.SubAreaCode = 513
                ' Area 402 appears in two cases that do not touch, with 403 between them for -48
                ' to -42. A search for one code can therefore find more than one range.
                Case -69 To -48.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 402
                    retVal.SubAreaCode = 402
                Case -48 To -42.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 403
                    retVal.SubAreaCode = 403
                Case -42 To -22.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 402
                    retVal.SubAreaCode = 402
                ' Region 31 appears only in this single six-degree case, between the region 32 run
                ' and the region 37 run.
                Case -22 To -16.00001D
                    retVal.SeismicRegion = 31
                    retVal.GeoAreaCode = 394
                    retVal.SubAreaCode = 394
                Case -16 To -12.00001D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 743
                    retVal.SubAreaCode = 743
                Case -12 To -6.00001D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 744
                    retVal.SubAreaCode = 744
                ' This range spans zero. Lon = 0 lands here, and so does a tiny negative such as
                ' -0.000004, which floors to -0.00001.
                Case -6 To 9.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 551
                    retVal.SubAreaCode = 551
                Case 10 To 24.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 552
                    retVal.SubAreaCode = 552
                Case 25 To 34.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 553
                    retVal.SubAreaCode = 553
                ' After truncation, a one-degree case such as this one holds every value from 35
                ' up to but not including 36. For example, 35.999999 becomes 3599999.9, floors to
                ' 3599999 and comes back as 35.99999, which stays in this case.
                Case 35 To 35.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 554
                    retVal.SubAreaCode = 554
                Case 36 To 43.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 555
                    retVal.SubAreaCode = 555
                ' Area 351 recurs at 44 To 51.99999 and 55 To 56.99999 with 352 between them, the
                ' same split pattern as area 402 further west.
                Case 44 To 51.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 351
                    retVal.SubAreaCode = 351
                Case 52 To 54.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 352
                    retVal.SubAreaCode = 352
                Case 55 To 56.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 351
                    retVal.SubAreaCode = 351
                Case 57 To 61.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 353
                    retVal.SubAreaCode = 353
                Case 62 To 64.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 354
                    retVal.SubAreaCode = 354
                ' Region 47 covers only the two cases from 65 up to 71.
                Case 65 To 69.99999D
                    retVal.SeismicRegion = 47
                    retVal.GeoAreaCode = 710
                    retVal.SubAreaCode = 710
                Case 70 To 70.99999D
                    retVal.SeismicRegion = 47
                    retVal.GeoAreaCode = 712
                    retVal.SubAreaCode = 712
                ' Region numbers do not rise steadily with longitude. Region 26 appears here and
                ' again at 99 To 103.99999, after the region 25 cases from 94 to 98.
                Case 71 To 87.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 308
                    retVal.SubAreaCode = 308
                Case 88 To 92.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 315
                    retVal.SubAreaCode = 315
                Case 93 To 93.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 317
                    retVal.SubAreaCode = 317
                Case 94 To 95.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 294
                    retVal.SubAreaCode = 294
                Case 96 To 96.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 296
                    retVal.SubAreaCode = 296
                Case 97 To 98.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 297
                    retVal.SubAreaCode = 297
                Case 99 To 103.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 318
                    retVal.SubAreaCode = 318
                ' Region 41 is a single twelve-degree case, from 104 up to 116.
                Case 104 To 115.99999D
                    retVal.SeismicRegion = 41
                    retVal.GeoAreaCode = 664
                    retVal.SubAreaCode = 664
                ' Region 21 runs from 116 to 126. Area 243 appears at both 120 and 122, on either
                ' side of the one-degree 244 case.
                Case 116 To 119.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 242
                    retVal.SubAreaCode = 242
                Case 120 To 120.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 243
                    retVal.SubAreaCode = 243
                Case 121 To 121.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 244
                    retVal.SubAreaCode = 244
                Case 122 To 122.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 243
                    retVal.SubAreaCode = 243
                Case 123 To 124.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 245
                    retVal.SubAreaCode = 245
                Case 125 To 125.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 246
                    retVal.SubAreaCode = 246
                ' Region 20 covers three cases from 126 up to 137, followed by a single region 18
                ' case up to 145.
                Case 126 To 128.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 238
                    retVal.SubAreaCode = 238
                Case 129 To 131.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 239
                    retVal.SubAreaCode = 239
                Case 132 To 136.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 240
                    retVal.SubAreaCode = 240
                Case 137 To 144.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 213
                    retVal.SubAreaCode = 213
                ' This case returns to region 39 and reuses 611 from the -150 To -120.00001 case,
                ' as part of the wrap across the antimeridian.
                Case 145 To 176.99999D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 611
                    retVal.SubAreaCode = 611
                ' Is >= 177 has no upper limit, so any Lon above 180 also gets region 39 and 612.
                ' Values below -180 are handled differently, because they match nothing.
                Case Is >= 177
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 612
                    retVal.SubAreaCode = 612
            End Select
        Else
            ' The alternate table mirrors the standard one case for case. In every case shown,
            ' GeoAreaCode is the standard area code times 10 and SubAreaCode is the standard code
            ' times 100 plus 1. For example, 612 becomes 6120 and 61201. A new case that breaks
            ' this relation leaves the two codings out of step.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                Case -180 To -150.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6120
                    retVal.SubAreaCode = 61201
                Case -150 To -120.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6110
                    retVal.SubAreaCode = 61101
                ' Worked example with GLRegions True: Lon = -115 lands here and returns region 4,
                ' area 470 and sub-area 4701. The standard table gives 47 for both codes at the
                ' same longitude.
                Case -120 To -113.00001D
                    retVal.SeismicRegion = 4
                    retVal.GeoAreaCode = 470
                    retVal.SubAreaCode = 4701
                Case -113 To -111.00001D
                    retVal.SeismicRegion = 4
                    retVal.GeoAreaCode = 480
                    retVal.SubAreaCode = 4801
                Case -111 To -108.00001D
                    retVal.SeismicRegion = 4
                    retVal.GeoAreaCode = 490
                    retVal.SubAreaCode = 4901
                Case -108 To -98.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5220
                    retVal.SubAreaCode = 52201
                Case -98 To -97.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5180
                    retVal.SubAreaCode = 51801
                Case -97 To -82.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5260
                    retVal.SubAreaCode = 52601
                Case -82 To -80.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5140
                    retVal.SubAreaCode = 51401
                Case -80 To -73.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5150
                    retVal.SubAreaCode = 51501
                Case -73 To -69.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5130
                    retVal.SubAreaCode = 51301
                Case -69 To -48.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4020
                    retVal.SubAreaCode = 40201
                Case -48 To -42.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4030
                    retVal.SubAreaCode = 40301
                ' Like 402 in the standard table, 4020 and 40201 are returned for two separate
                ' ranges split by the 4030 case.
                Case -42 To -22.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4020
                    retVal.SubAreaCode = 40201
                Case -22 To -16.00001D
                    retVal.SeismicRegion = 31
                    retVal.GeoAreaCode = 3940
                    retVal.SubAreaCode = 39401
                Case -16 To -12.00001D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 7430
                    retVal.SubAreaCode = 74301
                Case -12 To -6.00001D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 7440
                    retVal.SubAreaCode = 74401
                Case -6 To 9.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5510
                    retVal.SubAreaCode = 55101
                Case 10 To 24.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5520
                    retVal.SubAreaCode = 55201
                Case 25 To 34.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5530
                    retVal.SubAreaCode = 55301
                Case 35 To 35.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5540
                    retVal.SubAreaCode = 55401
                Case 36 To 43.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5550
                    retVal.SubAreaCode = 55501
                Case 44 To 51.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3510
                    retVal.SubAreaCode = 35101
                Case 52 To 54.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3520
                    retVal.SubAreaCode = 35201
                ' This case repeats the 3510 and 35101 codes of the 44 To 51.99999 case, matching
                ' the split of 351 in the standard table.
                Case 55 To 56.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3510
                    retVal.SubAreaCode = 35101
                Case 57 To 61.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3530
                    retVal.SubAreaCode = 35301
                Case 62 To 64.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3540
                    retVal.SubAreaCode = 35401
                Case 65 To 69.99999D
                    retVal.SeismicRegion = 47
                    retVal.GeoAreaCode = 7100
                    retVal.SubAreaCode = 71001
                Case 70 To 70.99999D
                    retVal.SeismicRegion = 47
                    retVal.GeoAreaCode = 7120
                    retVal.SubAreaCode = 71201
                Case 71 To 87.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 3080
                    retVal.SubAreaCode = 30801
                Case 88 To 92.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 3150
                    retVal.SubAreaCode = 31501
                Case 93 To 93.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 3170
                    retVal.SubAreaCode = 31701
                Case 94 To 95.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 2940
                    retVal.SubAreaCode = 29401
                Case 96 To 96.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 2960
                    retVal.SubAreaCode = 29601
                Case 97 To 98.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 2970
                    retVal.SubAreaCode = 29701
                Case 99 To 103.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 3180
                    retVal.SubAreaCode = 31801
                Case 104 To 115.99999D
                    retVal.SeismicRegion = 41
                    retVal.GeoAreaCode = 6640
                    retVal.SubAreaCode = 66401
                Case 116 To 119.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 2420
                    retVal.SubAreaCode = 24201
                Case 120 To 120.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 2430
                    retVal.SubAreaCode = 24301
                Case 121 To 121.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 2440
                    retVal.SubAreaCode = 24401
                ' This case reuses 2430 and 24301 from the 120 To 120.99999 case, on the far side
                ' of the 2440 case.
                Case 122 To 122.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 2430
                    retVal.SubAreaCode = 24301
                Case 123 To 124.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 2450
                    retVal.SubAreaCode = 24501
                Case 125 To 125.99999D
                    retVal.SeismicRegion = 21
                    retVal.GeoAreaCode = 2460
                    retVal.SubAreaCode = 24601
                Case 126 To 128.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 2380
                    retVal.SubAreaCode = 23801
                Case 129 To 131.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 2390
                    retVal.SubAreaCode = 23901
                Case 132 To 136.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 2400
                    retVal.SubAreaCode = 24001
                Case 137 To 144.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 2130
                    retVal.SubAreaCode = 21301
                ' This case is the eastern half of the wrap. It reuses 6110 and 61101 from the
                ' -150 To -120.00001 case above.
                Case 145 To 176.99999D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6110
                    retVal.SubAreaCode = 61101
                ' As in the standard branch, this open-ended case also catches any Lon above 180.
                ' A Lon below -180 again matches no case here.
                Case Is >= 177
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6120
                    retVal.SubAreaCode = 61201
            End Select
        End If

        ' Assigning to the function name sets the return value, and control then falls through to
        ' End Function. The retVal built above is returned even when no case matched.
        N255To260 = retVal

    End Function
End Class
