' Maps a Decimal longitude to a RegionCodes that holds a seismic region number, a geographic area
' code and a sub-area code. The method picks one of two parallel lookup tables by its Boolean
' flag. Select Case then finds the longitude band that holds the value, and the method copies that
' band's three constants into a newly created result. It reads only its two arguments and keeps no
' state between calls, so calls can come in any order and the same input always gives equal
' values. The coarse table stores one three-digit code twice, while the fine table stores a
' four-digit area code with a five-digit sub-area code.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns one RegionCodes for Lon in this method's latitude band. GLRegions False gives three-digit area
    ''' codes and True gives the finer codes. Lon below -180 matches no case, so the RegionCodes is
    ''' returned exactly as constructed.
    ''' </summary>
    Private Function S330To325(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new object is built on each call. Any field a matched case does not assign keeps what
        ' the constructor gives it, and so do all fields when no case matches.
        Dim RSRVLookup As New RegionCodes

        ' False selects the coarse table, where each case writes the same three-digit value into
        ' both GeoAreaCode and SubAreaCode; True goes to the fine table in the Else branch.
        If GLRegions = False Then
            ' Select Case runs the first case whose range holds Lon. The bands here don't overlap,
            ' so their order changes no result, but a new or edited band must not overlap an
            ' existing one, or the earlier case silently wins.
            Select Case Lon
                ' To ranges include both ends, so -180 itself matches here. Each upper bound sits
                ' a hundred-thousandth below the next band's start, so a band acts as
                ' start-inclusive: -170 goes to the next case, while -170.5 stays here.
                Case -180 To -170.00001D
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 179
                    RSRVLookup.SubAreaCode = 179
                ' This one band covers -170 up to just below -119 and is the only case in the
                ' coarse table with SeismicRegion 39.
                Case -170 To -119.00001D
                    RSRVLookup.SeismicRegion = 39
                    RSRVLookup.GeoAreaCode = 632
                    RSRVLookup.SubAreaCode = 632
                ' The band edges here are not all the same as in the finer scheme. For example,
                ' -118.5 gives 684 here but 6320 when GLRegions is True, so a mapping change must be
                ' made in both branches.
                Case -119 To -105.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 684
                    RSRVLookup.SubAreaCode = 684
                Case -105 To -97.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 686
                    RSRVLookup.SubAreaCode = 686
                ' Example: Lon -95.5 falls in -97 To -85.00001 and returns 683 here, while the
                ' fine table's edge at -94 gives 6860 for the same value.
                Case -97 To -85.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 683
                    RSRVLookup.SubAreaCode = 683
                Case -85 To -77.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 687
                    RSRVLookup.SubAreaCode = 687
                ' The coarse table splits at -72 and the fine table splits at -73, so Lon -72.5
                ' returns 134 here but 1350 in the fine table.
                Case -77 To -72.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 134
                    RSRVLookup.SubAreaCode = 134
                Case -72 To -71.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 135
                    RSRVLookup.SubAreaCode = 135
                Case -71 To -70.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 127
                    RSRVLookup.SubAreaCode = 127
                Case -70 To -67.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 139
                    RSRVLookup.SubAreaCode = 139
                Case -67 To -65.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 140
                    RSRVLookup.SubAreaCode = 140
                ' The same kind of offset applies: Lon -62.5 gives 141 here but 1330 in the fine
                ' table, whose edge is at -63.
                Case -65 To -62.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 141
                    RSRVLookup.SubAreaCode = 141
                Case -62 To -58.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 133
                    RSRVLookup.SubAreaCode = 133
                Case -58 To -53.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 142
                    RSRVLookup.SubAreaCode = 142
                Case -53 To -51.00001D
                    RSRVLookup.SeismicRegion = 35
                    RSRVLookup.GeoAreaCode = 528
                    RSRVLookup.SubAreaCode = 528
                ' Code 409 is returned by two separate bands, this one and -10 To 14.99999, with
                ' 410 between them. A code therefore does not name one contiguous range, and
                ' changing 409 means editing both cases.
                Case -51 To -27.00001D
                    RSRVLookup.SeismicRegion = 32
                    RSRVLookup.GeoAreaCode = 409
                    RSRVLookup.SubAreaCode = 409
                Case -27 To -10.00001D
                    RSRVLookup.SeismicRegion = 32
                    RSRVLookup.GeoAreaCode = 410
                    RSRVLookup.SubAreaCode = 410
                Case -10 To 14.99999D
                    RSRVLookup.SeismicRegion = 32
                    RSRVLookup.GeoAreaCode = 409
                    RSRVLookup.SubAreaCode = 409
                ' 587 also appears on both sides of the 584 band. Here 584 runs from 17 up to just
                ' below 30, while the fine table ends it at 27, so Lon 28.5 gives 584 here and
                ' 5870 there.
                Case 15 To 16.99999D
                    RSRVLookup.SeismicRegion = 37
                    RSRVLookup.GeoAreaCode = 587
                    RSRVLookup.SubAreaCode = 587
                Case 17 To 29.99999D
                    RSRVLookup.SeismicRegion = 37
                    RSRVLookup.GeoAreaCode = 584
                    RSRVLookup.SubAreaCode = 584
                Case 30 To 34.99999D
                    RSRVLookup.SeismicRegion = 37
                    RSRVLookup.GeoAreaCode = 587
                    RSRVLookup.SubAreaCode = 587
                ' 425 surrounds 428 in the same way, covering 35 to just below 54 and again 60 to
                ' just below 74.
                Case 35 To 53.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 425
                    RSRVLookup.SubAreaCode = 425
                Case 54 To 59.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 428
                    RSRVLookup.SubAreaCode = 428
                Case 60 To 73.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 425
                    RSRVLookup.SubAreaCode = 425
                Case 74 To 78.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 429
                    RSRVLookup.SubAreaCode = 429
                Case 79 To 104.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 434
                    RSRVLookup.SubAreaCode = 434
                Case 105 To 113.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 589
                    RSRVLookup.SubAreaCode = 589
                Case 114 To 128.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 590
                    RSRVLookup.SubAreaCode = 590
                Case 129 To 139.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 600
                    RSRVLookup.SubAreaCode = 600
                Case 140 To 140.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 592
                    RSRVLookup.SubAreaCode = 592
                ' These edges at 151 and 154 differ from the fine table's 150 and 153. Lon 150.5
                ' gives 601 here but 6030 there, and 153.5 gives 603 here but 6050 there.
                Case 141 To 150.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 601
                    RSRVLookup.SubAreaCode = 601
                Case 151 To 153.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 603
                    RSRVLookup.SubAreaCode = 603
                Case 154 To 164.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 605
                    RSRVLookup.SubAreaCode = 605
                Case 165 To 172.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 607
                    RSRVLookup.SubAreaCode = 607
                Case 173 To 177.99999D
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 176
                    RSRVLookup.SubAreaCode = 176
                ' This case has no upper bound, so any value from 178 upward, including values
                ' past 180, lands here. Its codes match the -180 band, so both ends give the same
                ' result: Lon 179.2 and Lon -175 both return 12, 179, 179.
                Case Is >= 178
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 179
                    RSRVLookup.SubAreaCode = 179
            End Select

        Else

            ' In the fine table each SubAreaCode is its GeoAreaCode times ten plus one, for
            ' example 6320 and 63201. SeismicRegion follows the coarse table except in the strip
            ' from -119 to just below -118, which is 39 here and 43 there.
            Select Case Lon
                ' The coarse table's single -180 To -170.00001 band is split at -174. Lon -175
                ' gives 1791 and Lon -172 gives 1792, although both give 179 in the coarse table.
                Case -180 To -174.00001D
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 1791
                    RSRVLookup.SubAreaCode = 17911
                Case -174 To -170.00001D
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 1792
                    RSRVLookup.SubAreaCode = 17921
                ' This band reaches one degree further east than the coarse 632 band, ending just
                ' below -118 instead of -119.
                Case -170 To -118.00001D
                    RSRVLookup.SeismicRegion = 39
                    RSRVLookup.GeoAreaCode = 6320
                    RSRVLookup.SubAreaCode = 63201
                Case -118 To -105.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 6840
                    RSRVLookup.SubAreaCode = 68401
                ' This band ends at -94 rather than the coarse -97, so 6860 covers -105 up to just
                ' below -94 and 6830 starts at -94.
                Case -105 To -94.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 6860
                    RSRVLookup.SubAreaCode = 68601
                Case -94 To -85.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 6830
                    RSRVLookup.SubAreaCode = 68301
                Case -85 To -77.00001D
                    RSRVLookup.SeismicRegion = 43
                    RSRVLookup.GeoAreaCode = 6870
                    RSRVLookup.SubAreaCode = 68701
                ' This band stops before -73, and -73 itself begins the 1350 band. In the coarse
                ' table the matching 134 band runs to just below -72.
                Case -77 To -73.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1340
                    RSRVLookup.SubAreaCode = 13401
                Case -73 To -71.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1350
                    RSRVLookup.SubAreaCode = 13501
                Case -71 To -70.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1270
                    RSRVLookup.SubAreaCode = 12701
                Case -70 To -67.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1390
                    RSRVLookup.SubAreaCode = 13901
                Case -67 To -65.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1400
                    RSRVLookup.SubAreaCode = 14001
                Case -65 To -63.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1410
                    RSRVLookup.SubAreaCode = 14101
                ' 1330 starts at -63, one degree west of the coarse 133 band's start at -62.
                Case -63 To -58.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1330
                    RSRVLookup.SubAreaCode = 13301
                Case -58 To -53.00001D
                    RSRVLookup.SeismicRegion = 8
                    RSRVLookup.GeoAreaCode = 1420
                    RSRVLookup.SubAreaCode = 14201
                Case -53 To -51.00001D
                    RSRVLookup.SeismicRegion = 35
                    RSRVLookup.GeoAreaCode = 5280
                    RSRVLookup.SubAreaCode = 52801
                Case -51 To -27.00001D
                    RSRVLookup.SeismicRegion = 32
                    RSRVLookup.GeoAreaCode = 4090
                    RSRVLookup.SubAreaCode = 40901
                Case -27 To -10.00001D
                    RSRVLookup.SeismicRegion = 32
                    RSRVLookup.GeoAreaCode = 4100
                    RSRVLookup.SubAreaCode = 41001
                Case -10 To 14.99999D
                    RSRVLookup.SeismicRegion = 32
                    RSRVLookup.GeoAreaCode = 4090
                    RSRVLookup.SubAreaCode = 40901
                Case 15 To 16.99999D
                    RSRVLookup.SeismicRegion = 37
                    RSRVLookup.GeoAreaCode = 5870
                    RSRVLookup.SubAreaCode = 58701
                ' 5840 stops before 27 here, while the coarse 584 band runs on to just below 30.
                Case 17 To 26.99999D
                    RSRVLookup.SeismicRegion = 37
                    RSRVLookup.GeoAreaCode = 5840
                    RSRVLookup.SubAreaCode = 58401
                Case 27 To 34.99999D
                    RSRVLookup.SeismicRegion = 37
                    RSRVLookup.GeoAreaCode = 5870
                    RSRVLookup.SubAreaCode = 58701
                Case 35 To 53.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 4250
                    RSRVLookup.SubAreaCode = 42501
                Case 54 To 59.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 4280
                    RSRVLookup.SubAreaCode = 42801
                Case 60 To 73.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 4250
                    RSRVLookup.SubAreaCode = 42501
                Case 74 To 78.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 4290
                    RSRVLookup.SubAreaCode = 42901
                Case 79 To 104.99999D
                    RSRVLookup.SeismicRegion = 33
                    RSRVLookup.GeoAreaCode = 4340
                    RSRVLookup.SubAreaCode = 43401
                Case 105 To 113.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 5890
                    RSRVLookup.SubAreaCode = 58901
                Case 114 To 128.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 5900
                    RSRVLookup.SubAreaCode = 59001
                Case 129 To 139.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 6000
                    RSRVLookup.SubAreaCode = 60001
                Case 140 To 140.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 5920
                    RSRVLookup.SubAreaCode = 59201
                Case 141 To 149.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 6010
                    RSRVLookup.SubAreaCode = 60101
                ' This band starts at 150, against 151 in the coarse table, and the next band
                ' starts at 153 instead of 154.
                Case 150 To 152.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 6030
                    RSRVLookup.SubAreaCode = 60301
                Case 153 To 164.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 6050
                    RSRVLookup.SubAreaCode = 60501
                Case 165 To 172.99999D
                    RSRVLookup.SeismicRegion = 38
                    RSRVLookup.GeoAreaCode = 6070
                    RSRVLookup.SubAreaCode = 60701
                Case 173 To 177.99999D
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 1760
                    RSRVLookup.SubAreaCode = 17601
                ' This case uses the same open-ended rule as the coarse table. Its codes equal
                ' those of the first fine band, -180 To -174.00001, not those of the -174 band.
                Case Is >= 178
                    RSRVLookup.SeismicRegion = 12
                    RSRVLookup.GeoAreaCode = 1791
                    RSRVLookup.SubAreaCode = 17911
            End Select

        End If
        ' The object is returned on every path, including when no case matched.
        Return RSRVLookup
    End Function

End Class
