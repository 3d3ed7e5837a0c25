' Maps a longitude, held as a Decimal, to seismic and area codes by finding which fixed longitude
' band it falls in. The private function S205To200 creates one RegionCodes, fills its
' SeismicRegion, GeoAreaCode and SubAreaCode from the first matching band, and returns it. The
' Boolean argument picks one of two code layouts that use identical band edges and SeismicRegion
' values. When it is False, both area codes carry the same small number. When it is True,
' GeoAreaCode is that number times ten and SubAreaCode is that number times one hundred plus one.
' No other state of the class is read or written, so the same inputs always give equal field
' values.
Partial Public Class MireZa


    Private Function S205To200(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Every field keeps whatever New RegionCodes gives it when Lon matches no Case. That happens for
        ' Lon below -180. It also happens for a value in the gap between a band's upper bound and
        ' the next whole degree, e.g. -176.000005 or 12.999995, because each upper bound stops at
        ' five decimal places.
        Dim rsrv As New RegionCodes

        ' GLRegions = False selects the plain layout, and the Else branch repeats every band with
        ' the scaled layout. A change to any band edge or SeismicRegion must therefore be made in
        ' both Select blocks, or the two layouts will disagree for the same Lon.
        If GLRegions = False Then

            ' Cases are tested top to bottom and the first match wins. To bounds are inclusive, so
            ' a whole-degree value such as -176 falls in the band that starts there, not the one
            ' ending just below it. The bands do not overlap, so their order only matters for
            ' reading.
            Select Case (Lon)

                ' Lon = -180 lands here, giving SeismicRegion 13 and both codes 181. This is the
                ' lowest band, so anything below -180 falls through to the defaults described
                ' above.
                Case -180 To -176.00001
                    rsrv.SeismicRegion = 13
                    rsrv.GeoAreaCode = 181
                    rsrv.SubAreaCode = 181
                Case -176 To -173.00001
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 173
                    rsrv.SubAreaCode = 173
                Case -173 To -166.00001
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 174
                    rsrv.SubAreaCode = 174

                ' SeismicRegion 39 covers four bands in a row, from -166 up to -124.00001, each
                ' with its own area code. For example, Lon = -150 is at least -156 and below -145,
                ' so it matches the second of these and gets 629.
                Case -166 To -156.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 627
                    rsrv.SubAreaCode = 627
                Case -156 To -145.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 629
                    rsrv.SubAreaCode = 629
                Case -145 To -133.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 631
                    rsrv.SubAreaCode = 631
                Case -133 To -124.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                ' Within SeismicRegion 43 the western band gets 684 and the eastern band gets 683.
                ' Area codes do not rise with longitude, so no arithmetic on the code can replace
                ' this table.
                Case -124 To -107.00001
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 684
                    rsrv.SubAreaCode = 684
                Case -107 To -77.00001
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 683
                    rsrv.SubAreaCode = 683

                Case -77 To -71.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 121
                    rsrv.SubAreaCode = 121
                ' The next four bands are one degree wide. For example, Lon = -70.5 is at least
                ' -71 and below -70, so it matches here and yields 8 and 122. Lon = -70 itself
                ' skips this case and yields 123 from the next one.
                Case -71 To -70.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 122
                    rsrv.SubAreaCode = 122
                Case -70 To -69.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 123
                    rsrv.SubAreaCode = 123
                Case -69 To -68.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 124
                    rsrv.SubAreaCode = 124
                Case -68 To -62.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 125
                    rsrv.SubAreaCode = 125
                Case -62 To -58.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 126
                    rsrv.SubAreaCode = 126
                Case -58 To -39.00001
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 528
                    rsrv.SubAreaCode = 528
                ' GeoAreaCode 409 is given to two separate bands, this one and -10 To 12.99999
                ' below, with 410 between them. Because of this reuse, a code cannot be mapped
                ' back to a single longitude range.
                Case -39 To -18.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                Case -18 To -10.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 410
                    rsrv.SubAreaCode = 410
                ' This band crosses zero, so Lon = 0 and small negative values such as -5 both map
                ' to 32 and 409.
                Case -10 To 12.99999
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                Case 13 To 20.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 578
                    rsrv.SubAreaCode = 578
                Case 21 To 27.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 579
                    rsrv.SubAreaCode = 579
                Case 28 To 32.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 580
                    rsrv.SubAreaCode = 580
                Case 33 To 35.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 581
                    rsrv.SubAreaCode = 581
                Case 36 To 41.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 582
                    rsrv.SubAreaCode = 582
                Case 42 To 49.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 583
                    rsrv.SubAreaCode = 583
                ' Code 425 is likewise reused: 50 To 52.99999 and 72 To 104.99999 both produce it,
                ' with 427 and 429 in between. Lon = 60 gives 427, while Lon = 80 gives 425 again.
                Case 50 To 52.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                Case 53 To 66.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 427
                    rsrv.SubAreaCode = 427
                Case 67 To 71.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 429
                    rsrv.SubAreaCode = 429
                ' This is the widest band in the table at 33 degrees. Any Lon from 72 up to just
                ' under 105 gives the same codes.
                Case 72 To 104.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                Case 105 To 113.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 588
                    rsrv.SubAreaCode = 588
                Case 114 To 128.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 590
                    rsrv.SubAreaCode = 590
                Case 129 To 137.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 591
                    rsrv.SubAreaCode = 591
                Case 138 To 149.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 594
                    rsrv.SubAreaCode = 594
                Case 150 To 158.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 605
                    rsrv.SubAreaCode = 605
                Case 159 To 161.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 597
                    rsrv.SubAreaCode = 597
                ' From 162 eastward the SeismicRegion changes to 14, and the area codes run 187,
                ' 188, 186, 185 as longitude increases, again not in numeric order.
                Case 162 To 165.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 187
                    rsrv.SubAreaCode = 187
                Case 166 To 168.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 188
                    rsrv.SubAreaCode = 188
                Case 169 To 170.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 186
                    rsrv.SubAreaCode = 186
                Case 171 To 174.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 185
                    rsrv.SubAreaCode = 185
                ' The last band has no upper limit. Any Lon of 175 or more, including values above
                ' 180 such as 200, maps to SeismicRegion 12 and area code 171 rather than wrapping
                ' around to the -180 band.
                Case Is >= 175
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 171
                    rsrv.SubAreaCode = 171

            End Select

        Else '1000s

            ' The band edges and SeismicRegion values are the same as in the plain branch; only
            ' the area codes differ. Worked example: Lon = 13 gives 578 there, and here gives
            ' GeoAreaCode 5780 and SubAreaCode 57801, that is 578 × 10 and 578 × 100 + 1.
            Select Case (Lon)

                ' Every SubAreaCode in this branch ends in 01, one hundred times the plain code
                ' plus one. For example, this band turns 181 into 1810 and 18101.
                Case -180 To -176.00001
                    rsrv.SeismicRegion = 13
                    rsrv.GeoAreaCode = 1810
                    rsrv.SubAreaCode = 18101
                Case -176 To -173.00001
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1730
                    rsrv.SubAreaCode = 17301
                Case -173 To -166.00001
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1740
                    rsrv.SubAreaCode = 17401

                Case -166 To -156.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6270
                    rsrv.SubAreaCode = 62701
                Case -156 To -145.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6290
                    rsrv.SubAreaCode = 62901
                Case -145 To -133.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6310
                    rsrv.SubAreaCode = 63101
                Case -133 To -124.00001
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -124 To -107.00001
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6840
                    rsrv.SubAreaCode = 68401
                Case -107 To -77.00001
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6830
                    rsrv.SubAreaCode = 68301
                ' The one-degree bands keep the same scaling. For example, Lon = -70.5 gives
                ' SeismicRegion 8, GeoAreaCode 1220 and SubAreaCode 12201.
                Case -77 To -71.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1210
                    rsrv.SubAreaCode = 12101
                Case -71 To -70.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1220
                    rsrv.SubAreaCode = 12201
                Case -70 To -69.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1230
                    rsrv.SubAreaCode = 12301
                Case -69 To -68.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1240
                    rsrv.SubAreaCode = 12401
                Case -68 To -62.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1250
                    rsrv.SubAreaCode = 12501
                Case -62 To -58.00001
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1260
                    rsrv.SubAreaCode = 12601
                Case -58 To -39.00001
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 5280
                    rsrv.SubAreaCode = 52801
                Case -39 To -18.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case -18 To -10.00001
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4100
                    rsrv.SubAreaCode = 41001
                ' This matches the reuse in the plain branch: 4090 and 40901 are produced both
                ' here and for -39 To -18.00001.
                Case -10 To 12.99999
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case 13 To 20.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5780
                    rsrv.SubAreaCode = 57801
                Case 21 To 27.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5790
                    rsrv.SubAreaCode = 57901
                Case 28 To 32.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5800
                    rsrv.SubAreaCode = 58001
                Case 33 To 35.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5810
                    rsrv.SubAreaCode = 58101
                Case 36 To 41.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5820
                    rsrv.SubAreaCode = 58201
                Case 42 To 49.99999
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5830
                    rsrv.SubAreaCode = 58301
                Case 50 To 52.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 53 To 66.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4270
                    rsrv.SubAreaCode = 42701
                Case 67 To 71.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4290
                    rsrv.SubAreaCode = 42901
                ' This is paired with 50 To 52.99999, which also yields 4250 and 42501, matching
                ' the two 425 bands in the plain layout.
                Case 72 To 104.99999
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 105 To 113.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5880
                    rsrv.SubAreaCode = 58801
                Case 114 To 128.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5900
                    rsrv.SubAreaCode = 59001
                Case 129 To 137.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5910
                    rsrv.SubAreaCode = 59101
                Case 138 To 149.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5940
                    rsrv.SubAreaCode = 59401
                Case 150 To 158.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6050
                    rsrv.SubAreaCode = 60501
                Case 159 To 161.99999
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5970
                    rsrv.SubAreaCode = 59701
                Case 162 To 165.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1870
                    rsrv.SubAreaCode = 18701
                Case 166 To 168.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1880
                    rsrv.SubAreaCode = 18801
                Case 169 To 170.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1860
                    rsrv.SubAreaCode = 18601
                Case 171 To 174.99999
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1850
                    rsrv.SubAreaCode = 18501
                ' This is open-ended like its counterpart in the plain branch. Lon = 179.5 and Lon
                ' = 360 both produce 12, 1710 and 17101.
                Case Is >= 175
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1710
                    rsrv.SubAreaCode = 17101

            End Select

        End If

        ' A fresh RegionCodes is returned even when no Case matched, so the caller never gets Nothing
        ' from here but may get unset fields.
        Return rsrv

    End Function


End Class
