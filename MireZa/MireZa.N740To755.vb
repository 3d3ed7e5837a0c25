' Looks up a seismic region, a geographic area code and a sub-area code for a longitude in
' degrees, using three private functions that each hold one fixed table of longitude bands and
' share no state. Each function floors Lon to five decimal places, then runs a Select Case over
' contiguous inclusive ranges from -180 upward, ending in an open case for 155 and above.
' GLRegions picks one of two parallel tables with the same band limits and the same SeismicRegion
' per band. In every extended entry, GeoAreaCode is the standard code times 10 and SubAreaCode is
' the standard code times 100 plus 1. N740To745 and N745To750 hold identical tables, while
' N750To755 moves several limits and never returns region 49.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, geographic area code and sub-area code for
    ''' one latitude band. When GLRegions is False it returns the standard codes, and when True the
    ''' extended codes. Each call builds a new RegionCodes, so callers do not share one instance.
    ''' </summary>
    Private Function N740To745(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' One instance serves both branches and the no-match case, so there is a single Return at
        ' the end.
        Dim aRSRV As New RegionCodes
        ' Round Lon down to five decimal places so that no value lies between a case's upper
        ' bound and the next case's lower bound. This never moves Lon across a whole degree.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' In the standard table, GeoAreaCode and SubAreaCode are equal in every band.
        If Not GLRegions Then
            ' Select Case takes the first case whose inclusive range holds Lon. After flooring,
            ' Lon is a multiple of 0.00001, and each upper bound sits exactly 0.00001 below the
            ' next lower bound. So from -180 upward, every value matches exactly one case.
            Select Case Lon
                ' Nothing below -180 matches. For example, -180.000001 floors to -180.00001, fails
                ' every case and comes back unassigned.
                Case -180 To -166.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 669
                    aRSRV.SubAreaCode = 669
                Case -166 To -125.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 675
                    aRSRV.SubAreaCode = 675
                Case -125 To -116.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 679
                    aRSRV.SubAreaCode = 679
                Case -116 To -79.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 678
                    aRSRV.SubAreaCode = 678
                Case -79 To -58.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 681
                    aRSRV.SubAreaCode = 681
                Case -58 To -40.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 680
                    aRSRV.SubAreaCode = 680
                Case -40 To -17.00001D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 636
                    aRSRV.SubAreaCode = 636
                ' The only band that spans zero. For example, 9.999995 floors to 9.99999 and stays
                ' here, while 10 exactly moves to the 642 band.
                Case -17 To 9.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 640
                    aRSRV.SubAreaCode = 640
                Case 10 To 19.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 642
                    aRSRV.SubAreaCode = 642
                Case 20 To 51.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 647
                    aRSRV.SubAreaCode = 647
                Case 52 To 61.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 648
                    aRSRV.SubAreaCode = 648
                Case 62 To 78.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 649
                    aRSRV.SubAreaCode = 649
                Case 79 To 84.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 650
                    aRSRV.SubAreaCode = 650
                ' Code 653 comes from two separate bands, 85 to 88 and 110 to 130, with the 88 to
                ' 110 band between them. Changing the codes for that area means editing both
                ' cases.
                Case 85 To 87.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 653
                    aRSRV.SubAreaCode = 653
                ' The only band in this table with SeismicRegion 49. For example, Lon 100 returns
                ' 49, 726, 726, while N750To755 returns 40, 653, 653 for the same longitude.
                Case 88 To 109.99999D
                    aRSRV.SeismicRegion = 49
                    aRSRV.GeoAreaCode = 726
                    aRSRV.SubAreaCode = 726
                Case 110 To 129.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 653
                    aRSRV.SubAreaCode = 653
                Case 130 To 134.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 655
                    aRSRV.SubAreaCode = 655
                Case 135 To 154.99999D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 668
                    aRSRV.SubAreaCode = 668
                ' This case has no upper limit, so 180 and any larger value, such as 200, gets 42
                ' and 669 without being wrapped into -180 to 180. Its codes equal those of the
                ' -180 band, so the two halves of the band across the 180 degree line must be kept
                ' in step.
                Case Is >= 155
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 669
                    aRSRV.SubAreaCode = 669
            End Select
        Else
            ' Same limits and seismic regions as the standard table, with derived codes. For
            ' example, the standard 675 becomes GeoAreaCode 6750 and SubAreaCode 67501.
            Select Case Lon
                ' As in the standard table, nothing below -180 matches, so such a Lon also returns
                ' an unassigned RegionCodes when GLRegions is True.
                Case -180 To -166.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6690
                    aRSRV.SubAreaCode = 66901
                Case -166 To -125.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6750
                    aRSRV.SubAreaCode = 67501
                Case -125 To -116.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6790
                    aRSRV.SubAreaCode = 67901
                Case -116 To -79.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6780
                    aRSRV.SubAreaCode = 67801
                Case -79 To -58.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6810
                    aRSRV.SubAreaCode = 68101
                Case -58 To -40.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6800
                    aRSRV.SubAreaCode = 68001
                Case -40 To -17.00001D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6360
                    aRSRV.SubAreaCode = 63601
                Case -17 To 9.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6400
                    aRSRV.SubAreaCode = 64001
                Case 10 To 19.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6420
                    aRSRV.SubAreaCode = 64201
                Case 20 To 51.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6470
                    aRSRV.SubAreaCode = 64701
                Case 52 To 61.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6480
                    aRSRV.SubAreaCode = 64801
                Case 62 To 78.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6490
                    aRSRV.SubAreaCode = 64901
                Case 79 To 84.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6500
                    aRSRV.SubAreaCode = 65001
                Case 85 To 87.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6530
                    aRSRV.SubAreaCode = 65301

                ' The extended form of region 49 and code 726: 726 times 10 gives 7260, and 726
                ' times 100 plus 1 gives 72601.
                Case 88 To 109.99999D
                    aRSRV.SeismicRegion = 49
                    aRSRV.GeoAreaCode = 7260
                    aRSRV.SubAreaCode = 72601

                ' Repeats the 85 to 88 entry, so both extended 653 bands must change together,
                ' just as in the standard table.
                Case 110 To 129.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6530
                    aRSRV.SubAreaCode = 65301

                Case 130 To 134.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6550
                    aRSRV.SubAreaCode = 65501
                Case 135 To 154.99999D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6680
                    aRSRV.SubAreaCode = 66801
                ' Open-ended like the standard table's last case, and matching the -180 band's
                ' extended codes 6690 and 66901.
                Case Is >= 155
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6690
                    aRSRV.SubAreaCode = 66901
            End Select
        End If
        ' If Lon matches no case, no field is assigned and the RegionCodes is returned as its constructor
        ' left it.
        Return aRSRV
    End Function

    ''' <summary>
    ''' Every band limit and code here is identical to N740To745, in both GLRegions branches.
    ''' </summary>
    Private Function N745To750(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in N740To745, a fresh instance is returned, and it is left unassigned for any Lon
        ' below -180.
        Dim aRSRV As New RegionCodes
        ' Same five-place floor as N740To745. The two functions stay identical only if this step
        ' and every band limit are changed in both.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        If Not GLRegions Then
            ' Cases, limits and codes follow N740To745 line for line. For example, -59 gives 42,
            ' 680, 680 here, while N750To755 gives 681 for the same value.
            Select Case Lon
                Case -180 To -166.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 669
                    aRSRV.SubAreaCode = 669
                Case -166 To -125.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 675
                    aRSRV.SubAreaCode = 675
                Case -125 To -116.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 679
                    aRSRV.SubAreaCode = 679
                Case -116 To -79.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 678
                    aRSRV.SubAreaCode = 678
                Case -79 To -58.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 681
                    aRSRV.SubAreaCode = 681
                Case -58 To -40.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 680
                    aRSRV.SubAreaCode = 680
                Case -40 To -17.00001D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 636
                    aRSRV.SubAreaCode = 636
                Case -17 To 9.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 640
                    aRSRV.SubAreaCode = 640
                Case 10 To 19.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 642
                    aRSRV.SubAreaCode = 642
                Case 20 To 51.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 647
                    aRSRV.SubAreaCode = 647
                Case 52 To 61.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 648
                    aRSRV.SubAreaCode = 648
                Case 62 To 78.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 649
                    aRSRV.SubAreaCode = 649
                Case 79 To 84.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 650
                    aRSRV.SubAreaCode = 650
                Case 85 To 87.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 653
                    aRSRV.SubAreaCode = 653
                ' Region 49 with code 726 appears here as in N740To745, so Lon 100 returns 49,
                ' 726, 726.
                Case 88 To 109.99999D
                    aRSRV.SeismicRegion = 49
                    aRSRV.GeoAreaCode = 726
                    aRSRV.SubAreaCode = 726
                Case 110 To 129.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 653
                    aRSRV.SubAreaCode = 653
                Case 130 To 134.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 655
                    aRSRV.SubAreaCode = 655
                Case 135 To 154.99999D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 668
                    aRSRV.SubAreaCode = 668
                ' No upper limit, so any value of 155 or more, including values past 180, gets 42
                ' and 669.
                Case Is >= 155
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 669
                    aRSRV.SubAreaCode = 669
            End Select
        Else
            ' Extended codes follow the same times 10 and times 100 plus 1 rule. For example, 640
            ' becomes 6400 and 64001.
            Select Case Lon
                Case -180 To -166.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6690
                    aRSRV.SubAreaCode = 66901
                Case -166 To -125.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6750
                    aRSRV.SubAreaCode = 67501
                Case -125 To -116.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6790
                    aRSRV.SubAreaCode = 67901
                Case -116 To -79.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6780
                    aRSRV.SubAreaCode = 67801
                Case -79 To -58.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6810
                    aRSRV.SubAreaCode = 68101
                Case -58 To -40.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6800
                    aRSRV.SubAreaCode = 68001
                Case -40 To -17.00001D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6360
                    aRSRV.SubAreaCode = 63601
                Case -17 To 9.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6400
                    aRSRV.SubAreaCode = 64001
                Case 10 To 19.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6420
                    aRSRV.SubAreaCode = 64201
                Case 20 To 51.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6470
                    aRSRV.SubAreaCode = 64701
                Case 52 To 61.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6480
                    aRSRV.SubAreaCode = 64801
                Case 62 To 78.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6490
                    aRSRV.SubAreaCode = 64901
                Case 79 To 84.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6500
                    aRSRV.SubAreaCode = 65001
                Case 85 To 87.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6530
                    aRSRV.SubAreaCode = 65301
                Case 88 To 109.99999D
                    aRSRV.SeismicRegion = 49
                    aRSRV.GeoAreaCode = 7260
                    aRSRV.SubAreaCode = 72601

                Case 110 To 129.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6530
                    aRSRV.SubAreaCode = 65301

                Case 130 To 134.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6550
                    aRSRV.SubAreaCode = 65501
                Case 135 To 154.99999D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6680
                    aRSRV.SubAreaCode = 66801
                ' Same as the standard branch's last case, giving the -180 band's extended codes.
                Case Is >= 155
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6690
                    aRSRV.SubAreaCode = 66901
            End Select
        End If
        ' Returns the shared instance, whose fields are assigned only when a case matched.
        Return aRSRV
    End Function

    ''' <summary>
    ''' Same lookup as the two functions above, with a different table. The 679 band merges into
    ''' 678, the 681 and 680 boundary moves from -58 to -60, 642 is replaced by 643, the eastern
    ''' limits shift, and the 85 to 116 span is a single 653 band. As a result, SeismicRegion 49 and
    ''' code 726 are never returned. As above, a new RegionCodes is built per call and left
    ''' unassigned for any Lon below -180.
    ''' </summary>
    Private Function N750To755(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim aRSRV As New RegionCodes
        ' Same five-place floor as above. For example, 115.999995 floors to 115.99999 and stays in
        ' the 653 band, while 116 exactly moves to 655.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        If Not GLRegions Then
            Select Case Lon
                Case -180 To -166.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 669
                    aRSRV.SubAreaCode = 669
                Case -166 To -125.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 675
                    aRSRV.SubAreaCode = 675
                ' One band from -125 to -79 gives 678, so a Lon such as -120, which gets 679 in
                ' the other two functions, gets 678 here.
                Case -125 To -79.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 678
                    aRSRV.SubAreaCode = 678
                ' This band ends at -60.00001 instead of -58.00001. For example, -59 returns 681
                ' here and 680 in the other functions.
                Case -79 To -60.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 681
                    aRSRV.SubAreaCode = 681
                Case -60 To -40.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 680
                    aRSRV.SubAreaCode = 680
                Case -40 To -17.00001D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 636
                    aRSRV.SubAreaCode = 636
                Case -17 To 9.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 640
                    aRSRV.SubAreaCode = 640
                ' Code 643 appears only in this function. Lon 15 returns 643 here and 642 in the
                ' other two.
                Case 10 To 24.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 643
                    aRSRV.SubAreaCode = 643

                ' Limits here are 25, 54, 67 and 81, against 20, 52, 62 and 79 elsewhere. For
                ' example, Lon 22 returns 647 in the other functions but 643 here, because it
                ' still lies in the 10 to 25 band.
                Case 25 To 53.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 647
                    aRSRV.SubAreaCode = 647
                Case 54 To 66.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 648
                    aRSRV.SubAreaCode = 648
                Case 67 To 80.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 649
                    aRSRV.SubAreaCode = 649
                Case 81 To 84.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 650
                    aRSRV.SubAreaCode = 650

                ' A single 653 band covers 85 to 116 with SeismicRegion 40. Lon 100 therefore
                ' returns 40, 653, 653, not the region 49 result the other two functions give.
                Case 85 To 115.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 653
                    aRSRV.SubAreaCode = 653

                ' Starts at 116 instead of 130. For example, Lon 120 returns 655 here and 653 in
                ' the other functions.
                Case 116 To 134.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 655
                    aRSRV.SubAreaCode = 655

                Case 135 To 154.99999D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 668
                    aRSRV.SubAreaCode = 668
                ' Open-ended like the other tables, so any value of 155 or more, including values
                ' beyond 180, returns 42 and 669.
                Case Is >= 155
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 669
                    aRSRV.SubAreaCode = 669
            End Select
        Else
            ' The extended branch mirrors the standard limits of this function exactly. Only the
            ' codes change, following the times 10 and times 100 plus 1 rule.
            Select Case Lon
                Case -180 To -166.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6690
                    aRSRV.SubAreaCode = 66901
                Case -166 To -125.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6750
                    aRSRV.SubAreaCode = 67501
                Case -125 To -79.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6780
                    aRSRV.SubAreaCode = 67801
                Case -79 To -60.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6810
                    aRSRV.SubAreaCode = 68101
                Case -60 To -40.00001D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6800
                    aRSRV.SubAreaCode = 68001
                Case -40 To -17.00001D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6360
                    aRSRV.SubAreaCode = 63601
                Case -17 To 9.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6400
                    aRSRV.SubAreaCode = 64001
                ' The extended form of 643 follows the same rule, giving 6430 and 64301.
                Case 10 To 24.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6430
                    aRSRV.SubAreaCode = 64301

                Case 25 To 53.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6470
                    aRSRV.SubAreaCode = 64701
                Case 54 To 66.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6480
                    aRSRV.SubAreaCode = 64801
                Case 67 To 80.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6490
                    aRSRV.SubAreaCode = 64901
                Case 81 To 84.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6500
                    aRSRV.SubAreaCode = 65001

                ' The extended counterpart of the single 85 to 116 band. Both branches must keep
                ' the 116 limit in step.
                Case 85 To 115.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6530
                    aRSRV.SubAreaCode = 65301

                Case 116 To 134.99999D
                    aRSRV.SeismicRegion = 40
                    aRSRV.GeoAreaCode = 6550
                    aRSRV.SubAreaCode = 65501

                Case 135 To 154.99999D
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6680
                    aRSRV.SubAreaCode = 66801
                Case Is >= 155
                    aRSRV.SeismicRegion = 42
                    aRSRV.GeoAreaCode = 6690
                    aRSRV.SubAreaCode = 66901
            End Select
        End If
        ' No field is assigned when Lon is below -180, matching the other two functions.
        Return aRSRV
    End Function

End Class
