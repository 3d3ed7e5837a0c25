' Turns a longitude into a RegionCodes value holding a seismic region, a geographic area code and
' a sub-area code. It floors the longitude to a whole degree and matches it against one of two
' fixed tables of longitude bands, chosen by the GLRegions flag. S290To285 builds a new
' RegionCodes on each call, fills its three fields from the single band that matches, and returns
' it. It reads and writes no shared state, so calls need no particular order. In the extended
' table every sub-area code is the area code times ten plus one, while in the standard table the
' two codes are always equal.
Partial Public Class MireZa

#Region "S290 - Seismic Activity Lookup"

    ''' <summary>
    ''' Maps one longitude to a seismic region, a geographic area code and a sub-area code; latitude
    ''' is not an input. When GLRegions is False the standard codes are returned, otherwise the extended
    ''' set. The band edges differ between the two tables, so each table must be edited on its own.
    ''' </summary>
    Private Function S290To285(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude below -180 matches no Case, so this RegionCodes is returned as New created it, with
        ' none of the three fields assigned here.
        Dim retRSRV As New RegionCodes

        'Conditional Logic for S290
        If GLRegions = False Then
            ' Math.Floor on a Decimal gives the largest whole number not above Lon, so every value
            ' tested here is an integer. A bound such as -170.00001 therefore acts as -171, and
            ' 14.99999 as 14, and a fractional longitude can never fall between two bands.
            ' Flooring moves negative values away from zero: Lon = -72.3 becomes -73, which lands
            ' in the -77 band (region 8, code 134), not the -72 band.
            Select Case Math.Floor(Lon)
                ' This band gives the same result as the final Is >= 178 case, so longitudes just
                ' west and just east of the 180th meridian share region 12 and code 177. Changing
                ' either end alone would split that area in two.
                Case -180D To -170.00001D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 177
                    retRSRV.SubAreaCode = 177
                ' This band is the only one in this table that gives region 39. In the extended
                ' table the same region ends at -119, not -125. For Lon = -120 this table returns
                ' region 43 with code 684, but the extended table returns region 39 with code
                ' 6320.
                Case -170D To -124.00001D
                    retRSRV.SeismicRegion = 39
                    retRSRV.GeoAreaCode = 632
                    retRSRV.SubAreaCode = 632
                Case -124D To -115.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 684
                    retRSRV.SubAreaCode = 684
                Case -115D To -102.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 685
                    retRSRV.SubAreaCode = 685
                ' This one band, from -102 to -78, covers ground that the extended table splits
                ' three ways, into codes 6860, 6830 and 6870.
                Case -102D To -77.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 683
                    retRSRV.SubAreaCode = 683
                Case -77D To -72.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 134
                    retRSRV.SubAreaCode = 134
                Case -72D To -71.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 135
                    retRSRV.SubAreaCode = 135
                Case -71D To -70.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 136
                    retRSRV.SubAreaCode = 136
                Case -70D To -69.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 127
                    retRSRV.SubAreaCode = 127
                Case -69D To -67.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 138
                    retRSRV.SubAreaCode = 138
                Case -67D To -66.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 130
                    retRSRV.SubAreaCode = 130
                Case -66D To -62.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 132
                    retRSRV.SubAreaCode = 132
                Case -62D To -56.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 133
                    retRSRV.SubAreaCode = 133
                Case -56D To -48.00001D
                    retRSRV.SeismicRegion = 35
                    retRSRV.GeoAreaCode = 528
                    retRSRV.SubAreaCode = 528
                ' Code 409 is used for two bands that are not next to each other, this one and the
                ' -8 to 14 band, with code 410 between them. A change to the area behind 409 must
                ' therefore be made in both Cases.
                Case -48D To -18.00001D
                    retRSRV.SeismicRegion = 32
                    retRSRV.GeoAreaCode = 409
                    retRSRV.SubAreaCode = 409
                Case -18D To -8.00001D
                    retRSRV.SeismicRegion = 32
                    retRSRV.GeoAreaCode = 410
                    retRSRV.SubAreaCode = 410
                ' Small negative longitudes land here after flooring. For example, -0.5 floors to
                ' -1, and 0.7 floors to 0; both give region 32 with code 409.
                Case -8D To 14.99999D
                    retRSRV.SeismicRegion = 32
                    retRSRV.GeoAreaCode = 409
                    retRSRV.SubAreaCode = 409
                Case 15D To 19.99999D
                    retRSRV.SeismicRegion = 37
                    retRSRV.GeoAreaCode = 578
                    retRSRV.SubAreaCode = 578
                Case 20D To 32.99999D
                    retRSRV.SeismicRegion = 37
                    retRSRV.GeoAreaCode = 584
                    retRSRV.SubAreaCode = 584
                Case 33D To 34.99999D
                    retRSRV.SeismicRegion = 37
                    retRSRV.GeoAreaCode = 587
                    retRSRV.SubAreaCode = 587
                ' Code 425 appears in three separate bands (35 to 59, 68 to 72 and 78 to 104),
                ' with codes 428, 741 and 429 in the gaps between them.
                Case 35D To 59.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 425
                    retRSRV.SubAreaCode = 425
                Case 60D To 63.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 428
                    retRSRV.SubAreaCode = 428
                Case 64D To 67.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 741
                    retRSRV.SubAreaCode = 741
                Case 68D To 72.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 425
                    retRSRV.SubAreaCode = 425
                Case 73D To 77.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 429
                    retRSRV.SubAreaCode = 429
                Case 78D To 104.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 425
                    retRSRV.SubAreaCode = 425
                Case 105D To 112.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 589
                    retRSRV.SubAreaCode = 589
                Case 113D To 128.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 590
                    retRSRV.SubAreaCode = 590
                Case 129D To 140.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 592
                    retRSRV.SubAreaCode = 592
                Case 141D To 151.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 594
                    retRSRV.SubAreaCode = 594
                Case 152D To 154.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 604
                    retRSRV.SubAreaCode = 604
                Case 155D To 164.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 605
                    retRSRV.SubAreaCode = 605
                Case 165D To 172.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 606
                    retRSRV.SubAreaCode = 606
                Case 173D To 177.99999D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 176
                    retRSRV.SubAreaCode = 176
                ' This open-ended case also catches any input above 180. For example, 181.2 floors
                ' to 181 and still gets region 12 with code 177, so values past the meridian are
                ' not rejected.
                Case Is >= 178D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 177
                    retRSRV.SubAreaCode = 177
            End Select
        Else
            ' The extended table has the same overall span as the standard one, but most inner
            ' edges are shifted by one or more degrees. For example, Lon = -72.3 floors to -73,
            ' which falls in the -73 band below and gives code 1350, where the standard table
            ' gives 134.
            Select Case Math.Floor(Lon)
                ' The standard table's single -180 to -171 band is split here into two bands.
                ' Longitudes -180 to -175 get code 1770, and -174 to -171 get code 1792.
                Case -180D To -174.00001D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 1770
                    retRSRV.SubAreaCode = 17701
                Case -174D To -170.00001D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 1792
                    retRSRV.SubAreaCode = 17921
                Case -170D To -118.00001D
                    retRSRV.SeismicRegion = 39
                    retRSRV.GeoAreaCode = 6320
                    retRSRV.SubAreaCode = 63201
                Case -118D To -115.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 6840
                    retRSRV.SubAreaCode = 68401
                Case -115D To -102.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 6850
                    retRSRV.SubAreaCode = 68501
                Case -102D To -97.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 6860
                    retRSRV.SubAreaCode = 68601
                ' For Lon = -90.2, the floor is -91, which falls in this band. The result is
                ' region 43, area code 6830 and sub-area code 68301, which is 6830 times ten plus
                ' one.
                Case -97D To -85.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 6830
                    retRSRV.SubAreaCode = 68301
                Case -85D To -77.00001D
                    retRSRV.SeismicRegion = 43
                    retRSRV.GeoAreaCode = 6870
                    retRSRV.SubAreaCode = 68701
                Case -77D To -73.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1340
                    retRSRV.SubAreaCode = 13401
                Case -73D To -71.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1350
                    retRSRV.SubAreaCode = 13501
                Case -71D To -70.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1270
                    retRSRV.SubAreaCode = 12701
                Case -70D To -67.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1370
                    retRSRV.SubAreaCode = 13701
                Case -67D To -66.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1380
                    retRSRV.SubAreaCode = 13801
                Case -66D To -62.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1410
                    retRSRV.SubAreaCode = 14101
                Case -62D To -58.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1330
                    retRSRV.SubAreaCode = 13301
                Case -58D To -55.00001D
                    retRSRV.SeismicRegion = 8
                    retRSRV.GeoAreaCode = 1420
                    retRSRV.SubAreaCode = 14201
                Case -55D To -50.00001D
                    retRSRV.SeismicRegion = 35
                    retRSRV.GeoAreaCode = 5280
                    retRSRV.SubAreaCode = 52801
                ' Code 4090 returns in the -9 to 14 band, with code 4100 between the two. This
                ' mirrors the 409/410 pattern of the standard table, but the middle band's edge is
                ' at -9 rather than -8.
                Case -50D To -18.00001D
                    retRSRV.SeismicRegion = 32
                    retRSRV.GeoAreaCode = 4090
                    retRSRV.SubAreaCode = 40901
                Case -18D To -9.00001D
                    retRSRV.SeismicRegion = 32
                    retRSRV.GeoAreaCode = 4100
                    retRSRV.SubAreaCode = 41001
                Case -9D To 14.99999D
                    retRSRV.SeismicRegion = 32
                    retRSRV.GeoAreaCode = 4090
                    retRSRV.SubAreaCode = 40901
                ' Code 5870 is used on both sides of the 17 to 30 band (code 5840). The standard
                ' table instead gives 578, 584 and 587 across these degrees, with 587 used only on
                ' the eastern side.
                Case 15D To 16.99999D
                    retRSRV.SeismicRegion = 37
                    retRSRV.GeoAreaCode = 5870
                    retRSRV.SubAreaCode = 58701
                Case 17D To 30.99999D
                    retRSRV.SeismicRegion = 37
                    retRSRV.GeoAreaCode = 5840
                    retRSRV.SubAreaCode = 58401
                Case 31D To 34.99999D
                    retRSRV.SeismicRegion = 37
                    retRSRV.GeoAreaCode = 5870
                    retRSRV.SubAreaCode = 58701
                Case 35D To 55.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 4250
                    retRSRV.SubAreaCode = 42501
                Case 56D To 60.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 4280
                    retRSRV.SubAreaCode = 42801
                Case 61D To 73.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 4250
                    retRSRV.SubAreaCode = 42501
                Case 74D To 78.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 4290
                    retRSRV.SubAreaCode = 42901
                ' In the standard table the 78 to 104 range reuses code 425. Here it gets its own
                ' code, 4340, so the two tables do not split this range into the same number of
                ' distinct areas.
                Case 79D To 104.99999D
                    retRSRV.SeismicRegion = 33
                    retRSRV.GeoAreaCode = 4340
                    retRSRV.SubAreaCode = 43401
                Case 105D To 113.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 5890
                    retRSRV.SubAreaCode = 58901
                Case 114D To 128.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 5900
                    retRSRV.SubAreaCode = 59001
                Case 129D To 134.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 6000
                    retRSRV.SubAreaCode = 60001
                Case 135D To 140.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 5920
                    retRSRV.SubAreaCode = 59201
                Case 141D To 151.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 6010
                    retRSRV.SubAreaCode = 60101
                Case 152D To 154.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 6040
                    retRSRV.SubAreaCode = 60401
                Case 155D To 164.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 6050
                    retRSRV.SubAreaCode = 60501
                Case 165D To 172.99999D
                    retRSRV.SeismicRegion = 38
                    retRSRV.GeoAreaCode = 6070
                    retRSRV.SubAreaCode = 60701
                ' Unlike the standard table, the two ends of the longitude range differ here. The
                ' band from 178 up gets code 1791, while the band from -180 to -175 gets 1770, so
                ' the antimeridian wrap does not share one code.
                Case 173D To 177.99999D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 1760
                    retRSRV.SubAreaCode = 17601
                ' As in the standard table, every value of 178 or more, including values above
                ' 180, ends up in this band.
                Case Is >= 178D
                    retRSRV.SeismicRegion = 12
                    retRSRV.GeoAreaCode = 1791
                    retRSRV.SubAreaCode = 17911
            End Select

        End If

        ' Both branches reach this same return. For an input that matched a Case, the three fields
        ' have been set from exactly one band, because Select Case runs only the first matching
        ' Case and no two bands here overlap.
        Return retRSRV

    End Function
#End Region

End Class
