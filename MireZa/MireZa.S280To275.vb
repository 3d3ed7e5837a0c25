' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area code by
' matching its floor against fixed bands that run west to east. GLRegions picks one of two tables,
' and the GLRegions table is finer. Each call builds a new RegionCodes, fills its three fields
' from the single matching band and returns it, so calls share no state. Both tables put band
' edges on whole degrees, so only the whole degree at or below Lon decides the result.
Imports System.Runtime.InteropServices

Partial Public Class MireZa

  ''' <summary>
  ''' Looks up the seismic region, geographic area code and sub-area code for a longitude in
  ''' degrees. The two schemes use different cut points, so a longitude near a boundary can get
  ''' different areas depending on GLRegions.
  ''' </summary>
  Private Function S280To275(ByVal Lon As Decimal, _
                             ByVal GLRegions As Boolean) As RegionCodes
    ' Created first so that a Lon that matches no band still returns an object. For example,
    ' -180.5 floors to -181, which no band covers, and then none of the three fields is assigned
    ' here.
    Dim res As New RegionCodes
    ' The two tables can disagree. Lon = -118.3 floors to -119, which gives region 43 and area 684
    ' in this table but region 39 and area 6320 in the other.
    If Not GLRegions Then
      ' Each range starts on a whole degree and ends just below the next one, so a whole-degree
      ' boundary belongs to the range east of it. For example, -170 maps to region 39, not 12. Lon
      ' is rounded down to a whole degree before matching, so a value just below a bound still
      ' falls in the range west of it.
      Select Case Math.Floor(Lon)
        ' In this table GeoAreaCode and SubAreaCode are equal in every band. A floored value never
        ' reaches a fractional upper bound such as -170.00001, so each band covers its start
        ' degree up to the degree before the next band starts. For example, -170.5 floors to -171
        ' and lands in this band.
        Case -180D To -170.00001D
          res.SeismicRegion = 12
          res.GeoAreaCode = 177
          res.SubAreaCode = 177
        Case -170D To -124.00001D
          res.SeismicRegion = 39
          res.GeoAreaCode = 632
          res.SubAreaCode = 632
        Case -124D To -115.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 684
          res.SubAreaCode = 684
        Case -115D To -102.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 685
          res.SubAreaCode = 685
        Case -102D To -77.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 683
          res.SubAreaCode = 683
        Case -77D To -72.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 121
          res.SubAreaCode = 121
        Case -72D To -70.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 122
          res.SubAreaCode = 122
        Case -70D To -69.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 123
          res.SubAreaCode = 123
        Case -69D To -68.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 127
          res.SubAreaCode = 127
        Case -68D To -66.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 130
          res.SubAreaCode = 130
        Case -66D To -65.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 131
          res.SubAreaCode = 131
        Case -65D To -62.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 132
          res.SubAreaCode = 132
        Case -62D To -57.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 133
          res.SubAreaCode = 133
        Case -57D To -55.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 126
          res.SubAreaCode = 126
        Case -55D To -48.00001D
          res.SeismicRegion = 35
          res.GeoAreaCode = 528
          res.SubAreaCode = 528
        ' Area 409 is split in two by the 410 band, which covers -18 through -9. Lon = -10.2
        ' floors to -11 and gets 410, while -7.9 floors to -8 and gets 409 again.
        Case -48D To -18.00001D
          res.SeismicRegion = 32
          res.GeoAreaCode = 409
          res.SubAreaCode = 409
        Case -18D To -8.00001D
          res.SeismicRegion = 32
          res.GeoAreaCode = 410
          res.SubAreaCode = 410
        Case -8D To 14.99999D
          res.SeismicRegion = 32
          res.GeoAreaCode = 409
          res.SubAreaCode = 409
        Case 15D To 19.99999D
          res.SeismicRegion = 37
          res.GeoAreaCode = 578
          res.SubAreaCode = 578
        Case 20D To 32.99999D
          res.SeismicRegion = 37
          res.GeoAreaCode = 584
          res.SubAreaCode = 584
        Case 33D To 34.99999D
          res.SeismicRegion = 37
          res.GeoAreaCode = 587
          res.SubAreaCode = 587
        ' Area 425 also comes from the 77 through 104 band, so two separate longitude bands share
        ' one area code.
        Case 35D To 60.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 425
          res.SubAreaCode = 425
        Case 61D To 64.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 428
          res.SubAreaCode = 428
        Case 65D To 71.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 741
          res.SubAreaCode = 741
        Case 72D To 76.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 429
          res.SubAreaCode = 429
        Case 77D To 104.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 425
          res.SubAreaCode = 425
        Case 105D To 111.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 589
          res.SubAreaCode = 589
        Case 112D To 128.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 590
          res.SubAreaCode = 590
        Case 129D To 140.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 592
          res.SubAreaCode = 592
        Case 141D To 151.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 594
          res.SubAreaCode = 594
        Case 152D To 154.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 604
          res.SubAreaCode = 604
        Case 155D To 164.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 605
          res.SubAreaCode = 605
        Case 165D To 172.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 606
          res.SubAreaCode = 606
        ' Region 12 is used at both ends of the range. Here 173 through 177 give area 176, and the
        ' bands on either side of 180 degrees give 177.
        Case 173D To 177.99999D
          res.SeismicRegion = 12
          res.GeoAreaCode = 176
          res.SubAreaCode = 176
        ' This band has no upper limit, so 178, 180 and larger values such as 190 all map here.
        ' Together with the first band, area 177 covers both sides of the 180 degree line.
        Case Is >= 178D
          res.SeismicRegion = 12
          res.GeoAreaCode = 177
          res.SubAreaCode = 177
      End Select
    Else
      ' In this scheme the area code has four digits, and the sub-area code is always the area
      ' code times ten plus one. For example, 1792 gives 17921. Every case below follows this
      ' relation. Lon is rounded down to a whole degree before matching, as above.
      Select Case Math.Floor(Lon)
        ' Unlike the table above, the two ends differ here. -180 through -175 give 1770, -174
        ' through -171 get their own area 1792, and 178 and above give 1791.
        Case -180D To -174.00001D
          res.SeismicRegion = 12
          res.GeoAreaCode = 1770
          res.SubAreaCode = 17701
        Case -174D To -170.00001D
          res.SeismicRegion = 12
          res.GeoAreaCode = 1792
          res.SubAreaCode = 17921
        ' This band runs to -119, six degrees further east than the 632 band above, which stops at
        ' -125. That is why -119 falls in region 39 here but in region 43 in the other table.
        Case -170D To -118.00001D
          res.SeismicRegion = 39
          res.GeoAreaCode = 6320
          res.SubAreaCode = 63201
        Case -118D To -115.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 6840
          res.SubAreaCode = 68401
        Case -115D To -102.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 6850
          res.SubAreaCode = 68501
        ' Region 43 is cut into five areas here but only three above. The 6860 band, covering -102
        ' through -98, has no matching area in the other table.
        Case -102D To -97.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 6860
          res.SubAreaCode = 68601
        Case -97D To -85.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 6830
          res.SubAreaCode = 68301
        Case -85D To -77.00001D
          res.SeismicRegion = 43
          res.GeoAreaCode = 6870
          res.SubAreaCode = 68701
        Case -77D To -73.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1340
          res.SubAreaCode = 13401
        Case -73D To -71.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1350
          res.SubAreaCode = 13501
        Case -71D To -70.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1270
          res.SubAreaCode = 12701
        Case -70D To -67.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1370
          res.SubAreaCode = 13701
        Case -67D To -66.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1380
          res.SubAreaCode = 13801
        Case -66D To -62.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1410
          res.SubAreaCode = 14101
        Case -62D To -58.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1330
          res.SubAreaCode = 13301
        Case -58D To -55.00001D
          res.SeismicRegion = 8
          res.GeoAreaCode = 1420
          res.SubAreaCode = 14201
        Case -55D To -50.00001D
          res.SeismicRegion = 35
          res.GeoAreaCode = 5280
          res.SubAreaCode = 52801
        Case -50D To -18.00001D
          res.SeismicRegion = 32
          res.GeoAreaCode = 4090
          res.SubAreaCode = 40901
        Case -18D To -9.00001D
          res.SeismicRegion = 32
          res.GeoAreaCode = 4100
          res.SubAreaCode = 41001
        Case -9D To 14.99999D
          res.SeismicRegion = 32
          res.GeoAreaCode = 4090
          res.SubAreaCode = 40901
        ' Area 5870 is used for two bands on either side of the 5840 band: 15 through 16 and 31
        ' through 34.
        Case 15D To 16.99999D
          res.SeismicRegion = 37
          res.GeoAreaCode = 5870
          res.SubAreaCode = 58701
        Case 17D To 30.99999D
          res.SeismicRegion = 37
          res.GeoAreaCode = 5840
          res.SubAreaCode = 58401
        Case 31D To 34.99999D
          res.SeismicRegion = 37
          res.GeoAreaCode = 5870
          res.SubAreaCode = 58701
        Case 35D To 55.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 4250
          res.SubAreaCode = 42501
        Case 56D To 60.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 4280
          res.SubAreaCode = 42801
        ' Area 4250 likewise returns after the 4280 band and covers 61 through 73.
        Case 61D To 73.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 4250
          res.SubAreaCode = 42501
        Case 74D To 78.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 4290
          res.SubAreaCode = 42901
        Case 79D To 104.99999D
          res.SeismicRegion = 33
          res.GeoAreaCode = 4340
          res.SubAreaCode = 43401
        Case 105D To 113.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 5890
          res.SubAreaCode = 58901
        Case 114D To 128.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 5900
          res.SubAreaCode = 59001
        Case 129D To 134.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 6000
          res.SubAreaCode = 60001
        Case 135D To 140.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 5920
          res.SubAreaCode = 59201
        Case 141D To 151.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 6010
          res.SubAreaCode = 60101
        Case 152D To 154.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 6040
          res.SubAreaCode = 60401
        Case 155D To 164.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 6050
          res.SubAreaCode = 60501
        Case 165D To 172.99999D
          res.SeismicRegion = 38
          res.GeoAreaCode = 6070
          res.SubAreaCode = 60701
        Case 173D To 177.99999D
          res.SeismicRegion = 12
          res.GeoAreaCode = 1760
          res.SubAreaCode = 17601
        ' As in the first table, 178 and every value above it, including values past 180, take
        ' this band.
        Case Is >= 178D
          res.SeismicRegion = 12
          res.GeoAreaCode = 1791
          res.SubAreaCode = 17911
      End Select
    End If
    ' At most one band's assignments have run, because Select Case executes only the first
    ' matching Case.
    Return res
  End Function
End Class
