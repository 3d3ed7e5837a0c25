' Turns a decimal longitude into a RegionCodes result holding a seismic region, a geographic area
' code and a sub-area code, using a fixed table of longitude bands written out twice in one
' private function of the partial class MireZa. The Boolean argument picks one of two parallel
' tables, and within it a Select Case picks the first band that contains the longitude. The chosen
' case writes the three codes into a fresh result, which is then returned. No fields or other
' shared state are read or written, so calls need no set order and one call cannot affect the
' next. The two tables differ only in how the area codes are scaled; the seismic regions and
' bounds line up case for case.
Imports MireZa.CFEGLmodels
Partial Public Class MireZa


#Region "Tax"
    ''' <summary>
    ''' Maps a longitude in degrees, within this latitude band, to a seismic region and area codes.
    ''' GLRegions picks the finer coding. The seismic region is the same under both schemes. Any Lon of
    ''' 150 or more, including values past 180, takes the last case.
    ''' </summary>
    Private Function N420To425(Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call. If no case matches, as for a Lon below -180, it is
        ' returned without any of the three codes being set here.
        Dim rtrn As New RegionCodes
        ' Both branches must keep the same band bounds and regions. If a bound changes in only one
        ' branch, turning GLRegions on or off would move that longitude into a different area.
        If Not GLRegions Then
            ' Select Case tests the cases from top to bottom and stops at the first that holds.
            ' Each To range includes both its ends. Lon and every bound are Decimal (the D
            ' suffix), so a bound such as 3.99999 is compared exactly, with no binary rounding.
            ' Bands are therefore written as a whole-degree lower bound with an upper bound five
            ' decimal places below the next band's lower bound.
            Select Case Lon
                ' In this branch GeoAreaCode and SubAreaCode get the same number in every case. A
                ' Lon of exactly -180 matches here and gets region 39 with code 611, the same
                ' three values as the Case Is >= 150 arm. The two ends of the table therefore meet
                ' as one area across the 180th meridian.
                Case -180D To -132.00001D
                    rtrn.SeismicRegion = 39
                    rtrn.GeoAreaCode = 611
                    rtrn.SubAreaCode = 611
                ' A whole degree belongs to the band that starts at it. Lon -125 is past
                ' -125.00001, so it skips this case and lands in the next one (code 31). Lon
                ' -125.5 stays here with code 30.
                Case -132D To -125.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 30
                    rtrn.SubAreaCode = 30
                Case -125D To -124.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 31
                    rtrn.SubAreaCode = 31
                Case -124D To -117.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 32
                    rtrn.SubAreaCode = 32
                Case -117D To -114.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 33
                    rtrn.SubAreaCode = 33
                ' Every band from -114 up to -66.00001 shares seismic region 34, while the area
                ' code changes with each band, from 457 to 477. For example, Lon -100 falls in
                ' -104..-97.00001 and gets 463.
                Case -114D To -111.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 457
                    rtrn.SubAreaCode = 457
                Case -111D To -104.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 460
                    rtrn.SubAreaCode = 460
                Case -104D To -97.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 463
                    rtrn.SubAreaCode = 463
                Case -97D To -91.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 465
                    rtrn.SubAreaCode = 465
                Case -91D To -88.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 466
                    rtrn.SubAreaCode = 466
                Case -88D To -87.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 467
                    rtrn.SubAreaCode = 467
                Case -87D To -83.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 468
                    rtrn.SubAreaCode = 468
                Case -83D To -80.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 470
                    rtrn.SubAreaCode = 470
                Case -80D To -73.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 472
                    rtrn.SubAreaCode = 472
                Case -73D To -70.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 476
                    rtrn.SubAreaCode = 476
                Case -70D To -66.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 477
                    rtrn.SubAreaCode = 477
                ' Code 402 appears twice, here and again for -20..-10.00001, with 404 between
                ' them. A given area code in the result can therefore stand for more than one
                ' separate stretch of longitude. Lon -50 and Lon -15 both return 402.
                Case -66D To -35.00001D
                    rtrn.SeismicRegion = 32
                    rtrn.GeoAreaCode = 402
                    rtrn.SubAreaCode = 402
                Case -35D To -20.00001D
                    rtrn.SeismicRegion = 32
                    rtrn.GeoAreaCode = 404
                    rtrn.SubAreaCode = 404
                Case -20D To -10.00001D
                    rtrn.SeismicRegion = 32
                    rtrn.GeoAreaCode = 402
                    rtrn.SubAreaCode = 402
                Case -10D To -2.00001D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 377
                    rtrn.SubAreaCode = 377
                ' This band spans zero. Lon 0 and Lon 3.99999 both give region 31 and code 378,
                ' while Lon 4 moves on to 387.
                Case -2D To 3.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 378
                    rtrn.SubAreaCode = 378
                Case 4D To 7.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 387
                    rtrn.SubAreaCode = 387
                Case 8D To 9.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 380
                    rtrn.SubAreaCode = 380
                Case 10D To 14.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 381
                    rtrn.SubAreaCode = 381
                Case 15D To 17.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 382
                    rtrn.SubAreaCode = 382
                Case 18D To 21.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 383
                    rtrn.SubAreaCode = 383
                ' From 22 the seismic region steps to 30 and then to 29 at 45. The region number
                ' falls as longitude rises through this stretch, so no ordering of regions can be
                ' assumed from longitude.
                Case 22D To 27.99999D
                    rtrn.SeismicRegion = 30
                    rtrn.GeoAreaCode = 359
                    rtrn.SubAreaCode = 359
                Case 28D To 40.99999D
                    rtrn.SeismicRegion = 30
                    rtrn.GeoAreaCode = 360
                    rtrn.SubAreaCode = 360
                Case 41D To 44.99999D
                    rtrn.SeismicRegion = 30
                    rtrn.GeoAreaCode = 362
                    rtrn.SubAreaCode = 362
                Case 45D To 47.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 337
                    rtrn.SubAreaCode = 337
                Case 48D To 51.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 338
                    rtrn.SubAreaCode = 338
                Case 52D To 55.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 336
                    rtrn.SubAreaCode = 336
                ' Code 339 is used here and again for 59..64.99999. Code 340 covers only the
                ' single degree 58 between them, so Lon 58.5 gives 340 while Lon 57.5 and Lon 60
                ' both give 339.
                Case 56D To 57.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 339
                    rtrn.SubAreaCode = 339
                Case 58D To 58.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 340
                    rtrn.SubAreaCode = 340
                Case 59D To 64.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 339
                    rtrn.SubAreaCode = 339
                Case 65D To 70.99999D
                    rtrn.SeismicRegion = 48
                    rtrn.GeoAreaCode = 713
                    rtrn.SubAreaCode = 713
                Case 71D To 74.99999D
                    rtrn.SeismicRegion = 48
                    rtrn.GeoAreaCode = 716
                    rtrn.SubAreaCode = 716
                ' Seismic regions alternate in this stretch: 28 for 75..79.99999, 27 for the
                ' single degree 80, 28 for 81..95.99999, 27 for 96..99.99999, then 28 again for
                ' 100..110.99999. Any edit here has to keep each band's region paired with its own
                ' area code.
                Case 75D To 79.99999D
                    rtrn.SeismicRegion = 28
                    rtrn.GeoAreaCode = 330
                    rtrn.SubAreaCode = 330
                ' Coarse code 320 here is the same number as the finer-scheme GeoAreaCode for
                ' -124..-117.00001. Likewise, coarse 330 at 75..79.99999 equals the finer code for
                ' -117..-114.00001. A caller must know which scheme produced a value before
                ' comparing or storing codes side by side.
                Case 80D To 80.99999D
                    rtrn.SeismicRegion = 27
                    rtrn.GeoAreaCode = 320
                    rtrn.SubAreaCode = 320
                Case 81D To 95.99999D
                    rtrn.SeismicRegion = 28
                    rtrn.GeoAreaCode = 332
                    rtrn.SubAreaCode = 332
                Case 96D To 96.99999D
                    rtrn.SeismicRegion = 27
                    rtrn.GeoAreaCode = 322
                    rtrn.SubAreaCode = 322
                Case 97D To 99.99999D
                    rtrn.SeismicRegion = 27
                    rtrn.GeoAreaCode = 323
                    rtrn.SubAreaCode = 323
                Case 100D To 110.99999D
                    rtrn.SeismicRegion = 28
                    rtrn.GeoAreaCode = 334
                    rtrn.SubAreaCode = 334
                ' Region 41 runs from 111 to 135.99999, but its area codes are not in numeric
                ' order along the longitude. They go 658, 659, 657, 661, 660, so Lon 130.5 gives
                ' 657 and Lon 135 gives 660.
                Case 111D To 128.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 658
                    rtrn.SubAreaCode = 658
                Case 129D To 129.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 659
                    rtrn.SubAreaCode = 659
                Case 130D To 131.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 657
                    rtrn.SubAreaCode = 657
                Case 132D To 134.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 661
                    rtrn.SubAreaCode = 661
                Case 135D To 135.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 660
                    rtrn.SubAreaCode = 660
                ' Region 19 covers 136 to 149.99999 in three bands, 223, 224 and 225. The last one
                ' ends just below the open-ended arm that starts at 150.
                Case 136D To 138.99999D
                    rtrn.SeismicRegion = 19
                    rtrn.GeoAreaCode = 223
                    rtrn.SubAreaCode = 223
                Case 139D To 145.99999D
                    rtrn.SeismicRegion = 19
                    rtrn.GeoAreaCode = 224
                    rtrn.SubAreaCode = 224
                Case 146D To 149.99999D
                    rtrn.SeismicRegion = 19
                    rtrn.GeoAreaCode = 225
                    rtrn.SubAreaCode = 225
                ' This arm carries the same three values as the first case. If the first case's
                ' codes change, this arm must change with them, or longitudes just east and just
                ' west of the 180th meridian would stop sharing an area.
                Case Is >= 150D
                    rtrn.SeismicRegion = 39
                    rtrn.GeoAreaCode = 611
                    rtrn.SubAreaCode = 611
            End Select
        Else
            ' In every case of this branch, GeoAreaCode is the coarse code times ten, and
            ' SubAreaCode is that times ten plus one. For example, coarse 457 becomes 4570 and
            ' 45701. Going the other way, 45701 \ 10 gives 4570 and 4570 \ 10 gives 457. A new
            ' band added here should follow the same pattern to stay in step with the coarse
            ' branch.
            Select Case Lon
                Case -180D To -132.00001D
                    rtrn.SeismicRegion = 39
                    ' These are the finer-scheme values for the wrap-around area. The Case Is >=
                    ' 150 arm at the end of this branch repeats them.
                    rtrn.GeoAreaCode = 6110
                    rtrn.SubAreaCode = 61101
                ' Worked example: Lon -130 fails the first case, because -130 is above -132.00001,
                ' and matches here. It gets region 3, area 300 and sub-area 3001, while the coarse
                ' branch gives 3, 30 and 30.
                Case -132D To -125.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 300
                    rtrn.SubAreaCode = 3001
                Case -125D To -124.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 310
                    rtrn.SubAreaCode = 3101
                Case -124D To -117.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 320
                    rtrn.SubAreaCode = 3201
                Case -117D To -114.00001D
                    rtrn.SeismicRegion = 3
                    rtrn.GeoAreaCode = 330
                    rtrn.SubAreaCode = 3301
                Case -114D To -111.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4570
                    rtrn.SubAreaCode = 45701
                Case -111D To -104.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4600
                    rtrn.SubAreaCode = 46001
                Case -104D To -97.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4630
                    rtrn.SubAreaCode = 46301
                Case -97D To -91.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4650
                    rtrn.SubAreaCode = 46501
                Case -91D To -88.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4660
                    rtrn.SubAreaCode = 46601
                Case -88D To -87.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4670
                    rtrn.SubAreaCode = 46701
                Case -87D To -83.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4680
                    rtrn.SubAreaCode = 46801
                Case -83D To -80.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4700
                    rtrn.SubAreaCode = 47001
                Case -80D To -73.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4720
                    rtrn.SubAreaCode = 47201
                Case -73D To -70.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4760
                    rtrn.SubAreaCode = 47601
                Case -70D To -66.00001D
                    rtrn.SeismicRegion = 34
                    rtrn.GeoAreaCode = 4770
                    rtrn.SubAreaCode = 47701
                ' Lon -50 and Lon -15 both return 4020 and 40201. This mirrors the repeated 402 in
                ' the coarse branch, with 4040 and 40401 for the band between them.
                Case -66D To -35.00001D
                    rtrn.SeismicRegion = 32
                    rtrn.GeoAreaCode = 4020
                    rtrn.SubAreaCode = 40201
                Case -35D To -20.00001D
                    rtrn.SeismicRegion = 32
                    rtrn.GeoAreaCode = 4040
                    rtrn.SubAreaCode = 40401
                Case -20D To -10.00001D
                    rtrn.SeismicRegion = 32
                    rtrn.GeoAreaCode = 4020
                    rtrn.SubAreaCode = 40201
                Case -10D To -2.00001D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3770
                    rtrn.SubAreaCode = 37701
                ' Lon 0 gives region 31 with 3780 and 37801. That is the coarse 378 scaled by ten,
                ' then by ten plus one.
                Case -2D To 3.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3780
                    rtrn.SubAreaCode = 37801
                Case 4D To 7.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3870
                    rtrn.SubAreaCode = 38701
                Case 8D To 9.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3800
                    rtrn.SubAreaCode = 38001
                Case 10D To 14.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3810
                    rtrn.SubAreaCode = 38101
                Case 15D To 17.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3820
                    rtrn.SubAreaCode = 38201
                Case 18D To 21.99999D
                    rtrn.SeismicRegion = 31
                    rtrn.GeoAreaCode = 3830
                    rtrn.SubAreaCode = 38301
                Case 22D To 27.99999D
                    rtrn.SeismicRegion = 30
                    rtrn.GeoAreaCode = 3590
                    rtrn.SubAreaCode = 35901
                Case 28D To 40.99999D
                    rtrn.SeismicRegion = 30
                    rtrn.GeoAreaCode = 3600
                    rtrn.SubAreaCode = 36001
                Case 41D To 44.99999D
                    rtrn.SeismicRegion = 30
                    rtrn.GeoAreaCode = 3620
                    rtrn.SubAreaCode = 36201
                Case 45D To 47.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 3370
                    rtrn.SubAreaCode = 33701
                Case 48D To 51.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 3380
                    rtrn.SubAreaCode = 33801
                Case 52D To 55.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 3360
                    rtrn.SubAreaCode = 33601
                Case 56D To 57.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 3390
                    rtrn.SubAreaCode = 33901
                ' The single-degree band at 58 gives 3400 and 34001. The bands on either side both
                ' give 3390 and 33901, matching the coarse 340 and 339 split.
                Case 58D To 58.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 3400
                    rtrn.SubAreaCode = 34001
                Case 59D To 64.99999D
                    rtrn.SeismicRegion = 29
                    rtrn.GeoAreaCode = 3390
                    rtrn.SubAreaCode = 33901
                Case 65D To 70.99999D
                    rtrn.SeismicRegion = 48
                    rtrn.GeoAreaCode = 7130
                    rtrn.SubAreaCode = 71301
                Case 71D To 74.99999D
                    rtrn.SeismicRegion = 48
                    rtrn.GeoAreaCode = 7160
                    rtrn.SubAreaCode = 71601
                Case 75D To 79.99999D
                    rtrn.SeismicRegion = 28
                    rtrn.GeoAreaCode = 3300
                    rtrn.SubAreaCode = 33001
                ' Region 27 for this single degree and for 96..99.99999 must match the coarse
                ' branch. Only the area codes are allowed to differ between the branches.
                Case 80D To 80.99999D
                    rtrn.SeismicRegion = 27
                    rtrn.GeoAreaCode = 3200
                    rtrn.SubAreaCode = 32001
                Case 81D To 95.99999D
                    rtrn.SeismicRegion = 28
                    rtrn.GeoAreaCode = 3320
                    rtrn.SubAreaCode = 33201
                Case 96D To 96.99999D
                    rtrn.SeismicRegion = 27
                    rtrn.GeoAreaCode = 3220
                    rtrn.SubAreaCode = 32201
                Case 97D To 99.99999D
                    rtrn.SeismicRegion = 27
                    rtrn.GeoAreaCode = 3230
                    rtrn.SubAreaCode = 32301
                Case 100D To 110.99999D
                    rtrn.SeismicRegion = 28
                    rtrn.GeoAreaCode = 3340
                    rtrn.SubAreaCode = 33401
                Case 111D To 128.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 6580
                    rtrn.SubAreaCode = 65801
                Case 129D To 129.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 6590
                    rtrn.SubAreaCode = 65901
                Case 130D To 131.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 6570
                    rtrn.SubAreaCode = 65701
                Case 132D To 134.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 6610
                    rtrn.SubAreaCode = 66101
                Case 135D To 135.99999D
                    rtrn.SeismicRegion = 41
                    rtrn.GeoAreaCode = 6600
                    rtrn.SubAreaCode = 66001
                ' The scaled codes 2230, 2240 and 2250 here correspond to coarse 223, 224 and 225.
                ' Their sub-area codes are 22301, 22401 and 22501.
                Case 136D To 138.99999D
                    rtrn.SeismicRegion = 19
                    rtrn.GeoAreaCode = 2230
                    rtrn.SubAreaCode = 22301
                Case 139D To 145.99999D
                    rtrn.SeismicRegion = 19
                    rtrn.GeoAreaCode = 2240
                    rtrn.SubAreaCode = 22401
                Case 146D To 149.99999D
                    rtrn.SeismicRegion = 19
                    rtrn.GeoAreaCode = 2250
                    rtrn.SubAreaCode = 22501
                ' This arm must stay equal to this branch's first case, just as in the coarse
                ' branch, so that both ends of the longitude range return 39, 6110 and 61101.
                Case Is >= 150D
                    rtrn.SeismicRegion = 39
                    rtrn.GeoAreaCode = 6110
                    rtrn.SubAreaCode = 61101
            End Select
        End If

        ' Every path leaves through this single Return, whether or not a case matched. Any step
        ' that must apply to all results belongs after the If block and before this line, not
        ' inside individual cases.
        Return rtrn
    End Function
#End Region

End Class
