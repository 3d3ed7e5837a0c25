' Maps a Decimal longitude to a RegionCodes value holding a seismic region, a geographic area code
' and a sub-area code, using two private functions that share one shape but differ in their
' longitude breakpoints and in some codes. Each function walks ascending Select Case ranges from
' -180 upward to an open-ended Case Is >= 130 and fills a fresh RegionCodes from the first range
' that contains the longitude. A Boolean flag picks between two parallel tables with the same
' ranges and seismic regions: one with short codes where area and sub-area are equal, and one with
' longer codes derived from them. Neither function reads or writes shared state, so they can be
' called in any order.
Partial Public Class MireZa
    ''' <summary>
    ''' Look up the Reference Station Probability Values by longitude
    ''' </summary>
    ''' <param name="Lon">Longitude value.</param>
    ''' <param name="GLRegions">true if US version GLR is given else false</param>
    ''' <returns>Returns a RegionCodes object containing the Seismic Region, Geographic Area Code and Sub Area Code.</returns>
    ''' <remarks>Version 4.0: If a value is not found for a given range of longitude, it won't be populated in the object,
    ''' and each property in the object returned keeps its default value.</remarks>
    Private Function N635To640(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every Case below sets all three properties together, so a caller gets either a complete
        ' set of codes or an RegionCodes left exactly as it was constructed.
        Dim result As New RegionCodes
        'Retrieve the corresponding Seismic Region and Geographic Area Code
        If GLRegions = False Then
            ' Select Case tests the Cases from top to bottom and stops at the first one whose
            ' range holds Lon. Each range ends 0.00001 below the whole degree where the next one
            ' starts, so a longitude exactly on a whole degree belongs to the range that begins
            ' there: -172 gives region 42 with area 674, while -172.5 still gives region 1 with
            ' area 3.
            Select Case Lon
                ' The lowest bound is -180; a Lon below it matches no Case and the function
                ' returns the RegionCodes with its default values.
                Case -180 To -172.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 3
                    result.SubAreaCode = 3
                Case -172 To -168.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 674
                    result.SubAreaCode = 674
                Case -168 To -165.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 673
                    result.SubAreaCode = 673
                Case -165 To -161.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 676
                    result.SubAreaCode = 676
                Case -161 To -141.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 1
                    result.SubAreaCode = 1
                Case -141 To -130.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 18
                    result.SubAreaCode = 18
                ' This is the widest single range, 50 degrees, so everything from -130 to just
                ' under -80, for example -100, gives region 42 with area 679.
                Case -130 To -80.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 679
                    result.SubAreaCode = 679
                Case -80 To -71.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 442
                    result.SubAreaCode = 442
                Case -71 To -64.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 682
                    result.SubAreaCode = 682
                ' Region 34 returns here after the region 42 band, so it is split in two, with
                ' area 442 to the west and 444 to the east.
                Case -64 To -52.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 444
                    result.SubAreaCode = 444
                Case -52 To -40.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 680
                    result.SubAreaCode = 680
                Case -40 To -30.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                ' Area 637 appears on both sides of the 638 band: -25 and -15 both give region 40
                ' with area 637, while -20 falls in -21 To -18.00001 and gives 638.
                Case -30 To -21.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                Case -21 To -18.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 638
                    result.SubAreaCode = 638
                Case -18 To -10.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                ' This range spans the prime meridian, so Lon 0 gives region 40 with area 642; on
                ' the positive side the upper bounds take the form n.99999, again sending exact
                ' whole degrees to the range above.
                Case -10 To 6.99999D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 642
                    result.SubAreaCode = 642
                Case 7 To 11.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 535
                    result.SubAreaCode = 535
                Case 12 To 20.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 536
                    result.SubAreaCode = 536
                Case 21 To 29.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 721
                    result.SubAreaCode = 721
                Case 30 To 31.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 723
                    result.SubAreaCode = 723
                Case 32 To 54.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 724
                    result.SubAreaCode = 724
                ' Region 29 occurs only in this band, between two region 49 bands, so 60 gives
                ' region 29 with area 335.
                Case 55 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 335
                    result.SubAreaCode = 335
                Case 65 To 84.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 725
                    result.SubAreaCode = 725
                Case 85 To 129.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 726
                    result.SubAreaCode = 726
                ' Case Is >= 130 has no upper limit, so 130, 180 and any larger value all give
                ' region 42 with area 671.
                Case Is >= 130
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
            End Select
        Else
            ' This table keeps every range and SeismicRegion of the first; its GeoAreaCode is the
            ' first table's code times ten and its SubAreaCode is that value times ten plus one,
            ' so area 674 becomes 6740 with sub-area 67401. Nothing in the code derives one table
            ' from the other, so a change to a range or region in one has to be made in the other
            ' to keep them aligned.
            Select Case Lon
                Case -180 To -172.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 30
                    result.SubAreaCode = 301
                Case -172 To -168.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6740
                    result.SubAreaCode = 67401
                Case -168 To -165.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6730
                    result.SubAreaCode = 67301
                Case -165 To -161.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6760
                    result.SubAreaCode = 67601
                ' The times-ten rule holds for short codes too: area 1 of the first table becomes
                ' 10 with sub-area 101, and area 18 becomes 180 with 1801.
                Case -161 To -141.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 10
                    result.SubAreaCode = 101
                Case -141 To -130.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 1801
                Case -130 To -80.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6790
                    result.SubAreaCode = 67901
                Case -80 To -71.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4420
                    result.SubAreaCode = 44201
                Case -71 To -64.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6820
                    result.SubAreaCode = 68201
                Case -64 To -52.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4440
                    result.SubAreaCode = 44401
                Case -52 To -40.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6800
                    result.SubAreaCode = 68001
                Case -40 To -30.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -30 To -21.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                Case -21 To -18.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6380
                    result.SubAreaCode = 63801
                Case -18 To -10.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                ' Lon 0 here gives region 40 with area 6420 and sub-area 64201, the 642 of the
                ' first table scaled.
                Case -10 To 6.99999D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6420
                    result.SubAreaCode = 64201
                Case 7 To 11.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5350
                    result.SubAreaCode = 53501
                Case 12 To 20.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5360
                    result.SubAreaCode = 53601
                Case 21 To 29.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7210
                    result.SubAreaCode = 72101
                Case 30 To 31.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7230
                    result.SubAreaCode = 72301
                Case 32 To 54.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7240
                    result.SubAreaCode = 72401
                Case 55 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3350
                    result.SubAreaCode = 33501
                Case 65 To 84.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7250
                    result.SubAreaCode = 72501
                Case 85 To 129.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7260
                    result.SubAreaCode = 72601
                ' Open-ended like its counterpart above: 150 gives region 42, area 6710, sub-area
                ' 67101.
                Case Is >= 130
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
            End Select
        End If
        ' Each call builds its own RegionCodes, so the caller may change the returned object
        ' without affecting later lookups.
        Return result
    End Function

    ''' <summary>
    ''' Look up the Reference Station Probability Values by longitude
    ''' </summary>
    ''' <param name="Lon">Longitude value.</param>
    ''' <param name="GLRegions">true if US version GLR is given else false</param>
    ''' <returns>Returns a RegionCodes object containing the Seismic Region, Geographic Area Code and Sub Area Code.</returns>
    ''' <remarks>Version 4.0: If a value is not found for a given range of longitude, it won't be populated in the object,
    ''' and each property in the object returned keeps its default value.</remarks>
    Private Function N640To645(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in N635To640, result starts with its default values and is only filled when a Case
        ' matches, so a Lon below -180 returns it unchanged.
        Dim result As New RegionCodes
        'Retrieve the corresponding Seismic Region and Geographic Area Code
        If GLRegions = False Then
            ' The structure matches N635To640 but the breakpoints and some codes differ, so one
            ' longitude can map differently: -75 falls in -79 To -64.00001D here and gives region
            ' 42 with area 682, whereas N635To640 puts -75 in -80 To -71.00001D with region 34 and
            ' area 442.
            Select Case Lon
                ' The westernmost range returns the same codes as Case Is >= 130 at the end,
                ' region 42 with area 671, so both ends of the longitude scale map to one area;
                ' N635To640 gives region 1 with area 3 here instead.
                Case -180 To -171.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
                Case -171 To -167.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 673
                    result.SubAreaCode = 673
                Case -167 To -161.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 676
                    result.SubAreaCode = 676
                Case -161 To -141.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 1
                    result.SubAreaCode = 1
                Case -141 To -131.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 18
                    result.SubAreaCode = 18
                Case -131 To -79.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 679
                    result.SubAreaCode = 679
                Case -79 To -64.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 682
                    result.SubAreaCode = 682
                Case -64 To -53.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 444
                    result.SubAreaCode = 444
                Case -53 To -40.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 680
                    result.SubAreaCode = 680
                Case -40 To -30.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -30 To -23.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                ' The 638 band runs from -23 to just under -14, wider than in N635To640, and 637
                ' again sits on both sides of it: -25 and -12 give 637, -20 gives 638.
                Case -23 To -14.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 638
                    result.SubAreaCode = 638
                Case -14 To -10.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                Case -10 To 9.99999D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 642
                    result.SubAreaCode = 642
                ' Area 646 occurs only in this function, and region 36 starts at 14 rather than at
                ' 7 as in N635To640.
                Case 10 To 13.99999D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 646
                    result.SubAreaCode = 646
                Case 14 To 22.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 536
                    result.SubAreaCode = 536
                ' Boundaries at 23, 29 and 31 replace the 21, 30 and 32 of N635To640, so Lon 31.5
                ' gives area 724 here but 723 there.
                Case 23 To 28.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 721
                    result.SubAreaCode = 721
                Case 29 To 30.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 723
                    result.SubAreaCode = 723
                Case 31 To 54.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 724
                    result.SubAreaCode = 724
                Case 55 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 335
                    result.SubAreaCode = 335
                Case 65 To 84.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 725
                    result.SubAreaCode = 725
                Case 85 To 129.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 726
                    result.SubAreaCode = 726
                Case Is >= 130
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
            End Select
        Else
            ' The same derivation from the short codes applies as in N635To640's second table:
            ' area 646 becomes 6460 with sub-area 64601, and region numbers are unchanged.
            Select Case Lon
                Case -180 To -171.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
                Case -171 To -167.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6730
                    result.SubAreaCode = 67301
                Case -167 To -161.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6760
                    result.SubAreaCode = 67601
                Case -161 To -141.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 10
                    result.SubAreaCode = 101
                Case -141 To -131.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 1801
                Case -131 To -79.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6790
                    result.SubAreaCode = 67901
                Case -79 To -64.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6820
                    result.SubAreaCode = 68201
                Case -64 To -53.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4440
                    result.SubAreaCode = 44401
                Case -53 To -40.00001D
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6800
                    result.SubAreaCode = 68001
                Case -40 To -30.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -30 To -23.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                Case -23 To -14.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6380
                    result.SubAreaCode = 63801
                Case -14 To -10.00001D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                ' With the wider -10 To 9.99999D range, Lon 8 gives 6420 here, whereas N635To640
                ' gives 5350 for the same longitude.
                Case -10 To 9.99999D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6420
                    result.SubAreaCode = 64201
                Case 10 To 13.99999D
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6460
                    result.SubAreaCode = 64601
                Case 14 To 22.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5360
                    result.SubAreaCode = 53601
                Case 23 To 28.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7210
                    result.SubAreaCode = 72101
                Case 29 To 30.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7230
                    result.SubAreaCode = 72301
                Case 31 To 54.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7240
                    result.SubAreaCode = 72401
                Case 55 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3350
                    result.SubAreaCode = 33501
                Case 65 To 84.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7250
                    result.SubAreaCode = 72501
                Case 85 To 129.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7260
                    result.SubAreaCode = 72601
                ' Like the first Case of this table, this open-ended Case yields 6710 and 67101.
                Case Is >= 130
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
            End Select
        End If
        ' Every path reaches this single Return, whether a Case filled result or Lon fell outside
        ' every range.
        Return result
    End Function

End Class
