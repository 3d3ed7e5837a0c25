' Assigns a longitude to a seismic region number and a pair of area codes by matching it against a
' fixed table of longitude bands. Control branches once on a Boolean flag into one of two Select
' Case tables. Both tables use the same band edges and the same region numbers, and they differ
' only in how the area and sub-area codes are written. The function reads and writes no fields of
' the class. Each call works only on its arguments and returns a new result, so calls can be made
' in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region and to area and sub-area codes using fixed longitude
    ''' ranges. When GLRegions is False it returns the short codes, where the area and sub-area codes are
    ''' equal. Otherwise it returns the extended codes. Each call builds a new result.
    ''' </summary>
    Private Function S240To235(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The result is created before any branch so that the function always returns an object,
        ' even when the longitude matches no band. In that case none of the three fields is
        ' assigned, and they keep whatever a new RegionCodes holds.
        Dim result As New RegionCodes
        ' A False flag selects the short-code table, where GeoAreaCode and SubAreaCode always
        ' receive the same number. Any True value falls through to the Else table with the
        ' extended codes.
        If GLRegions = False Then
            ' Select Case runs only the first Case that matches. The bands rise from -180 upward
            ' and do not overlap, so a longitude matches at most one band. Each upper limit sits
            ' 0.00001 below the next band's start, so an integer edge such as -176 belongs to the
            ' band it opens. Because Lon is Decimal, a value inside that small gap, such as
            ' -176.000005, matches no Case and leaves the result unset.
            Select Case Lon
                ' -180 itself is included, but any longitude below -180 matches none of the Cases
                ' and comes back with unassigned fields.
                Case -180 To -176.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 171
                    result.SubAreaCode = 171
                Case -176 To -166.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 174
                    result.SubAreaCode = 174
                Case -166 To -156.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 627
                    result.SubAreaCode = 627
                Case -156 To -145.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 629
                    result.SubAreaCode = 629
                Case -145 To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 631
                    result.SubAreaCode = 631
                Case -133 To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -124 To -115.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -115 To -102.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 685
                    result.SubAreaCode = 685
                ' This band is much wider than its neighbours, covering 25 degrees. For example,
                ' -90 gives region 43 and code 683, while -110 gives code 685 and -120 gives 684.
                Case -102 To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                Case -77 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 121
                    result.SubAreaCode = 121
                ' This is a one-degree band, so a longitude such as -70.5 gives code 122, while
                ' -71.5 gives 121 and -69 gives 123. The same is true of the -68 to -67 band that
                ' follows.
                Case -71 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 122
                    result.SubAreaCode = 122
                Case -70 To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 123
                    result.SubAreaCode = 123
                Case -68 To -67.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 127
                    result.SubAreaCode = 127
                Case -67 To -64.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 128
                    result.SubAreaCode = 128
                Case -64 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 129
                    result.SubAreaCode = 129
                Case -62 To -55.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 126
                    result.SubAreaCode = 126
                Case -55 To -41.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Code 409 is assigned to two separate bands with the 410 band between them. For
                ' example, -20 gives 409, -15 gives 410 and 0 gives 409 again, so code 409 does
                ' not map back to a single band.
                Case -41 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -10 To 13.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 14 To 19.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 578
                    result.SubAreaCode = 578
                Case 20 To 26.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 579
                    result.SubAreaCode = 579
                Case 27 To 31.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 584
                    result.SubAreaCode = 584
                Case 32 To 35.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 36 To 41.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 582
                    result.SubAreaCode = 582
                Case 42 To 48.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 583
                    result.SubAreaCode = 583
                ' Code 425 likewise covers two separate bands, 49 up to 53 and 74 up to 105, with
                ' 427 and 429 between them. For example, 50 and 90 both give region 33 and code
                ' 425.
                Case 49 To 52.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 53 To 66.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 427
                    result.SubAreaCode = 427
                Case 67 To 73.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 74 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 105 To 111.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 589
                    result.SubAreaCode = 589
                Case 112 To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                Case 129 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 591
                    result.SubAreaCode = 591
                Case 138 To 152.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                Case 153 To 160.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 605
                    result.SubAreaCode = 605
                Case 161 To 164.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 597
                    result.SubAreaCode = 597
                ' Region 14 covers only the two bands from 165 up to 175. Beyond that, the table
                ' returns to region 12.
                Case 165 To 168.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 187
                    result.SubAreaCode = 187
                Case 169 To 174.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 189
                    result.SubAreaCode = 189
                ' This is the only open-ended Case. It catches every longitude from 175 upward,
                ' including values above 180. It gives the same region and code as the -180 band,
                ' so points on both sides of the 180 meridian share them. For example, 179.5 and
                ' -179.5 both give region 12 and code 171.
                Case Is >= 175
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 171
                    result.SubAreaCode = 171
            End Select
        Else
            ' The extended table uses the same band edges and regions as the short one. Each
            ' GeoAreaCode is the short code times 10, and each SubAreaCode is the short code times
            ' 100 plus 1. For example, the short code 627 becomes 6270 and 62701, and 410 becomes
            ' 4100 and 41001. An edit to an edge or region in one table has to be repeated in the
            ' other, or the two flag settings will disagree for the same longitude.
            Select Case Lon
                ' As in the short table, -180 is the lowest longitude handled. A value below it,
                ' or one inside the 0.00001 gap under each band's start, matches no Case here
                ' either.
                Case -180 To -176.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1710
                    result.SubAreaCode = 17101
                Case -176 To -166.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1740
                    result.SubAreaCode = 17401
                Case -166 To -156.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6270
                    result.SubAreaCode = 62701
                Case -156 To -145.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6290
                    result.SubAreaCode = 62901
                Case -145 To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6310
                    result.SubAreaCode = 63101
                Case -133 To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -124 To -115.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -115 To -102.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6850
                    result.SubAreaCode = 68501
                Case -102 To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                Case -77 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1210
                    result.SubAreaCode = 12101
                Case -71 To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1220
                    result.SubAreaCode = 12201
                Case -70 To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1230
                    result.SubAreaCode = 12301
                Case -68 To -67.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1270
                    result.SubAreaCode = 12701
                Case -67 To -64.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1280
                    result.SubAreaCode = 12801
                Case -64 To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1290
                    result.SubAreaCode = 12901
                Case -62 To -55.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1260
                    result.SubAreaCode = 12601
                Case -55 To -41.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -41 To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -18 To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                ' 4090 and 40901 repeat the codes of the -41 to -18 band, just as the short table
                ' repeats 409, so the -18 to -10 band with 4100 sits between two bands sharing one
                ' code.
                Case -10 To 13.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 14 To 19.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5780
                    result.SubAreaCode = 57801
                Case 20 To 26.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5790
                    result.SubAreaCode = 57901
                Case 27 To 31.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5840
                    result.SubAreaCode = 58401
                Case 32 To 35.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 36 To 41.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5820
                    result.SubAreaCode = 58201
                Case 42 To 48.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5830
                    result.SubAreaCode = 58301
                Case 49 To 52.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 53 To 66.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4270
                    result.SubAreaCode = 42701
                Case 67 To 73.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                ' This repeats the 4250 and 42501 pair of the 49 to 53 band, matching the repeated
                ' 425 in the short table.
                Case 74 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105 To 111.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5890
                    result.SubAreaCode = 58901
                Case 112 To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5900
                    result.SubAreaCode = 59001
                Case 129 To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5910
                    result.SubAreaCode = 59101
                Case 138 To 152.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                Case 153 To 160.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6050
                    result.SubAreaCode = 60501
                Case 161 To 164.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5970
                    result.SubAreaCode = 59701
                Case 165 To 168.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1870
                    result.SubAreaCode = 18701
                Case 169 To 174.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1890
                    result.SubAreaCode = 18901
                ' As in the short table, every longitude of 175 or more, including values past
                ' 180, gets the same codes as the -180 band: region 12, area 1710 and sub-area
                ' 17101.
                Case Is >= 175
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1710
                    result.SubAreaCode = 17101
            End Select

        End If
        ' The same object is returned whichever table ran. If no band matched, it holds no
        ' assigned codes, so a caller cannot tell from the region number alone whether the
        ' longitude was matched unless the initial field values differ from every code in the
        ' tables.
        Return result
    End Function

End Class
