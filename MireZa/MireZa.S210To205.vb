' Maps a longitude to a RegionCodes record by testing it against fixed longitude bands that run
' eastward from -180, with one Select Case for each code set. The Boolean argument only chooses
' which Select runs. Within any one band, the extended GeoAreaCode is the standard code times ten,
' and the extended SubAreaCode is that value times ten plus one, so standard 580 becomes 5800 and
' 58001. The method reads and writes no class state, so the result depends only on its two
' arguments and calls need no particular order.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for the longitude band
    ''' that holds Lon. GLRegions = False picks the standard code set and True the extended one. Both
    ''' branches use the same band limits and the same SeismicRegion per band, so a band edited in
    ''' one Select must be edited the same way in the other.
    ''' </summary>
    Private Function S210To205(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Created once before the branch and filled by at most one Case. Its fields are set only
        ' inside a matching Case, so a longitude that matches no band comes back with whatever
        ' values the RegionCodes constructor gave them.
        Dim LS As New RegionCodes

        ' A call with False runs the three-digit codes, where GeoAreaCode and SubAreaCode are
        ' always equal. True falls to Else, which returns four-digit area codes and five-digit
        ' sub-area codes.
        If GLRegions = False Then
            ' Each Case is an inclusive Decimal range from a whole-degree lower bound up to a
            ' limit 0.00001 below the next band's lower bound. The ranges do not overlap, so
            ' reordering the Cases does not change which one matches. Nothing is tested below
            ' -180, so such a Lon matches no Case.
            Select Case Lon
                ' The D suffix makes each fractional limit a Decimal literal, so the test against
                ' the Decimal Lon stays in Decimal, and the whole-number lower bounds widen to
                ' Decimal too. For example, Lon = -178.5 falls in this band and gives region 13
                ' with codes 181 and 181.
                Case -180 To -176.00001D
                    LS.SeismicRegion = 13
                    LS.GeoAreaCode = 181
                    LS.SubAreaCode = 181
                ' Region 12 in this band and the next also appears in the final Case for 175 and
                ' above. It therefore sits on both sides of the 180 line, with the narrow region
                ' 13 band between them.
                Case -176 To -173.00001D
                    LS.SeismicRegion = 12
                    LS.GeoAreaCode = 173
                    LS.SubAreaCode = 173
                Case -173 To -166.00001D
                    LS.SeismicRegion = 12
                    LS.GeoAreaCode = 174
                    LS.SubAreaCode = 174
                ' From here on, the seismic region changes only at the band edges -124, -77, -58,
                ' -39, 13, 50, 105, 162 and 175. Several neighbouring bands share one region while
                ' each band keeps its own area code.
                Case -166 To -156.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 627
                    LS.SubAreaCode = 627
                Case -156 To -145.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 629
                    LS.SubAreaCode = 629
                Case -145 To -133.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 631
                    LS.SubAreaCode = 631
                Case -133 To -124.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 632
                    LS.SubAreaCode = 632
                Case -124 To -107.00001D
                    LS.SeismicRegion = 43
                    LS.GeoAreaCode = 684
                    LS.SubAreaCode = 684
                Case -107 To -77.00001D
                    LS.SeismicRegion = 43
                    LS.GeoAreaCode = 683
                    LS.SubAreaCode = 683
                ' The six region 8 bands from -77 up to -58.00001 include the narrowest bands in
                ' the table: -71, -70 and -69 are each one degree wide. Their codes 121 to 126
                ' rise in step with longitude.
                Case -77 To -71.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 121
                    LS.SubAreaCode = 121
                Case -71 To -70.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 122
                    LS.SubAreaCode = 122
                Case -70 To -69.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 123
                    LS.SubAreaCode = 123
                Case -69 To -68.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 124
                    LS.SubAreaCode = 124
                Case -68 To -62.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 125
                    LS.SubAreaCode = 125
                Case -62 To -58.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 126
                    LS.SubAreaCode = 126
                Case -58 To -39.00001D
                    LS.SeismicRegion = 35
                    LS.GeoAreaCode = 528
                    LS.SubAreaCode = 528
                ' Code 409 is returned for two separate bands, this one and -10 to 12.99999, with
                ' 410 for the band between them. An area code therefore does not pick out a single
                ' contiguous longitude range. For example, Lon = -30 and Lon = 0 both give region
                ' 32 and 409.
                Case -39 To -18.00001D
                    LS.SeismicRegion = 32
                    LS.GeoAreaCode = 409
                    LS.SubAreaCode = 409
                Case -18 To -10.00001D
                    LS.SeismicRegion = 32
                    LS.GeoAreaCode = 410
                    LS.SubAreaCode = 410
                Case -10 To 12.99999D
                    LS.SeismicRegion = 32
                    LS.GeoAreaCode = 409
                    LS.SubAreaCode = 409
                Case 13 To 20.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 578
                    LS.SubAreaCode = 578
                Case 21 To 27.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 579
                    LS.SubAreaCode = 579
                Case 28 To 32.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 580
                    LS.SubAreaCode = 580
                Case 33 To 35.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 581
                    LS.SubAreaCode = 581
                Case 36 To 41.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 582
                    LS.SubAreaCode = 582
                Case 42 To 49.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 583
                    LS.SubAreaCode = 583
                ' Code 425 likewise appears here and again at 72 to 104.99999, on either side of
                ' 427 and 429. Editing one of these Cases leaves the other unchanged.
                Case 50 To 52.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 425
                    LS.SubAreaCode = 425
                Case 53 To 66.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 427
                    LS.SubAreaCode = 427
                Case 67 To 71.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 429
                    LS.SubAreaCode = 429
                ' This is the widest band in the table at 33 whole degrees. Any Lon from 72 up to
                ' 104.99999, for example 90, gives region 33 and 425.
                Case 72 To 104.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 425
                    LS.SubAreaCode = 425
                Case 105 To 113.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 588
                    LS.SubAreaCode = 588
                Case 114 To 128.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 590
                    LS.SubAreaCode = 590
                Case 129 To 137.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 591
                    LS.SubAreaCode = 591
                Case 138 To 149.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 594
                    LS.SubAreaCode = 594
                ' The codes here do not rise with longitude: 605 sits between 594 and 597, and the
                ' region 14 bands below run 187, 188, 186, 185. A neighbouring band's code cannot
                ' be found by counting.
                Case 150 To 158.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 605
                    LS.SubAreaCode = 605
                Case 159 To 161.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 597
                    LS.SubAreaCode = 597
                Case 162 To 165.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 187
                    LS.SubAreaCode = 187
                Case 166 To 168.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 188
                    LS.SubAreaCode = 188
                Case 169 To 170.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 186
                    LS.SubAreaCode = 186
                Case 171 To 174.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 185
                    LS.SubAreaCode = 185
                ' This Case has no upper limit, so any Lon of 175 or more, including values past
                ' 180, gives region 12 and 171. It is the only open-ended Case, and there is no
                ' Case Else.
                Case Is >= 175
                    LS.SeismicRegion = 12
                    LS.GeoAreaCode = 171
                    LS.SubAreaCode = 171
            End Select
        Else
            ' As a worked case for this branch, Lon = 30 falls in 28 to 32.99999 and gives region
            ' 37, GeoAreaCode 5800 and SubAreaCode 58001, where the first Select gives 580 and
            ' 580. A band added here without the matching band above leaves the two code sets
            ' covering different longitudes.
            Select Case Lon
                Case -180 To -176.00001D
                    LS.SeismicRegion = 13
                    LS.GeoAreaCode = 1810
                    LS.SubAreaCode = 18101
                Case -176 To -173.00001D
                    LS.SeismicRegion = 12
                    LS.GeoAreaCode = 1730
                    LS.SubAreaCode = 17301
                Case -173 To -166.00001D
                    LS.SeismicRegion = 12
                    LS.GeoAreaCode = 1740
                    LS.SubAreaCode = 17401
                Case -166 To -156.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 6270
                    LS.SubAreaCode = 62701
                Case -156 To -145.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 6290
                    LS.SubAreaCode = 62901
                Case -145 To -133.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 6310
                    LS.SubAreaCode = 63101
                Case -133 To -124.00001D
                    LS.SeismicRegion = 39
                    LS.GeoAreaCode = 6320
                    LS.SubAreaCode = 63201
                Case -124 To -107.00001D
                    LS.SeismicRegion = 43
                    LS.GeoAreaCode = 6840
                    LS.SubAreaCode = 68401
                Case -107 To -77.00001D
                    LS.SeismicRegion = 43
                    LS.GeoAreaCode = 6830
                    LS.SubAreaCode = 68301
                Case -77 To -71.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 1210
                    LS.SubAreaCode = 12101
                Case -71 To -70.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 1220
                    LS.SubAreaCode = 12201
                Case -70 To -69.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 1230
                    LS.SubAreaCode = 12301
                Case -69 To -68.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 1240
                    LS.SubAreaCode = 12401
                Case -68 To -62.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 1250
                    LS.SubAreaCode = 12501
                Case -62 To -58.00001D
                    LS.SeismicRegion = 8
                    LS.GeoAreaCode = 1260
                    LS.SubAreaCode = 12601
                Case -58 To -39.00001D
                    LS.SeismicRegion = 35
                    LS.GeoAreaCode = 5280
                    LS.SubAreaCode = 52801
                Case -39 To -18.00001D
                    LS.SeismicRegion = 32
                    LS.GeoAreaCode = 4090
                    LS.SubAreaCode = 40901
                Case -18 To -10.00001D
                    LS.SeismicRegion = 32
                    LS.GeoAreaCode = 4100
                    LS.SubAreaCode = 41001
                ' As in the first branch, this band returns the same 4090 and 40901 as -39 to
                ' -18.00001, separated by the 4100 band.
                Case -10 To 12.99999D
                    LS.SeismicRegion = 32
                    LS.GeoAreaCode = 4090
                    LS.SubAreaCode = 40901
                Case 13 To 20.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 5780
                    LS.SubAreaCode = 57801
                Case 21 To 27.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 5790
                    LS.SubAreaCode = 57901
                Case 28 To 32.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 5800
                    LS.SubAreaCode = 58001
                Case 33 To 35.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 5810
                    LS.SubAreaCode = 58101
                Case 36 To 41.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 5820
                    LS.SubAreaCode = 58201
                Case 42 To 49.99999D
                    LS.SeismicRegion = 37
                    LS.GeoAreaCode = 5830
                    LS.SubAreaCode = 58301
                Case 50 To 52.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 4250
                    LS.SubAreaCode = 42501
                Case 53 To 66.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 4270
                    LS.SubAreaCode = 42701
                Case 67 To 71.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 4290
                    LS.SubAreaCode = 42901
                Case 72 To 104.99999D
                    LS.SeismicRegion = 33
                    LS.GeoAreaCode = 4250
                    LS.SubAreaCode = 42501
                Case 105 To 113.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 5880
                    LS.SubAreaCode = 58801
                Case 114 To 128.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 5900
                    LS.SubAreaCode = 59001
                Case 129 To 137.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 5910
                    LS.SubAreaCode = 59101
                Case 138 To 149.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 5940
                    LS.SubAreaCode = 59401
                Case 150 To 158.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 6050
                    LS.SubAreaCode = 60501
                Case 159 To 161.99999D
                    LS.SeismicRegion = 38
                    LS.GeoAreaCode = 5970
                    LS.SubAreaCode = 59701
                Case 162 To 165.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 1870
                    LS.SubAreaCode = 18701
                Case 166 To 168.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 1880
                    LS.SubAreaCode = 18801
                Case 169 To 170.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 1860
                    LS.SubAreaCode = 18601
                Case 171 To 174.99999D
                    LS.SeismicRegion = 14
                    LS.GeoAreaCode = 1850
                    LS.SubAreaCode = 18501
                ' This Case is open-ended like its counterpart above, so a Lon beyond 180 also
                ' gives region 12 with 1710 and 17101.
                Case Is >= 175
                    LS.SeismicRegion = 12
                    LS.GeoAreaCode = 1710
                    LS.SubAreaCode = 17101
            End Select
        End If
        ' The same RegionCodes instance is returned whether or not a band matched. A caller cannot tell a
        ' match from no match by a flag, only by the field values.
        Return LS

    End Function

End Class
