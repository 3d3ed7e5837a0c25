' Maps a Decimal longitude Lon and a GLRegions flag to a RegionCodes value holding SeismicRegion,
' GeoAreaCode and SubAreaCode. Each function creates a new RegionCodes, picks one of two Select
' Case tables by GLRegions, fills the fields from the matching longitude range and returns it. No
' shared state is read or written, so the functions can be called in any order. The six functions
' hold only three distinct tables: S710to705 matches S705to700 case for case, S700to695 matches
' S695to690, and S690to685 matches S685to680. Editing one function of a pair leaves the other
' unchanged.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to seismic region, area code and sub-area code for this band.
    ''' Only Lon and GLRegions are read, so equal inputs always give equal results. The same SeismicRegion
    ''' is returned whether GLRegions is set or not; only the two area codes change.
    ''' </summary>
    Private Function S710to705(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        ' Fields are only assigned when a Case matches. A longitude below -180 matches no case and
        ' is returned exactly as New RegionCodes() left it.
        Dim result As New RegionCodes()
        ' With GLRegions off, GeoAreaCode and SubAreaCode are always equal three-digit codes.
        If Not GLRegions Then
            ' A range such as -180D To -141.00001D includes both of its ends, and the first
            ' matching Case wins. These ranges do not overlap, so reordering the cases would not
            ' change any result. For example, Lon = -141 is above -141.00001, so it skips the
            ' first case and lands in the second one with region 43.
            Select Case Lon
                Case -180D To -141.00001D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 728
                    result.SubAreaCode = 728
                    ' Exit Select only leaves the block early. A Visual Basic Select Case never
                    ' falls through to the next Case, so removing these lines would change
                    ' nothing.
                    Exit Select
                Case -141D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 155
                    result.SubAreaCode = 155
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                    Exit Select
                ' From -11 up to 161.99999 is one wide case, so Lon = 0 and Lon = 100 both give
                ' region 50 with code 729.
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                ' Lon = 165.5 lands here and gives region 50 with code 727. Lon = 168 moves to the
                ' next case and gives region 45 with code 702.
                Case 162D To 167.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 727
                    result.SubAreaCode = 727
                    Exit Select
                Case 168D To 170.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 702
                    result.SubAreaCode = 702
                    Exit Select
                ' This case has no upper bound, so Lon = 175 and any value above 180 give region
                ' 50 with code 728. That is the same result as the first case, so both ends of the
                ' longitude range share these codes.
                Case Is >= 171D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 728
                    result.SubAreaCode = 728
                    Exit Select
            End Select
        Else
            ' The detailed codes come from the basic ones. GeoAreaCode is the basic code times 10
            ' and SubAreaCode is the basic code times 100 plus 1; for example, 728 gives 7280 and
            ' 72801. Every case below follows this rule, so keep it when adding or moving a
            ' boundary. The boundaries must match the GLRegions-off branch case for case.
            Select Case Lon
                ' For Lon = -150 this branch gives GeoAreaCode 7280 and SubAreaCode 72801, where
                ' the GLRegions-off branch gives 728 for both; SeismicRegion is 50 either way.
                Case -180D To -141.00001D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7280
                    result.SubAreaCode = 72801
                    Exit Select
                Case -141D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1550
                    result.SubAreaCode = 15501
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case 162D To 167.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7270
                    result.SubAreaCode = 72701
                    Exit Select
                Case 168D To 170.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7020
                    result.SubAreaCode = 70201
                    Exit Select
                ' Like the off branch, this open-ended case and the first case give the same
                ' codes, 7280 and 72801.
                Case Is >= 171D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7280
                    result.SubAreaCode = 72801
                    Exit Select
            End Select
        End If
        ' The caller always gets a new RegionCodes, even when no case matched.
        Return result
    End Function

    ''' <summary>
    ''' Returns exactly what S710to705 returns for every Lon and GLRegions, because both branches
    ''' have the same boundaries, regions and codes case for case.
    ''' </summary>
    Private Function S705to700(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes()

        If Not GLRegions Then
            ' There is no Case Else, so a Lon below -180 matches nothing and result keeps the
            ' values its constructor gave it.
            Select Case Lon
                Case -180D To -141.00001D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 728
                    result.SubAreaCode = 728
                    Exit Select
                Case -141D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 155
                    result.SubAreaCode = 155
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                Case 162D To 167.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 727
                    result.SubAreaCode = 727
                    Exit Select
                Case 168D To 170.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 702
                    result.SubAreaCode = 702
                    Exit Select
                Case Is >= 171D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 728
                    result.SubAreaCode = 728
                    Exit Select
            End Select
        Else
            ' The detailed codes follow the same rule as in S710to705: the basic code times 10,
            ' then times 100 plus 1. For example, 155 becomes 1550 and 15501.
            Select Case Lon
                Case -180D To -141.00001D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7280
                    result.SubAreaCode = 72801
                    Exit Select
                Case -141D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1550
                    result.SubAreaCode = 15501
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case 162D To 167.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7270
                    result.SubAreaCode = 72701
                    Exit Select
                Case 168D To 170.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7020
                    result.SubAreaCode = 70201
                    Exit Select
                Case Is >= 171D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7280
                    result.SubAreaCode = 72801
                    Exit Select
            End Select
        End If
        Return result
    End Function

    ''' <summary>
    ''' Differs from S705to700 at the western and eastern ends. Here the western split is at -162
    ''' instead of -141, and everything from 162 up is a single case. For example, Lon = -150 gives
    ''' region 50, code 728 in S705to700 but region 43, code 692 here. Likewise, Lon = 175 gives
    ''' 50/728 there but 45/702 here.
    ''' </summary>
    Private Function S700to695(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes()

        If Not GLRegions Then
            Select Case Lon
                ' This is the only case in the table that yields code 691. It shares region 43
                ' with the next case, so SeismicRegion alone does not tell the two cases apart.
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 155
                    result.SubAreaCode = 155
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                ' Case Is >= 162D covers the ground of both the 162 to 170.99999 case and the
                ' 171-and-up case of the S705to700 table. So Lon = 165 gives region 45 here,
                ' instead of region 50 there.
                Case Is >= 162D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 702
                    result.SubAreaCode = 702
                    Exit Select
            End Select
        Else
            ' The detailed codes follow the same rule: 691 becomes 6910 and 69101, and 702 becomes
            ' 7020 and 70201.
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1550
                    result.SubAreaCode = 15501
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case Is >= 162D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7020
                    result.SubAreaCode = 70201
                    Exit Select
            End Select
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same table as S700to695, with every boundary, region and code equal in both branches, so
    ''' both functions return the same RegionCodes for any input.
    ''' </summary>
    Private Function S695to690(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes()

        If Not GLRegions Then
            ' SeismicRegion depends only on which Case is chosen, never on GLRegions. The off and
            ' on branches here both list regions 43, 43, 10, 10, 50 and 45 in the same order.
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 155
                    result.SubAreaCode = 155
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                ' This case has no upper limit, so Lon = 180 and any larger value also match it.
                Case Is >= 162D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 702
                    result.SubAreaCode = 702
                    Exit Select
            End Select
        Else
            ' Keep the six boundaries here equal to the off branch above. If a Lon changed case in
            ' only one branch, its SeismicRegion would then depend on GLRegions.
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1550
                    result.SubAreaCode = 15501
                    Exit Select
                Case -60D To -11.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                    Exit Select
                Case -11D To 161.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case Is >= 162D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7020
                    result.SubAreaCode = 70201
                    Exit Select
            End Select
        End If
        Return result
    End Function

    ''' <summary>
    ''' Splits the longitudes more finely than S695to690 does. Code 156 now ends at -5.00001 instead
    ''' of -11.00001. Between -5 and 155.99999, five cases alternate among codes 414, 425 and 729.
    ''' Code 702 starts at 156 rather than 162.
    ''' </summary>
    Private Function S690to685(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes()
        If Not GLRegions Then
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 155
                    result.SubAreaCode = 155
                    Exit Select
                ' Lon = -8 falls in this case and gives region 10 with code 156. In S695to690 the
                ' same Lon falls in the case starting at -11 and gives region 50 with code 729.
                Case -60D To -5.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                    Exit Select
                Case -5D To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 414
                    result.SubAreaCode = 414
                    Exit Select
                ' Region 33 with code 425 appears in two separate cases, 20 to 32.99999 and 36 to
                ' 38.99999, with a region 50, code 729 case between them. For example, Lon = 30
                ' and Lon = 37 both give 33/425, while Lon = 34 gives 50/729.
                Case 20D To 32.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                    Exit Select
                Case 33D To 35.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                Case 36D To 38.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                    Exit Select
                ' Code 729 also appears twice, at 33 to 35.99999 and in this case. For example,
                ' Lon = 100 gives region 50 with code 729.
                Case 39D To 155.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                Case Is >= 156D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 702
                    result.SubAreaCode = 702
                    Exit Select
            End Select
        Else
            ' Codes 414 and 425 follow the same detailed rule: 414 becomes 4140 and 41401, and 425
            ' becomes 4250 and 42501.
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1550
                    result.SubAreaCode = 15501
                    Exit Select
                Case -60D To -5.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                    Exit Select
                Case -5D To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4140
                    result.SubAreaCode = 41401
                    Exit Select
                Case 20D To 32.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                    Exit Select
                Case 33D To 35.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case 36D To 38.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                    Exit Select
                Case 39D To 155.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case Is >= 156D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7020
                    result.SubAreaCode = 70201
                    Exit Select
            End Select
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same table as S690to685, case for case and in both branches, so the two functions return
    ''' equal results for equal inputs.
    ''' </summary>
    Private Function S685to680(ByVal Lon As [Decimal], ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes()
        If Not GLRegions Then
            ' Each case ends one hundred-thousandth below where the next case starts. For example,
            ' Lon = 19.99999 gives region 32 with code 414, while Lon = 20 moves to region 33 with
            ' code 425.
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 155
                    result.SubAreaCode = 155
                    Exit Select
                Case -60D To -5.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                    Exit Select
                Case -5D To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 414
                    result.SubAreaCode = 414
                    Exit Select
                Case 20D To 32.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                    Exit Select
                Case 33D To 35.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                Case 36D To 38.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                    Exit Select
                Case 39D To 155.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 729
                    result.SubAreaCode = 729
                    Exit Select
                ' Lon = 156 is the lowest value in this table that reaches region 45 with code
                ' 702.
                Case Is >= 156D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 702
                    result.SubAreaCode = 702
                    Exit Select
            End Select
        Else
            ' With GLRegions set, Lon = 37 gives region 33, GeoAreaCode 4250 and SubAreaCode
            ' 42501, the same region as in the off branch.
            Select Case Lon
                Case -180D To -162.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                    Exit Select
                Case -162D To -76.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                    Exit Select
                Case -76D To -60.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1550
                    result.SubAreaCode = 15501
                    Exit Select
                Case -60D To -5.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                    Exit Select
                Case -5D To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4140
                    result.SubAreaCode = 41401
                    Exit Select
                Case 20D To 32.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                    Exit Select
                Case 33D To 35.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case 36D To 38.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                    Exit Select
                Case 39D To 155.99999D
                    result.SeismicRegion = 50
                    result.GeoAreaCode = 7290
                    result.SubAreaCode = 72901
                    Exit Select
                Case Is >= 156D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7020
                    result.SubAreaCode = 70201
                    Exit Select
            End Select
        End If
        Return result
    End Function

End Class
