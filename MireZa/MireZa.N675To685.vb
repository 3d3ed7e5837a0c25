' Maps a Decimal longitude to a RegionCodes result holding a seismic region number, a geographic
' area code and a sub-area code, using two functions that each hold their own table of longitude
' ranges. Each function builds a fresh RegionCodes, picks one of two parallel Select Case blocks
' by the GLRegions flag, and fills all three fields from the first Case whose inclusive range
' contains Lon. The functions share no state and need no call order; they differ in where the
' range bounds fall and in the set of ranges each table holds. Ranges run west to east from -180,
' and the last Case is open-ended, so longitudes past 180 still get codes.
Imports System.Math
Partial Public Class MireZa

#Region "RegionCodes"

    ''' <summary>
    ''' Returns the codes for one longitude in the band this function covers. With GLRegions False the
    ''' three-digit codes are set; with GLRegions True the extended codes are set. SeismicRegion is the
    ''' same in both modes. Both Select blocks use the same longitude bounds, so a bound moved in
    ''' one must be moved in the other or the two modes will disagree.
    ''' </summary>
    Private Function N675To680(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is made on each call, so no two calls share a result object, and every
        ' Case that matches sets all three fields.
        Dim r As New RegionCodes
        If Not GLRegions Then
            ' Select Case runs only the first Case whose range holds Lon; ranges include both
            ' ends, and each upper bound sits 0.00001 below the next lower bound, so a longitude
            ' given to five decimals lands in exactly one Case. Example: Lon = -172 fails -180 To
            ' -172.00001 and matches -172 To -170.00001, giving 42/672/672.
            Select Case Lon
                ' This range and the Is >= 178 Case at the end return the same codes, so the area
                ' they name spans the ±180 meridian: Lon = -175 and Lon = 179 both give
                ' 42/670/670.
                Case -180 To -172.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 670
                    r.SubAreaCode = 670
                Case -172 To -170.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 672
                    r.SubAreaCode = 672
                Case -170 To -166.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 673
                    r.SubAreaCode = 673
                Case -166 To -141.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 676
                    r.SubAreaCode = 676
                Case -141 To -136.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 677
                    r.SubAreaCode = 677
                Case -136 To -74.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                Case -74 To -63.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 682
                    r.SubAreaCode = 682
                ' The only Case in this block with SeismicRegion 34, while the ranges on both
                ' sides give 42; Lon = -60 gives 34/444/444.
                Case -63 To -54.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 444
                    r.SubAreaCode = 444
                Case -54 To -40.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -40 To -30.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 636
                    r.SubAreaCode = 636
                Case -30 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 637
                    r.SubAreaCode = 637
                ' This range includes zero, so Lon = 0 gives 40/642/642.
                Case -10 To 11.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                Case 12 To 16.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 646
                    r.SubAreaCode = 646
                ' The only SeismicRegion 36 range in this block; Lon = 20 gives 36/536/536.
                Case 17 To 23.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 536
                    r.SubAreaCode = 536
                Case 24 To 28.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 721
                    r.SubAreaCode = 721
                Case 29 To 29.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 723
                    r.SubAreaCode = 723
                Case 30 To 60.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 724
                    r.SubAreaCode = 724
                ' The only SeismicRegion 29 range in this block, sitting between two ranges with
                ' SeismicRegion 49; Lon = 65 gives 29/335/335.
                Case 61 To 67.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 335
                    r.SubAreaCode = 335
                Case 68 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 725
                    r.SubAreaCode = 725
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                Case 130 To 177.99999D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 671
                    r.SubAreaCode = 671
                ' Open-ended upper Case: any Lon of 178 or more, including values above 180,
                ' matches here, while at the lower end nothing below -180 has a Case.
                Case Is >= 178
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 670
                    r.SubAreaCode = 670
            End Select
        Else
            ' In every Case of this block, GeoAreaCode is the three-digit code from the block
            ' above times 10 and SubAreaCode is that code times 100 plus 1, so 670 becomes 6700
            ' and 67001; a code changed in one block needs the matching change in the other to
            ' keep that pairing.
            Select Case Lon
                Case -180 To -172.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6700
                    r.SubAreaCode = 67001
                Case -172 To -170.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6720
                    r.SubAreaCode = 67201
                Case -170 To -166.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6730
                    r.SubAreaCode = 67301
                Case -166 To -141.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6760
                    r.SubAreaCode = 67601
                Case -141 To -136.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6770
                    r.SubAreaCode = 67701
                Case -136 To -74.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -74 To -63.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6820
                    r.SubAreaCode = 68201
                ' Same range as the SeismicRegion 34 Case in the block above; Lon = -60 gives
                ' 34/4440/44401 here.
                Case -63 To -54.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4440
                    r.SubAreaCode = 44401
                Case -54 To -40.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -40 To -30.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6360
                    r.SubAreaCode = 63601
                Case -30 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6370
                    r.SubAreaCode = 63701
                Case -10 To 11.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 12 To 16.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6460
                    r.SubAreaCode = 64601
                Case 17 To 23.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 5360
                    r.SubAreaCode = 53601
                Case 24 To 28.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7210
                    r.SubAreaCode = 72101
                Case 29 To 29.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7230
                    r.SubAreaCode = 72301
                Case 30 To 60.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7240
                    r.SubAreaCode = 72401
                Case 61 To 67.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 3350
                    r.SubAreaCode = 33501
                Case 68 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7250
                    r.SubAreaCode = 72501
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                Case 130 To 177.99999D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6710
                    r.SubAreaCode = 67101
                ' Same codes as the first Case of this block, closing the range that wraps across
                ' ±180.
                Case Is >= 178
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6700
                    r.SubAreaCode = 67001
            End Select
        End If
        ' A Lon that matches no Case, such as one below -180, returns r with whatever values New
        ' RegionCodes gave it.
        Return r
    End Function

    ''' <summary>
    ''' Same layout and rules as N675To680, but with different bounds. GLRegions True selects the extended
    ''' codes, SeismicRegion does not depend on GLRegions, and both Select blocks must keep identical
    ''' bounds.
    ''' </summary>
    Private Function N680To685(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in N675To680, a fresh RegionCodes per call; a Lon below -180 matches no Case here
        ' either and leaves r as New made it.
        Dim r As New RegionCodes
        If Not GLRegions Then
            ' Most bounds differ from N675To680: the western 670 range ends at -176.00001 instead
            ' of -172.00001, there is no 673 range, and the 671 range stops at 157.99999, so the
            ' wrapped 670 area starts at 158. Example: Lon = 160 gives 42/670/670 here but
            ' 42/671/671 in N675To680.
            Select Case Lon
                Case -180 To -176.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 670
                    r.SubAreaCode = 670
                Case -176 To -167.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 672
                    r.SubAreaCode = 672
                Case -167 To -141.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 676
                    r.SubAreaCode = 676
                Case -141 To -136.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 677
                    r.SubAreaCode = 677
                Case -136 To -75.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                Case -75 To -65.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 682
                    r.SubAreaCode = 682
                Case -65 To -54.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 444
                    r.SubAreaCode = 444
                Case -54 To -40.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -40 To -25.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 636
                    r.SubAreaCode = 636
                Case -25 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 637
                    r.SubAreaCode = 637
                Case -10 To 11.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                Case 12 To 19.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 646
                    r.SubAreaCode = 646
                Case 20 To 21.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 536
                    r.SubAreaCode = 536
                Case 22 To 27.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 721
                    r.SubAreaCode = 721
                Case 28 To 29.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 723
                    r.SubAreaCode = 723
                ' Code 724 is split into two ranges around the 647 range, so Lon = 35 and Lon = 50
                ' both give 49/724/724 while Lon = 41 gives 40/647/647.
                Case 30 To 39.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 724
                    r.SubAreaCode = 724
                ' The only Case in either function with GeoAreaCode 647; in N675To680 the whole
                ' span 30 To 60.99999 is one 724 range.
                Case 40 To 42.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 647
                    r.SubAreaCode = 647
                Case 43 To 63.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 724
                    r.SubAreaCode = 724
                ' Narrower than the 61 To 67.99999 range in N675To680, so Lon = 62 gives
                ' 29/335/335 there but 49/724/724 here.
                Case 64 To 67.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 335
                    r.SubAreaCode = 335
                Case 68 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 725
                    r.SubAreaCode = 725
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                Case 130 To 157.99999D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 671
                    r.SubAreaCode = 671
                ' Open-ended: every Lon of 158 or more, including values above 180, maps to 670.
                Case Is >= 158
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 670
                    r.SubAreaCode = 670
            End Select
        Else
            ' Extended codes follow the same times-10 and times-100-plus-1 pattern as in
            ' N675To680, and every bound here matches the block above.
            Select Case Lon
                Case -180 To -176.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6700
                    r.SubAreaCode = 67001
                Case -176 To -167.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6720
                    r.SubAreaCode = 67201
                Case -167 To -141.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6760
                    r.SubAreaCode = 67601
                Case -141 To -136.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6770
                    r.SubAreaCode = 67701
                Case -136 To -75.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -75 To -65.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6820
                    r.SubAreaCode = 68201
                Case -65 To -54.00001D
                    r.SeismicRegion = 34
                    r.GeoAreaCode = 4440
                    r.SubAreaCode = 44401
                Case -54 To -40.00001D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -40 To -25.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6360
                    r.SubAreaCode = 63601
                Case -25 To -10.00001D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6370
                    r.SubAreaCode = 63701
                Case -10 To 11.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 12 To 19.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6460
                    r.SubAreaCode = 64601
                Case 20 To 21.99999D
                    r.SeismicRegion = 36
                    r.GeoAreaCode = 5360
                    r.SubAreaCode = 53601
                Case 22 To 27.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7210
                    r.SubAreaCode = 72101
                Case 28 To 29.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7230
                    r.SubAreaCode = 72301
                Case 30 To 39.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7240
                    r.SubAreaCode = 72401
                ' Extended form of 647 is 6470 and 64701; Lon = 41 gives 40/6470/64701.
                Case 40 To 42.99999D
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6470
                    r.SubAreaCode = 64701
                ' Repeats 7240 and 72401 from the range below 40, so both sides of the 647 range
                ' return the same extended codes, matching the two 724 ranges of the block above.
                Case 43 To 63.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7240
                    r.SubAreaCode = 72401
                Case 64 To 67.99999D
                    r.SeismicRegion = 29
                    r.GeoAreaCode = 3350
                    r.SubAreaCode = 33501
                Case 68 To 84.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7250
                    r.SubAreaCode = 72501
                Case 85 To 129.99999D
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                Case 130 To 157.99999D
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6710
                    r.SubAreaCode = 67101
                Case Is >= 158
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6700
                    r.SubAreaCode = 67001
            End Select
        End If
        ' With GLRegions True and Lon = 20.5 the result is 36/5360/53601, taken from the 20 To
        ' 21.99999 Case; with GLRegions False the same Lon gives 36/536/536.
        Return r
    End Function

#End Region
End Class
