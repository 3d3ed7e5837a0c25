' Turns a Decimal longitude into a RegionCodes value holding a seismic region number, a geographic
' area code and a sub-area code. Five private functions do this, and they share no state and call
' nothing else. Each one creates a fresh RegionCodes and picks one of two Select Case tables by
' GLRegions. It fills the three fields from the first Case whose range holds Lon and returns the
' object. The two tables inside a function use the same longitude bounds and the same
' SeismicRegion per row and differ only in the area codes. N810To815 and N815To820 carry identical
' tables, as do N820To825 and N825To830, and each copy is edited on its own.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to seismic region, area and sub-area codes for this latitude
    ''' strip. When GLRegions is False the codes are the standard three-digit ones, and SubAreaCode
    ''' repeats GeoAreaCode. Otherwise GeoAreaCode is the standard code times ten and SubAreaCode is
    ''' that times ten plus one, so 634 becomes 6340 and 63401. SeismicRegion is the same in both
    ''' branches.
    ''' </summary>
    Private Function N805To810(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        Dim tRSRV As RegionCodes
        tRSRV = New RegionCodes
        ' Only GLRegions = False selects the three-digit table, and True takes the Else block. The
        ' Else block mirrors this table row for row with the same bounds and the same
        ' SeismicRegion, so a bound change has to be made in both blocks.
        If GLRegions = False Then

            ' Cases are tested top to bottom and the first match wins. Each To range includes both
            ' ends, so Lon = -100 lands in the -100 To -67.00001 row, not the row above. Upper
            ' bounds stop 0.00001 short of the next lower bound, so a Lon strictly between them,
            ' such as -100.000005, fits no Case.
            Select Case Lon

                ' A longitude below -180 matches no Case, and the RegionCodes is returned as New left it.
                Case -180D To -100.00001D

                    ' Example: Lon = -150.25 falls in -180 To -100.00001 and gives region 40 with
                    ' area 634. The Is >= 155 row sets the same codes, so both ends of the
                    ' longitude range share area 634.
                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

                ' Seismic region 42 is set only by this row and by the -55 To -40.00001 row, and
                ' every other row of this function sets 40. Example: Lon = -80 gives 42 and 678
                ' here, and 42, 6780 and 67801 in the Else table.
                Case -100D To -67.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 678
                    tRSRV.SubAreaCode = 678

                Case -67D To -55.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 635
                    tRSRV.SubAreaCode = 635

                Case -55D To -40.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 680
                    tRSRV.SubAreaCode = 680

                Case -40D To -30.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 636
                    tRSRV.SubAreaCode = 636

                ' Area 635 comes from two separate bands, -67 To -55.00001 and -30 To -15.00001,
                ' with 680 and 636 between them. An area code therefore does not map back to one
                ' contiguous longitude range.
                Case -30D To -15.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 635
                    tRSRV.SubAreaCode = 635

                ' This band spans the zero meridian, so Lon = 0 and Lon = 4.99999 both give 641,
                ' while Lon = 5 moves to 643.
                Case -15D To 4.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 641
                    tRSRV.SubAreaCode = 641

                Case 5D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 643
                    tRSRV.SubAreaCode = 643

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 645
                    tRSRV.SubAreaCode = 645

                Case 70D To 84.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 649
                    tRSRV.SubAreaCode = 649

                Case 85D To 109.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 652
                    tRSRV.SubAreaCode = 652

                Case 110D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 654
                    tRSRV.SubAreaCode = 654

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 633
                    tRSRV.SubAreaCode = 633

                ' The literal 155 is an Integer widened to Decimal for the comparison. The row has
                ' no upper limit, so Lon = 155 and Lon = 250 both return 634, whereas Lon = -250
                ' matches no row.
                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

            End Select
        Else
            ' The Else rows are separate copies of every range above, not derived from them.
            ' Editing a bound or SeismicRegion in only one block makes the two tables disagree for
            ' the same Lon.
            Select Case Lon

                Case -180D To -100.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

                ' Lon = -80 gives region 42 with 6780 and 67801 here, matching the 678 row of the
                ' other block.
                Case -100D To -67.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 6780
                    tRSRV.SubAreaCode = 67801

                Case -67D To -55.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6350
                    tRSRV.SubAreaCode = 63501

                Case -55D To -40.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 6800
                    tRSRV.SubAreaCode = 68001

                Case -40D To -30.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6360
                    tRSRV.SubAreaCode = 63601

                Case -30D To -15.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6350
                    tRSRV.SubAreaCode = 63501

                Case -15D To 4.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6410
                    tRSRV.SubAreaCode = 64101

                Case 5D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6430
                    tRSRV.SubAreaCode = 64301

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6450
                    tRSRV.SubAreaCode = 64501

                Case 70D To 84.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6490
                    tRSRV.SubAreaCode = 64901

                Case 85D To 109.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6520
                    tRSRV.SubAreaCode = 65201

                Case 110D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6540
                    tRSRV.SubAreaCode = 65401

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6330
                    tRSRV.SubAreaCode = 63301

                ' As in the other block, this open-ended row also catches Lon above 180 and
                ' returns 6340 and 63401 for it.
                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

            End Select
        End If
        ' Every path returns the RegionCodes created at the top. Its fields are left as New set them only
        ' when no Case matched.
        Return tRSRV
    End Function

    ''' <summary>
    ''' Works like N805To810 but with fewer western bands. The first two cuts sit at -95 and -65,
    ''' and -65 To -10.00001 is a single 635 band, so areas 636 and 680 and the second region-42
    ''' band never occur here. From -10 eastward the rows match N805To810 except that the 641 band
    ''' starts at -10 instead of -15.
    ''' </summary>
    Private Function N810To815(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        Dim tRSRV As RegionCodes
        tRSRV = New RegionCodes
        ' False picks the three-digit table and True picks the Else table, which has identical
        ' bounds and regions.
        If GLRegions = False Then

            Select Case Lon

                Case -180D To -95.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

                ' Lon = -95 is this row's lower bound, so it returns 42 and 678, while -95.00001
                ' stays in the 634 row above. A value such as -95.000005 fits neither row.
                Case -95D To -65.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 678
                    tRSRV.SubAreaCode = 678

                ' Example: Lon = -40 returns 635 here, whereas N805To810 returns 636 for the same
                ' value. Lon = -12 returns 635 here but 641 there.
                Case -65D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 635
                    tRSRV.SubAreaCode = 635

                Case -10D To 4.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 641
                    tRSRV.SubAreaCode = 641

                Case 5D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 643
                    tRSRV.SubAreaCode = 643

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 645
                    tRSRV.SubAreaCode = 645

                Case 70D To 84.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 649
                    tRSRV.SubAreaCode = 649

                Case 85D To 109.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 652
                    tRSRV.SubAreaCode = 652

                Case 110D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 654
                    tRSRV.SubAreaCode = 654

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 633
                    tRSRV.SubAreaCode = 633

                ' Open-ended like its counterpart in N805To810, so any Lon of 155 or more,
                ' including values past 180, gives 634.
                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

            End Select
        Else
            ' The Else copy repeats the bounds above one for one, with each area code written in
            ' its four-digit and five-digit forms, such as 6350 and 63501 for 635.
            Select Case Lon

                Case -180D To -95.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

                Case -95D To -65.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 6780
                    tRSRV.SubAreaCode = 67801

                Case -65D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6350
                    tRSRV.SubAreaCode = 63501

                Case -10D To 4.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6410
                    tRSRV.SubAreaCode = 64101

                Case 5D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6430
                    tRSRV.SubAreaCode = 64301

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6450
                    tRSRV.SubAreaCode = 64501

                Case 70D To 84.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6490
                    tRSRV.SubAreaCode = 64901

                Case 85D To 109.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6520
                    tRSRV.SubAreaCode = 65201

                Case 110D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6540
                    tRSRV.SubAreaCode = 65401

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6330
                    tRSRV.SubAreaCode = 63301

                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

            End Select
        End If
        ' The object returned keeps the values New gave it only when Lon is below -180 or falls in
        ' one of the 0.00001-wide gaps between rows.
        Return tRSRV
    End Function

    ''' <summary>
    ''' Both tables match N810To815 bound for bound and code for code, so for any Lon and GLRegions
    ''' the two functions fill equal field values. They are independent copies, and a change made in
    ''' one does not reach the other.
    ''' </summary>
    Private Function N815To820(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        Dim tRSRV As RegionCodes
        tRSRV = New RegionCodes
        If GLRegions = False Then
            ' Row order and the inclusive To bounds behave exactly as in N810To815. Lon = -65
            ' returns 635 and Lon = -65.00001 returns 678.
            Select Case Lon

                Case -180D To -95.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

                Case -95D To -65.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 678
                    tRSRV.SubAreaCode = 678

                ' The single 635 band covers -65 through -10.00001, so Lon = -40 and Lon = -20
                ' both give 635.
                Case -65D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 635
                    tRSRV.SubAreaCode = 635

                Case -10D To 4.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 641
                    tRSRV.SubAreaCode = 641

                Case 5D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 643
                    tRSRV.SubAreaCode = 643

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 645
                    tRSRV.SubAreaCode = 645

                Case 70D To 84.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 649
                    tRSRV.SubAreaCode = 649

                Case 85D To 109.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 652
                    tRSRV.SubAreaCode = 652

                Case 110D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 654
                    tRSRV.SubAreaCode = 654

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 633
                    tRSRV.SubAreaCode = 633

                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

            End Select
        Else
            ' The GLRegions table here is also a copy of the one in N810To815, with the same
            ' eleven rows.
            Select Case Lon

                Case -180D To -95.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

                Case -95D To -65.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 6780
                    tRSRV.SubAreaCode = 67801

                Case -65D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6350
                    tRSRV.SubAreaCode = 63501

                Case -10D To 4.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6410
                    tRSRV.SubAreaCode = 64101

                Case 5D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6430
                    tRSRV.SubAreaCode = 64301

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6450
                    tRSRV.SubAreaCode = 64501

                Case 70D To 84.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6490
                    tRSRV.SubAreaCode = 64901

                Case 85D To 109.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6520
                    tRSRV.SubAreaCode = 65201

                Case 110D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6540
                    tRSRV.SubAreaCode = 65401

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6330
                    tRSRV.SubAreaCode = 63301

                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

            End Select
        End If
        ' The result is a fresh RegionCodes per call, so filling it never touches one returned by
        ' an earlier call.
        Return tRSRV
    End Function

    ''' <summary>
    ''' Shares its western rows' shape with N810To815 but moves the first cuts to -90 and -60. It
    ''' then widens and merges bands further east, leaving eight rows per table instead of eleven.
    ''' Areas 643, 649, 652 and 654 never occur here, and 651 appears in their place for 70 To
    ''' 134.99999.
    ''' </summary>
    Private Function N820To825(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        Dim tRSRV As RegionCodes
        tRSRV = New RegionCodes
        If GLRegions = False Then

            Select Case Lon

                Case -180D To -90.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

                ' Lon = -90 now falls in the region-42 row, while in N810To815 the same value
                ' gives 678 as well but through the -95 cut. Lon = -92 differs: 678 there and 634
                ' here.
                Case -90D To -60.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 678
                    tRSRV.SubAreaCode = 678

                Case -60D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 635
                    tRSRV.SubAreaCode = 635

                ' One row now covers -10 through 34.99999, so Lon = 20 returns 641 here, where the
                ' earlier functions return 643.
                Case -10D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 641
                    tRSRV.SubAreaCode = 641

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 645
                    tRSRV.SubAreaCode = 645

                ' Example: Lon = 100 returns 651 here, where the earlier functions return 652.
                ' Area 651 is set by none of the earlier functions in this file.
                Case 70D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 651
                    tRSRV.SubAreaCode = 651

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 633
                    tRSRV.SubAreaCode = 633

                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

            End Select
        Else
            ' The Else block copies the eight bounds above. Its rows give the same SeismicRegion
            ' as the three-digit row with the same range.
            Select Case Lon

                Case -180D To -90.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

                Case -90D To -60.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 6780
                    tRSRV.SubAreaCode = 67801

                Case -60D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6350
                    tRSRV.SubAreaCode = 63501

                Case -10D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6410
                    tRSRV.SubAreaCode = 64101

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6450
                    tRSRV.SubAreaCode = 64501

                Case 70D To 134.99999D

                    ' Example: Lon = 120 with GLRegions True gives region 40, area 6510 and
                    ' sub-area 65101.
                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6510
                    tRSRV.SubAreaCode = 65101

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6330
                    tRSRV.SubAreaCode = 63301

                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

            End Select
        End If
        ' Unmatched input (Lon below -180 or in a gap such as between 34.99999 and 35) returns the
        ' RegionCodes unchanged from New.
        Return tRSRV
    End Function

    ''' <summary>
    ''' Both tables repeat N820To825 exactly, with the same eight bounds, regions and codes, so the
    ''' two functions return equal fields for any input. Each copy has to be edited separately.
    ''' </summary>
    Private Function N825To830(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        Dim tRSRV As RegionCodes
        tRSRV = New RegionCodes
        If GLRegions = False Then
            ' Same first-match, both-ends-inclusive evaluation as the other functions. Lon = -60
            ' returns 635 and Lon = -60.00001 returns 678.
            Select Case Lon

                Case -180D To -90.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

                Case -90D To -60.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 678
                    tRSRV.SubAreaCode = 678

                Case -60D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 635
                    tRSRV.SubAreaCode = 635

                Case -10D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 641
                    tRSRV.SubAreaCode = 641

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 645
                    tRSRV.SubAreaCode = 645

                Case 70D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 651
                    tRSRV.SubAreaCode = 651

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 633
                    tRSRV.SubAreaCode = 633

                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 634
                    tRSRV.SubAreaCode = 634

            End Select
        Else

            ' The GLRegions table mirrors the three-digit block above, row for row.
            Select Case Lon

                Case -180D To -90.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

                Case -90D To -60.00001D

                    tRSRV.SeismicRegion = 42
                    tRSRV.GeoAreaCode = 6780
                    tRSRV.SubAreaCode = 67801

                Case -60D To -10.00001D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6350
                    tRSRV.SubAreaCode = 63501

                Case -10D To 34.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6410
                    tRSRV.SubAreaCode = 64101

                Case 35D To 69.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6450
                    tRSRV.SubAreaCode = 64501

                Case 70D To 134.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6510
                    tRSRV.SubAreaCode = 65101

                Case 135D To 154.99999D

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6330
                    tRSRV.SubAreaCode = 63301

                ' Lon = 170 and Lon = 155 both return 6340 and 63401, the same codes as the first
                ' row's -180 To -90.00001 band.
                Case Is >= 155

                    tRSRV.SeismicRegion = 40
                    tRSRV.GeoAreaCode = 6340
                    tRSRV.SubAreaCode = 63401

            End Select
        End If
        ' Every call builds and returns its own RegionCodes, and no field outside this function is
        ' read or written.
        Return tRSRV
    End Function

End Class
