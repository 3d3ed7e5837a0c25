' Holds one slice of a longitude-to-code lookup for MireZa: a single private function turns a
' Decimal longitude into a RegionCodes value for one latitude band. A caller passes the longitude
' and the GLRegions flag, and the function picks one of two Select Case tables, then fills
' SeismicRegion, GeoAreaCode and SubAreaCode from the first range that contains the longitude. No
' state is kept between calls, so each call depends only on its two arguments.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps one longitude in this latitude band to a seismic region, geographic area code and
    ''' sub-area code. The flag GLRegions picks between two code schemes, and the two schemes also
    ''' draw their band edges differently, so the same longitude can land in different areas.
    ''' </summary>
    Private Function S295To290(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RetVal is created before either table runs. If the longitude matches no case, for
        ' example any value below -180, it comes back exactly as the constructor left it.
        Dim RetVal As New RegionCodes

        ' In this table the area codes have three digits, and SubAreaCode equals GeoAreaCode in
        ' every case.
        If Not GLRegions Then
            ' Each range includes both ends. Upper bounds sit 0.00001 below the next whole degree,
            ' so a whole-degree longitude belongs to the case that starts at it. For example, -177
            ' falls in the -177 to -170.00001 case and gets 177, not 178.
            Select Case Lon
                ' Area 177 appears at both ends of the table, here and again for 178 and above.
                ' Longitudes on either side of ±180 therefore share one area in this scheme.
                Case -180 To -179.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 177
                    RetVal.SubAreaCode = 177
                Case -179 To -177.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 178
                    RetVal.SubAreaCode = 178
                Case -177 To -170.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 177
                    RetVal.SubAreaCode = 177
                Case -170 To -120.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 632
                    RetVal.SubAreaCode = 632
                Case -120 To -115.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 684
                    RetVal.SubAreaCode = 684
                Case -115 To -102.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 685
                    RetVal.SubAreaCode = 685
                Case -102 To -77.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 683
                    RetVal.SubAreaCode = 683
                Case -77 To -72.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 134
                    RetVal.SubAreaCode = 134
                Case -72 To -71.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 135
                    RetVal.SubAreaCode = 135
                Case -71 To -70.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 136
                    RetVal.SubAreaCode = 136
                Case -70 To -69.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 127
                    RetVal.SubAreaCode = 127
                Case -69 To -68.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 137
                    RetVal.SubAreaCode = 137
                Case -68 To -66.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 138
                    RetVal.SubAreaCode = 138
                Case -66 To -62.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 132
                    RetVal.SubAreaCode = 132
                Case -62 To -57.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 133
                    RetVal.SubAreaCode = 133
                ' The band edges differ from the GLRegions table, so the seismic region can change
                ' too. For example, -56.5 falls here and gets region 35, but the other table gives
                ' region 8 with area 1420.
                Case -57 To -49.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 528
                    RetVal.SubAreaCode = 528
                Case -49 To -18.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 409
                    RetVal.SubAreaCode = 409
                ' Example: -8.5 is at or below -8.00001, so it gets area 410 here. The GLRegions
                ' table ends this band at -9, so the same longitude gets 4090 there.
                Case -18 To -8.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 410
                    RetVal.SubAreaCode = 410
                Case -8 To 14.99999D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 409
                    RetVal.SubAreaCode = 409
                ' This one-degree band differs from the GLRegions table. For example, 16.5 gets
                ' 584 here but 5870 there, because the other table runs its 5870 band up to
                ' 16.99999.
                Case 15 To 15.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 587
                    RetVal.SubAreaCode = 587
                Case 16 To 26.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 584
                    RetVal.SubAreaCode = 584
                Case 27 To 28.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 585
                    RetVal.SubAreaCode = 585
                Case 29 To 31.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 584
                    RetVal.SubAreaCode = 584
                Case 32 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 587
                    RetVal.SubAreaCode = 587
                Case 35 To 58.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 59 To 62.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 428
                    RetVal.SubAreaCode = 428
                Case 63 To 72.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 73 To 77.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 429
                    RetVal.SubAreaCode = 429
                ' From 78 up to 104.99999 this table falls back to area 425. The GLRegions table
                ' starts its matching band at 79 and gives it its own code, 4340, instead of 4250.
                Case 78 To 104.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 105 To 112.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 589
                    RetVal.SubAreaCode = 589
                Case 113 To 128.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 590
                    RetVal.SubAreaCode = 590
                Case 129 To 140.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 592
                    RetVal.SubAreaCode = 592
                Case 141 To 151.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 601
                    RetVal.SubAreaCode = 601
                Case 152 To 154.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 604
                    RetVal.SubAreaCode = 604
                Case 155 To 164.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 605
                    RetVal.SubAreaCode = 605
                Case 165 To 172.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 606
                    RetVal.SubAreaCode = 606
                Case 173 To 177.99999D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 176
                    RetVal.SubAreaCode = 176
                ' This case has no upper limit, so 180 and any larger value land here. Below -180
                ' there is no matching case.
                Case Is >= 178
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 177
                    RetVal.SubAreaCode = 177
            End Select
        Else
            ' In this table GeoAreaCode has four digits and SubAreaCode is always GeoAreaCode
            ' times ten plus one (1780 becomes 17801). Most geo codes are the other table's code
            ' times ten, but not all of them, for example 1792, 6860, 1410, 1420, 4340 and 6070.
            Select Case Lon
                ' The whole span from -180 to -177.00001 is one area here, where the other table
                ' splits it into 177, 178 and 177. Its code, 1780, also differs from the 1770
                ' given to 178 and above, so the two sides of ±180 do not share an area in this
                ' table.
                Case -180 To -177.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1780
                    RetVal.SubAreaCode = 17801
                Case -177 To -174.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1770
                    RetVal.SubAreaCode = 17701
                ' Example: -172 gets region 12 with area 1792 here, while the other table gives
                ' 177 for the whole span from -177 to -170.00001.
                Case -174 To -170.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1792
                    RetVal.SubAreaCode = 17921
                Case -170 To -120.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6320
                    RetVal.SubAreaCode = 63201
                Case -120 To -115.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6840
                    RetVal.SubAreaCode = 68401
                Case -115 To -102.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6850
                    RetVal.SubAreaCode = 68501
                ' This two-degree band has no counterpart in the other table, which sends -102 to
                ' -77.00001 straight to 683.
                Case -102 To -100.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6860
                    RetVal.SubAreaCode = 68601
                Case -100 To -77.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6830
                    RetVal.SubAreaCode = 68301
                Case -77 To -72.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1340
                    RetVal.SubAreaCode = 13401
                Case -72 To -71.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1350
                    RetVal.SubAreaCode = 13501
                ' The 1270 band is two degrees wide here (-71 to -69.00001), while the other table
                ' spans only -70 to -69.00001 for 127 and gives -71 to -70.00001 its own area,
                ' 136.
                Case -71 To -69.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1270
                    RetVal.SubAreaCode = 12701
                Case -69 To -67.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1370
                    RetVal.SubAreaCode = 13701
                Case -67 To -66.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1380
                    RetVal.SubAreaCode = 13801
                ' Example: -64 gets 1410 here but 132 in the other table. This is one of the spots
                ' where the GLRegions code is not the other code times ten.
                Case -66 To -62.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1410
                    RetVal.SubAreaCode = 14101
                Case -62 To -58.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1330
                    RetVal.SubAreaCode = 13301
                ' Example: -57.5 gets 1420 here, while the other table gives it 133. Both keep
                ' region 8 at this longitude.
                Case -58 To -56.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1420
                    RetVal.SubAreaCode = 14201
                Case -56 To -49.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 5280
                    RetVal.SubAreaCode = 52801
                Case -49 To -18.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4090
                    RetVal.SubAreaCode = 40901
                Case -18 To -9.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4100
                    RetVal.SubAreaCode = 41001
                Case -9 To 14.99999D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4090
                    RetVal.SubAreaCode = 40901
                Case 15 To 16.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5870
                    RetVal.SubAreaCode = 58701
                Case 17 To 31.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5840
                    RetVal.SubAreaCode = 58401
                Case 32 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5870
                    RetVal.SubAreaCode = 58701
                Case 35 To 57.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 58 To 61.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4280
                    RetVal.SubAreaCode = 42801
                Case 62 To 73.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 74 To 78.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4290
                    RetVal.SubAreaCode = 42901
                Case 79 To 104.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4340
                    RetVal.SubAreaCode = 43401
                ' The eastern edges here run one degree further than in the other table. For
                ' example, 113.5 gets 5890 here but 590 there.
                Case 105 To 113.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5890
                    RetVal.SubAreaCode = 58901
                Case 114 To 128.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5900
                    RetVal.SubAreaCode = 59001
                Case 129 To 140.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5920
                    RetVal.SubAreaCode = 59201
                Case 141 To 151.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6010
                    RetVal.SubAreaCode = 60101
                Case 152 To 154.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6040
                    RetVal.SubAreaCode = 60401
                Case 155 To 164.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6050
                    RetVal.SubAreaCode = 60501
                ' Example: 170 gets 6070 here, while the same band in the other table gives 606.
                Case 165 To 172.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6070
                    RetVal.SubAreaCode = 60701
                Case 173 To 177.99999D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1760
                    RetVal.SubAreaCode = 17601
                ' 178 and above get 1770, the same code used for -177 to -174.00001, not the 1780
                ' of the far western band.
                Case Is >= 178
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1770
                    RetVal.SubAreaCode = 17701
            End Select
        End If

        ' The returned object holds the values from whichever case matched, or the constructor's
        ' values if none did.
        Return RetVal
    End Function

End Class
