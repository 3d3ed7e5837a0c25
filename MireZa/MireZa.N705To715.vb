' Maps a longitude, passed as a Decimal, to a seismic region number and two area codes by looking
' it up in fixed, contiguous longitude bands. Two independent functions do this, and each has its
' own set of band edges. Each one first branches on GLRegions to choose a code scheme: plain
' three-digit codes, or a four-digit GeoAreaCode paired with a five-digit SubAreaCode. The
' functions share no state, don't call each other and need no call order. Each call fills a fresh
' RegionCodes and returns it.
Partial Public Class MireZa


    ''' <summary>
    ''' Finds the result with one Select Case over inclusive ranges. Each range's upper bound sits
    ''' 0.00001 below the next range's lower bound, and Decimal stores these literals exactly. For
    ''' example, Lon = -150 falls in -163 To -141.00001, so the result is region 42 with code 676. A
    ''' value is in a band only if it is at least the band's start and at most the written upper
    ''' bound.
    ''' </summary>
    Private Function N705To710(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' If Lon matches no case, this object is returned unchanged and its fields keep what New
        ' RegionCodes gives them. That happens below -180, and for a value with more than five decimal
        ' places that falls between one band's top and the next band's start.
        Dim rsrv As New RegionCodes

        ' When GLRegions is False, GeoAreaCode and SubAreaCode are the same three-digit value.
        If GLRegions = False Then

            ' Cases are tested from top to bottom, and the first one that matches wins. The ranges
            ' don't overlap, so their order doesn't change the answer. Moving an edge in one case
            ' without moving the neighbouring case's edge opens a gap that returns defaults, or
            ' makes an overlap that the earlier case wins.
            Select Case Lon

                ' Lon of exactly -180 lands here. Code 670 is not tied to one band: it also comes
                ' back for 130 to 160.99999, 168 to 171.99999 and 178 upward. So the two ends of
                ' the longitude range give the same code.
                Case -180 To -177.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670
                Case -177 To -163.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 672
                    rsrv.SubAreaCode = 672
                Case -163 To -141.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 676
                    rsrv.SubAreaCode = 676
                Case -141 To -130.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 675
                    rsrv.SubAreaCode = 675
                Case -130 To -90.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 679
                    rsrv.SubAreaCode = 679
                Case -90 To -67.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 682
                    rsrv.SubAreaCode = 682
                Case -67 To -55.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 681
                    rsrv.SubAreaCode = 681
                Case -55 To -40.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 680
                    rsrv.SubAreaCode = 680
                Case -40 To -20.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 636
                    rsrv.SubAreaCode = 636
                ' Zero is not in this band, because the bound stops at -0.00001. Lon = 0 goes to
                ' the next case and gets 642.
                Case -20 To -0.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 639
                    rsrv.SubAreaCode = 639
                ' From zero upward, the upper bounds are written as the next band's start minus
                ' 0.00001, such as 17.99999 before 18. This is the same spacing as the negative
                ' side, just written from the other direction.
                Case 0 To 17.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 642
                    rsrv.SubAreaCode = 642
                Case 18 To 30.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 646
                    rsrv.SubAreaCode = 646
                Case 31 To 49.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 647
                    rsrv.SubAreaCode = 647
                Case 50 To 57.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 648
                    rsrv.SubAreaCode = 648
                ' Here region 49 breaks into a run of region-40 bands. Lon = 60.5 gives region 49
                ' with 724, and Lon = 61 goes back to region 40 with 649. Region 49 then takes
                ' over from 66 up to 129.99999.
                Case 58 To 60.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 724
                    rsrv.SubAreaCode = 724
                Case 61 To 65.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 649
                    rsrv.SubAreaCode = 649
                Case 66 To 84.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 725
                    rsrv.SubAreaCode = 725
                Case 85 To 129.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 726
                    rsrv.SubAreaCode = 726
                ' From 130 up, the codes 670 and 669 take turns over four bands: 670, 669, 670,
                ' 669. Then 670 again from 178. Moving one of these edges changes which of the two
                ' codes a longitude gets.
                Case 130 To 160.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670
                Case 161 To 167.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 669
                    rsrv.SubAreaCode = 669
                Case 168 To 171.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670
                Case 172 To 177.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 669
                    rsrv.SubAreaCode = 669
                ' This case has no upper limit. Any Lon of 178 or more, including values above
                ' 180, gets region 42 and 670.
                Case Is >= 178
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670

            End Select

        Else

            ' Uses the same bounds and seismic regions as the branch above, with longer codes. For
            ' example, Lon = 10 gives 642 above, but gives GeoAreaCode 6420 and SubAreaCode 64201
            ' here. Any edge changed in one branch has to be changed in the other, or the two
            ' schemes disagree on a longitude.
            Select Case Lon

                Case -180 To -177.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001
                Case -177 To -163.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6720
                    rsrv.SubAreaCode = 67201
                Case -163 To -141.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6760
                    rsrv.SubAreaCode = 67601
                Case -141 To -130.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6750
                    rsrv.SubAreaCode = 67501
                Case -130 To -90.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6790
                    rsrv.SubAreaCode = 67901
                Case -90 To -67.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6820
                    rsrv.SubAreaCode = 68201
                Case -67 To -55.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6810
                    rsrv.SubAreaCode = 68101
                Case -55 To -40.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6800
                    rsrv.SubAreaCode = 68001
                Case -40 To -20.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6360
                    rsrv.SubAreaCode = 63601
                Case -20 To -0.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6390
                    rsrv.SubAreaCode = 63901
                Case 0 To 17.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6420
                    rsrv.SubAreaCode = 64201
                Case 18 To 30.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6460
                    rsrv.SubAreaCode = 64601
                Case 31 To 49.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6470
                    rsrv.SubAreaCode = 64701
                Case 50 To 57.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6480
                    rsrv.SubAreaCode = 64801
                Case 58 To 60.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 7240
                    rsrv.SubAreaCode = 72401
                Case 61 To 65.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6490
                    rsrv.SubAreaCode = 64901
                Case 66 To 84.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 7250
                    rsrv.SubAreaCode = 72501
                Case 85 To 129.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 7260
                    rsrv.SubAreaCode = 72601
                Case 130 To 160.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001
                Case 161 To 167.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6690
                    rsrv.SubAreaCode = 66901
                Case 168 To 171.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001
                Case 172 To 177.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6690
                    rsrv.SubAreaCode = 66901
                Case Is >= 178
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001

            End Select

        End If

        ' Each call creates its own RegionCodes with New, so the result carries nothing over from
        ' an earlier call.
        Return rsrv

    End Function

    ''' <summary>
    ''' Same layout and code scheme as N705To710, but with different band edges. There is no 724
    ''' band here, so 59 to 65.99999 gives 649 in region 40. When GLRegions is True the codes follow the
    ''' same rule: times ten, and times one hundred plus one.
    ''' </summary>
    Private Function N710To715(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' As in N705To710, a Lon that matches no case leaves this object with whatever New
        ' RegionCodes gives it. That includes any value below -180.
        Dim rsrv As New RegionCodes

        ' When GLRegions is False, GeoAreaCode and SubAreaCode are the same three-digit value.
        If GLRegions = False Then

            ' The band edges here differ from N705To710 on both sides of zero. For example, Lon =
            ' -160 falls in -166 To -158.00001 and gives 675, while in N705To710 the same value
            ' gives 676.
            Select Case Lon


                Case -180 To -177.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670
                Case -177 To -166.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 672
                    rsrv.SubAreaCode = 672
                Case -166 To -158.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 675
                    rsrv.SubAreaCode = 675
                ' Code 676 covers only this four-degree band, and 675 sits on both sides of it.
                ' Lon = -156 gives 676, while -159 and -140 both give 675.
                Case -158 To -154.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 676
                    rsrv.SubAreaCode = 676
                Case -154 To -127.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 675
                    rsrv.SubAreaCode = 675
                ' This band starts at -127 rather than -130, because the 675 band above now
                ' reaches -127.00001. Lon = -128 gives 675 here, but 679 in N705To710.
                Case -127 To -90.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 679
                    rsrv.SubAreaCode = 679
                Case -90 To -71.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 682
                    rsrv.SubAreaCode = 682
                Case -71 To -56.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 681
                    rsrv.SubAreaCode = 681
                Case -56 To -40.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 680
                    rsrv.SubAreaCode = 680
                Case -40 To -20.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 636
                    rsrv.SubAreaCode = 636
                Case -20 To -0.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 639
                    rsrv.SubAreaCode = 639
                Case 0 To 19.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 642
                    rsrv.SubAreaCode = 642
                ' Code 647 is split in two by the 646 band from 23 to 28.99999. Lon = 21 gives
                ' 647, 25 gives 646, and 30 gives 647 again.
                Case 20 To 22.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 647
                    rsrv.SubAreaCode = 647
                Case 23 To 28.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 646
                    rsrv.SubAreaCode = 646
                Case 29 To 49.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 647
                    rsrv.SubAreaCode = 647
                ' The 648 band reaches 58.99999 here, so Lon = 58.5 gives region 40 with 648. In
                ' N705To710 the same value gives region 49 with 724.
                Case 50 To 58.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 648
                    rsrv.SubAreaCode = 648
                Case 59 To 65.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 649
                    rsrv.SubAreaCode = 649
                Case 66 To 84.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 725
                    rsrv.SubAreaCode = 725
                Case 85 To 129.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 726
                    rsrv.SubAreaCode = 726
                ' Two wide bands, 670 and then 669, replace the four alternating bands of
                ' N705To710. Lon = 170 gives 669 here, but 670 there.
                Case 130 To 158.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670
                Case 159 To 177.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 669
                    rsrv.SubAreaCode = 669
                ' As in N705To710, this case has no upper limit, so every Lon of 178 or more,
                ' above 180 too, gets region 42 and 670.
                Case Is >= 178
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 670
                    rsrv.SubAreaCode = 670
            End Select

        Else

            ' Must keep the same bounds and seismic regions as the GLRegions False branch of this
            ' method. For example, the split of 675 and 676 here gives 6750/67501 and 6760/67601.
            Select Case Lon

                Case -180 To -177.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001
                Case -177 To -166.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6720
                    rsrv.SubAreaCode = 67201
                Case -166 To -158.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6750
                    rsrv.SubAreaCode = 67501
                Case -158 To -154.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6760
                    rsrv.SubAreaCode = 67601
                Case -154 To -127.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6750
                    rsrv.SubAreaCode = 67501
                Case -127 To -90.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6790
                    rsrv.SubAreaCode = 67901
                Case -90 To -71.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6820
                    rsrv.SubAreaCode = 68201
                Case -71 To -56.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6810
                    rsrv.SubAreaCode = 68101
                Case -56 To -40.00001D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6800
                    rsrv.SubAreaCode = 68001
                Case -40 To -20.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6360
                    rsrv.SubAreaCode = 63601
                Case -20 To -0.00001D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6390
                    rsrv.SubAreaCode = 63901
                Case 0 To 19.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6420
                    rsrv.SubAreaCode = 64201
                ' Here, too, 6470 with 64701 appears in two separate bands around the 6460 band.
                ' This mirrors the 647 split in the branch above.
                Case 20 To 22.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6470
                    rsrv.SubAreaCode = 64701
                Case 23 To 28.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6460
                    rsrv.SubAreaCode = 64601
                Case 29 To 49.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6470
                    rsrv.SubAreaCode = 64701
                Case 50 To 58.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6480
                    rsrv.SubAreaCode = 64801
                Case 59 To 65.99999D
                    rsrv.SeismicRegion = 40
                    rsrv.GeoAreaCode = 6490
                    rsrv.SubAreaCode = 64901
                Case 66 To 84.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 7250
                    rsrv.SubAreaCode = 72501
                Case 85 To 129.99999D
                    rsrv.SeismicRegion = 49
                    rsrv.GeoAreaCode = 7260
                    rsrv.SubAreaCode = 72601
                Case 130 To 158.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001
                Case 159 To 177.99999D
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6690
                    rsrv.SubAreaCode = 66901
                ' The four-digit form of the unbounded top case, so any Lon of 178 or more gives
                ' 6700 and 67001.
                Case Is >= 178
                    rsrv.SeismicRegion = 42
                    rsrv.GeoAreaCode = 6700
                    rsrv.SubAreaCode = 67001
            End Select

        End If

        ' Returns the object built at the top of this method, with its codes set by at most one
        ' matching case.
        Return rsrv

    End Function

End Class
