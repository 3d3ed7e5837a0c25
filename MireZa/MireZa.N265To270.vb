' Turns one longitude into a RegionCodes carrying a seismic region number and two area codes,
' using a fixed table of longitude bands that runs eastward from -180. The only member here is one
' private function. It reads and writes no fields of MireZa and builds a fresh result on each
' call, so calls need no particular order and share no state. Control runs straight through: the
' longitude is truncated to five decimal places, the flag picks one of two parallel Select Case
' tables, the first band holding the value fills the result, and the result is returned.
Partial Public Class MireZa

#Region "Calculations Macro"

    ''' <summary>
    ''' Maps one longitude in degrees to an RegionCodes holding a seismic region, a geo area code and a
    ''' sub-area code. Both branches use the same longitude bands and the same seismic regions; only
    ''' the format of the two codes differs. A longitude below -180 matches no case, and the RegionCodes
    ''' is returned as New RegionCodes left it, with no code assigned. Lon is first floored to five decimal
    ''' places, so it cannot fall in the sliver between a band's upper bound and the next band's start.
    ''' </summary>
    Private Function N265To270(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is built on every call, so callers never receive an object that
        ' another call also handed out. Every matching case below assigns all three fields.
        Dim Result As New RegionCodes
        ' Decimal arithmetic keeps this exact, with no binary rounding. Floor always moves toward
        ' lower values, so a longitude is never pushed up into the next band. Example: 95.999996
        ' gives Floor 95, and 0.999996 × 100000 = 99999.6 floors to 99999, so Lon becomes 95.99999
        ' and stays in the 95 To 95.99999 band. Without this step it would lie above 95.99999 and
        ' below 96, and match no case at all.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D
        ' With GLRegions False the original codes are returned, and GeoAreaCode and SubAreaCode always
        ' hold the same value.
        If GLRegions = False Then 'using the old GeoAreas 
            ' Cases are tested top to bottom and the first match wins. Because the bands are
            ' disjoint and listed in ascending order, moving a bound means editing the
            ' neighbouring band's limit too, or a gap or overlap appears. The bands join without
            ' gaps from -180 upward, so every value of -180 or more matches exactly one case.
            Select Case Lon
                ' The bands do not overlap, and each upper bound sits 0.00001 below the next lower
                ' bound. Lon has already been floored to five decimal places, so it cannot fall
                ' between two bands. Example: -150.000005 becomes -150.00001 and lands in the band
                ' below -150.
                Case -180 To -150.00001D
                    'Alaska Area Split
                    Result.SeismicRegion = 39 '39
                    ' Code 612 also comes out of the last case, Is >= 177, so longitudes on both
                    ' sides of ±180 share it. Example: -170 and 179 both return region 39 and code
                    ' 612.
                    Result.GeoAreaCode = 612
                    Result.SubAreaCode = 612
                ' Code 611 is reused for 145 To 176.99999. Example: -130 and 150 both give region
                ' 39 and code 611, while everything between them maps elsewhere.
                Case -150 To -120.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                Case -120 To -114.00001D
                    ' The literal 04 is just the integer 4; the leading zero has no effect on the
                    ' stored value.
                    Result.SeismicRegion = 04
                    Result.GeoAreaCode = 47
                    Result.SubAreaCode = 47
                Case -114 To -112.00001D
                    Result.SeismicRegion = 04
                    Result.GeoAreaCode = 48
                    Result.SubAreaCode = 48
                Case -112 To -109.00001D
                    Result.SeismicRegion = 04
                    Result.GeoAreaCode = 49
                    Result.SubAreaCode = 49
                Case -109 To -100.00001D
                    ' Region 34 covers six consecutive bands, from -109 up to -69.00001. Moving a
                    ' bound inside that run changes only which area code a longitude gets, not its
                    ' seismic region.
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 522
                    Result.SubAreaCode = 522
                Case -100 To -98.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 518
                    Result.SubAreaCode = 518
                Case -98 To -97.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 520
                    Result.SubAreaCode = 520
                Case -97 To -83.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 526
                    Result.SubAreaCode = 526
                Case -83 To -80.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 514
                    Result.SubAreaCode = 514
                Case -80 To -74.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 515
                    Result.SubAreaCode = 515
                Case -74 To -69.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 513
                    Result.SubAreaCode = 513
                Case -69 To -48.00001D
                    ' Code 402 is used for two separate bands with 403 between them. Example: -50
                    ' gives 402, -45 gives 403, and -30 gives 402 again, all in region 32.
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                Case -48 To -42.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 403
                    Result.SubAreaCode = 403
                Case -42 To -22.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 402
                    Result.SubAreaCode = 402
                Case -22 To -15.00001D
                    ' This is the only band that yields region 31. A longitude of -20 lands here
                    ' and gets code 394.
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 394
                    Result.SubAreaCode = 394
                Case -15 To -9.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 743
                    Result.SubAreaCode = 743
                Case -9 To -7.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 744
                    Result.SubAreaCode = 744
                Case -7 To 9.99999D
                    ' This band straddles zero, so a longitude of 0 returns region 37 and code
                    ' 551. Region 37 continues upward through the bands that end at 43.99999.
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 551
                    Result.SubAreaCode = 551
                Case 10 To 24.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 552
                    Result.SubAreaCode = 552
                Case 25 To 33.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 553
                    Result.SubAreaCode = 553
                Case 34 To 35.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 554
                    Result.SubAreaCode = 554
                Case 36 To 43.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 555
                    Result.SubAreaCode = 555
                Case 44 To 51.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 351
                    Result.SubAreaCode = 351
                Case 52 To 52.99999D
                    ' A one-degree band like this one relies on the truncation above. Example:
                    ' 52.999999 becomes 52.99999 and returns 352; it does not fall through
                    ' unmatched.
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 352
                    Result.SubAreaCode = 352
                Case 53 To 61.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 353
                    Result.SubAreaCode = 353
                Case 62 To 64.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 354
                    Result.SubAreaCode = 354
                Case 65 To 68.99999D
                    Result.SeismicRegion = 47
                    Result.GeoAreaCode = 710
                    Result.SubAreaCode = 710
                Case 69 To 70.99999D
                    Result.SeismicRegion = 47
                    Result.GeoAreaCode = 712
                    Result.SubAreaCode = 712
                Case 71 To 83.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 308
                    Result.SubAreaCode = 308
                Case 84 To 87.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 309
                    Result.SubAreaCode = 309
                Case 88 To 89.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 315
                    Result.SubAreaCode = 315
                Case 90 To 94.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 317
                    Result.SubAreaCode = 317
                Case 95 To 95.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 294
                    Result.SubAreaCode = 294
                Case 96 To 97.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 296
                    Result.SubAreaCode = 296
                Case 98 To 98.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 297
                    Result.SubAreaCode = 297
                Case 99 To 101.99999D
                    ' Code 318 is used here and again for 103 To 103.99999, with 307 only for 102
                    ' To 102.99999. Example: 100 gives 318, 102.5 gives 307, and 103.5 gives 318.
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 318
                    Result.SubAreaCode = 318
                Case 102 To 102.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 307
                    Result.SubAreaCode = 307
                Case 103 To 103.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 318
                    Result.SubAreaCode = 318
                Case 104 To 116.99999D
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 664
                    Result.SubAreaCode = 664
                Case 117 To 120.99999D
                    Result.SeismicRegion = 21
                    Result.GeoAreaCode = 242
                    Result.SubAreaCode = 242
                Case 121 To 122.99999D
                    Result.SeismicRegion = 21
                    Result.GeoAreaCode = 243
                    Result.SubAreaCode = 243
                Case 123 To 125.99999D
                    Result.SeismicRegion = 21
                    Result.GeoAreaCode = 245
                    Result.SubAreaCode = 245
                Case 126 To 129.99999D
                    Result.SeismicRegion = 20
                    Result.GeoAreaCode = 238
                    Result.SubAreaCode = 238
                Case 130 To 131.99999D
                    Result.SeismicRegion = 20
                    Result.GeoAreaCode = 239
                    Result.SubAreaCode = 239
                Case 132 To 136.99999D
                    Result.SeismicRegion = 20
                    Result.GeoAreaCode = 240
                    Result.SubAreaCode = 240
                Case 137 To 144.99999D
                    Result.SeismicRegion = 18
                    Result.GeoAreaCode = 212
                    Result.SubAreaCode = 212
                Case 145 To 176.99999D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 611
                    Result.SubAreaCode = 611
                Case Is >= 177
                    ' This case has no upper limit, so any longitude above 180 still matches.
                    ' Example: 200 returns region 39 and code 612, whereas anything below -180
                    ' matches nothing and leaves the result unassigned.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 612
                    Result.SubAreaCode = 612
            End Select
        Else 'added suffices to GeoAreaCode and Sub Area to account for et. Al supplementals
            ' This table repeats the band bounds and SeismicRegion values of the branch above case
            ' for case; only the codes differ. Each GeoAreaCode here is the matching code above
            ' times 10, and each SubAreaCode is that code times 100 plus 1. Example: 612 becomes
            ' 6120 and 61201. A band edited in one branch must be edited the same way in the
            ' other, or the two modes will disagree on the seismic region for the same longitude.
            Select Case Lon
                Case -180 To -150.00001D
                    'Alaska Area Split
                    Result.SeismicRegion = 39 '39
                    ' Derived from 612 of the other branch: 612 × 10 = 6120 and 612 × 100 + 1 =
                    ' 61201. These same two values reappear in the final Is >= 177 case.
                    Result.GeoAreaCode = 6120
                    Result.SubAreaCode = 61201
                Case -150 To -120.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
                Case -120 To -114.00001D
                    Result.SeismicRegion = 04
                    ' A two-digit code follows the same rule and becomes three and four digits.
                    ' Example: 47 × 10 = 470 and 47 × 100 + 1 = 4701.
                    Result.GeoAreaCode = 470
                    Result.SubAreaCode = 4701
                Case -114 To -112.00001D
                    Result.SeismicRegion = 04
                    Result.GeoAreaCode = 480
                    Result.SubAreaCode = 4801
                Case -112 To -109.00001D
                    Result.SeismicRegion = 04
                    Result.GeoAreaCode = 490
                    Result.SubAreaCode = 4901
                Case -109 To -100.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5220
                    Result.SubAreaCode = 52201
                Case -100 To -98.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5180
                    Result.SubAreaCode = 51801
                Case -98 To -97.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5200
                    Result.SubAreaCode = 52001
                Case -97 To -83.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5260
                    Result.SubAreaCode = 52601
                Case -83 To -80.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5140
                    Result.SubAreaCode = 51401
                Case -80 To -74.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5150
                    Result.SubAreaCode = 51501
                Case -74 To -69.00001D
                    Result.SeismicRegion = 34
                    Result.GeoAreaCode = 5130
                    Result.SubAreaCode = 51301
                Case -69 To -48.00001D
                    Result.SeismicRegion = 32
                    ' 4020 and 40201 come back for -42 To -22.00001, mirroring the repeated 402 of
                    ' the other branch. Example: -50 and -30 both give 4020, while -45 gives 4030.
                    Result.GeoAreaCode = 4020
                    Result.SubAreaCode = 40201
                Case -48 To -42.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4030
                    Result.SubAreaCode = 40301
                Case -42 To -22.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4020
                    Result.SubAreaCode = 40201
                Case -22 To -15.00001D
                    Result.SeismicRegion = 31
                    Result.GeoAreaCode = 3940
                    Result.SubAreaCode = 39401
                Case -15 To -9.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7430
                    Result.SubAreaCode = 74301
                Case -9 To -7.00001D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 7440
                    Result.SubAreaCode = 74401
                Case -7 To 9.99999D
                    Result.SeismicRegion = 37
                    ' As in the other branch, a longitude of 0 falls in this band. Here it returns
                    ' 5510 and 55101 with region 37.
                    Result.GeoAreaCode = 5510
                    Result.SubAreaCode = 55101
                Case 10 To 24.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5520
                    Result.SubAreaCode = 55201
                Case 25 To 33.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5530
                    Result.SubAreaCode = 55301
                Case 34 To 35.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5540
                    Result.SubAreaCode = 55401
                Case 36 To 43.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5550
                    Result.SubAreaCode = 55501
                Case 44 To 51.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3510
                    Result.SubAreaCode = 35101
                Case 52 To 52.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3520
                    Result.SubAreaCode = 35201
                Case 53 To 61.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3530
                    Result.SubAreaCode = 35301
                Case 62 To 64.99999D
                    Result.SeismicRegion = 29
                    Result.GeoAreaCode = 3540
                    Result.SubAreaCode = 35401
                Case 65 To 68.99999D
                    Result.SeismicRegion = 47
                    Result.GeoAreaCode = 7100
                    Result.SubAreaCode = 71001
                Case 69 To 70.99999D
                    Result.SeismicRegion = 47
                    Result.GeoAreaCode = 7120
                    Result.SubAreaCode = 71201
                Case 71 To 83.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3080
                    Result.SubAreaCode = 30801
                Case 84 To 87.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3090
                    Result.SubAreaCode = 30901
                Case 88 To 89.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3150
                    Result.SubAreaCode = 31501
                Case 90 To 94.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3170
                    Result.SubAreaCode = 31701
                Case 95 To 95.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 2940
                    Result.SubAreaCode = 29401
                Case 96 To 97.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 2960
                    Result.SubAreaCode = 29601
                Case 98 To 98.99999D
                    Result.SeismicRegion = 25
                    Result.GeoAreaCode = 2970
                    Result.SubAreaCode = 29701
                Case 99 To 101.99999D
                    Result.SeismicRegion = 26
                    ' 3180 and 31801 repeat for 103 To 103.99999 around the 3070 band, just as 318
                    ' repeats in the other branch.
                    Result.GeoAreaCode = 3180
                    Result.SubAreaCode = 31801
                Case 102 To 102.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3070
                    Result.SubAreaCode = 30701
                Case 103 To 103.99999D
                    Result.SeismicRegion = 26
                    Result.GeoAreaCode = 3180
                    Result.SubAreaCode = 31801
                Case 104 To 116.99999D
                    Result.SeismicRegion = 41
                    Result.GeoAreaCode = 6640
                    Result.SubAreaCode = 66401
                Case 117 To 120.99999D
                    Result.SeismicRegion = 21
                    Result.GeoAreaCode = 2420
                    Result.SubAreaCode = 24201
                Case 121 To 122.99999D
                    Result.SeismicRegion = 21
                    Result.GeoAreaCode = 2430
                    Result.SubAreaCode = 24301
                Case 123 To 125.99999D
                    Result.SeismicRegion = 21
                    Result.GeoAreaCode = 2450
                    Result.SubAreaCode = 24501
                Case 126 To 129.99999D
                    Result.SeismicRegion = 20
                    Result.GeoAreaCode = 2380
                    Result.SubAreaCode = 23801
                Case 130 To 131.99999D
                    Result.SeismicRegion = 20
                    Result.GeoAreaCode = 2390
                    Result.SubAreaCode = 23901
                Case 132 To 136.99999D
                    Result.SeismicRegion = 20
                    Result.GeoAreaCode = 2400
                    Result.SubAreaCode = 24001
                Case 137 To 144.99999D
                    Result.SeismicRegion = 18
                    Result.GeoAreaCode = 2120
                    Result.SubAreaCode = 21201
                Case 145 To 176.99999D
                    Result.SeismicRegion = 39
                    ' Here 6110 and 61101 repeat the codes of -150 To -120.00001. Example: Lon 160
                    ' and Lon -130 return identical results in this mode.
                    Result.GeoAreaCode = 6110
                    Result.SubAreaCode = 61101
                Case Is >= 177
                    ' Values above 180 also match here, returning region 39 with 6120 and 61201,
                    ' as in the other branch.
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6120
                    Result.SubAreaCode = 61201
            End Select
        End If
        ' Result is returned even when no case matched, so callers get an RegionCodes in every case.
        Return Result
    End Function


#End Region
End Class
