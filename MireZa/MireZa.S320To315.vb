' Maps a longitude in degrees to a seismic region number plus an area code and a sub-area code by
' matching it against ordered longitude bands in a Select Case. A Boolean chooses between two band
' tables. One table sets GeoAreaCode and SubAreaCode to the same three-digit value. The other sets
' a four-digit area code and a five-digit sub-area code. Both tables give the same SeismicRegion
' for most longitudes, but their band edges differ near -174, -118 and -73. The function reads no
' class state and builds a fresh RegionCodes on each call, so calls need no particular order.
Partial Public Class MireZa

#Region " Private Methods "

    ''' <summary>
    ''' Looks up the Key region information (320 to 315 seismic region codes)
    ''' based on the Longitude
    ''' </summary>
    ''' <param name="Lon">Decimal</param>
    ''' <param name="GLRegions">Boolean, geographic or legal region</param>
    ''' <returns>Region_Sub_Area_Codes</returns>
    Private Function S320To315(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' When no Case matches, the fields keep whatever New RegionCodes sets. This happens for any
        ' longitude below -180, since no band starts lower.
        Dim returnValue As New RegionCodes
        ' Lon1 is the value each Select Case tests; both branches copy Lon into it unchanged, so
        ' the band ranges alone decide the result.
        Dim Lon1 As Decimal

        ' False picks the table where GeoAreaCode and SubAreaCode hold the same three-digit code;
        ' True, in the Else branch, picks the four- and five-digit table. In either table, the
        ' matching Case writes all three fields.
        If (GLRegions = False) Then
            'Validate the Longitude
            Lon1 = Lon

            ' Select Case takes the first Case whose range holds Lon1, and the bands run west to
            ' east, each starting at a whole degree. Each upper end sits just below the next
            ' start, such as -170.00001 on the negative side or 14.99999 on the positive side, so
            ' a whole degree such as -170 belongs to the band that starts there.
            Select Case Lon1
                ' This gives the same region 12 and code 177 as the Case Is >= 178 band, so both
                ' sides of the 180 meridian match in this table; the Else table gives them
                ' different codes.
                Case -180D To -170.00001D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 177
                    returnValue.SubAreaCode = 177
                Case -170D To -119.00001D
                    returnValue.SeismicRegion = 39
                    returnValue.GeoAreaCode = 632
                    returnValue.SubAreaCode = 632
                ' In this table region 43 starts at -119, while the Else table keeps region 39
                ' until -118. Example: Lon = -118.5 gives region 43 and 684 here, but region 39
                ' with 6320 and 63201 there.
                Case -119D To -115.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 684
                    returnValue.SubAreaCode = 684
                Case -115D To -102.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 685
                    returnValue.SubAreaCode = 685
                Case -102D To -97.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 686
                    returnValue.SubAreaCode = 686
                ' Code 683 sits between 686 and 687, so the codes do not rise with longitude and
                ' cannot be worked out from band order.
                Case -97D To -85.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 683
                    returnValue.SubAreaCode = 683
                Case -85D To -77.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 687
                    returnValue.SubAreaCode = 687
                ' Here one band from -77 to -72.00001 carries 134, while the Else table ends its
                ' 1340 band at -73. Example: Lon = -72.5 gives 134 here but 1350 and 13501 in the
                ' Else branch.
                Case -77D To -72.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 134
                    returnValue.SubAreaCode = 134
                Case -72D To -71.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 135
                    returnValue.SubAreaCode = 135
                Case -71D To -70.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 127
                    returnValue.SubAreaCode = 127
                Case -70D To -67.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 137
                    returnValue.SubAreaCode = 137
                Case -67D To -66.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 138
                    returnValue.SubAreaCode = 138
                Case -66D To -62.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 141
                    returnValue.SubAreaCode = 141
                Case -62D To -58.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 133
                    returnValue.SubAreaCode = 133
                Case -58D To -55.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 142
                    returnValue.SubAreaCode = 142
                Case -55D To -50.00001D
                    returnValue.SeismicRegion = 35
                    returnValue.GeoAreaCode = 528
                    returnValue.SubAreaCode = 528
                ' Code 409 appears twice, from -50 to -18.00001 and again from -9 to 14.99999,
                ' with the 410 band between them. Lon = 0 lands in the second 409 band, region 32.
                Case -50D To -18.00001D
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 409
                    returnValue.SubAreaCode = 409
                Case -18D To -9.00001D
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 410
                    returnValue.SubAreaCode = 410
                Case -9D To 14.99999D
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 409
                    returnValue.SubAreaCode = 409
                ' Code 587 is used on both sides of the 584 band (17 to 30.99999), so one code can
                ' map to two separate longitude ranges.
                Case 15D To 16.99999D
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 587
                    returnValue.SubAreaCode = 587
                Case 17D To 30.99999D
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 584
                    returnValue.SubAreaCode = 584
                Case 31D To 34.99999D
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 587
                    returnValue.SubAreaCode = 587
                Case 35D To 55.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 425
                    returnValue.SubAreaCode = 425
                ' Code 428 interrupts code 425, which covers 35 to 55.99999 and again 61 to
                ' 73.99999.
                Case 56D To 60.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 428
                    returnValue.SubAreaCode = 428
                Case 61D To 73.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 425
                    returnValue.SubAreaCode = 425
                Case 74D To 78.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 429
                    returnValue.SubAreaCode = 429
                Case 79D To 104.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 434
                    returnValue.SubAreaCode = 434
                Case 105D To 113.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 589
                    returnValue.SubAreaCode = 589
                Case 114D To 128.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 590
                    returnValue.SubAreaCode = 590
                Case 129D To 134.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 600
                    returnValue.SubAreaCode = 600
                Case 135D To 140.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 592
                    returnValue.SubAreaCode = 592
                Case 141D To 151.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 601
                    returnValue.SubAreaCode = 601
                Case 152D To 154.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 604
                    returnValue.SubAreaCode = 604
                Case 155D To 164.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 605
                    returnValue.SubAreaCode = 605
                Case 165D To 172.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 607
                    returnValue.SubAreaCode = 607
                ' From 173 to 177.99999 the result is region 12 with 176; at 178 and above it
                ' switches to 177, the same code as the westernmost band.
                Case 173D To 177.99999D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 176
                    returnValue.SubAreaCode = 176
                ' The range has no upper bound, so 180 and larger values such as 200 also give
                ' region 12 and 177.
                Case Is >= 178D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 177
                    returnValue.SubAreaCode = 177
            End Select
        Else
            'Geographic Coordinate (Longitude) and Region
            'Validate the Longitude
            Lon1 = Lon

            ' The band layout matches the table above except in three places. The -180 to -170
            ' span is split at -174. The region 39/43 edge moves east from -119 to -118. The
            ' 134/135 edge moves west from -72 to -73.
            Select Case Lon1
                ' Apart from 1791 and 1792, every GeoAreaCode here is ten times a code from the
                ' table above, such as 1770 for 177 or 6860 for 686. Every SubAreaCode here is
                ' GeoAreaCode times ten plus one, such as 6860 giving 68601.
                Case -180D To -174.00001D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 1770
                    returnValue.SubAreaCode = 17701
                ' Example: Lon = -172 gives 1792 and 17921 here, while the table above puts it in
                ' its -180 band with 177. Because 1792 here differs from 1791 in the Case Is >=
                ' 178 band, the two sides of the 180 meridian get different codes in this table.
                Case -174D To -170.00001D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 1792
                    returnValue.SubAreaCode = 17921
                ' Region 39 reaches -118.00001 here, one degree further east than in the table
                ' above, and -118 itself starts region 43 with 6840.
                Case -170D To -118.00001D
                    returnValue.SeismicRegion = 39
                    returnValue.GeoAreaCode = 6320
                    returnValue.SubAreaCode = 63201
                Case -118D To -115.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6840
                    returnValue.SubAreaCode = 68401
                Case -115D To -102.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6850
                    returnValue.SubAreaCode = 68501
                Case -102D To -97.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6860
                    returnValue.SubAreaCode = 68601
                Case -97D To -85.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6830
                    returnValue.SubAreaCode = 68301
                Case -85D To -77.00001D
                    returnValue.SeismicRegion = 43
                    returnValue.GeoAreaCode = 6870
                    returnValue.SubAreaCode = 68701
                ' The 1340 band ends at -73.00001, so -73 starts the 1350 band, which runs to
                ' -71.00001.
                Case -77D To -73.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1340
                    returnValue.SubAreaCode = 13401
                Case -73D To -71.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1350
                    returnValue.SubAreaCode = 13501
                Case -71D To -70.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1270
                    returnValue.SubAreaCode = 12701
                Case -70D To -67.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1370
                    returnValue.SubAreaCode = 13701
                Case -67D To -66.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1380
                    returnValue.SubAreaCode = 13801
                Case -66D To -62.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1410
                    returnValue.SubAreaCode = 14101
                Case -62D To -58.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1330
                    returnValue.SubAreaCode = 13301
                Case -58D To -55.00001D
                    returnValue.SeismicRegion = 8
                    returnValue.GeoAreaCode = 1420
                    returnValue.SubAreaCode = 14201
                Case -55D To -50.00001D
                    returnValue.SeismicRegion = 35
                    returnValue.GeoAreaCode = 5280
                    returnValue.SubAreaCode = 52801
                Case -50D To -18.00001D
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4090
                    returnValue.SubAreaCode = 40901
                Case -18D To -9.00001D
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4100
                    returnValue.SubAreaCode = 41001
                ' Lon = 0 falls here and gives region 32 with 4090 and 40901; 15 goes to the next
                ' band, region 37.
                Case -9D To 14.99999D
                    returnValue.SeismicRegion = 32
                    returnValue.GeoAreaCode = 4090
                    returnValue.SubAreaCode = 40901
                Case 15D To 16.99999D
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 5870
                    returnValue.SubAreaCode = 58701
                Case 17D To 30.99999D
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 5840
                    returnValue.SubAreaCode = 58401
                Case 31D To 34.99999D
                    returnValue.SeismicRegion = 37
                    returnValue.GeoAreaCode = 5870
                    returnValue.SubAreaCode = 58701
                Case 35D To 55.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4250
                    returnValue.SubAreaCode = 42501
                Case 56D To 60.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4280
                    returnValue.SubAreaCode = 42801
                Case 61D To 73.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4250
                    returnValue.SubAreaCode = 42501
                Case 74D To 78.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4290
                    returnValue.SubAreaCode = 42901
                Case 79D To 104.99999D
                    returnValue.SeismicRegion = 33
                    returnValue.GeoAreaCode = 4340
                    returnValue.SubAreaCode = 43401
                Case 105D To 113.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 5890
                    returnValue.SubAreaCode = 58901
                ' Lon = 120 matches this band and gives region 38 with 5900 and 59001, or 590 when
                ' the flag is False.
                Case 114D To 128.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 5900
                    returnValue.SubAreaCode = 59001
                Case 129D To 134.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6000
                    returnValue.SubAreaCode = 60001
                Case 135D To 140.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 5920
                    returnValue.SubAreaCode = 59201
                Case 141D To 151.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6010
                    returnValue.SubAreaCode = 60101
                Case 152D To 154.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6040
                    returnValue.SubAreaCode = 60401
                Case 155D To 164.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6050
                    returnValue.SubAreaCode = 60501
                Case 165D To 172.99999D
                    returnValue.SeismicRegion = 38
                    returnValue.GeoAreaCode = 6070
                    returnValue.SubAreaCode = 60701
                ' The span from 173 to 177.99999 gives 1760 and 17601, while 178 and above give
                ' 1791; the table above shows no such split between these two codes.
                Case 173D To 177.99999D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 1760
                    returnValue.SubAreaCode = 17601
                ' There is no upper bound here either, so 180 and any larger value return region
                ' 12 with 1791 and 17911.
                Case Is >= 178D
                    returnValue.SeismicRegion = 12
                    returnValue.GeoAreaCode = 1791
                    returnValue.SubAreaCode = 17911
            End Select
        End If

        ' returnValue is created with New at the start of each call, so each caller receives its
        ' own instance.
        Return (returnValue)

    End Function

#End Region

End Class
