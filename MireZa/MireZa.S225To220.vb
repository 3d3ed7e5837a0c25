' Maps a longitude to a set of region codes through one private function on the partial MireZa
' class. A flag chooses one of two lookup tables. A Select Case then walks the longitude through
' contiguous bands, from -180 up to an open-ended band at 175. It fills a new RegionCodes with
' SeismicRegion, GeoAreaCode and SubAreaCode. Both tables share the same band edges and
' SeismicRegion values and differ only in how the area codes are written. No state is kept between
' calls, so calls may come in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Lon is compared as a Decimal, so the D-suffixed band edges such as -176.00001D are exact and
    ''' suffer no floating-point rounding. Each call builds and returns its own RegionCodes, so
    ''' callers never share a result.
    ''' </summary>
    Private Function S225To220(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim x As New RegionCodes

        ' False selects the table with three-digit area codes, where GeoAreaCode and SubAreaCode
        ' are always equal. True selects the table where GeoAreaCode is that base code times ten
        ' and SubAreaCode is the base code times one hundred plus one.
        If GLRegions = False Then
            ' Each band includes its whole-number lower edge and ends at the next edge minus
            ' 0.00001. An input such as -176.000005, which has more decimal places, lies between
            ' two bands and matches no Case. The first matching Case wins, but the bands never
            ' overlap, so their order affects only readability.
            Select Case Lon
                ' Nothing in this table reaches below -180, so any longer-negative longitude
                ' leaves x unfilled. The band from -180 up to -176.00001 gives the same codes as
                ' the band at 175 and above, so both sides of the 180 meridian meet in one area.
                Case -180 To -176.00001D
                    x.SeismicRegion = 12
                    x.GeoAreaCode = 171
                    x.SubAreaCode = 171
                Case -176 To -166.00001D
                    x.SeismicRegion = 12
                    x.GeoAreaCode = 174
                    x.SubAreaCode = 174
                Case -166 To -156.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 627
                    x.SubAreaCode = 627
                Case -156 To -145.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 629
                    x.SubAreaCode = 629
                Case -145 To -133.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 631
                    x.SubAreaCode = 631
                Case -133 To -124.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 632
                    x.SubAreaCode = 632
                Case -124 To -115.00001D
                    x.SeismicRegion = 43
                    x.GeoAreaCode = 684
                    x.SubAreaCode = 684
                Case -115 To -102.00001D
                    x.SeismicRegion = 43
                    x.GeoAreaCode = 685
                    x.SubAreaCode = 685
                Case -102 To -77.00001D
                    x.SeismicRegion = 43
                    x.GeoAreaCode = 683
                    x.SubAreaCode = 683
                ' From -77 to -62 the bands are only one to three degrees wide, but all of them
                ' keep SeismicRegion 8 while the area code changes. For example, -70.5 falls in
                ' -71 To -70.00001 and gets area 122.
                Case -77 To -71.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 121
                    x.SubAreaCode = 121
                Case -71 To -70.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 122
                    x.SubAreaCode = 122
                Case -70 To -68.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 123
                    x.SubAreaCode = 123
                Case -68 To -67.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 124
                    x.SubAreaCode = 124
                Case -67 To -65.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 128
                    x.SubAreaCode = 128
                Case -65 To -62.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 129
                    x.SubAreaCode = 129
                Case -62 To -56.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 126
                    x.SubAreaCode = 126
                Case -56 To -40.00001D
                    x.SeismicRegion = 35
                    x.GeoAreaCode = 528
                    x.SubAreaCode = 528
                ' Area 409 appears here and again in the -10 To 13.99999 band, with 410 in
                ' between. For example, -25 yields 409, -12 yields 410, and 5 yields 409 again.
                Case -40 To -18.00001D
                    x.SeismicRegion = 32
                    x.GeoAreaCode = 409
                    x.SubAreaCode = 409
                Case -18 To -10.00001D
                    x.SeismicRegion = 32
                    x.GeoAreaCode = 410
                    x.SubAreaCode = 410
                ' This band runs across zero. So a Lon of 0 and small positive values up to
                ' 13.99999 get the same codes as the band from -40 to -18.00001.
                Case -10 To 13.99999D
                    x.SeismicRegion = 32
                    x.GeoAreaCode = 409
                    x.SubAreaCode = 409
                ' For non-negative longitudes the upper edges switch from minus 0.00001 to plus
                ' 0.99999, for example 19.99999 below 20. This keeps the same rule that each band
                ' stops just short of the next whole-number edge.
                Case 14 To 19.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 578
                    x.SubAreaCode = 578
                Case 20 To 28.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 579
                    x.SubAreaCode = 579
                Case 29 To 30.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 584
                    x.SubAreaCode = 584
                Case 31 To 35.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 581
                    x.SubAreaCode = 581
                Case 36 To 41.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 582
                    x.SubAreaCode = 582
                Case 42 To 48.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 583
                    x.SubAreaCode = 583
                ' Area 425 is used for 49 to 52.99999 and again for 73 to 104.99999, with 427 and
                ' 429 in between. So 50 and 90 both resolve to 425 under SeismicRegion 33.
                Case 49 To 52.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 425
                    x.SubAreaCode = 425
                Case 53 To 66.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 427
                    x.SubAreaCode = 427
                Case 67 To 72.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 429
                    x.SubAreaCode = 429
                Case 73 To 104.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 425
                    x.SubAreaCode = 425
                Case 105 To 111.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 589
                    x.SubAreaCode = 589
                Case 112 To 128.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 590
                    x.SubAreaCode = 590
                Case 129 To 137.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 591
                    x.SubAreaCode = 591
                Case 138 To 151.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 594
                    x.SubAreaCode = 594
                Case 152 To 159.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 605
                    x.SubAreaCode = 605
                Case 160 To 163.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 597
                    x.SubAreaCode = 597
                Case 164 To 168.99999D
                    x.SeismicRegion = 14
                    x.GeoAreaCode = 187
                    x.SubAreaCode = 187
                Case 169 To 174.99999D
                    x.SeismicRegion = 14
                    x.GeoAreaCode = 189
                    x.SubAreaCode = 189
                ' Having no upper bound, this Case also catches any value above 180. For example,
                ' 190 returns SeismicRegion 12 and area 171, the same as -178.
                Case Is >= 175
                    x.SeismicRegion = 12
                    x.GeoAreaCode = 171
                    x.SubAreaCode = 171
            End Select
        Else
            ' This table has the same band edges and SeismicRegion values as the one above, so an
            ' edit to a band edge must be made in both tables. Only the area codes differ. For
            ' example, Lon = -17.5 gives 410 and 410 in the other table but 4100 and 41001 here.
            Select Case Lon
                ' Base area 171 becomes GeoAreaCode 1710 and SubAreaCode 17101 here. Every other
                ' band follows the same times-ten and times-one-hundred-plus-one pattern.
                Case -180 To -176.00001D
                    x.SeismicRegion = 12
                    x.GeoAreaCode = 1710
                    x.SubAreaCode = 17101
                Case -176 To -166.00001D
                    x.SeismicRegion = 12
                    x.GeoAreaCode = 1740
                    x.SubAreaCode = 17401
                Case -166 To -156.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 6270
                    x.SubAreaCode = 62701
                Case -156 To -145.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 6290
                    x.SubAreaCode = 62901
                Case -145 To -133.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 6310
                    x.SubAreaCode = 63101
                Case -133 To -124.00001D
                    x.SeismicRegion = 39
                    x.GeoAreaCode = 6320
                    x.SubAreaCode = 63201
                Case -124 To -115.00001D
                    x.SeismicRegion = 43
                    x.GeoAreaCode = 6840
                    x.SubAreaCode = 68401
                Case -115 To -102.00001D
                    x.SeismicRegion = 43
                    x.GeoAreaCode = 6850
                    x.SubAreaCode = 68501
                Case -102 To -77.00001D
                    x.SeismicRegion = 43
                    x.GeoAreaCode = 6830
                    x.SubAreaCode = 68301
                Case -77 To -71.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1210
                    x.SubAreaCode = 12101
                Case -71 To -70.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1220
                    x.SubAreaCode = 12201
                Case -70 To -68.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1230
                    x.SubAreaCode = 12301
                Case -68 To -67.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1240
                    x.SubAreaCode = 12401
                Case -67 To -65.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1280
                    x.SubAreaCode = 12801
                Case -65 To -62.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1290
                    x.SubAreaCode = 12901
                Case -62 To -56.00001D
                    x.SeismicRegion = 8
                    x.GeoAreaCode = 1260
                    x.SubAreaCode = 12601
                Case -56 To -40.00001D
                    x.SeismicRegion = 35
                    x.GeoAreaCode = 5280
                    x.SubAreaCode = 52801
                Case -40 To -18.00001D
                    x.SeismicRegion = 32
                    x.GeoAreaCode = 4090
                    x.SubAreaCode = 40901
                Case -18 To -10.00001D
                    x.SeismicRegion = 32
                    x.GeoAreaCode = 4100
                    x.SubAreaCode = 41001
                ' The zero-crossing band repeats 4090 and 40901 from the -40 band, just as the
                ' first table repeats 409.
                Case -10 To 13.99999D
                    x.SeismicRegion = 32
                    x.GeoAreaCode = 4090
                    x.SubAreaCode = 40901
                Case 14 To 19.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 5780
                    x.SubAreaCode = 57801
                Case 20 To 28.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 5790
                    x.SubAreaCode = 57901
                Case 29 To 30.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 5840
                    x.SubAreaCode = 58401
                Case 31 To 35.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 5810
                    x.SubAreaCode = 58101
                Case 36 To 41.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 5820
                    x.SubAreaCode = 58201
                Case 42 To 48.99999D
                    x.SeismicRegion = 37
                    x.GeoAreaCode = 5830
                    x.SubAreaCode = 58301
                Case 49 To 52.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 4250
                    x.SubAreaCode = 42501
                Case 53 To 66.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 4270
                    x.SubAreaCode = 42701
                Case 67 To 72.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 4290
                    x.SubAreaCode = 42901
                ' The 73 to 104.99999 band repeats 4250 and 42501 from the 49 band. This mirrors
                ' the 425 reuse in the first table.
                Case 73 To 104.99999D
                    x.SeismicRegion = 33
                    x.GeoAreaCode = 4250
                    x.SubAreaCode = 42501
                Case 105 To 111.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 5890
                    x.SubAreaCode = 58901
                Case 112 To 128.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 5900
                    x.SubAreaCode = 59001
                Case 129 To 137.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 5910
                    x.SubAreaCode = 59101
                Case 138 To 151.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 5940
                    x.SubAreaCode = 59401
                Case 152 To 159.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 6050
                    x.SubAreaCode = 60501
                Case 160 To 163.99999D
                    x.SeismicRegion = 38
                    x.GeoAreaCode = 5970
                    x.SubAreaCode = 59701
                Case 164 To 168.99999D
                    x.SeismicRegion = 14
                    x.GeoAreaCode = 1870
                    x.SubAreaCode = 18701
                Case 169 To 174.99999D
                    x.SeismicRegion = 14
                    x.GeoAreaCode = 1890
                    x.SubAreaCode = 18901
                ' As in the first table, 175 and above, including values past 180, wraps to the
                ' codes of the -180 band: 1710 and 17101.
                Case Is >= 175
                    x.SeismicRegion = 12
                    x.GeoAreaCode = 1710
                    x.SubAreaCode = 17101
            End Select
        End If
        ' When no Case matched, x still comes back as a new RegionCodes with no fields assigned by this
        ' function.
        Return x
    End Function

End Class
