' Converts a longitude inside one latitude band into a seismic region, an area code and a sub-area
' code, returned together in a RegionCodes value. The one function picks one of two Select Case
' tables from a Boolean flag. It then copies the three values of the matching longitude slice into
' a fresh result. Both tables split longitude at identical bounds, and each extended code is built
' from the matching standard code. The function reads only its arguments and writes only a local
' result, so calls need no particular order.
Partial Public Class MireZa

#Region "Methods"
    ''' <summary>
    ''' Maps a longitude within one latitude band to a seismic region, an area code and a sub-area
    ''' code. GLRegions picks the code set: False gives the standard codes and True gives the extended
    ''' ones. The longitude bounds and the SeismicRegion values are the same in both branches, so a
    ''' bound moved in one branch must be moved the same way in the other.
    ''' </summary>
    Private Function S175To170(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every case below sets all three fields of r. The values New RegionCodes gives therefore
        ' reach the caller only when Lon falls outside every case.
        Dim r As New RegionCodes
        ' In the standard table, GeoAreaCode and SubAreaCode are equal in each case. The extended
        ' table further down gives them different values.
        If Not GLRegions Then
            ' Select Case takes the first matching case, so the cases must stay in ascending
            ' longitude order. Lon is Decimal, so bounds such as -176.00001 compare exactly, with
            ' no binary rounding. A Lon below -180 matches no case, and r comes back with its
            ' fields as New RegionCodes left them.
            Select Case Lon
                ' Each negative-side case ends 0.00001 below where the next one starts, so a
                ' whole-degree bound belongs to the slice on its east side. Lon = -176 lands in
                ' the next case (region 12, code 173), while -176.00001 stays here with code 181.
                ' A value with more than five decimal places, such as -176.000005, lies between
                ' two cases, matches neither, and leaves r as New made it.
                Case -180D To -176.00001D
                    r.SeismicRegion = 13
                    r.GeoAreaCode = 181
                    r.SubAreaCode = 181
                Case -176D To -173.00001D
                    r.SeismicRegion = 12
                    r.GeoAreaCode = 173
                    r.SubAreaCode = 173
                Case -173D To -166.00001D
                    r.SeismicRegion = 12
                    r.GeoAreaCode = 174
                    r.SubAreaCode = 174
                ' SeismicRegion alone does not identify a slice, because several consecutive
                ' slices share one region and differ only in area code. Region 39 covers -166 up
                ' to -124.00001 across codes 627, 628, 631 and 632.
                Case -166D To -157.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 627
                    r.SubAreaCode = 627
                Case -157D To -147.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 628
                    r.SubAreaCode = 628
                Case -147D To -133.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 631
                    r.SubAreaCode = 631
                Case -133D To -124.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632
                ' Area codes do not rise with longitude. Region 43 gives 684 for -124 up to
                ' -107.00001 and then 683 from -107, so code order cannot stand in for longitude
                ' order.
                Case -124D To -107.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 684
                    r.SubAreaCode = 684
                Case -107D To -77.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 683
                    r.SubAreaCode = 683
                ' Region 8 spans -77 up to -58.00001 in slices 4, 3, 1 and 11 degrees wide. The
                ' one-degree slice from -70 to -69.00001 alone yields code 118, so Lon = -69.5
                ' gives 118 and Lon = -69 gives 120.
                Case -77D To -73.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 114
                    r.SubAreaCode = 114
                Case -73D To -70.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 115
                    r.SubAreaCode = 115
                Case -70D To -69.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 118
                    r.SubAreaCode = 118
                Case -69D To -58.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 120
                    r.SubAreaCode = 120
                Case -58D To -38.00001D
                    r.SeismicRegion = 35
                    r.GeoAreaCode = 528
                    r.SubAreaCode = 528
                ' Code 409 is used by two separate slices, -38 to -18.00001 and -10 to 10.99999,
                ' with 410 between them. Lon = -15 gives 410, while -20 and 0 both give 409.
                ' Editing one 409 case leaves the other unchanged.
                Case -38D To -18.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 409
                    r.SubAreaCode = 409
                Case -18D To -10.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 410
                    r.SubAreaCode = 410
                ' This case crosses zero, and the bound style switches here. From this case on,
                ' each case ends at .99999 above the last whole degree of its slice. So 10.99999
                ' stays at 409 and Lon = 11 starts the next slice, code 578.
                Case -10D To 10.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 409
                    r.SubAreaCode = 409
                Case 11D To 17.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 578
                    r.SubAreaCode = 578
                Case 18D To 22.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 575
                    r.SubAreaCode = 575
                Case 23D To 26.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 576
                    r.SubAreaCode = 576
                Case 27D To 32.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 580
                    r.SubAreaCode = 580
                Case 33D To 39.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 581
                    r.SubAreaCode = 581
                Case 40D To 42.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 582
                    r.SubAreaCode = 582
                Case 43D To 50.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 583
                    r.SubAreaCode = 583
                ' Code 425 appears for 51 to 52.99999 and again for 70 to 104.99999, around 427
                ' and 429. Lon = 60 gives 427, Lon = 68 gives 429 and Lon = 80 gives 425.
                Case 51D To 52.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425
                Case 53D To 66.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 427
                    r.SubAreaCode = 427
                Case 67D To 69.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 429
                    r.SubAreaCode = 429
                Case 70D To 104.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425
                Case 105D To 120.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 588
                    r.SubAreaCode = 588
                Case 121D To 128.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 590
                    r.SubAreaCode = 590
                Case 129D To 137.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 591
                    r.SubAreaCode = 591
                Case 138D To 146.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 594
                    r.SubAreaCode = 594
                Case 147D To 158.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 595
                    r.SubAreaCode = 595
                Case 159D To 161.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 597
                    r.SubAreaCode = 597
                Case 162D To 163.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 187
                    r.SubAreaCode = 187
                ' Code 185 covers 164 to 165.99999 and again 171 to 172.99999, with 186 between
                ' them. Lon = 168 gives 186 and Lon = 172 gives 185, all in region 14.
                Case 164D To 165.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 185
                    r.SubAreaCode = 185
                Case 166D To 170.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 186
                    r.SubAreaCode = 186
                Case 171D To 172.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 185
                    r.SubAreaCode = 185
                ' This slice gets region 13 and code 181, the same pair as the westernmost case
                ' from -180 to -176.00001. Longitudes on both sides of ±180 therefore map to one
                ' code.
                Case 173D To 176.99999D
                    r.SeismicRegion = 13
                    r.GeoAreaCode = 181
                    r.SubAreaCode = 181
                ' The last case has no upper bound, so Lon = 180 gives 182, and so does any larger
                ' value. A Lon strictly between 176.99999 and 177 matches no case.
                Case Is >= 177D
                    r.SeismicRegion = 13
                    r.GeoAreaCode = 182
                    r.SubAreaCode = 182
            End Select
        Else
            ' The extended table repeats the standard table's bounds and SeismicRegion values case
            ' for case; only the codes differ. Each GeoAreaCode is the standard code times 10, and
            ' each SubAreaCode is the standard code times 100 plus 1. Lon = 25 gives 576 and 576
            ' in the standard table, and 5760 and 57601 here. A new or changed case has to keep
            ' this relation with its standard twin.
            Select Case Lon
                Case -180D To -176.00001D
                    r.SeismicRegion = 13
                    r.GeoAreaCode = 1810
                    r.SubAreaCode = 18101
                Case -176D To -173.00001D
                    r.SeismicRegion = 12
                    r.GeoAreaCode = 1730
                    r.SubAreaCode = 17301
                Case -173D To -166.00001D
                    r.SeismicRegion = 12
                    r.GeoAreaCode = 1740
                    r.SubAreaCode = 17401
                Case -166D To -157.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6270
                    r.SubAreaCode = 62701
                Case -157D To -147.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6280
                    r.SubAreaCode = 62801
                Case -147D To -133.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6310
                    r.SubAreaCode = 63101
                Case -133D To -124.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201
                Case -124D To -107.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6840
                    r.SubAreaCode = 68401
                Case -107D To -77.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6830
                    r.SubAreaCode = 68301
                Case -77D To -73.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1140
                    r.SubAreaCode = 11401
                Case -73D To -70.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1150
                    r.SubAreaCode = 11501
                Case -70D To -69.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1180
                    r.SubAreaCode = 11801
                Case -69D To -58.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1200
                    r.SubAreaCode = 12001
                Case -58D To -38.00001D
                    r.SeismicRegion = 35
                    r.GeoAreaCode = 5280
                    r.SubAreaCode = 52801
                Case -38D To -18.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4090
                    r.SubAreaCode = 40901
                Case -18D To -10.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4100
                    r.SubAreaCode = 41001
                ' As in the standard table, 4090 and 40901 belong to two slices on either side of
                ' the 4100 slice. Lon = 5 and Lon = -20 both give 4090 and 40901, while Lon = -15
                ' gives 4100 and 41001.
                Case -10D To 10.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4090
                    r.SubAreaCode = 40901
                Case 11D To 17.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5780
                    r.SubAreaCode = 57801
                Case 18D To 22.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5750
                    r.SubAreaCode = 57501
                Case 23D To 26.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5760
                    r.SubAreaCode = 57601
                Case 27D To 32.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5800
                    r.SubAreaCode = 58001
                Case 33D To 39.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5810
                    r.SubAreaCode = 58101
                Case 40D To 42.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5820
                    r.SubAreaCode = 58201
                Case 43D To 50.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5830
                    r.SubAreaCode = 58301
                Case 51D To 52.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501
                Case 53D To 66.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4270
                    r.SubAreaCode = 42701
                Case 67D To 69.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4290
                    r.SubAreaCode = 42901
                ' The repeat of 4250 and 42501 mirrors the standard table's second 425 slice. Lon
                ' = 80 gives 4250 here and 425 there.
                Case 70D To 104.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501
                Case 105D To 120.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 5880
                    r.SubAreaCode = 58801
                Case 121D To 128.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 5900
                    r.SubAreaCode = 59001
                Case 129D To 137.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 5910
                    r.SubAreaCode = 59101
                Case 138D To 146.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 5940
                    r.SubAreaCode = 59401
                Case 147D To 158.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 5950
                    r.SubAreaCode = 59501
                Case 159D To 161.99999D
                    r.SeismicRegion = 38
                    r.GeoAreaCode = 5970
                    r.SubAreaCode = 59701
                Case 162D To 163.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 1870
                    r.SubAreaCode = 18701
                Case 164D To 165.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 1850
                    r.SubAreaCode = 18501
                Case 166D To 170.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 1860
                    r.SubAreaCode = 18601
                Case 171D To 172.99999D
                    r.SeismicRegion = 14
                    r.GeoAreaCode = 1850
                    r.SubAreaCode = 18501
                Case 173D To 176.99999D
                    r.SeismicRegion = 13
                    r.GeoAreaCode = 1810
                    r.SubAreaCode = 18101
                ' Same open upper bound as the standard table: Lon = 180 yields 1820 and 18201,
                ' and larger values do the same.
                Case Is >= 177D
                    r.SeismicRegion = 13
                    r.GeoAreaCode = 1820
                    r.SubAreaCode = 18201
            End Select
        End If
        ' r is returned whichever branch ran. When nothing matched, for example Lon = -181 in
        ' either table, its fields keep the values New RegionCodes gave them.
        Return r
    End Function
#End Region

End Class
