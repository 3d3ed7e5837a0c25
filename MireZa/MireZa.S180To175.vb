' Maps a longitude to region codes using a fixed table of longitude bands, and returns the matched
' band's seismic region, area code and sub-area code in a new RegionCodes. S180To175 holds two
' parallel tables, chosen by GLRegions. Both tables use the same band edges and the same
' SeismicRegion values, and they differ only in how wide the area codes are. The method reads
' nothing but its two arguments and writes nothing but the object it returns, so calls share no
' state and need no particular order.
Partial Public Class MireZa

    ''' <summary>
    ''' Lon is compared as given against whole-degree bounds from -180 upward. It is never wrapped
    ''' into range or normalised first, so a caller passing longitudes outside -180..180 gets
    ''' whatever the first and last cases do with them.
    ''' </summary>
    Private Function S180To175(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' RI is built before any branch, so a Lon that matches no case still returns an object.
        ' For example, any value below -180 matches no case and comes back with whatever
        ' RegionCodes holds after construction.
        Dim RI As New RegionCodes
        ' When GLRegions is False the short three-digit codes are returned. GeoAreaCode and SubAreaCode
        ' are always equal in this mode.
        If GLRegions = False Then
            ' Select Case takes the first band whose range holds Lon. West of zero, each band
            ' starts at its western whole degree and stops 0.00001 short of the next band's start.
            ' So Lon = -176 exactly falls in the second case (region 12, code 173), while -176.5
            ' falls in the first case (region 13, code 181).
            Select Case Lon
                ' This band returns the same region 13 and code 181 as the 173 to 176.99999 band
                ' near the other end of the table. The area around the antimeridian is therefore
                ' split across both ends of the list, and an edit to one end usually needs the
                ' matching edit at the other.
                Case -180 To -176.00001D
                    RI.SeismicRegion = 13
                    RI.GeoAreaCode = 181
                    RI.SubAreaCode = 181
                Case -176 To -173.00001D
                    RI.SeismicRegion = 12
                    RI.GeoAreaCode = 173
                    RI.SubAreaCode = 173
                Case -173 To -166.00001D
                    RI.SeismicRegion = 12
                    RI.GeoAreaCode = 174
                    RI.SubAreaCode = 174
                Case -166 To -157.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 627
                    RI.SubAreaCode = 627
                Case -157 To -147.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 628
                    RI.SubAreaCode = 628
                Case -147 To -133.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 631
                    RI.SubAreaCode = 631
                Case -133 To -124.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 632
                    RI.SubAreaCode = 632
                Case -124 To -107.00001D
                    RI.SeismicRegion = 43
                    RI.GeoAreaCode = 684
                    RI.SubAreaCode = 684
                Case -107 To -77.00001D
                    RI.SeismicRegion = 43
                    RI.GeoAreaCode = 683
                    RI.SubAreaCode = 683
                Case -77 To -73.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 114
                    RI.SubAreaCode = 114
                Case -73 To -70.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 115
                    RI.SubAreaCode = 115
                Case -70 To -69.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 118
                    RI.SubAreaCode = 118
                Case -69 To -58.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 120
                    RI.SubAreaCode = 120
                Case -58 To -38.00001D
                    RI.SeismicRegion = 35
                    RI.GeoAreaCode = 528
                    RI.SubAreaCode = 528
                ' Code 409 is also returned for the -10 to 10.99999 band, with code 410 in
                ' between. Code that maps an area code back to a longitude cannot assume each code
                ' covers one continuous stretch.
                Case -38 To -18.00001D
                    RI.SeismicRegion = 32
                    RI.GeoAreaCode = 409
                    RI.SubAreaCode = 409
                Case -18 To -10.00001D
                    RI.SeismicRegion = 32
                    RI.GeoAreaCode = 410
                    RI.SubAreaCode = 410
                ' This band crosses zero. For Lon = 0 or Lon = 10.5 the result is region 32 with
                ' code 409, and Lon = 11 exactly moves on to the next case with code 578.
                Case -10 To 10.99999D
                    RI.SeismicRegion = 32
                    RI.GeoAreaCode = 409
                    RI.SubAreaCode = 409
                ' From here east, each band runs from a whole degree up to .99999 of the degree
                ' before the next band's start. A value such as 17.99999 therefore stays in the
                ' 578 band, and 18 goes to 575.
                Case 11 To 17.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 578
                    RI.SubAreaCode = 578
                Case 18 To 22.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 575
                    RI.SubAreaCode = 575
                Case 23 To 26.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 576
                    RI.SubAreaCode = 576
                Case 27 To 32.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 580
                    RI.SubAreaCode = 580
                Case 33 To 39.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 581
                    RI.SubAreaCode = 581
                Case 40 To 42.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 582
                    RI.SubAreaCode = 582
                Case 43 To 50.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 583
                    RI.SubAreaCode = 583
                ' Code 425 is returned both here and for the wide 70 to 104.99999 band, while 427
                ' and 429 cover the longitudes between them.
                Case 51 To 52.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 425
                    RI.SubAreaCode = 425
                Case 53 To 66.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 427
                    RI.SubAreaCode = 427
                Case 67 To 69.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 429
                    RI.SubAreaCode = 429
                Case 70 To 104.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 425
                    RI.SubAreaCode = 425
                Case 105 To 120.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 588
                    RI.SubAreaCode = 588
                Case 121 To 128.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 590
                    RI.SubAreaCode = 590
                Case 129 To 137.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 591
                    RI.SubAreaCode = 591
                Case 138 To 146.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 594
                    RI.SubAreaCode = 594
                Case 147 To 158.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 595
                    RI.SubAreaCode = 595
                Case 159 To 161.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 597
                    RI.SubAreaCode = 597
                ' Region 14 starts at 162. Codes 185 and 186 alternate below it (164 to 165.99999
                ' gives 185, 166 to 170.99999 gives 186, 171 to 172.99999 gives 185 again), so the
                ' order of cases carries meaning, not just the numbers.
                Case 162 To 163.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 187
                    RI.SubAreaCode = 187
                Case 164 To 165.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 185
                    RI.SubAreaCode = 185
                Case 166 To 170.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 186
                    RI.SubAreaCode = 186
                Case 171 To 172.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 185
                    RI.SubAreaCode = 185
                Case 173 To 176.99999D
                    RI.SeismicRegion = 13
                    RI.GeoAreaCode = 181
                    RI.SubAreaCode = 181
                ' This is the only open-ended case. Every Lon of 177 or more, including values
                ' above 180, gets region 13 and code 182, while the western end has no matching
                ' catch-all.
                Case Is >= 177
                    RI.SeismicRegion = 13
                    RI.GeoAreaCode = 182
                    RI.SubAreaCode = 182
            End Select
        Else
            ' This table uses the same band edges and SeismicRegion values as the short table.
            ' GeoAreaCode is the short code times ten, and SubAreaCode is the short code times one
            ' hundred plus one. For example, Lon = 100 gives short code 425 above, and here it
            ' gives 4250 and 42501. Any change to a band edge or code must be made in both Select
            ' blocks to keep them in step.
            Select Case Lon
                ' As in the short table, this first band and the 173 to 176.99999 band both return
                ' 1810 and 18101.
                Case -180 To -176.00001D
                    RI.SeismicRegion = 13
                    RI.GeoAreaCode = 1810
                    RI.SubAreaCode = 18101
                Case -176 To -173.00001D
                    RI.SeismicRegion = 12
                    RI.GeoAreaCode = 1730
                    RI.SubAreaCode = 17301
                Case -173 To -166.00001D
                    RI.SeismicRegion = 12
                    RI.GeoAreaCode = 1740
                    RI.SubAreaCode = 17401
                Case -166 To -157.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 6270
                    RI.SubAreaCode = 62701
                Case -157 To -147.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 6280
                    RI.SubAreaCode = 62801
                Case -147 To -133.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 6310
                    RI.SubAreaCode = 63101
                Case -133 To -124.00001D
                    RI.SeismicRegion = 39
                    RI.GeoAreaCode = 6320
                    RI.SubAreaCode = 63201
                Case -124 To -107.00001D
                    RI.SeismicRegion = 43
                    RI.GeoAreaCode = 6840
                    RI.SubAreaCode = 68401
                Case -107 To -77.00001D
                    RI.SeismicRegion = 43
                    RI.GeoAreaCode = 6830
                    RI.SubAreaCode = 68301
                Case -77 To -73.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 1140
                    RI.SubAreaCode = 11401
                Case -73 To -70.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 1150
                    RI.SubAreaCode = 11501
                Case -70 To -69.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 1180
                    RI.SubAreaCode = 11801
                Case -69 To -58.00001D
                    RI.SeismicRegion = 8
                    RI.GeoAreaCode = 1200
                    RI.SubAreaCode = 12001
                Case -58 To -38.00001D
                    RI.SeismicRegion = 35
                    RI.GeoAreaCode = 5280
                    RI.SubAreaCode = 52801
                Case -38 To -18.00001D
                    RI.SeismicRegion = 32
                    RI.GeoAreaCode = 4090
                    RI.SubAreaCode = 40901
                Case -18 To -10.00001D
                    RI.SeismicRegion = 32
                    RI.GeoAreaCode = 4100
                    RI.SubAreaCode = 41001
                ' GeoAreaCode 4090 and SubAreaCode 40901 repeat the -38 to -18.00001 result,
                ' following short code 409.
                Case -10 To 10.99999D
                    RI.SeismicRegion = 32
                    RI.GeoAreaCode = 4090
                    RI.SubAreaCode = 40901
                Case 11 To 17.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5780
                    RI.SubAreaCode = 57801
                Case 18 To 22.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5750
                    RI.SubAreaCode = 57501
                Case 23 To 26.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5760
                    RI.SubAreaCode = 57601
                Case 27 To 32.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5800
                    RI.SubAreaCode = 58001
                Case 33 To 39.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5810
                    RI.SubAreaCode = 58101
                Case 40 To 42.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5820
                    RI.SubAreaCode = 58201
                Case 43 To 50.99999D
                    RI.SeismicRegion = 37
                    RI.GeoAreaCode = 5830
                    RI.SubAreaCode = 58301
                Case 51 To 52.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 4250
                    RI.SubAreaCode = 42501
                Case 53 To 66.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 4270
                    RI.SubAreaCode = 42701
                Case 67 To 69.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 4290
                    RI.SubAreaCode = 42901
                ' This repeats the 4250 and 42501 pair of the 51 to 52.99999 band, following short
                ' code 425.
                Case 70 To 104.99999D
                    RI.SeismicRegion = 33
                    RI.GeoAreaCode = 4250
                    RI.SubAreaCode = 42501
                Case 105 To 120.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 5880
                    RI.SubAreaCode = 58801
                Case 121 To 128.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 5900
                    RI.SubAreaCode = 59001
                Case 129 To 137.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 5910
                    RI.SubAreaCode = 59101
                Case 138 To 146.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 5940
                    RI.SubAreaCode = 59401
                Case 147 To 158.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 5950
                    RI.SubAreaCode = 59501
                Case 159 To 161.99999D
                    RI.SeismicRegion = 38
                    RI.GeoAreaCode = 5970
                    RI.SubAreaCode = 59701
                Case 162 To 163.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 1870
                    RI.SubAreaCode = 18701
                Case 164 To 165.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 1850
                    RI.SubAreaCode = 18501
                Case 166 To 170.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 1860
                    RI.SubAreaCode = 18601
                ' This repeats the 1850 and 18501 pair of the 164 to 165.99999 band.
                Case 171 To 172.99999D
                    RI.SeismicRegion = 14
                    RI.GeoAreaCode = 1850
                    RI.SubAreaCode = 18501
                Case 173 To 176.99999D
                    RI.SeismicRegion = 13
                    RI.GeoAreaCode = 1810
                    RI.SubAreaCode = 18101
                ' As in the short table, there is no upper bound: anything of 177 or more returns
                ' region 13 with 1820 and 18201.
                Case Is >= 177
                    RI.SeismicRegion = 13
                    RI.GeoAreaCode = 1820
                    RI.SubAreaCode = 18201
            End Select
        End If
        ' RI is returned whether or not a case matched, so the caller cannot tell an unmatched Lon
        ' from a matched one except by the field values.
        Return RI
    End Function

End Class
