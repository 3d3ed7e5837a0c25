' Turns a longitude in degrees into a RegionCodes value holding a seismic region number, a
' geographic area code and a sub-area code. The input is first rounded down to five decimals when
' it lies from -180 up to but not including 150. The Boolean flag then picks one of two Select
' Case tables, which find the band holding the value. Both tables split the axis at the same
' whole-degree points and give each band the same seismic region; they differ only in the two area
' codes. No state is kept between calls, since each call builds and returns its own RegionCodes.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region, geographic area code and sub-area code. GLRegions False
    ''' gives the short codes and True gives the long codes. Both branches use the same band bounds
    ''' and the same seismic regions. A value that matches no band returns temp with its fields as
    ''' RegionCodes's constructor leaves them.
    ''' </summary>
    Private Function N195To200(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each call creates a fresh RegionCodes, so results from separate calls never share an
        ' object. Every matching Case below sets all three fields, so a returned value is either
        ' fully from one band or left entirely as the constructor made it.
        Dim temp As New RegionCodes

        ' The two Select blocks must keep identical bounds in identical order. A bound changed in
        ' only one of them makes the short and long results disagree for the same longitude.
        ' Lon is floored to five decimals so that every value inside the range lands in a band.
        If Lon >= -180D AndAlso Lon < 150D Then Lon = Math.Floor(Lon * 100000D) / 100000D
        ' Only the flag decides which table runs. The same rounded Lon feeds either table, so a
        ' given longitude always falls in the band at the same position in both.
        If Not GLRegions Then
            Select Case Lon
                ' Each band ends 0.00001 below the next band's start. Lon is floored to five
                ' decimals above, so -150.000005 becomes -150.00001 and joins the lower band.
                ' Values below -180 match nothing.
                Case -180D To -150.00001D
                    ' In the short table SubAreaCode equals GeoAreaCode in every band, so the
                    ' sub-area carries nothing beyond the area code here.
                    temp.SeismicRegion = 39
                    temp.GeoAreaCode = 612
                    temp.SubAreaCode = 612

                ' This band and the final Case Is >= 150 give the same codes, region 39 and area
                ' 611. The -180 to -150.00001 band keeps its own area, 612, even though its region
                ' is also 39.
                Case -150D To -120.00001D
                    temp.SeismicRegion = 39
                    temp.GeoAreaCode = 611
                    temp.SubAreaCode = 611

                Case -120D To -115.00001D
                    temp.SeismicRegion = 44
                    temp.GeoAreaCode = 693
                    temp.SubAreaCode = 693

                ' Band widths vary from one degree to thirty, so a value cannot be placed by
                ' arithmetic on the degree. For example, -110 is in the seven-degree band -115 to
                ' -108.00001 and gets region 5 and area 53.
                Case -115D To -108.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 53
                    temp.SubAreaCode = 53

                Case -108D To -106.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 54
                    temp.SubAreaCode = 54

                Case -106D To -104.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 55
                    temp.SubAreaCode = 55

                ' Seismic region does not follow band order. Region 34 here sits between two
                ' region 5 bands, and regions 5 and 34 swap again at -100. Neighbouring bands
                ' cannot be merged because their numbers look alike.
                Case -104D To -103.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 524
                    temp.SubAreaCode = 524

                Case -103D To -100.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 57
                    temp.SubAreaCode = 57

                ' Example: -99.5 is unchanged by the rounding, matches -100 To -98.00001, and gets
                ' region 34 and area 523.
                Case -100D To -98.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 523
                    temp.SubAreaCode = 523

                Case -98D To -95.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 525
                    temp.SubAreaCode = 525

                Case -95D To -91.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 527
                    temp.SubAreaCode = 527

                Case -91D To -87.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 84
                    temp.SubAreaCode = 84

                Case -87D To -81.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 731
                    temp.SubAreaCode = 731

                Case -81D To -74.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 85
                    temp.SubAreaCode = 85

                Case -74D To -72.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 87
                    temp.SubAreaCode = 87

                Case -72D To -69.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 88
                    temp.SubAreaCode = 88

                ' Region 32 with area 402 appears in three separate bands: -69 to -68.00001, -60
                ' to -48.00001 and -43 to -18.00001. So -68.5 returns the same codes as -50, even
                ' though region 7 bands lie between them.
                Case -69D To -68.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402

                Case -68D To -67.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 89
                    temp.SubAreaCode = 89

                Case -67D To -65.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 90
                    temp.SubAreaCode = 90

                Case -65D To -64.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 91
                    temp.SubAreaCode = 91

                Case -64D To -60.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 92
                    temp.SubAreaCode = 92

                ' Case ranges include both ends, so -60 exactly starts this band, and the previous
                ' band closes at -60.00001.
                Case -60D To -48.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402

                Case -48D To -43.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 403
                    temp.SubAreaCode = 403

                ' At 25 degrees this is one of the widest bands. For example, -20.123456 rounds
                ' down to -20.12345 and gets region 32 and area 402.
                Case -43D To -18.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402

                Case -18D To -6.00001D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 744
                    temp.SubAreaCode = 744

                ' This band crosses zero and covers -6 through 2.99999. The positive bands that
                ' follow stop at .99999 rather than .00001 below the next start, but the sliver is
                ' the same size. For example, 2.999995 is floored to 2.99999.
                Case -6D To 2.99999D
                    ' Examples: 0 gets region 37 and area 745. -6 itself belongs to this band,
                    ' while -6.000001 rounds down to -6.00001 and goes to area 744 instead.
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 745
                    temp.SubAreaCode = 745

                Case 3D To 4.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 551
                    temp.SubAreaCode = 551

                Case 5D To 11.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 754
                    temp.SubAreaCode = 754

                Case 12D To 23.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 556
                    temp.SubAreaCode = 556

                Case 24D To 37.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 557
                    temp.SubAreaCode = 557

                Case 38D To 39.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 554
                    temp.SubAreaCode = 554

                Case 40D To 47.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 555
                    temp.SubAreaCode = 555

                ' The region changes here from 37 to 29. Everything from -18 up to 47.99999 is
                ' region 37, spread over eight bands with eight different area codes.
                Case 48D To 57.99999D
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 351
                    temp.SubAreaCode = 351

                Case 58D To 62.99999D
                    temp.SeismicRegion = 33
                    temp.GeoAreaCode = 740
                    temp.SubAreaCode = 740

                Case 63D To 71.99999D
                    temp.SeismicRegion = 33
                    temp.GeoAreaCode = 417
                    temp.SubAreaCode = 417

                ' This 15-degree band starts region 26. For example, 80.5 gets region 26 and area
                ' 314.
                Case 72D To 86.99999D
                    temp.SeismicRegion = 26
                    temp.GeoAreaCode = 314
                    temp.SubAreaCode = 314

                Case 87D To 92.99999D
                    temp.SeismicRegion = 26
                    temp.GeoAreaCode = 319
                    temp.SubAreaCode = 319

                Case 93D To 97.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 296
                    temp.SubAreaCode = 296

                Case 98D To 100.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 733
                    temp.SubAreaCode = 733

                Case 101D To 103.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 734
                    temp.SubAreaCode = 734

                Case 104D To 105.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 736
                    temp.SubAreaCode = 736

                Case 106D To 107.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 737
                    temp.SubAreaCode = 737

                Case 108D To 111.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 300
                    temp.SubAreaCode = 300

                Case 112D To 116.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 301
                    temp.SubAreaCode = 301

                ' From here up to 150 the regions run 22, 22, 20, 18, 18, 18, 18 band by band.
                ' Each change of region falls on a band start, never inside a band.
                Case 117D To 125.99999D
                    temp.SeismicRegion = 22
                    temp.GeoAreaCode = 248
                    temp.SubAreaCode = 248

                Case 126D To 130.99999D
                    temp.SeismicRegion = 22
                    temp.GeoAreaCode = 260
                    temp.SubAreaCode = 260

                Case 131D To 136.99999D
                    temp.SeismicRegion = 20
                    temp.GeoAreaCode = 241
                    temp.SubAreaCode = 241

                Case 137D To 140.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 214
                    temp.SubAreaCode = 214

                Case 141D To 143.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 215
                    temp.SubAreaCode = 215

                Case 144D To 145.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 216
                    temp.SubAreaCode = 216

                ' Area 215 is used both for 141 to 143.99999 and for this band, with area 216
                ' between them. A value of 149.999999 is below 150, so it is rounded down to
                ' 149.99999 and still lands here.
                Case 146D To 149.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 215
                    temp.SubAreaCode = 215

                ' This is the only Case with no upper end. Values of 150 or more are not rounded,
                ' so inputs such as 150.000001 or 1000 arrive unchanged and all match here. No
                ' matching limit exists at the top to mirror the -180 cut-off at the bottom.
                Case Is >= 150D
                    temp.SeismicRegion = 39
                    temp.GeoAreaCode = 611
                    temp.SubAreaCode = 611

            End Select
        Else
            ' Every long code in this table comes from the short code of the same band.
            ' GeoAreaCode is the short code times 10, and SubAreaCode is the short code times 100
            ' plus 1; for example, 612 becomes 6120 and 61201. A band added here needs the same
            ' bounds and a code that follows this pattern in the short table.
            Select Case Lon
                ' The same 0.00001 slivers and the same lower limit of -180 apply here as in the
                ' short branch. Values below -180 leave temp unset.
                Case -180D To -150.00001D
                    ' -180 exactly falls in this band, while anything below it skips the table, as
                    ' in the short branch.
                    temp.SeismicRegion = 39
                    temp.GeoAreaCode = 6120
                    temp.SubAreaCode = 61201

                Case -150D To -120.00001D
                    temp.SeismicRegion = 39
                    temp.GeoAreaCode = 6110
                    temp.SubAreaCode = 61101

                Case -120D To -115.00001D
                    temp.SeismicRegion = 44
                    temp.GeoAreaCode = 6930
                    temp.SubAreaCode = 69301

                ' Short code 53 gives 530 and 5301, so long codes are not of fixed width. Area
                ' codes under 100 yield three- and four-digit values, while larger codes yield
                ' four- and five-digit ones.
                Case -115D To -108.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 530
                    temp.SubAreaCode = 5301

                Case -108D To -106.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 540
                    temp.SubAreaCode = 5401

                Case -106D To -104.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 550
                    temp.SubAreaCode = 5501

                ' Example: -103.5 gets region 34, area 5240 and sub-area 52401 here, against 524
                ' and 524 from the short table.
                Case -104D To -103.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 5240
                    temp.SubAreaCode = 52401

                Case -103D To -100.00001D
                    temp.SeismicRegion = 5
                    temp.GeoAreaCode = 570
                    temp.SubAreaCode = 5701

                Case -100D To -98.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 5230
                    temp.SubAreaCode = 52301

                Case -98D To -95.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 5250
                    temp.SubAreaCode = 52501

                Case -95D To -91.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 5270
                    temp.SubAreaCode = 52701

                Case -91D To -87.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 840
                    temp.SubAreaCode = 8401

                Case -87D To -81.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 7310
                    temp.SubAreaCode = 73101

                Case -81D To -74.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 850
                    temp.SubAreaCode = 8501

                Case -74D To -72.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 870
                    temp.SubAreaCode = 8701

                Case -72D To -69.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 880
                    temp.SubAreaCode = 8801

                ' The short table's repeated area 402 becomes 4020 with 40201 in the same three
                ' separate bands. So -68.5 and -50 return identical long codes too.
                Case -69D To -68.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201

                Case -68D To -67.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 890
                    temp.SubAreaCode = 8901

                Case -67D To -65.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 900
                    temp.SubAreaCode = 9001

                Case -65D To -64.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 910
                    temp.SubAreaCode = 9101

                Case -64D To -60.00001D
                    temp.SeismicRegion = 7
                    temp.GeoAreaCode = 920
                    temp.SubAreaCode = 9201

                Case -60D To -48.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201

                Case -48D To -43.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4030
                    temp.SubAreaCode = 40301

                Case -43D To -18.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201

                Case -18D To -6.00001D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 7440
                    temp.SubAreaCode = 74401

                ' 2.999995 rounds down to 2.99999 and gets 7450 and 74501, while 3 itself moves to
                ' 5510 and 55101.
                Case -6D To 2.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 7450
                    temp.SubAreaCode = 74501

                Case 3D To 4.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 5510
                    temp.SubAreaCode = 55101

                Case 5D To 11.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 7540
                    temp.SubAreaCode = 75401

                Case 12D To 23.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 5560
                    temp.SubAreaCode = 55601

                Case 24D To 37.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 5570
                    temp.SubAreaCode = 55701

                Case 38D To 39.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 5540
                    temp.SubAreaCode = 55401

                Case 40D To 47.99999D
                    temp.SeismicRegion = 37
                    temp.GeoAreaCode = 5550
                    temp.SubAreaCode = 55501

                ' Example: 50 gets region 29, area 3510 and sub-area 35101, mirroring 351 in the
                ' short table.
                Case 48D To 57.99999D
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 3510
                    temp.SubAreaCode = 35101

                Case 58D To 62.99999D
                    temp.SeismicRegion = 33
                    temp.GeoAreaCode = 7400
                    temp.SubAreaCode = 74001

                Case 63D To 71.99999D
                    temp.SeismicRegion = 33
                    temp.GeoAreaCode = 4170
                    temp.SubAreaCode = 41701

                Case 72D To 86.99999D
                    temp.SeismicRegion = 26
                    temp.GeoAreaCode = 3140
                    temp.SubAreaCode = 31401

                Case 87D To 92.99999D
                    temp.SeismicRegion = 26
                    temp.GeoAreaCode = 3190
                    temp.SubAreaCode = 31901

                Case 93D To 97.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 2960
                    temp.SubAreaCode = 29601

                Case 98D To 100.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 7330
                    temp.SubAreaCode = 73301

                Case 101D To 103.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 7340
                    temp.SubAreaCode = 73401

                Case 104D To 105.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 7360
                    temp.SubAreaCode = 73601

                Case 106D To 107.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 7370
                    temp.SubAreaCode = 73701

                Case 108D To 111.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 3000
                    temp.SubAreaCode = 30001

                Case 112D To 116.99999D
                    temp.SeismicRegion = 25
                    temp.GeoAreaCode = 3010
                    temp.SubAreaCode = 30101

                ' Example: 120 falls in this nine-degree band and gets region 22, area 2480 and
                ' sub-area 24801.
                Case 117D To 125.99999D
                    temp.SeismicRegion = 22
                    temp.GeoAreaCode = 2480
                    temp.SubAreaCode = 24801

                Case 126D To 130.99999D
                    temp.SeismicRegion = 22
                    temp.GeoAreaCode = 2600
                    temp.SubAreaCode = 26001

                Case 131D To 136.99999D
                    temp.SeismicRegion = 20
                    temp.GeoAreaCode = 2410
                    temp.SubAreaCode = 24101

                Case 137D To 140.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 2140
                    temp.SubAreaCode = 21401

                Case 141D To 143.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 2150
                    temp.SubAreaCode = 21501

                Case 144D To 145.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 2160
                    temp.SubAreaCode = 21601

                ' This band repeats the 2150 and 21501 codes of the 141 to 143.99999 band, as the
                ' short table repeats 215.
                Case 146D To 149.99999D
                    temp.SeismicRegion = 18
                    temp.GeoAreaCode = 2150
                    temp.SubAreaCode = 21501

                ' Longitudes of 150 or more, unrounded, take the same 6110 and 61101 codes as the
                ' -150 to -120.00001 band.
                Case Is >= 150D
                    temp.SeismicRegion = 39
                    temp.GeoAreaCode = 6110
                    temp.SubAreaCode = 61101

            End Select
        End If

        ' Both tables lead to this single exit, so a RegionCodes is returned on every path,
        ' including a longitude below -180 that matched no Case.
        Return temp
    End Function

End Class
