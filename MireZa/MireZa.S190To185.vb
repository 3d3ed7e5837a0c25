' Translates a longitude into a RegionCodes value by walking an ordered list of whole-degree
' bands, each tied to one seismic region and one area code. The function holds two parallel Select
' Case tables, and the Boolean argument picks which one runs. Both tables share every band edge
' and every seismic region and differ only in the width of the area codes. Because the function is
' Private, only code inside MireZa can call it. Each call builds a new RegionCodes object, so
' results from earlier calls are not touched.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geo area code and a sub-area code. Each
    ''' band runs from a whole degree up to just below the next band's start. When GLRegions is False it
    ''' returns three-digit codes, where area and sub-area are equal. When GLRegions is True it returns
    ''' the longer codes. Both schemes use the same bands and the same seismic regions.
    ''' </summary>
    Private Function S190To185(Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' s is created before either branch runs. Even when Lon matches no Case, for example any
        ' value below -180, the function still returns an object, with its three fields left at
        ' whatever New RegionCodes sets.
        Dim s As New RegionCodes
        ' Comparing with False selects the short-code table; a True argument goes to the Else
        ' branch instead.
        If GLRegions = False Then
            'pre GLR 

            'pre GLRegions
            Select Case Lon
                ' A VB Case range written with To includes both ends, and Decimal holds these
                ' literals exactly, so -180 itself lands here. The upper end sits 0.00001 below
                ' the next band's start, which stops each band just short of the following whole
                ' degree. For Lon = -177.5, -180 <= -177.5 <= -176.00001 holds, giving region 13
                ' and code 181.
                Case -180D To -176.00001D
                    s.SeismicRegion = 13
                    s.GeoAreaCode = 181
                    s.SubAreaCode = 181
                Case -176D To -173.00001D
                    s.SeismicRegion = 12
                    s.GeoAreaCode = 173
                    s.SubAreaCode = 173
                Case -173D To -166.00001D
                    s.SeismicRegion = 12
                    s.GeoAreaCode = 174
                    s.SubAreaCode = 174
                Case -166D To -156.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 627
                    s.SubAreaCode = 627
                Case -156D To -147.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 628
                    s.SubAreaCode = 628
                Case -147D To -133.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 631
                    s.SubAreaCode = 631
                Case -133D To -124.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 632
                    s.SubAreaCode = 632
                ' A seismic region can span several bands. Region 43 covers both -124 to
                ' -107.00001 and -107 to -77.00001, each with its own code, so a change of area
                ' code does not always mean a change of seismic region.
                Case -124D To -107.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 684
                    s.SubAreaCode = 684
                Case -107D To -77.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 683
                    s.SubAreaCode = 683
                Case -77D To -71.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 121
                    s.SubAreaCode = 121
                Case -71D To -70.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 122
                    s.SubAreaCode = 122
                Case -70D To -69.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 123
                    s.SubAreaCode = 123
                Case -69D To -68.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 124
                    s.SubAreaCode = 124
                Case -68D To -58.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 120
                    s.SubAreaCode = 120
                Case -58D To -39.00001D
                    s.SeismicRegion = 35
                    s.GeoAreaCode = 528
                    s.SubAreaCode = 528
                ' Code 409 appears twice in this table, here and for -10 to 10.99999, with 410
                ' between them. An area code therefore does not always pin down one continuous
                ' band, and a code cannot be turned back into a single longitude range.
                Case -39D To -18.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 409
                    s.SubAreaCode = 409
                Case -18D To -10.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 410
                    s.SubAreaCode = 410
                ' This band crosses zero, so negative and positive longitudes between -10 and
                ' 10.99999 share one code. From here on the upper ends use .99999 because the next
                ' start is positive, but the rule is the same: one step of 0.00001 below the next
                ' whole degree. For example, Lon = 10.5 returns 409, while Lon = 11 moves on to
                ' 578.
                Case -10D To 10.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 409
                    s.SubAreaCode = 409
                Case 11D To 20.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 578
                    s.SubAreaCode = 578
                Case 21D To 25.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 579
                    s.SubAreaCode = 579
                Case 26D To 32.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 580
                    s.SubAreaCode = 580
                Case 33D To 37.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 581
                    s.SubAreaCode = 581
                Case 38D To 42.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 582
                    s.SubAreaCode = 582
                Case 43D To 49.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 583
                    s.SubAreaCode = 583
                ' Region 33 returns to code 425 after the 427 and 429 bands, so 425 covers both 50
                ' to 52.99999 and 70 to 104.99999.
                Case 50D To 52.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 425
                    s.SubAreaCode = 425
                Case 53D To 66.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 427
                    s.SubAreaCode = 427
                Case 67D To 69.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 429
                    s.SubAreaCode = 429
                Case 70D To 104.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 425
                    s.SubAreaCode = 425
                Case 105D To 119.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 588
                    s.SubAreaCode = 588
                Case 120D To 128.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 590
                    s.SubAreaCode = 590
                Case 129D To 137.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 591
                    s.SubAreaCode = 591
                Case 138D To 148.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 594
                    s.SubAreaCode = 594
                Case 149D To 158.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 605
                    s.SubAreaCode = 605
                Case 159D To 161.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 597
                    s.SubAreaCode = 597
                ' Region 14 interleaves codes 185 and 186. Both 165 to 166.99999 and 171 to
                ' 172.99999 give 185, with 186 between them for 167 to 170.99999.
                Case 162D To 164.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 187
                    s.SubAreaCode = 187
                Case 165D To 166.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 185
                    s.SubAreaCode = 185
                Case 167D To 170.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 186
                    s.SubAreaCode = 186
                Case 171D To 172.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 185
                    s.SubAreaCode = 185
                ' Code 181 also names the first band in the table, -180 to -176.00001. Longitudes
                ' on both sides of the 180 meridian therefore share region 13 and code 181.
                Case 173D To 176.99999D
                    s.SeismicRegion = 13
                    s.GeoAreaCode = 181
                    s.SubAreaCode = 181
                ' This last case has no upper limit. Lon values of 177 or 180, and any larger
                ' value, even one beyond 180, all return region 13 and code 182.
                Case Is >= 177D
                    s.SeismicRegion = 13
                    s.GeoAreaCode = 182
                    s.SubAreaCode = 182
            End Select

        Else
            'GLR is True
            Select Case Lon
                ' Each long code follows from the matching short code in the other table.
                ' GeoAreaCode is the short code times 10, and SubAreaCode is the short code times
                ' 100 plus 1. For Lon = -177.5, the short 181 becomes 1810 and 18101. Only
                ' matching literals tie the two tables together, so a band edge or region changed
                ' in one must also be changed in the other.
                Case -180D To -176.00001D
                    s.SeismicRegion = 13
                    s.GeoAreaCode = 1810
                    s.SubAreaCode = 18101
                Case -176D To -173.00001D
                    s.SeismicRegion = 12
                    s.GeoAreaCode = 1730
                    s.SubAreaCode = 17301
                Case -173D To -166.00001D
                    s.SeismicRegion = 12
                    s.GeoAreaCode = 1740
                    s.SubAreaCode = 17401
                Case -166D To -156.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 6270
                    s.SubAreaCode = 62701
                Case -156D To -147.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 6280
                    s.SubAreaCode = 62801
                Case -147D To -133.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 6310
                    s.SubAreaCode = 63101
                Case -133D To -124.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 6320
                    s.SubAreaCode = 63201
                Case -124D To -107.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6840
                    s.SubAreaCode = 68401
                Case -107D To -77.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6830
                    s.SubAreaCode = 68301
                Case -77D To -71.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 1210
                    s.SubAreaCode = 12101
                Case -71D To -70.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 1220
                    s.SubAreaCode = 12201
                Case -70D To -69.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 1230
                    s.SubAreaCode = 12301
                Case -69D To -68.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 1240
                    s.SubAreaCode = 12401
                Case -68D To -58.00001D
                    s.SeismicRegion = 8
                    s.GeoAreaCode = 1200
                    s.SubAreaCode = 12001
                Case -58D To -39.00001D
                    s.SeismicRegion = 35
                    s.GeoAreaCode = 5280
                    s.SubAreaCode = 52801
                Case -39D To -18.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4090
                    s.SubAreaCode = 40901
                Case -18D To -10.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4100
                    s.SubAreaCode = 41001
                ' As in the short table, this zero-crossing band repeats the codes of the -39 to
                ' -18.00001 band, here 4090 and 40901.
                Case -10D To 10.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4090
                    s.SubAreaCode = 40901
                Case 11D To 20.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 5780
                    s.SubAreaCode = 57801
                Case 21D To 25.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 5790
                    s.SubAreaCode = 57901
                Case 26D To 32.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 5800
                    s.SubAreaCode = 58001
                Case 33D To 37.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 5810
                    s.SubAreaCode = 58101
                Case 38D To 42.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 5820
                    s.SubAreaCode = 58201
                Case 43D To 49.99999D
                    s.SeismicRegion = 37
                    s.GeoAreaCode = 5830
                    s.SubAreaCode = 58301
                Case 50D To 52.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4250
                    s.SubAreaCode = 42501
                Case 53D To 66.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4270
                    s.SubAreaCode = 42701
                Case 67D To 69.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4290
                    s.SubAreaCode = 42901
                Case 70D To 104.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4250
                    s.SubAreaCode = 42501
                Case 105D To 119.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 5880
                    s.SubAreaCode = 58801
                Case 120D To 128.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 5900
                    s.SubAreaCode = 59001
                Case 129D To 137.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 5910
                    s.SubAreaCode = 59101
                Case 138D To 148.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 5940
                    s.SubAreaCode = 59401
                Case 149D To 158.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 6050
                    s.SubAreaCode = 60501
                Case 159D To 161.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 5970
                    s.SubAreaCode = 59701
                Case 162D To 164.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 1870
                    s.SubAreaCode = 18701
                Case 165D To 166.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 1850
                    s.SubAreaCode = 18501
                Case 167D To 170.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 1860
                    s.SubAreaCode = 18601
                Case 171D To 172.99999D
                    s.SeismicRegion = 14
                    s.GeoAreaCode = 1850
                    s.SubAreaCode = 18501
                Case 173D To 176.99999D
                    s.SeismicRegion = 13
                    s.GeoAreaCode = 1810
                    s.SubAreaCode = 18101
                ' This case has the same open upper bound as in the short table. Lon = 180 gives
                ' region 13, 1820 and 18201.
                Case Is >= 177D
                    s.SeismicRegion = 13
                    s.GeoAreaCode = 1820
                    s.SubAreaCode = 18201
            End Select

        End If


        ' The Return comes after both Select blocks. A Lon that no Case matches returns s as it
        ' was constructed rather than raising an error.
        Return s
    End Function

End Class
