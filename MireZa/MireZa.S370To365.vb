' Looks up a longitude in one of two fixed tables of longitude bands and returns the seismic
' region, geo area code and sub-area code for that band in a RegionCodes object. The Boolean
' argument picks the table: the plain table writes the same three-digit value into both code
' fields, while the detailed table gives each band a four-digit area code and a five-digit
' sub-area code. The function uses only its arguments and shares no state, so calls can be made in
' any order.
Imports System.IO


Partial Public Class MireZa
#Region " 3.70 To 3.65 Geo Table Lookups "

  ''' <summary>
  ''' Maps a longitude in degrees to the 3.65 seismic region, area code and sub-area code. GLRegions
  ''' False uses the plain code table and True uses the detailed one. Both ends of each Case range
  ''' are inclusive. A longitude with at most five decimals always falls in a range from -180 up.
  ''' Anything below -180 matches no Case and is returned as New RegionCodes built it.
  ''' </summary>
  Private Function S370To365(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
    ' A fresh RegionCodes is built on every call, so one call's result is never carried into the
    ' next, including when no band matches.
    Dim ar365 As New RegionCodes
    ' The two tables draw their band edges at different places, so one longitude can give
    ' different results. For example, -71.5 gives region 8, code 136 in the plain table but region
    ' 9, code 1450 in the detailed one.
    If Not GLRegions Then

      '//////////////////////////////////////////////////////////////////////////////////
      '// GARCON: Geo File SubArea Conversion                                          //
      '//////////////////////////////////////////////////////////////////////////////////
      Select Case Lon
        ' Lon is a Decimal and the bounds are Decimal literals, so an edge such as -174.00001 is
        ' compared exactly, with no floating-point rounding. Select Case takes the first Case that
        ' matches, and the bands here do not overlap. A value with six decimals, such as
        ' -174.000005, lies between -174.00001 and -174 and matches no Case.
        Case -180D To -174.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 688
          ar365.SubAreaCode = 688
        Case -174D To -117.00001D
          ar365.SeismicRegion = 39
          ar365.GeoAreaCode = 632
          ar365.SubAreaCode = 632
        Case -117D To -105.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 684
          ar365.SubAreaCode = 684
        Case -105D To -98.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 756
          ar365.SubAreaCode = 756
        Case -98D To -91.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 686
          ar365.SubAreaCode = 686
        Case -91D To -80.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 683
          ar365.SubAreaCode = 683

        Case -80D To -74.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 134
          ar365.SubAreaCode = 134
        Case -74D To -72.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 135
          ar365.SubAreaCode = 135
        Case -72D To -71.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 136
          ar365.SubAreaCode = 136
        Case -71D To -70.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 127
          ar365.SubAreaCode = 127
        Case -70D To -68.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 139
          ar365.SubAreaCode = 139

        ' This is the only band in the plain table that sets region 9; the bands on either side of
        ' it both set region 8.
        Case -68D To -62.00001D
          ar365.SeismicRegion = 9
          ar365.GeoAreaCode = 146
          ar365.SubAreaCode = 146

        Case -62D To -56.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 133
          ar365.SubAreaCode = 133

        ' Code 409 is used for two separate bands, -56 to -22.00001 and -6 to 14.99999, with code
        ' 410 and code 411 between them. The same pattern occurs for 425 further east.
        Case -56D To -22.00001D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 409
          ar365.SubAreaCode = 409
        Case -22D To -16.00001D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 410
          ar365.SubAreaCode = 410
        Case -16D To -6.00001D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 411
          ar365.SubAreaCode = 411
        Case -6D To 14.99999D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 409
          ar365.SubAreaCode = 409
        Case 15D To 34.99999D
          ar365.SeismicRegion = 37
          ar365.GeoAreaCode = 587
          ar365.SubAreaCode = 587
        Case 35D To 44.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 425
          ar365.SubAreaCode = 425
        Case 45D To 52.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 428
          ar365.SubAreaCode = 428
        Case 53D To 73.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 425
          ar365.SubAreaCode = 425
        Case 74D To 83.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 429
          ar365.SubAreaCode = 429
        Case 84D To 86.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 435
          ar365.SubAreaCode = 435
        Case 87D To 104.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 425
          ar365.SubAreaCode = 425
        Case 105D To 113.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 598
          ar365.SubAreaCode = 598
        Case 114D To 135.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 599
          ar365.SubAreaCode = 599
        Case 136D To 140.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 600
          ar365.SubAreaCode = 600
        Case 141D To 147.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 602
          ar365.SubAreaCode = 602
        Case 148D To 148.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 601
          ar365.SubAreaCode = 601
        Case 149D To 151.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 603
          ar365.SubAreaCode = 603
        Case 152D To 164.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 605
          ar365.SubAreaCode = 605
        Case 165D To 171.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 607
          ar365.SubAreaCode = 607
        Case 172D To 173.99999D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 158
          ar365.SubAreaCode = 158
        Case 174D To 174.99999D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 159
          ar365.SubAreaCode = 159
        ' The last band has no upper bound. Both 180 and any larger value, such as 200, are given
        ' region 11, code 160.
        Case Is >= 175D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 160
          ar365.SubAreaCode = 160
      End Select
    Else
      '//////////////////////////////////////////////////////////////////////////////////
      '// GARCON: Geo File SubArea Conversion                                          //
      '//////////////////////////////////////////////////////////////////////////////////
      Select Case Lon
        ' In the detailed table, most rows set the sub-area code to the area code followed by a 1,
        ' for example 6880 and 68801. The rows for 1603/16031 and 1601/16014 do not follow that
        ' pattern.
        Case -180D To -178.00001D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 1603
          ar365.SubAreaCode = 16031
        ' Here the detailed table splits the plain table's first band in two. For example, -179
        ' gives region 11, code 1603, where the plain table gives region 43, code 688.
        Case -178D To -174.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 6880
          ar365.SubAreaCode = 68801
        Case -174D To -117.00001D
          ar365.SeismicRegion = 39
          ar365.GeoAreaCode = 6320
          ar365.SubAreaCode = 63201
        Case -117D To -105.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 6840
          ar365.SubAreaCode = 68401
        Case -105D To -100.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 6920
          ar365.SubAreaCode = 69201
        Case -100D To -95.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 7560
          ar365.SubAreaCode = 75601
        Case -95D To -88.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 6860
          ar365.SubAreaCode = 68601
        Case -88D To -80.00001D
          ar365.SeismicRegion = 43
          ar365.GeoAreaCode = 6830
          ar365.SubAreaCode = 68301
        Case -80D To -74.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 1340
          ar365.SubAreaCode = 13401
        Case -74D To -73.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 1350
          ar365.SubAreaCode = 13501
        Case -73D To -72.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 1360
          ar365.SubAreaCode = 13601
        ' For example, -71.5 falls in this band and gets region 9, code 1450. The plain table puts
        ' -71.5 in region 8.
        Case -72D To -71.00001D
          ar365.SeismicRegion = 9
          ar365.GeoAreaCode = 1450
          ar365.SubAreaCode = 14501
        Case -71D To -62.00001D
          ar365.SeismicRegion = 9
          ar365.GeoAreaCode = 1460
          ar365.SubAreaCode = 14601
        Case -62D To -56.00001D
          ar365.SeismicRegion = 8
          ar365.GeoAreaCode = 1330
          ar365.SubAreaCode = 13301
        ' This band ends at -21.00001, while the matching plain band ends at -22.00001. So -21.5
        ' gets code 4090 here but code 410 in the plain table.
        Case -56D To -21.00001D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 4090
          ar365.SubAreaCode = 40901
        Case -21D To -16.00001D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 4100
          ar365.SubAreaCode = 41001
        Case -16D To -6.00001D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 4110
          ar365.SubAreaCode = 41101
        ' This band sets the same codes, 4090/40901, as the band from -56 to -21.00001, even
        ' though two other bands lie between them.
        Case -6D To 14.99999D
          ar365.SeismicRegion = 32
          ar365.GeoAreaCode = 4090
          ar365.SubAreaCode = 40901
        Case 15D To 34.99999D
          ar365.SeismicRegion = 37
          ar365.GeoAreaCode = 5870
          ar365.SubAreaCode = 58701
        Case 35D To 43.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 4250
          ar365.SubAreaCode = 42501
        Case 44D To 50.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 4280
          ar365.SubAreaCode = 42801
        Case 51D To 72.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 4250
          ar365.SubAreaCode = 42501
        Case 73D To 83.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 4290
          ar365.SubAreaCode = 42901
        Case 84D To 91.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 4350
          ar365.SubAreaCode = 43501
        Case 92D To 104.99999D
          ar365.SeismicRegion = 33
          ar365.GeoAreaCode = 4250
          ar365.SubAreaCode = 42501
        Case 105D To 113.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 5980
          ar365.SubAreaCode = 59801
        Case 114D To 138.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 5990
          ar365.SubAreaCode = 59901
        Case 139D To 140.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 6000
          ar365.SubAreaCode = 60001
        Case 141D To 150.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 6030
          ar365.SubAreaCode = 60301
        Case 151D To 164.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 6050
          ar365.SubAreaCode = 60501
        Case 165D To 171.99999D
          ar365.SeismicRegion = 38
          ar365.GeoAreaCode = 6070
          ar365.SubAreaCode = 60701
        Case 172D To 173.99999D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 1580
          ar365.SubAreaCode = 15801
        ' This band is one of the exceptions to the trailing-1 pattern. Its sub-area code is
        ' 16014, not 16011.
        Case 174D To 178.99999D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 1601
          ar365.SubAreaCode = 16014
        ' Like the plain table, this band has no upper bound. Its codes, 1603/16031, are the same
        ' ones set for -180 to -178.00001, so 179.5 and -179.5 give the same result.
        Case Is >= 179D
          ar365.SeismicRegion = 11
          ar365.GeoAreaCode = 1603
          ar365.SubAreaCode = 16031
      End Select
    End If
    ' When no Case matches, the fields still hold whatever New RegionCodes set.
    Return ar365
  End Function
#End Region

End Class
