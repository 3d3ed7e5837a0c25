' Looks up seismic region, geographic area and sub-area codes for a longitude, with one function
' per band, each holding its own west-to-east table of longitude ranges. Every function floors the
' longitude to five decimal places, then uses GLRegions to choose between two Select Case tables
' with the same ranges and seismic regions, and fills a new RegionCodes from the one row whose
' range holds the value. Each row ends 0.00001 below the start of the next, so after flooring any
' value from -180 upward lands in exactly one row, and the last row has no upper bound. In the
' detailed tables GeoAreaCode is the standard code times ten, and SubAreaCode is that times ten
' plus one. The functions share no state and may be called in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region and area codes for one longitude in this latitude band. Cases run
    ''' west to east from -180 and do not overlap, so a longitude takes the single row whose range
    ''' holds it. A longitude below -180 matches no case, and the RegionCodes comes back as New RegionCodes built
    ''' it, with none of the three fields set here.
    ''' </summary>
    Private Function N785To790(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim myRSRV As New RegionCodes
        ' Longitudes finer than the 0.00001 step of the case bounds are floored onto that step.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' With GLRegions False the standard codes are returned, and SubAreaCode always equals
        ' GeoAreaCode. The detailed branch below holds the same ranges and seismic regions in the
        ' same order, so a boundary or region changed in one branch must be changed in the other.
        If GLRegions = False Then
            ' Each upper bound, such as -120.00001, sits one flooring step below the next row's
            ' start, so a floored value can never fall between rows. A boundary moved here has to
            ' keep that one-step gap with its neighbour.
            Select Case Lon
                ' Worked case: -120.000004 times 100000 is -12000000.4, and Math.Floor gives
                ' -12000001. Dividing back gives -120.00001, so the value stays in this row
                ' instead of moving east to -120.0. Flooring goes toward negative infinity, so
                ' negative longitudes move west, never east.
                Case -180.0D To -120.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
                ' Seismic region becomes 42 at -120 and stays 42 through -40.00001, across two
                ' area codes, 678 and 680.
                Case -120.0D To -73.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 678
                    myRSRV.SubAreaCode = 678
                Case -73.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 680
                    myRSRV.SubAreaCode = 680
                Case -40.0D To -17.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 636
                    myRSRV.SubAreaCode = 636
                ' A longitude of 4.999995 floors to 4.99999 and so takes area 640 here. Only 5.0
                ' or more reaches the next row.
                Case -17.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 640
                    myRSRV.SubAreaCode = 640
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 643
                    myRSRV.SubAreaCode = 643
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 647
                    myRSRV.SubAreaCode = 647
                Case 70.0D To 92.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 649
                    myRSRV.SubAreaCode = 649
                Case 93.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 652
                    myRSRV.SubAreaCode = 652
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 654
                    myRSRV.SubAreaCode = 654
                ' Region 42 appears again from 135 to 160.99999, the only row east of -40 that has
                ' it.
                Case 135.0D To 160.99999D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 667
                    myRSRV.SubAreaCode = 667
                ' This row has no upper bound, so 161, 180 and any larger value all get 40 and
                ' 634, the same codes as the row starting at -180.
                Case Is >= 161.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
            End Select
        Else
            ' Each detailed code follows from the standard one in the same row: 634 becomes
            ' GeoAreaCode 6340 and SubAreaCode 63401, and 667 becomes 6670 and 66701.
            Select Case Lon
                Case -180.0D To -120.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
                Case -120.0D To -73.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6780
                    myRSRV.SubAreaCode = 67801
                Case -73.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6800
                    myRSRV.SubAreaCode = 68001
                Case -40.0D To -17.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6360
                    myRSRV.SubAreaCode = 63601
                Case -17.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6400
                    myRSRV.SubAreaCode = 64001
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6430
                    myRSRV.SubAreaCode = 64301
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6470
                    myRSRV.SubAreaCode = 64701
                Case 70.0D To 92.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6490
                    myRSRV.SubAreaCode = 64901
                Case 93.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6520
                    myRSRV.SubAreaCode = 65201
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6540
                    myRSRV.SubAreaCode = 65401
                Case 135.0D To 160.99999D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6670
                    myRSRV.SubAreaCode = 66701
                Case Is >= 161.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
            End Select
        End If

        ' A new RegionCodes is built on every call, and only the three fields set by the matched case are
        ' assigned.
        Return myRSRV

    End Function


    ''' <summary>
    ''' Uses the same scheme as N785To790 with its own boundaries. The western rows split at -110
    ''' and -70 instead of -120 and -73, and 35 to 69.99999 gives area 645 instead of 647. The 649
    ''' row stops at 84.99999, so 652 starts at 85. A value below -180 matches no row and returns
    ''' the RegionCodes with nothing assigned by this function.
    ''' </summary>
    Private Function N790To795(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim myRSRV As New RegionCodes
        ' Flooring keeps a value such as -110.000003 at -110.00001, inside the first row. A Lon so
        ' large that multiplying by 100000 leaves the Decimal range throws OverflowException
        ' before any row is tried.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then
            Select Case Lon
                Case -180.0D To -110.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
                ' In this function seismic region 42 comes only from this row, the 680 row and the
                ' 667 row; every other row gives 40.
                Case -110.0D To -70.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 678
                    myRSRV.SubAreaCode = 678
                Case -70.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 680
                    myRSRV.SubAreaCode = 680
                Case -40.0D To -17.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 636
                    myRSRV.SubAreaCode = 636
                Case -17.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 640
                    myRSRV.SubAreaCode = 640
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 643
                    myRSRV.SubAreaCode = 643
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 645
                    myRSRV.SubAreaCode = 645
                ' Worked case: 84.999996 floors to 84.99999 and stays in area 649, while 85.0
                ' moves to 652.
                Case 70.0D To 84.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 649
                    myRSRV.SubAreaCode = 649
                Case 85.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 652
                    myRSRV.SubAreaCode = 652
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 654
                    myRSRV.SubAreaCode = 654
                Case 135.0D To 160.99999D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 667
                    myRSRV.SubAreaCode = 667
                ' Open-ended like the last row of N785To790, so values past 180 still get 634.
                Case Is >= 161.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
            End Select
        Else
            ' The detailed table repeats every range and seismic region of the standard one. A
            ' boundary edited in only one table would make the two GLRegions modes disagree for
            ' the same longitude.
            Select Case Lon
                Case -180.0D To -110.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
                Case -110.0D To -70.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6780
                    myRSRV.SubAreaCode = 67801
                Case -70.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6800
                    myRSRV.SubAreaCode = 68001
                Case -40.0D To -17.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6360
                    myRSRV.SubAreaCode = 63601
                Case -17.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6400
                    myRSRV.SubAreaCode = 64001
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6430
                    myRSRV.SubAreaCode = 64301
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6450
                    myRSRV.SubAreaCode = 64501
                Case 70.0D To 84.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6490
                    myRSRV.SubAreaCode = 64901
                Case 85.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6520
                    myRSRV.SubAreaCode = 65201
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6540
                    myRSRV.SubAreaCode = 65401
                Case 135.0D To 160.99999D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6670
                    myRSRV.SubAreaCode = 66701
                ' Detailed counterpart of the open-ended row, giving 6340 and 63401 for any
                ' floored value of 161 or more.
                Case Is >= 161.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
            End Select
        End If

        ' When Lon is below -180 no row matched, so the object comes back as New RegionCodes
        ' created it.
        Return myRSRV

    End Function


    ''' <summary>
    ''' Holds exactly the rows, bounds and codes of N790To795 in both tables, so a change meant for
    ''' both functions has to be made in each one separately. The lookup runs the same way: floor,
    ''' choose a table by GLRegions, then take the single matching row.
    ''' </summary>
    Private Function N795To800(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim myRSRV As New RegionCodes
        Lon = Math.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then
            Select Case Lon
                Case -180.0D To -110.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
                Case -110.0D To -70.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 678
                    myRSRV.SubAreaCode = 678
                Case -70.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 680
                    myRSRV.SubAreaCode = 680
                Case -40.0D To -17.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 636
                    myRSRV.SubAreaCode = 636
                Case -17.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 640
                    myRSRV.SubAreaCode = 640
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 643
                    myRSRV.SubAreaCode = 643
                ' Gives area 645 here, as in N790To795, where N785To790 gives 647 for the same
                ' range.
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 645
                    myRSRV.SubAreaCode = 645
                Case 70.0D To 84.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 649
                    myRSRV.SubAreaCode = 649
                Case 85.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 652
                    myRSRV.SubAreaCode = 652
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 654
                    myRSRV.SubAreaCode = 654
                Case 135.0D To 160.99999D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 667
                    myRSRV.SubAreaCode = 667
                Case Is >= 161.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
            End Select
        Else
            ' Detailed codes derive from the standard ones exactly as in the other functions; for
            ' example, 652 gives 6520 and 65201.
            Select Case Lon
                Case -180.0D To -110.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
                Case -110.0D To -70.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6780
                    myRSRV.SubAreaCode = 67801
                Case -70.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6800
                    myRSRV.SubAreaCode = 68001
                Case -40.0D To -17.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6360
                    myRSRV.SubAreaCode = 63601
                Case -17.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6400
                    myRSRV.SubAreaCode = 64001
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6430
                    myRSRV.SubAreaCode = 64301
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6450
                    myRSRV.SubAreaCode = 64501
                Case 70.0D To 84.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6490
                    myRSRV.SubAreaCode = 64901
                Case 85.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6520
                    myRSRV.SubAreaCode = 65201
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6540
                    myRSRV.SubAreaCode = 65401
                Case 135.0D To 160.99999D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6670
                    myRSRV.SubAreaCode = 66701
                ' Catches every larger value, including those beyond 180.
                Case Is >= 161.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
            End Select
        End If

        Return myRSRV

    End Function

    ''' <summary>
    ''' Has fourteen rows per table instead of twelve, because the span from -67 to -15 is cut into
    ''' four rows. Area 635 comes from two rows that are not adjacent, so one GeoAreaCode can result
    ''' from two separate longitude ranges. The last row starts at 155 instead of 161.
    ''' </summary>
    Private Function N800To805(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim myRSRV As New RegionCodes
        Lon = Math.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then
            Select Case Lon
                Case -180.0D To -100.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
                Case -100.0D To -67.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 678
                    myRSRV.SubAreaCode = 678
                ' Worked case: -60 falls in -67 to -55.00001 and gets 40 and 635. -55.000004
                ' floors to -55.00001 and gets the same, while -55.0 moves to 680 with seismic
                ' region 42.
                Case -67.0D To -55.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 635
                    myRSRV.SubAreaCode = 635
                Case -55.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 680
                    myRSRV.SubAreaCode = 680
                Case -40.0D To -30.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 636
                    myRSRV.SubAreaCode = 636
                ' Area 635 appears again here, separated from the -67 row by the 680 and 636 rows,
                ' so GeoAreaCode alone does not show which of the two ranges matched.
                Case -30.0D To -15.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 635
                    myRSRV.SubAreaCode = 635
                ' This function gives 641 from -15, where the other three functions give 640 from
                ' -17.
                Case -15.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 641
                    myRSRV.SubAreaCode = 641
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 643
                    myRSRV.SubAreaCode = 643
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 645
                    myRSRV.SubAreaCode = 645
                Case 70.0D To 84.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 649
                    myRSRV.SubAreaCode = 649
                Case 85.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 652
                    myRSRV.SubAreaCode = 652
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 654
                    myRSRV.SubAreaCode = 654
                ' Only here does the row from 135 give 633 with seismic region 40; the other three
                ' functions give 667 with region 42 from 135.
                Case 135.0D To 154.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 633
                    myRSRV.SubAreaCode = 633
                ' Starts at 155, so values from 155 to 160.99999 get 634 here but 667 in the other
                ' three functions.
                Case Is >= 155.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 634
                    myRSRV.SubAreaCode = 634
            End Select
        Else
            ' Each row mirrors the standard table above: 635 becomes 6350 and 63501 in both of its
            ' rows, and 633 becomes 6330 and 63301.
            Select Case Lon
                Case -180.0D To -100.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
                Case -100.0D To -67.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6780
                    myRSRV.SubAreaCode = 67801
                Case -67.0D To -55.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6350
                    myRSRV.SubAreaCode = 63501
                Case -55.0D To -40.00001D
                    myRSRV.SeismicRegion = 42
                    myRSRV.GeoAreaCode = 6800
                    myRSRV.SubAreaCode = 68001
                Case -40.0D To -30.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6360
                    myRSRV.SubAreaCode = 63601
                Case -30.0D To -15.00001D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6350
                    myRSRV.SubAreaCode = 63501
                Case -15.0D To 4.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6410
                    myRSRV.SubAreaCode = 64101
                Case 5.0D To 34.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6430
                    myRSRV.SubAreaCode = 64301
                Case 35.0D To 69.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6450
                    myRSRV.SubAreaCode = 64501
                Case 70.0D To 84.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6490
                    myRSRV.SubAreaCode = 64901
                Case 85.0D To 109.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6520
                    myRSRV.SubAreaCode = 65201
                Case 110.0D To 134.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6540
                    myRSRV.SubAreaCode = 65401
                Case 135.0D To 154.99999D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6330
                    myRSRV.SubAreaCode = 63301
                Case Is >= 155.0D
                    myRSRV.SeismicRegion = 40
                    myRSRV.GeoAreaCode = 6340
                    myRSRV.SubAreaCode = 63401
            End Select
        End If

        ' Below -180 no row matches in either table, and the object is returned with none of the
        ' three fields set here.
        Return myRSRV

    End Function

End Class
