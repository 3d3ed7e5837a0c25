' Looks up a decimal longitude in an ordered list of degree ranges and returns a new RegionCodes
' object filled with a seismic region number, an area code and a sub-area code for the matching
' range. The Boolean argument picks one of two parallel Select Case tables. Both tables share
' identical range edges and region numbers. In every case, each detailed area code is ten times
' the standard code, and each detailed sub-area code is one hundred times it plus one. The
' function reads no class fields and keeps no state between calls, so calls can be made in any
' order.
Partial Public Class MireZa

#Region "Private Methods"
  ''' <summary>
  ''' Maps a longitude in one latitude band to a seismic region, geographic area code and sub-area
  ''' code. When GLRegions is False it returns the standard codes, and when True the detailed codes.
  ''' Both tables use the same band edges and the same SeismicRegion for each band, so a change to
  ''' a band in one table must be made in the other too.
  ''' </summary>
  Private Function N105To110(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
    ' RSRV starts with whatever values New RegionCodes gives its fields. A longitude below -180
    ' matches no case in either table, so the object comes back with those initial values
    ' unchanged and no error is raised.
    Dim RSRV As New RegionCodes
    ' Testing for False sends the call to the standard table, and True goes to the Else branch.
    ' The two branches differ only in the area and sub-area codes, so one longitude gives the same
    ' SeismicRegion whichever table is used.
    If GLRegions = False Then
      ' Select Case tests the ranges from top to bottom and takes the first match. Each range
      ' opens on a whole degree and closes just below the next one, so a whole-degree value
      ' belongs to the band it opens. For example, -110 matches -110 To -106.00001 and gets region
      ' 5, code 63, while -110.00001 falls in the band above and gets region 44, code 693.
      Select Case Lon
        Case -180D To -120.00001D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 611
          RSRV.SubAreaCode = 611
        Case -120D To -110.00001D
          RSRV.SeismicRegion = 44
          RSRV.GeoAreaCode = 693
          RSRV.SubAreaCode = 693
        Case -110D To -106.00001D
          RSRV.SeismicRegion = 5
          RSRV.GeoAreaCode = 63
          RSRV.SubAreaCode = 63
        ' Code 63 is used both before and after this band, for -110 to -106.00001 and for -100 to
        ' -93.00001, with 730 between them. One code can therefore cover two separate longitude
        ' spans, and a lookup from code back to longitude cannot assume a single band.
        Case -106D To -100.00001D
          RSRV.SeismicRegion = 5
          RSRV.GeoAreaCode = 730
          RSRV.SubAreaCode = 730
        Case -100D To -93.00001D
          RSRV.SeismicRegion = 5
          RSRV.GeoAreaCode = 63
          RSRV.SubAreaCode = 63
        Case -93D To -88.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 76
          RSRV.SubAreaCode = 76
        ' Region 6 runs from -93 to -76.00001 and is split into four codes at -88, -86 and -83.
        ' Moving one of those edges means editing the neighbouring case's bound as well. Otherwise
        ' a value could match two cases, and the first one would win.
        Case -88D To -86.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 77
          RSRV.SubAreaCode = 77
        Case -86D To -83.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 78
          RSRV.SubAreaCode = 78
        Case -83D To -76.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 79
          RSRV.SubAreaCode = 79
        Case -76D To -74.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 96
          RSRV.SubAreaCode = 96
        Case -74D To -73.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 99
          RSRV.SubAreaCode = 99
        ' Code 101 appears on both sides of the -72 To -71.00001 band, which has code 100. So
        ' -72.5 gives 101, -71.5 gives 100, and -70 gives 101 again.
        Case -73D To -72.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 101
          RSRV.SubAreaCode = 101
        Case -72D To -71.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 100
          RSRV.SubAreaCode = 100
        Case -71D To -69.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 101
          RSRV.SubAreaCode = 101
        Case -69D To -62.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 97
          RSRV.SubAreaCode = 97
        Case -62D To -60.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 98
          RSRV.SubAreaCode = 98
        Case -60D To -45.00001D
          RSRV.SeismicRegion = 32
          RSRV.GeoAreaCode = 402
          RSRV.SubAreaCode = 402
        ' Region 32 covers -60 to -18.00001. Code 403 applies only from -45 to -40.00001, and code
        ' 402 applies on either side, so -50 and -30 both return 402.
        Case -45D To -40.00001D
          RSRV.SeismicRegion = 32
          RSRV.GeoAreaCode = 403
          RSRV.SubAreaCode = 403
        Case -40D To -18.00001D
          RSRV.SeismicRegion = 32
          RSRV.GeoAreaCode = 402
          RSRV.SubAreaCode = 402
        Case -18D To -8.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 747
          RSRV.SubAreaCode = 747
        Case -8D To -7.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 745
          RSRV.SubAreaCode = 745
        Case -7D To -6.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 750
          RSRV.SubAreaCode = 750
        Case -6D To -3.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 751
          RSRV.SubAreaCode = 751
        Case -3D To -0.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 752
          RSRV.SubAreaCode = 752
        ' From here on the upper bounds are written as n.99999 instead of -n.00001, but the whole
        ' degree is still the inclusive lower edge. So 0 itself opens this band and returns region
        ' 37, code 753.
        Case 0D To 3.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 753
          RSRV.SubAreaCode = 753
        Case 4D To 11.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 755
          RSRV.SubAreaCode = 755
        Case 12D To 21.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 556
          RSRV.SubAreaCode = 556
        Case 22D To 22.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 564
          RSRV.SubAreaCode = 564
        Case 23D To 34.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 557
          RSRV.SubAreaCode = 557
        Case 35D To 42.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 558
          RSRV.SubAreaCode = 558
        Case 43D To 46.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 560
          RSRV.SubAreaCode = 560
        ' Region 37 ends here and region 33 begins. A longitude of 46.99999 still gives region 37,
        ' code 560, while 47 gives region 33, code 419.
        Case 47D To 51.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 419
          RSRV.SubAreaCode = 419
        Case 52D To 53.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 420
          RSRV.SubAreaCode = 420
        Case 54D To 58.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 421
          RSRV.SubAreaCode = 421
        Case 59D To 70.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 417
          RSRV.SubAreaCode = 417
        Case 71D To 74.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 418
          RSRV.SubAreaCode = 418
        Case 75D To 79.99999D
          RSRV.SeismicRegion = 26
          RSRV.GeoAreaCode = 314
          RSRV.SubAreaCode = 314
        Case 80D To 89.99999D
          RSRV.SeismicRegion = 26
          RSRV.GeoAreaCode = 319
          RSRV.SubAreaCode = 319
        Case 90D To 97.99999D
          RSRV.SeismicRegion = 46
          RSRV.GeoAreaCode = 703
          RSRV.SubAreaCode = 703
        Case 98D To 99.99999D
          RSRV.SeismicRegion = 46
          RSRV.GeoAreaCode = 707
          RSRV.SubAreaCode = 707
        Case 100D To 102.99999D
          RSRV.SeismicRegion = 46
          RSRV.GeoAreaCode = 708
          RSRV.SubAreaCode = 708
        Case 103D To 104.99999D
          RSRV.SeismicRegion = 25
          RSRV.GeoAreaCode = 735
          RSRV.SubAreaCode = 735
        ' Example: 105.5 matches this case and returns region 25, code 736 from the standard
        ' table. For the same input the detailed table returns 25, 7360 and 73601.
        Case 105D To 109.99999D
          RSRV.SeismicRegion = 25
          RSRV.GeoAreaCode = 736
          RSRV.SubAreaCode = 736
        Case 110D To 116.99999D
          RSRV.SeismicRegion = 25
          RSRV.GeoAreaCode = 301
          RSRV.SubAreaCode = 301
        Case 117D To 117.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 248
          RSRV.SubAreaCode = 248
        Case 118D To 119.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 252
          RSRV.SubAreaCode = 252
        Case 120D To 120.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 253
          RSRV.SubAreaCode = 253
        Case 121D To 122.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 254
          RSRV.SubAreaCode = 254
        Case 123D To 123.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 255
          RSRV.SubAreaCode = 255
        Case 124D To 125.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 256
          RSRV.SubAreaCode = 256
        ' Code 248 is given both to the one-degree band 117 To 117.99999 and to this band. Codes
        ' 252 through 256 fall in between, all under region 22.
        Case 126D To 127.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 248
          RSRV.SubAreaCode = 248
        Case 128D To 130.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 260
          RSRV.SubAreaCode = 260
        Case 131D To 141.99999D
          RSRV.SeismicRegion = 17
          RSRV.GeoAreaCode = 209
          RSRV.SubAreaCode = 209
        Case 142D To 145.99999D
          RSRV.SeismicRegion = 17
          RSRV.GeoAreaCode = 210
          RSRV.SubAreaCode = 210
        ' Region 39 also opens the table at -180 To -120.00001 with code 611. The same region
        ' number is therefore returned at both ends of the longitude range, but with different
        ' codes.
        Case 146D To 158.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 614
          RSRV.SubAreaCode = 614
        Case 159D To 160.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 615
          RSRV.SubAreaCode = 615
        Case 161D To 163.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 616
          RSRV.SubAreaCode = 616
        Case 164D To 166.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 617
          RSRV.SubAreaCode = 617
        ' This last case has no upper bound, so any value of 167 or more, including values above
        ' 180, gets region 39 and code 615. That is the same code as the 159 To 160.99999 band.
        Case Is >= 167D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 615
          RSRV.SubAreaCode = 615
      End Select

    Else
      ' The detailed table repeats each edge and region of the standard table. Here each
      ' GeoAreaCode is ten times the standard code, and each SubAreaCode is one hundred times it
      ' plus one, so 611 becomes 6110 and 61101. Editing one table without the other breaks that
      ' one-to-one correspondence.
      Select Case Lon
        Case -180D To -120.00001D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 6110
          RSRV.SubAreaCode = 61101
        Case -120D To -110.00001D
          RSRV.SeismicRegion = 44
          RSRV.GeoAreaCode = 6930
          RSRV.SubAreaCode = 69301
        Case -110D To -106.00001D
          RSRV.SeismicRegion = 5
          RSRV.GeoAreaCode = 630
          RSRV.SubAreaCode = 6301
        ' As in the standard table, 630 and 6301 come back after this 7300 band. These three cases
        ' must move together with their standard counterparts.
        Case -106D To -100.00001D
          RSRV.SeismicRegion = 5
          RSRV.GeoAreaCode = 7300
          RSRV.SubAreaCode = 73001
        Case -100D To -93.00001D
          RSRV.SeismicRegion = 5
          RSRV.GeoAreaCode = 630
          RSRV.SubAreaCode = 6301
        Case -93D To -88.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 760
          RSRV.SubAreaCode = 7601
        Case -88D To -86.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 770
          RSRV.SubAreaCode = 7701
        Case -86D To -83.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 780
          RSRV.SubAreaCode = 7801
        Case -83D To -76.00001D
          RSRV.SeismicRegion = 6
          RSRV.GeoAreaCode = 790
          RSRV.SubAreaCode = 7901
        Case -76D To -74.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 960
          RSRV.SubAreaCode = 9601
        Case -74D To -73.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 990
          RSRV.SubAreaCode = 9901
        Case -73D To -72.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 1010
          RSRV.SubAreaCode = 10101
        Case -72D To -71.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 1000
          RSRV.SubAreaCode = 10001
        Case -71D To -69.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 1010
          RSRV.SubAreaCode = 10101
        Case -69D To -62.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 970
          RSRV.SubAreaCode = 9701
        Case -62D To -60.00001D
          RSRV.SeismicRegion = 7
          RSRV.GeoAreaCode = 980
          RSRV.SubAreaCode = 9801
        Case -60D To -45.00001D
          RSRV.SeismicRegion = 32
          RSRV.GeoAreaCode = 4020
          RSRV.SubAreaCode = 40201
        Case -45D To -40.00001D
          RSRV.SeismicRegion = 32
          RSRV.GeoAreaCode = 4030
          RSRV.SubAreaCode = 40301
        Case -40D To -18.00001D
          RSRV.SeismicRegion = 32
          RSRV.GeoAreaCode = 4020
          RSRV.SubAreaCode = 40201
        Case -18D To -8.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7470
          RSRV.SubAreaCode = 74701
        Case -8D To -7.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7450
          RSRV.SubAreaCode = 74501
        Case -7D To -6.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7500
          RSRV.SubAreaCode = 75001
        Case -6D To -3.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7510
          RSRV.SubAreaCode = 75101
        Case -3D To -0.00001D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7520
          RSRV.SubAreaCode = 75201
        ' A longitude of 2.5 lands here and gives region 37, 7530 and 75301, which match code 753
        ' from the standard table.
        Case 0D To 3.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7530
          RSRV.SubAreaCode = 75301
        Case 4D To 11.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 7550
          RSRV.SubAreaCode = 75501
        Case 12D To 21.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 5560
          RSRV.SubAreaCode = 55601
        Case 22D To 22.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 5640
          RSRV.SubAreaCode = 56401
        Case 23D To 34.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 5570
          RSRV.SubAreaCode = 55701
        Case 35D To 42.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 5580
          RSRV.SubAreaCode = 55801
        Case 43D To 46.99999D
          RSRV.SeismicRegion = 37
          RSRV.GeoAreaCode = 5600
          RSRV.SubAreaCode = 56001
        Case 47D To 51.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 4190
          RSRV.SubAreaCode = 41901
        Case 52D To 53.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 4200
          RSRV.SubAreaCode = 42001
        Case 54D To 58.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 4210
          RSRV.SubAreaCode = 42101
        Case 59D To 70.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 4170
          RSRV.SubAreaCode = 41701
        Case 71D To 74.99999D
          RSRV.SeismicRegion = 33
          RSRV.GeoAreaCode = 4180
          RSRV.SubAreaCode = 41801
        Case 75D To 79.99999D
          RSRV.SeismicRegion = 26
          RSRV.GeoAreaCode = 3140
          RSRV.SubAreaCode = 31401
        Case 80D To 89.99999D
          RSRV.SeismicRegion = 26
          RSRV.GeoAreaCode = 3190
          RSRV.SubAreaCode = 31901
        Case 90D To 97.99999D
          RSRV.SeismicRegion = 46
          RSRV.GeoAreaCode = 7030
          RSRV.SubAreaCode = 70301
        Case 98D To 99.99999D
          RSRV.SeismicRegion = 46
          RSRV.GeoAreaCode = 7070
          RSRV.SubAreaCode = 70701
        Case 100D To 102.99999D
          RSRV.SeismicRegion = 46
          RSRV.GeoAreaCode = 7080
          RSRV.SubAreaCode = 70801
        Case 103D To 104.99999D
          RSRV.SeismicRegion = 25
          RSRV.GeoAreaCode = 7350
          RSRV.SubAreaCode = 73501
        Case 105D To 109.99999D
          RSRV.SeismicRegion = 25
          RSRV.GeoAreaCode = 7360
          RSRV.SubAreaCode = 73601
        Case 110D To 116.99999D
          RSRV.SeismicRegion = 25
          RSRV.GeoAreaCode = 3010
          RSRV.SubAreaCode = 30101
        Case 117D To 117.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2480
          RSRV.SubAreaCode = 24801
        Case 118D To 119.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2520
          RSRV.SubAreaCode = 25201
        Case 120D To 120.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2530
          RSRV.SubAreaCode = 25301
        Case 121D To 122.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2540
          RSRV.SubAreaCode = 25401
        Case 123D To 123.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2550
          RSRV.SubAreaCode = 25501
        Case 124D To 125.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2560
          RSRV.SubAreaCode = 25601
        Case 126D To 127.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2480
          RSRV.SubAreaCode = 24801
        Case 128D To 130.99999D
          RSRV.SeismicRegion = 22
          RSRV.GeoAreaCode = 2600
          RSRV.SubAreaCode = 26001
        Case 131D To 141.99999D
          RSRV.SeismicRegion = 17
          RSRV.GeoAreaCode = 2090
          RSRV.SubAreaCode = 20901
        Case 142D To 145.99999D
          RSRV.SeismicRegion = 17
          RSRV.GeoAreaCode = 2100
          RSRV.SubAreaCode = 21001
        Case 146D To 158.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 6140
          RSRV.SubAreaCode = 61401
        Case 159D To 160.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 6150
          RSRV.SubAreaCode = 61501
        Case 161D To 163.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 6160
          RSRV.SubAreaCode = 61601
        Case 164D To 166.99999D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 6170
          RSRV.SubAreaCode = 61701
        ' This case has the same open upper bound as the standard table, so 200 gives region 39,
        ' 6150 and 61501, while anything below -180 still matches nothing and returns the initial
        ' RSRV values.
        Case Is >= 167D
          RSRV.SeismicRegion = 39
          RSRV.GeoAreaCode = 6150
          RSRV.SubAreaCode = 61501
      End Select
    End If
    ' Only one table is used per call, chosen by GLRegions, and the returned object carries just that
    ' table's codes.
    Return RSRV

  End Function

#End Region
End Class
