' Turns a Decimal longitude within one latitude band into a seismic region, an area code and a
' sub-area code by a private lookup, with a Boolean choosing between two code schemes. The
' longitude passes down an ordered chain of Decimal ranges running east from -180, and the first
' range that holds it fills the RegionCodes that is returned. Both scheme branches use the same
' range bounds and the same SeismicRegion values in the same order, so the two stay aligned only
' if a bound changed in one is changed in the other. The method reads no fields of the class, so
' calls do not depend on each other or on any call order.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude in degrees, within this latitude band, to a seismic region, area code and
    ''' sub-area code. With GLRegions False the first scheme is used. With GLRegions True the second scheme is
    ''' used: each GeoAreaCode is the first scheme's code times 10, each SubAreaCode is that code
    ''' times 100 plus 1, and SeismicRegion is unchanged. Example: the band from -114 to just under
    ''' -104 gives 456/456 in the first scheme and 4560/45601 in the second.
    ''' </summary>
    Private Function N460To465(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude that matches no case comes back with the fields as New RegionCodes leaves them, and
        ' no exception is raised.
        Dim ret As New RegionCodes
        '#PLNC.1120070123.664=New 12/16/04
        If GLRegions = False Then 'GLR1
            ' Cases are tested from top to bottom and only the first whose range holds Lon runs.
            ' The ranges rise from -180 without overlap: each upper bound sits 0.00001 below the
            ' next lower bound, so a whole-degree value such as -165 belongs to the case that
            ' starts there. Lon is Decimal and the bounds carry the D suffix, so comparisons are
            ' exact: -165.00001 matches the first case, while -165.000005 lies between two ranges
            ' and reaches Case Else.
            Select Case Lon
                ' Any value below -180 matches no case here, so longitudes past -180 are not
                ' wrapped around to the east.
                Case -180D To -165.00001D
                    'one
                    ret.SeismicRegion = 1
                    ' In this scheme every case sets GeoAreaCode and SubAreaCode to the same
                    ' number; only the second branch makes them differ.
                    ret.GeoAreaCode = 16
                    ret.SubAreaCode = 16
                ' On the negative side each upper bound is a whole degree minus 0.00001, so this
                ' case covers -165 up to but not including -142; for example, -150 lands here and
                ' gives region 1, code 17.
                Case -165D To -142.00001D
                    'three
                    ret.SeismicRegion = 1
                    ret.GeoAreaCode = 17
                    ret.SubAreaCode = 17
                ' SeismicRegion changes from 1 to 2 at -142, and across the next five cases the
                ' codes run 21, 26, 27, 28 and 29; the cases at -125 and -124 are each only one
                ' degree wide.
                Case -142D To -132.00001D
                    'five
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 21
                    ret.SubAreaCode = 21
                Case -132D To -125.00001D
                    'six
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 26
                    ret.SubAreaCode = 26
                Case -125D To -124.00001D
                    'seven
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 27
                    ret.SubAreaCode = 27
                Case -124D To -123.00001D
                    'eight
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 28
                    ret.SubAreaCode = 28
                Case -123D To -117.00001D
                    'nine
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 29
                    ret.SubAreaCode = 29
                ' The band from -117 to just under -114 is the only one that gives SeismicRegion
                ' 3.
                Case -117D To -114.00001D
                    'ten
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 33
                    ret.SubAreaCode = 33
                ' From here to -59 every case gives SeismicRegion 34 while the codes jump around
                ' (456, 461, 464, 466, 468, 441, 447, 475, 451, 453, 452), so a code cannot be
                ' worked out from where its band sits.
                Case -114D To -104.00001D
                    'twelve
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 456
                    ret.SubAreaCode = 456
                Case -104D To -97.00001D
                    'thirteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 461
                    ret.SubAreaCode = 461
                Case -97D To -92.00001D
                    'fifteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 464
                    ret.SubAreaCode = 464
                Case -92D To -90.00001D
                    'sixteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 466
                    ret.SubAreaCode = 466
                ' Worked case: Lon -85.5 is at least -90 and not above -84.00001, so it lands here
                ' and gives region 34, code 468.
                Case -90D To -84.00001D
                    'seventeen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 468
                    ret.SubAreaCode = 468
                Case -84D To -79.00001D
                    'eighteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 441
                    ret.SubAreaCode = 441
                Case -79D To -70.00001D
                    'nineteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 447
                    ret.SubAreaCode = 447
                Case -70D To -68.00001D
                    'twenty one
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 475
                    ret.SubAreaCode = 475
                Case -68D To -64.00001D
                    'twenty two
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 451
                    ret.SubAreaCode = 451
                Case -64D To -62.00001D
                    'twenty three
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 453
                    ret.SubAreaCode = 453
                Case -62D To -59.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 452
                    ret.SubAreaCode = 452
                ' Region 32 with code 402 is set in three separate bands here (-59 to -56, -52 to
                ' -35 and -23 to -5), so an edit to that code has to be made in each of the three
                ' cases.
                Case -59D To -56.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                ' A value such as -54 gives region 34 again, between two region 32 bands, so
                ' region 32 does not cover one unbroken stretch of longitude.
                Case -56D To -52.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 455
                    ret.SubAreaCode = 455
                Case -52D To -35.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                Case -35D To -23.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 403
                    ret.SubAreaCode = 403
                Case -23D To -5.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                ' The region 36 run starts at -5; the next case spans zero, so 0 and a small
                ' negative value such as -1.5 both give region 36, code 538.
                Case -5D To -2.00001D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 539
                    ret.SubAreaCode = 539
                ' On the positive side the upper bounds are written as whole degrees minus 0.00001
                ' (5.99999 and so on), keeping the same layout as the negative side, so 6 itself
                ' falls to the next case.
                Case -2D To 5.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 538
                    ret.SubAreaCode = 538
                Case 6D To 9.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 544
                    ret.SubAreaCode = 544
                Case 10D To 12.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 545
                    ret.SubAreaCode = 545
                ' This is a single-degree band, and right after it region 31 takes 14 to 16.99999
                ' before region 36 returns at 17, so the region 36 run is split in two.
                Case 13D To 13.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 546
                    ret.SubAreaCode = 546
                Case 14D To 16.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 383
                    ret.SubAreaCode = 383
                Case 17D To 20.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 549
                    ret.SubAreaCode = 549
                ' Region 30 covers 21 to 48.99999, split into code 358 and then code 357; for
                ' example, 35.2 falls in the second of these.
                Case 21D To 27.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 358
                    ret.SubAreaCode = 358
                Case 28D To 48.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 357
                    ret.SubAreaCode = 357
                ' Region 29 uses code 336 for both 49 to 49.99999 and 53 to 64.99999, with 338
                ' between them, so a change to 336 belongs in both of these cases and in both
                ' matching cases of the second branch.
                Case 49D To 49.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 336
                    ret.SubAreaCode = 336
                Case 50D To 52.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 338
                    ret.SubAreaCode = 338
                Case 53D To 64.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 336
                    ret.SubAreaCode = 336
                ' The band from 65 to 74.99999 is the only one that gives region 48.
                Case 65D To 74.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 713
                    ret.SubAreaCode = 713
                Case 75D To 81.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 329
                    ret.SubAreaCode = 329
                Case 82D To 84.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 331
                    ret.SubAreaCode = 331
                Case 85D To 90.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 332
                    ret.SubAreaCode = 332
                ' At 26 degrees wide this is the widest band; Lon 100 lands here and gives region
                ' 28, code 334.
                Case 91D To 116.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 334
                    ret.SubAreaCode = 334
                ' Region 41 runs from 117 to 145.99999 across five cases, with codes 658, 657,
                ' 661, 662 and 663 in that order.
                Case 117D To 132.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 658
                    ret.SubAreaCode = 658
                Case 133D To 134.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 657
                    ret.SubAreaCode = 657
                Case 135D To 140.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 661
                    ret.SubAreaCode = 661
                Case 141D To 143.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 662
                    ret.SubAreaCode = 662
                Case 144D To 145.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 663
                    ret.SubAreaCode = 663
                ' Region 19 covers 146 to 163.99999 in three cases, with codes 220, 221 and 222.
                Case 146D To 148.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 220
                    ret.SubAreaCode = 220
                Case 149D To 153.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 221
                    ret.SubAreaCode = 221
                Case 154D To 163.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 222
                    ret.SubAreaCode = 222
                ' This case has no upper bound, so values above 180 are taken here too; it gives
                ' the same codes as the -180 to -165 band, so 170 and -170 both yield region 1,
                ' code 16.
                Case Is >= 164D
                    ret.SeismicRegion = 1
                    ret.GeoAreaCode = 16
                    ret.SubAreaCode = 16
                ' Reached only by values below -180 or by values lying in the 0.00001-wide spaces
                ' between two cases' bounds.
                Case Else
                    'badness
            End Select
        Else
            ' This branch keeps the first branch's order, bounds and SeismicRegion values case for
            ' case; only the two code fields differ, so a bound added or moved above needs the
            ' same change here.
            Select Case Lon
                Case -180D To -165.00001D
                    'one
                    ret.SeismicRegion = 1
                    ' In this scheme SubAreaCode is always GeoAreaCode times 10 plus 1, so 160
                    ' gives 1601.
                    ret.GeoAreaCode = 160
                    ret.SubAreaCode = 1601
                Case -165D To -142.00001D
                    'three
                    ret.SeismicRegion = 1
                    ret.GeoAreaCode = 170
                    ret.SubAreaCode = 1701
                Case -142D To -132.00001D
                    'five
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 210
                    ret.SubAreaCode = 2101
                Case -132D To -125.00001D
                    'six
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 260
                    ret.SubAreaCode = 2601
                Case -125D To -124.00001D
                    'seven
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 270
                    ret.SubAreaCode = 2701
                Case -124D To -123.00001D
                    'eight
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 280
                    ret.SubAreaCode = 2801
                Case -123D To -117.00001D
                    'nine
                    ret.SeismicRegion = 2
                    ret.GeoAreaCode = 290
                    ret.SubAreaCode = 2901
                Case -117D To -114.00001D
                    'ten
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 330
                    ret.SubAreaCode = 3301
                Case -114D To -104.00001D
                    'twelve
                    ret.SeismicRegion = 34
                    ' Here a three-digit code from the first scheme becomes a five-digit
                    ' SubAreaCode, as in 45601.
                    ret.GeoAreaCode = 4560
                    ret.SubAreaCode = 45601
                Case -104D To -97.00001D
                    'thirteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4610
                    ret.SubAreaCode = 46101
                Case -97D To -92.00001D
                    'fifteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4640
                    ret.SubAreaCode = 46401
                Case -92D To -90.00001D
                    'sixteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4660
                    ret.SubAreaCode = 46601
                Case -90D To -84.00001D
                    'seventeen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4680
                    ret.SubAreaCode = 46801
                Case -84D To -79.00001D
                    'eighteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4410
                    ret.SubAreaCode = 44101
                Case -79D To -70.00001D
                    'nineteen
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4470
                    ret.SubAreaCode = 44701
                Case -70D To -68.00001D
                    'twenty one
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4750
                    ret.SubAreaCode = 47501
                Case -68D To -64.00001D
                    'twenty two
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4510
                    ret.SubAreaCode = 45101
                Case -64D To -62.00001D
                    'twenty three
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4530
                    ret.SubAreaCode = 45301
                Case -62D To -59.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4520
                    ret.SubAreaCode = 45201
                Case -59D To -56.00001D
                    ret.SeismicRegion = 32
                    ' Code 4020 with 40201 appears in three bands, matching the three 402 bands of
                    ' the first scheme.
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -56D To -52.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4550
                    ret.SubAreaCode = 45501
                Case -52D To -35.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -35D To -23.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4030
                    ret.SubAreaCode = 40301
                Case -23D To -5.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -5D To -2.00001D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 5390
                    ret.SubAreaCode = 53901
                Case -2D To 5.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 5380
                    ret.SubAreaCode = 53801
                Case 6D To 9.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 5440
                    ret.SubAreaCode = 54401
                Case 10D To 12.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 5450
                    ret.SubAreaCode = 54501
                Case 13D To 13.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 5460
                    ret.SubAreaCode = 54601
                Case 14D To 16.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3830
                    ret.SubAreaCode = 38301
                Case 17D To 20.99999D
                    ret.SeismicRegion = 36
                    ret.GeoAreaCode = 5490
                    ret.SubAreaCode = 54901
                Case 21D To 27.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3580
                    ret.SubAreaCode = 35801
                ' Worked case: Lon 35.2 gives region 30 with 3570 and 35701 here, where the first
                ' scheme gives 357 for both fields.
                Case 28D To 48.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3570
                    ret.SubAreaCode = 35701
                Case 49D To 49.99999D
                    ret.SeismicRegion = 29
                    ' Code 3360 with 33601 is shared by this band and the 53 to 64.99999 band,
                    ' with 3380 between them.
                    ret.GeoAreaCode = 3360
                    ret.SubAreaCode = 33601
                Case 50D To 52.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3380
                    ret.SubAreaCode = 33801
                Case 53D To 64.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3360
                    ret.SubAreaCode = 33601
                Case 65D To 74.99999D
                    ret.SeismicRegion = 48
                    ' Region 48 gives the largest codes either branch returns: 7130, and 71301 for
                    ' SubAreaCode.
                    ret.GeoAreaCode = 7130
                    ret.SubAreaCode = 71301
                Case 75D To 81.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 3290
                    ret.SubAreaCode = 32901
                Case 82D To 84.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 3310
                    ret.SubAreaCode = 33101
                Case 85D To 90.99999D
                    ret.SeismicRegion = 28
                    ret.GeoAreaCode = 3320
                    ret.SubAreaCode = 33201
                Case 91D To 116.99999D
                    ret.SeismicRegion = 28
                    ' Worked case: Lon 100 gives region 28 with 3340 and 33401.
                    ret.GeoAreaCode = 3340
                    ret.SubAreaCode = 33401
                Case 117D To 132.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6580
                    ret.SubAreaCode = 65801
                Case 133D To 134.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6570
                    ret.SubAreaCode = 65701
                Case 135D To 140.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6610
                    ret.SubAreaCode = 66101
                Case 141D To 143.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6620
                    ret.SubAreaCode = 66201
                Case 144D To 145.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6630
                    ret.SubAreaCode = 66301
                Case 146D To 148.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2200
                    ret.SubAreaCode = 22001
                Case 149D To 153.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2210
                    ret.SubAreaCode = 22101
                Case 154D To 163.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2220
                    ret.SubAreaCode = 22201
                ' Values of 164 and above, including any above 180, get the same 160 and 1601 as
                ' the westernmost band, so the band runs on across the date line.
                Case Is >= 164D
                    ret.SeismicRegion = 1
                    ret.GeoAreaCode = 160
                    ret.SubAreaCode = 1601
                ' As in the first branch, this is reached only by values below -180 or by values
                ' that fall between two cases' bounds.
                Case Else
                    'badness
            End Select
        End If
        ' A new RegionCodes is returned on every call, whether or not a case matched.
        Return ret
    End Function

End Class
