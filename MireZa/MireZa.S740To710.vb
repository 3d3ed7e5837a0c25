Option Strict Off

Partial Public Class MireZa
    ''' <summary>
    ''' Classifies a longitude in degrees for this band and returns a new RegionCodes. Its tables match
    ''' those of S735to730 exactly, so an edit here usually belongs in both.
    ''' </summary>
    Private Function S740to735(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before the Select so that a longitude that matches no case still returns an
        ' RegionCodes, with its fields at their defaults.
        S740to735 = New RegionCodes
        ' Both branches use the same breakpoints and differ only in their codes. A boundary moved
        ' in one branch has to be moved in the other as well.
        If Not GLRegions Then
            ' Each range ends 0.00001 below where the next one starts. A longitude with more than
            ' five decimal places, such as -141.000005, falls between two cases and matches none.
            ' A value below -180 also matches none.
            Select Case Lon
                ' This range and the last case both give area 728, which covers both sides of the
                ' 180 degree meridian.
                Case -180D To -141.00001D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 728 : S740to735.SubAreaCode = 728
                ' Area 692 is split in this band. It appears here and again from -120 to -103,
                ' with 729 between the two spans.
                Case -141D To -129.00001D : S740to735.SeismicRegion = 43 : S740to735.GeoAreaCode = 692 : S740to735.SubAreaCode = 692
                ' In this branch SubAreaCode equals GeoAreaCode on every row, so the two fields
                ' only differ when GLRegions is True. For example, Lon -125 lies between -129 and
                ' -120.00001 and gets region 50 with 729 in both code fields.
                Case -129D To -120.00001D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 729 : S740to735.SubAreaCode = 729
                ' The lower bound is inclusive, so Lon -120 exactly lands here as 692 and not in
                ' the 729 row above. Lon -110 also gives region 43 and 692.
                Case -120D To -103.00001D : S740to735.SeismicRegion = 43 : S740to735.GeoAreaCode = 692 : S740to735.SubAreaCode = 692
                ' This 729 span reaches up to -71.00001. Lon -71 itself starts the 155 row below,
                ' and -90 stays here as 729.
                Case -103D To -71.00001D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 729 : S740to735.SubAreaCode = 729
                ' In every table, 155 and 157 go with region 10, 692 with region 43, and 727, 728
                ' and 729 with region 50. An edited row should keep that pairing.
                Case -71D To -60.00001D : S740to735.SeismicRegion = 10 : S740to735.GeoAreaCode = 155 : S740to735.SubAreaCode = 155
                ' Area 157 stops at -21.00001, so Lon -21 exactly is 729 while -21.5 is 157. The
                ' later bands move this boundary east.
                Case -60D To -21.00001D : S740to735.SeismicRegion = 10 : S740to735.GeoAreaCode = 157 : S740to735.SubAreaCode = 157
                ' This row is the widest one in the table. Lon 0 and Lon 100 both end here with
                ' region 50 and 729.
                Case -21D To 158.99999D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 729 : S740to735.SubAreaCode = 729
                ' Lon 165 gives 727. Lon 170 skips this row, because its upper end is 169.99999,
                ' and is taken by the open case that follows.
                Case 159D To 169.99999D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 727 : S740to735.SubAreaCode = 727
                ' This case has no upper bound, so a longitude above 180 is classed as 728 instead
                ' of being left unmatched.
                Case Is >= 170D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 728 : S740to735.SubAreaCode = 728
            End Select
        Else
            ' Finer numbering: GeoAreaCode is the standard code times ten, and SubAreaCode appends
            ' a 1 to that. For example, 728 becomes 7280 and 72801.
            Select Case Lon
                ' SeismicRegion is not scaled in this branch and keeps the same value as the
                ' matching standard row. Lon -150 with GLRegions True gives region 50, GeoAreaCode
                ' 7280 and SubAreaCode 72801.
                Case -180D To -141.00001D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 7280 : S740to735.SubAreaCode = 72801
                ' Lon -135 gives region 43, 6920 and 69201. On each row SubAreaCode is GeoAreaCode
                ' times ten plus one.
                Case -141D To -129.00001D : S740to735.SeismicRegion = 43 : S740to735.GeoAreaCode = 6920 : S740to735.SubAreaCode = 69201
                Case -129D To -120.00001D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 7290 : S740to735.SubAreaCode = 72901
                ' This is the second 692 span, as in the standard branch. Lon -110 again gives
                ' 6920 and 69201.
                Case -120D To -103.00001D : S740to735.SeismicRegion = 43 : S740to735.GeoAreaCode = 6920 : S740to735.SubAreaCode = 69201
                Case -103D To -71.00001D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 7290 : S740to735.SubAreaCode = 72901
                ' Lon -65 with GLRegions True gives region 10, 1550 and 15501. With GLRegions
                ' False the same value gives 155 twice.
                Case -71D To -60.00001D : S740to735.SeismicRegion = 10 : S740to735.GeoAreaCode = 1550 : S740to735.SubAreaCode = 15501
                Case -60D To -21.00001D : S740to735.SeismicRegion = 10 : S740to735.GeoAreaCode = 1570 : S740to735.SubAreaCode = 15701
                Case -21D To 158.99999D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 7290 : S740to735.SubAreaCode = 72901
                Case 159D To 169.99999D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 7270 : S740to735.SubAreaCode = 72701
                ' As in the standard branch, this case has no upper limit. A longitude such as 185
                ' is therefore returned as 7280 and 72801 instead of the defaults.
                Case Is >= 170D : S740to735.SeismicRegion = 50 : S740to735.GeoAreaCode = 7280 : S740to735.SubAreaCode = 72801
            End Select
        End If
    End Function

    ''' <summary>
    ''' Same breakpoints and codes as S740to735 in both branches.
    ''' </summary>
    Private Function S735to730(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The object is created before the Select, so an unmatched longitude returns default
        ' fields, exactly as in S740to735. Any given longitude yields identical field values from
        ' both functions.
        S735to730 = New RegionCodes
        If Not GLRegions Then
            Select Case Lon
                ' Rows are kept in the same order as in S740to735, so the two tables can be
                ' compared row by row when one of them is edited.
                Case -180D To -141.00001D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 728 : S735to730.SubAreaCode = 728
                Case -141D To -129.00001D : S735to730.SeismicRegion = 43 : S735to730.GeoAreaCode = 692 : S735to730.SubAreaCode = 692
                Case -129D To -120.00001D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 729 : S735to730.SubAreaCode = 729
                ' Lon -110 gives 692 here, the same as in S740to735. That agreement holds for each
                ' row of this table.
                Case -120D To -103.00001D : S735to730.SeismicRegion = 43 : S735to730.GeoAreaCode = 692 : S735to730.SubAreaCode = 692
                Case -103D To -71.00001D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 729 : S735to730.SubAreaCode = 729
                Case -71D To -60.00001D : S735to730.SeismicRegion = 10 : S735to730.GeoAreaCode = 155 : S735to730.SubAreaCode = 155
                Case -60D To -21.00001D : S735to730.SeismicRegion = 10 : S735to730.GeoAreaCode = 157 : S735to730.SubAreaCode = 157
                ' Lon -21 exactly is 729 and Lon -21.5 is 157, matching S740to735 at this
                ' boundary.
                Case -21D To 158.99999D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 729 : S735to730.SubAreaCode = 729
                Case 159D To 169.99999D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 727 : S735to730.SubAreaCode = 727
                ' The threshold here is 170, the same as in S740to735. S730to725 and S725to720
                ' start this 728 row at 171 instead.
                Case Is >= 170D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 728 : S735to730.SubAreaCode = 728
            End Select
        Else
            ' The GL codes follow the times-ten rule. For example, Lon 165 gives region 50, 7270
            ' and 72701.
            Select Case Lon
                Case -180D To -141.00001D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 7280 : S735to730.SubAreaCode = 72801
                Case -141D To -129.00001D : S735to730.SeismicRegion = 43 : S735to730.GeoAreaCode = 6920 : S735to730.SubAreaCode = 69201
                Case -129D To -120.00001D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 7290 : S735to730.SubAreaCode = 72901
                Case -120D To -103.00001D : S735to730.SeismicRegion = 43 : S735to730.GeoAreaCode = 6920 : S735to730.SubAreaCode = 69201
                Case -103D To -71.00001D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 7290 : S735to730.SubAreaCode = 72901
                ' Lon -65 yields 1550 and 15501, the same as row for row in S740to735.
                Case -71D To -60.00001D : S735to730.SeismicRegion = 10 : S735to730.GeoAreaCode = 1550 : S735to730.SubAreaCode = 15501
                Case -60D To -21.00001D : S735to730.SeismicRegion = 10 : S735to730.GeoAreaCode = 1570 : S735to730.SubAreaCode = 15701
                Case -21D To 158.99999D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 7290 : S735to730.SubAreaCode = 72901
                Case 159D To 169.99999D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 7270 : S735to730.SubAreaCode = 72701
                Case Is >= 170D : S735to730.SeismicRegion = 50 : S735to730.GeoAreaCode = 7280 : S735to730.SubAreaCode = 72801
            End Select
        End If
    End Function

    ''' <summary>
    ''' In this band, 692 spans -141 to -103 and again -95 to -76, with 729 between. Area 155 now
    ''' starts at -76 instead of -71, and 157 ends at -19.
    ''' </summary>
    Private Function S730to725(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created first so that a longitude outside every case, such as -180.5, still returns a
        ' RegionCodes with default fields.
        S730to725 = New RegionCodes
        If Not GLRegions Then
            Select Case Lon
                Case -180D To -141.00001D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 728 : S730to725.SubAreaCode = 728
                ' A single 692 range now covers -141 to -103. Lon -125 gives 692 here but 729 in
                ' S740to735.
                Case -141D To -103.00001D : S730to725.SeismicRegion = 43 : S730to725.GeoAreaCode = 692 : S730to725.SubAreaCode = 692
                ' The 729 gap is narrower and sits at -103 to -95.00001. Lon -100 gives 729 here.
                Case -103D To -95.00001D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 729 : S730to725.SubAreaCode = 729
                ' Lon -90 gives 692 here, whereas the same value is 729 in S740to735.
                Case -95D To -76.00001D : S730to725.SeismicRegion = 43 : S730to725.GeoAreaCode = 692 : S730to725.SubAreaCode = 692
                ' Area 155 now begins at -76. Lon -73 gives 155 here but 729 in S740to735.
                Case -76D To -60.00001D : S730to725.SeismicRegion = 10 : S730to725.GeoAreaCode = 155 : S730to725.SubAreaCode = 155
                ' Area 157 extends to -19.00001. Lon -20 is 157 here, whereas it is 729 in
                ' S740to735.
                Case -60D To -19.00001D : S730to725.SeismicRegion = 10 : S730to725.GeoAreaCode = 157 : S730to725.SubAreaCode = 157
                ' The lower bound is inclusive, so Lon -19 exactly starts 729 and Lon 100 also
                ' lands here.
                Case -19D To 158.99999D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 729 : S730to725.SubAreaCode = 729
                Case 159D To 170.99999D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 727 : S730to725.SubAreaCode = 727
                ' Starts at 171, one degree later than in S740to735 and S735to730, so longitudes
                ' from 170 up to 171 fall under 727 here.
                Case Is >= 171D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 728 : S730to725.SubAreaCode = 728
            End Select
        Else
            ' The same times-ten rule applies as in the standard branch. For example, 692 becomes
            ' 6920 and 69201.
            Select Case Lon
                ' Lon -125 with GLRegions True now gives region 43, 6920 and 69201, because 692 is
                ' one span here.
                Case -180D To -141.00001D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 7280 : S730to725.SubAreaCode = 72801
                Case -141D To -103.00001D : S730to725.SeismicRegion = 43 : S730to725.GeoAreaCode = 6920 : S730to725.SubAreaCode = 69201
                ' Lon -100 gives 7290 and 72901 in this narrower 729 gap.
                Case -103D To -95.00001D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 7290 : S730to725.SubAreaCode = 72901
                Case -95D To -76.00001D : S730to725.SeismicRegion = 43 : S730to725.GeoAreaCode = 6920 : S730to725.SubAreaCode = 69201
                ' Lon -73 gives region 10, 1550 and 15501, since the 155 row starts at -76 in this
                ' band.
                Case -76D To -60.00001D : S730to725.SeismicRegion = 10 : S730to725.GeoAreaCode = 1550 : S730to725.SubAreaCode = 15501
                Case -60D To -19.00001D : S730to725.SeismicRegion = 10 : S730to725.GeoAreaCode = 1570 : S730to725.SubAreaCode = 15701
                Case -19D To 158.99999D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 7290 : S730to725.SubAreaCode = 72901
                Case 159D To 170.99999D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 7270 : S730to725.SubAreaCode = 72701
                ' Lon 175 gives 7280 and 72801, while Lon 170.5 gives 7270 and 72701 from the row
                ' above.
                Case Is >= 171D : S730to725.SeismicRegion = 50 : S730to725.GeoAreaCode = 7280 : S730to725.SubAreaCode = 72801
            End Select
        End If
    End Function

    ''' <summary>
    ''' Same breakpoints and codes as S730to725 in both branches, so the two tables change together.
    ''' </summary>
    Private Function S725to720(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The object is created before the Select, so a longitude that no case matches returns
        ' default fields.
        S725to720 = New RegionCodes
        If Not GLRegions Then
            ' Each row here matches the corresponding row of S730to725. For example, Lon -73 gives
            ' 155 and Lon -20 gives 157 in both.
            Select Case Lon
                Case -180D To -141.00001D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 728 : S725to720.SubAreaCode = 728
                Case -141D To -103.00001D : S725to720.SeismicRegion = 43 : S725to720.GeoAreaCode = 692 : S725to720.SubAreaCode = 692
                Case -103D To -95.00001D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 729 : S725to720.SubAreaCode = 729
                ' The second 692 span again runs from -95 to -76.00001. Lon -90 gives region 43
                ' and 692.
                Case -95D To -76.00001D : S725to720.SeismicRegion = 43 : S725to720.GeoAreaCode = 692 : S725to720.SubAreaCode = 692
                Case -76D To -60.00001D : S725to720.SeismicRegion = 10 : S725to720.GeoAreaCode = 155 : S725to720.SubAreaCode = 155
                Case -60D To -19.00001D : S725to720.SeismicRegion = 10 : S725to720.GeoAreaCode = 157 : S725to720.SubAreaCode = 157
                Case -19D To 158.99999D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 729 : S725to720.SubAreaCode = 729
                ' Lon 170.5 still falls under 727 here, since the 728 row starts at 171.
                Case 159D To 170.99999D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 727 : S725to720.SubAreaCode = 727
                ' A longitude above 180 matches this open case and is returned as 728.
                Case Is >= 171D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 728 : S725to720.SubAreaCode = 728
            End Select
        Else
            ' Lon -125 with GLRegions True gives 6920 and 69201, the same as in S730to725.
            Select Case Lon
                Case -180D To -141.00001D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 7280 : S725to720.SubAreaCode = 72801
                Case -141D To -103.00001D : S725to720.SeismicRegion = 43 : S725to720.GeoAreaCode = 6920 : S725to720.SubAreaCode = 69201
                Case -103D To -95.00001D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 7290 : S725to720.SubAreaCode = 72901
                Case -95D To -76.00001D : S725to720.SeismicRegion = 43 : S725to720.GeoAreaCode = 6920 : S725to720.SubAreaCode = 69201
                ' Lon -65 gives region 10, 1550 and 15501.
                Case -76D To -60.00001D : S725to720.SeismicRegion = 10 : S725to720.GeoAreaCode = 1550 : S725to720.SubAreaCode = 15501
                Case -60D To -19.00001D : S725to720.SeismicRegion = 10 : S725to720.GeoAreaCode = 1570 : S725to720.SubAreaCode = 15701
                Case -19D To 158.99999D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 7290 : S725to720.SubAreaCode = 72901
                Case 159D To 170.99999D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 7270 : S725to720.SubAreaCode = 72701
                ' Lon 171 exactly gives 7280 and 72801.
                Case Is >= 171D : S725to720.SeismicRegion = 50 : S725to720.GeoAreaCode = 7280 : S725to720.SubAreaCode = 72801
            End Select
        End If
    End Function

    ''' <summary>
    ''' Here 692 is one span from -141 to -76, the 157/729 boundary moves to -14, and 727 starts at
    ''' 162 instead of 159.
    ''' </summary>
    Private Function S720to715(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The object is created before the Select, so an unmatched longitude returns default
        ' fields.
        S720to715 = New RegionCodes
        If Not GLRegions Then
            ' The ranges have the same 0.00001 gaps as the other tables, and a longitude below
            ' -180 matches no case.
            Select Case Lon
                Case -180D To -141.00001D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 728 : S720to715.SubAreaCode = 728
                ' Here 692 covers the whole span from -141 to -76.00001. Lon -100 gives 692 here,
                ' whereas it was 729 in S730to725.
                Case -141D To -76.00001D : S720to715.SeismicRegion = 43 : S720to715.GeoAreaCode = 692 : S720to715.SubAreaCode = 692
                Case -76D To -60.00001D : S720to715.SeismicRegion = 10 : S720to715.GeoAreaCode = 155 : S720to715.SubAreaCode = 155
                ' Area 157 reaches -14.00001. Lon -16 is 157 here but 729 in S730to725.
                Case -60D To -14.00001D : S720to715.SeismicRegion = 10 : S720to715.GeoAreaCode = 157 : S720to715.SubAreaCode = 157
                ' Area 729 starts at -14 and runs to 161.99999. Lon 160 is 729 here, whereas it
                ' was 727 in the two bands before.
                Case -14D To 161.99999D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 729 : S720to715.SubAreaCode = 729
                ' Area 727 covers 162 to 170.99999. Lon 170.5 stays 727, as in S730to725.
                Case 162D To 170.99999D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 727 : S720to715.SubAreaCode = 727
                Case Is >= 171D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 728 : S720to715.SubAreaCode = 728
            End Select
        Else
            ' The same times-ten rule applies here. Lon -100 with GLRegions True gives region 43,
            ' 6920 and 69201.
            Select Case Lon
                Case -180D To -141.00001D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 7280 : S720to715.SubAreaCode = 72801
                Case -141D To -76.00001D : S720to715.SeismicRegion = 43 : S720to715.GeoAreaCode = 6920 : S720to715.SubAreaCode = 69201
                Case -76D To -60.00001D : S720to715.SeismicRegion = 10 : S720to715.GeoAreaCode = 1550 : S720to715.SubAreaCode = 15501
                ' Lon -16 gives region 10, 1570 and 15701.
                Case -60D To -14.00001D : S720to715.SeismicRegion = 10 : S720to715.GeoAreaCode = 1570 : S720to715.SubAreaCode = 15701
                Case -14D To 161.99999D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 7290 : S720to715.SubAreaCode = 72901
                ' Lon 165 gives 7270 and 72701, and Lon 160 falls to the 7290 row above.
                Case 162D To 170.99999D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 7270 : S720to715.SubAreaCode = 72701
                Case Is >= 171D : S720to715.SeismicRegion = 50 : S720to715.GeoAreaCode = 7280 : S720to715.SubAreaCode = 72801
            End Select
        End If
    End Function

    ''' <summary>
    ''' Same breakpoints and codes as S720to715 in both branches.
    ''' </summary>
    Private Function S715to710(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The object is created before the Select, so a longitude matching no case returns default
        ' fields.
        S715to710 = New RegionCodes
        If Not GLRegions Then
            ' Each row here matches the corresponding row of S720to715. For example, Lon -100
            ' gives 692 and Lon 160 gives 729 in both.
            Select Case Lon
                Case -180D To -141.00001D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 728 : S715to710.SubAreaCode = 728
                Case -141D To -76.00001D : S715to710.SeismicRegion = 43 : S715to710.GeoAreaCode = 692 : S715to710.SubAreaCode = 692
                Case -76D To -60.00001D : S715to710.SeismicRegion = 10 : S715to710.GeoAreaCode = 155 : S715to710.SubAreaCode = 155
                ' Lon -14 exactly starts the next row as 729, while -14.5 stays 157.
                Case -60D To -14.00001D : S715to710.SeismicRegion = 10 : S715to710.GeoAreaCode = 157 : S715to710.SubAreaCode = 157
                Case -14D To 161.99999D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 729 : S715to710.SubAreaCode = 729
                Case 162D To 170.99999D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 727 : S715to710.SubAreaCode = 727
                ' This is an open upper case, so a value above 180 is returned as 728.
                Case Is >= 171D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 728 : S715to710.SubAreaCode = 728
            End Select
        Else
            ' The codes follow the same times-ten rule as the other tables. For example, Lon -16
            ' gives region 10, 1570 and 15701.
            Select Case Lon
                Case -180D To -141.00001D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 7280 : S715to710.SubAreaCode = 72801
                Case -141D To -76.00001D : S715to710.SeismicRegion = 43 : S715to710.GeoAreaCode = 6920 : S715to710.SubAreaCode = 69201
                Case -76D To -60.00001D : S715to710.SeismicRegion = 10 : S715to710.GeoAreaCode = 1550 : S715to710.SubAreaCode = 15501
                Case -60D To -14.00001D : S715to710.SeismicRegion = 10 : S715to710.GeoAreaCode = 1570 : S715to710.SubAreaCode = 15701
                ' Lon 0 gives region 50, 7290 and 72901.
                Case -14D To 161.99999D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 7290 : S715to710.SubAreaCode = 72901
                Case 162D To 170.99999D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 7270 : S715to710.SubAreaCode = 72701
                ' Lon 175 gives 7280 and 72801.
                Case Is >= 171D : S715to710.SeismicRegion = 50 : S715to710.GeoAreaCode = 7280 : S715to710.SubAreaCode = 72801
            End Select
        End If
    End Function

End Class
