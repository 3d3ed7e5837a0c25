' Maps a Decimal longitude to a RegionCodes value holding a seismic region, a geographic area code
' and a sub-area code. It does this by testing the longitude against a fixed chain of inclusive
' ranges running from -180 eastward. A Boolean picks one of two separate tables: a coarser one
' with three-digit codes or a finer one with four-digit codes. The finer table's band edges don't
' all line up with the coarse table's. Nothing is shared between calls: each call builds a new
' RegionCodes, so the result depends only on the two arguments.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in this latitude band. With GLRegions
    ''' False the three-digit codes are used and GeoAreaCode always equals SubAreaCode. With GLRegions
    ''' True a four-digit GeoAreaCode is paired with a SubAreaCode that is always that code times
    ''' ten plus one, e.g. 6320 gives 63201.
    ''' </summary>
    Private Function S285To280(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Every branch below sets all three fields, so after a match no field keeps its initial
        ' value.
        Dim RSRV As New RegionCodes

        ' The two tables use the same SeismicRegion numbers but different band edges, so a
        ' longitude near an edge can land in a different seismic region depending on this flag.
        ' For example, -55.5 gives region 35 (area 528) with False but region 8 (area 1420) with
        ' True.
        If GLRegions = False Then
            ' Each range includes both of its ends, and each upper end stops just below the next
            ' whole degree, so a whole-degree longitude belongs to the band that starts at it. For
            ' example, Lon = -124 is past the 632 band, which ends at -124.00001, and gives 684.
            Select Case Lon
                ' Area 177 appears at both ends of this table: here from -180, and again from 178
                ' upward. Longitudes on either side of the 180 meridian therefore get the same
                ' codes.
                Case -180 To -170.00001D
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 177
                    RSRV.SubAreaCode = 177
                Case -170 To -124.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 632
                    RSRV.SubAreaCode = 632
                Case -124 To -115.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 684
                    RSRV.SubAreaCode = 684
                Case -115 To -102.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 685
                    RSRV.SubAreaCode = 685
                Case -102 To -77.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 683
                    RSRV.SubAreaCode = 683
                Case -77 To -72.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 134
                    RSRV.SubAreaCode = 134
                Case -72 To -71.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 135
                    RSRV.SubAreaCode = 135
                Case -71 To -70.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 136
                    RSRV.SubAreaCode = 136
                Case -70 To -69.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 127
                    RSRV.SubAreaCode = 127
                Case -69 To -67.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 138
                    RSRV.SubAreaCode = 138
                Case -67 To -66.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 130
                    RSRV.SubAreaCode = 130
                Case -66 To -62.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 132
                    RSRV.SubAreaCode = 132
                Case -62 To -56.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 133
                    RSRV.SubAreaCode = 133
                Case -56 To -48.00001D
                    RSRV.SeismicRegion = 35
                    RSRV.GeoAreaCode = 528
                    RSRV.SubAreaCode = 528
                Case -48 To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 409
                    RSRV.SubAreaCode = 409
                ' The 410 band splits area 409 in two: -20 gives 409, -10 gives 410, and 0 gives
                ' 409 again.
                Case -18 To -8.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 410
                    RSRV.SubAreaCode = 410
                Case -8 To 14.99999D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 409
                    RSRV.SubAreaCode = 409
                Case 15 To 19.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 578
                    RSRV.SubAreaCode = 578
                Case 20 To 32.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 584
                    RSRV.SubAreaCode = 584
                Case 33 To 34.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 587
                    RSRV.SubAreaCode = 587
                ' Area 425 covers three separate stretches, 35 to 60, 68 to 73 and 78 to 105, with
                ' 428, 741 and 429 between them. All of these stay in seismic region 33.
                Case 35 To 59.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425
                Case 60 To 63.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 428
                    RSRV.SubAreaCode = 428
                Case 64 To 67.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 741
                    RSRV.SubAreaCode = 741
                Case 68 To 72.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425
                Case 73 To 77.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 429
                    RSRV.SubAreaCode = 429
                Case 78 To 104.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425
                Case 105 To 112.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 589
                    RSRV.SubAreaCode = 589
                Case 113 To 128.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 590
                    RSRV.SubAreaCode = 590
                Case 129 To 140.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 592
                    RSRV.SubAreaCode = 592
                Case 141 To 151.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 594
                    RSRV.SubAreaCode = 594
                Case 152 To 154.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 604
                    RSRV.SubAreaCode = 604
                Case 155 To 164.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 605
                    RSRV.SubAreaCode = 605
                Case 165 To 172.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 606
                    RSRV.SubAreaCode = 606
                Case 173 To 177.99999D
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 176
                    RSRV.SubAreaCode = 176
                ' This Case has no upper bound, so any Lon of 178 or more lands here, including
                ' values past 180. A Lon below -180 matches no Case at all.
                Case Is >= 178
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 177
                    RSRV.SubAreaCode = 177
            End Select
        Else
            ' The four-digit table has more and narrower bands, and several edges differ from the
            ' three-digit table. For example, Lon = -120 gives 684 with GLRegions False but 6320
            ' here, because 6320 reaches -118 while 632 stops at -124.
            Select Case Lon
                ' Unlike the three-digit table, the two ends differ here. -180 to -174 gives 1770,
                ' -174 to -170 gives 1792, and 178 upward gives 1791, so only the seismic region,
                ' 12, is the same on both sides of the 180 meridian.
                Case -180 To -174.00001D
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1770
                    RSRV.SubAreaCode = 17701
                Case -174 To -170.00001D
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1792
                    RSRV.SubAreaCode = 17921
                Case -170 To -118.00001D
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6320
                    RSRV.SubAreaCode = 63201
                Case -118 To -115.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6840
                    RSRV.SubAreaCode = 68401
                Case -115 To -102.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6850
                    RSRV.SubAreaCode = 68501
                ' The three-digit 683 band from -102 to -77 is split here into 6860, 6830 and
                ' 6870. So dividing a four-digit code by ten does not in general give the
                ' three-digit code: Lon = -100 gives 683 with False but 6860 here.
                Case -102 To -97.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6860
                    RSRV.SubAreaCode = 68601
                Case -97 To -85.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6830
                    RSRV.SubAreaCode = 68301
                Case -85 To -77.00001D
                    RSRV.SeismicRegion = 43
                    RSRV.GeoAreaCode = 6870
                    RSRV.SubAreaCode = 68701
                Case -77 To -73.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1340
                    RSRV.SubAreaCode = 13401
                ' This band starts one degree west of the three-digit 135 band, so Lon = -72.5
                ' gives 1350 here but 134 with GLRegions False.
                Case -73 To -71.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1350
                    RSRV.SubAreaCode = 13501
                ' From here to -62 the fine codes are shifted against the coarse ones. -70.5 gives
                ' 1270 here but 136 with False, and -69.5 gives 1370 here but 127 with False.
                Case -71 To -70.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1270
                    RSRV.SubAreaCode = 12701
                Case -70 To -67.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1370
                    RSRV.SubAreaCode = 13701
                Case -67 To -66.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1380
                    RSRV.SubAreaCode = 13801
                Case -66 To -62.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1410
                    RSRV.SubAreaCode = 14101
                ' -62 to -55 is split into 1330 and 1420, both in region 8, so region 35 starts at
                ' -55 here instead of at -56.
                Case -62 To -58.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1330
                    RSRV.SubAreaCode = 13301
                Case -58 To -55.00001D
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1420
                    RSRV.SubAreaCode = 14201
                ' 5280 ends at -50, two degrees before the coarse 528 band does. So -49 falls in
                ' 4090 with region 32 here, but in 528 with region 35 when GLRegions is False.
                Case -55 To -50.00001D
                    RSRV.SeismicRegion = 35
                    RSRV.GeoAreaCode = 5280
                    RSRV.SubAreaCode = 52801
                Case -50 To -18.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4090
                    RSRV.SubAreaCode = 40901
                ' This 4100 band ends at -9, one degree short of the matching 410 band, so -9 to
                ' -8 gives 4090 here but 410 with GLRegions False.
                Case -18 To -9.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4100
                    RSRV.SubAreaCode = 41001
                Case -9 To 14.99999D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4090
                    RSRV.SubAreaCode = 40901
                Case 15 To 16.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5870
                    RSRV.SubAreaCode = 58701
                Case 17 To 30.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5840
                    RSRV.SubAreaCode = 58401
                ' Area 5870 reappears after 5840, while with GLRegions False 587 covers only 33 to 35.
                Case 31 To 34.99999D
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5870
                    RSRV.SubAreaCode = 58701
                Case 35 To 55.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4250
                    RSRV.SubAreaCode = 42501
                Case 56 To 60.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4280
                    RSRV.SubAreaCode = 42801
                ' No band here matches the three-digit 741: Lon = 66 gives 741 with False but 4250
                ' here, because this 4250 stretch runs from 61 to 74.
                Case 61 To 73.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4250
                    RSRV.SubAreaCode = 42501
                Case 74 To 78.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4290
                    RSRV.SubAreaCode = 42901
                ' 434 does not appear in the three-digit table, where this same stretch is 425.
                Case 79 To 104.99999D
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4340
                    RSRV.SubAreaCode = 43401
                Case 105 To 113.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5890
                    RSRV.SubAreaCode = 58901
                Case 114 To 128.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5900
                    RSRV.SubAreaCode = 59001
                ' 600 and 601 don't appear in the three-digit table either. 129 to 141 is a single
                ' 592 band there, but here it splits into 6000 and 5920, and 141 to 152 gives 594
                ' with False but 6010 here.
                Case 129 To 134.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 6000
                    RSRV.SubAreaCode = 60001
                Case 135 To 140.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5920
                    RSRV.SubAreaCode = 59201
                Case 141 To 151.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 6010
                    RSRV.SubAreaCode = 60101
                Case 152 To 154.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 6040
                    RSRV.SubAreaCode = 60401
                Case 155 To 164.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 6050
                    RSRV.SubAreaCode = 60501
                Case 165 To 172.99999D
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 6070
                    RSRV.SubAreaCode = 60701
                Case 173 To 177.99999D
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1760
                    RSRV.SubAreaCode = 17601
                ' As in the three-digit table, there is no upper limit here, so every Lon of 178
                ' or more gives 1791 and 17911.
                Case Is >= 178
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1791
                    RSRV.SubAreaCode = 17911
            End Select
        End If

        ' Returned even when no Case matched, in which case the object is exactly as New RegionCodes left
        ' it.
        Return RSRV

    End Function

End Class
