' Converts a longitude into a seismic region number and a pair of area codes, using one of two
' parallel range tables for a single latitude band. N200To205 truncates the longitude to five
' decimal places. A Select Case picked by GLRegions then walks contiguous ranges from -180
' eastward, and the first arm that holds the value fills a fresh RegionCodes. Both tables share
' the same range boundaries and seismic regions and differ only in how the area codes are written.
' Nothing is kept between calls, so the result depends only on the two arguments.
Partial Public Class MireZa

#Region "Private Methods"

    ''' <summary>
    ''' Maps Lon, in degrees within the single latitude band this method serves, to a seismic region
    ''' and two area codes. When GLRegions is False the basic codes are returned, when True the extended
    ''' ones. For any longitude SeismicRegion is the same in both schemes; only the area codes
    ''' differ.
    ''' </summary>
    Private Function N200To205(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call. A Lon that matches no arm is returned with its fields
        ' as New RegionCodes leaves them. That happens for Lon below -180. Lon is first cut down to five
        ' decimal places, so a value such as -175.000005 or 0.999995 lands in the arm whose
        ' [a, b) range holds it.
        Dim myRSRV As RegionCodes
        myRSRV = New RegionCodes
        ' Math.Floor rounds toward negative infinity, so truncation always moves a value down, not
        ' toward zero. For example, -120.000001 times 100000 is -12000000.1, which floors to
        ' -12000001 and comes back as -120.00001, so it falls in the 611 range rather than the 693
        ' range that starts at -120. Every range ends one fifth-decimal step below the next start,
        ' so no truncated value falls between arms. A Lon whose magnitude exceeds roughly 7.9E+23
        ' overflows Decimal in the multiplication and throws OverflowException.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' False selects the basic table, where GeoAreaCode and SubAreaCode are set to the same
        ' number in every arm; True selects the extended table in the Else branch.
        If Not GLRegions Then
            ' Arms are tried top to bottom and the first match wins. The ranges do not overlap, so
            ' their order does not change the result. Any new boundary has to end one 0.00001 step
            ' below the next start to keep the cover gapless.
            Select Case Lon
                ' Code 611 appears in three separate stretches: here, from -150 to just under
                ' -120, and from 150 upward, so the same codes cover both ends of the longitude
                ' scale.
                Case -180D To -175.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 611
                    myRSRV.SubAreaCode = 611
                ' Code 612 is returned for two ranges split by the 613 stretch from -159 to just
                ' under -154: -156.5 gets 613, while -152 gets 612 again.
                Case -175D To -159.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 612
                    myRSRV.SubAreaCode = 612
                Case -159D To -154.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 613
                    myRSRV.SubAreaCode = 613
                Case -154D To -150.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 612
                    myRSRV.SubAreaCode = 612
                Case -150D To -120.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 611
                    myRSRV.SubAreaCode = 611
                ' Seismic region 44 covers only this five-degree strip; -117.3 lands here with
                ' code 693.
                Case -120D To -115.00001D
                    myRSRV.SeismicRegion = 44
                    myRSRV.GeoAreaCode = 693
                    myRSRV.SubAreaCode = 693
                Case -115D To -108.00001D
                    myRSRV.SeismicRegion = 5
                    myRSRV.GeoAreaCode = 53
                    myRSRV.SubAreaCode = 53
                Case -108D To -106.00001D
                    myRSRV.SeismicRegion = 5
                    myRSRV.GeoAreaCode = 54
                    myRSRV.SubAreaCode = 54
                Case -106D To -105.00001D
                    myRSRV.SeismicRegion = 5
                    myRSRV.GeoAreaCode = 55
                    myRSRV.SubAreaCode = 55
                Case -105D To -102.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 524
                    myRSRV.SubAreaCode = 524
                Case -102D To -99.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 523
                    myRSRV.SubAreaCode = 523
                Case -99D To -96.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 525
                    myRSRV.SubAreaCode = 525
                Case -96D To -91.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 527
                    myRSRV.SubAreaCode = 527
                Case -91D To -86.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 84
                    myRSRV.SubAreaCode = 84
                Case -86D To -74.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 85
                    myRSRV.SubAreaCode = 85
                Case -74D To -72.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 87
                    myRSRV.SubAreaCode = 87
                Case -72D To -69.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 88
                    myRSRV.SubAreaCode = 88
                ' Codes 402 and 403 follow the same split pattern as 612 and 613: 402 is returned
                ' on both sides of the strip from -48 to just under -43.
                Case -69D To -48.00001D
                    myRSRV.SeismicRegion = 32
                    myRSRV.GeoAreaCode = 402
                    myRSRV.SubAreaCode = 402
                Case -48D To -43.00001D
                    myRSRV.SeismicRegion = 32
                    myRSRV.GeoAreaCode = 403
                    myRSRV.SubAreaCode = 403
                Case -43D To -18.00001D
                    myRSRV.SeismicRegion = 32
                    myRSRV.GeoAreaCode = 402
                    myRSRV.SubAreaCode = 402
                Case -18D To -6.00001D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 744
                    myRSRV.SubAreaCode = 744
                ' This range crosses zero, so small longitudes of either sign, such as -0.5 and
                ' 0.5, both return 745; a Lon of exactly 1 already moves to 551.
                Case -6D To 0.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 745
                    myRSRV.SubAreaCode = 745
                Case 1D To 7.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 551
                    myRSRV.SubAreaCode = 551
                Case 8D To 11.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 754
                    myRSRV.SubAreaCode = 754
                Case 12D To 24.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 556
                    myRSRV.SubAreaCode = 556
                Case 25D To 37.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 557
                    myRSRV.SubAreaCode = 557
                Case 38D To 38.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 554
                    myRSRV.SubAreaCode = 554
                Case 39D To 44.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 555
                    myRSRV.SubAreaCode = 555
                ' Regions 29 and 33 each cover one unbroken stretch: 45 to just under 59 gives 29
                ' with 351, and 59 to just under 70 gives 33 with 740 or 417.
                Case 45D To 58.99999D
                    myRSRV.SeismicRegion = 29
                    myRSRV.GeoAreaCode = 351
                    myRSRV.SubAreaCode = 351
                Case 59D To 62.99999D
                    myRSRV.SeismicRegion = 33
                    myRSRV.GeoAreaCode = 740
                    myRSRV.SubAreaCode = 740
                Case 63D To 69.99999D
                    myRSRV.SeismicRegion = 33
                    myRSRV.GeoAreaCode = 417
                    myRSRV.SubAreaCode = 417
                Case 70D To 86.99999D
                    myRSRV.SeismicRegion = 26
                    myRSRV.GeoAreaCode = 314
                    myRSRV.SubAreaCode = 314
                Case 87D To 91.99999D
                    myRSRV.SeismicRegion = 26
                    myRSRV.GeoAreaCode = 319
                    myRSRV.SubAreaCode = 319
                ' The span from 92 to just under 108 is split over four area codes in region 25
                ' (296, 734, 736 and 737); 107.999999 floors to 107.99999 and still gets 737.
                Case 92D To 99.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 296
                    myRSRV.SubAreaCode = 296
                Case 100D To 104.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 734
                    myRSRV.SubAreaCode = 734
                Case 105D To 106.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 736
                    myRSRV.SubAreaCode = 736
                Case 107D To 107.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 737
                    myRSRV.SubAreaCode = 737
                ' Seismic region 41 interrupts region 25, which resumes at 112 with area 301;
                ' 110.2 gives region 41 and code 664.
                Case 108D To 111.99999D
                    myRSRV.SeismicRegion = 41
                    myRSRV.GeoAreaCode = 664
                    myRSRV.SubAreaCode = 664
                Case 112D To 116.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 301
                    myRSRV.SubAreaCode = 301
                Case 117D To 125.99999D
                    myRSRV.SeismicRegion = 22
                    myRSRV.GeoAreaCode = 248
                    myRSRV.SubAreaCode = 248
                Case 126D To 130.99999D
                    myRSRV.SeismicRegion = 22
                    myRSRV.GeoAreaCode = 260
                    myRSRV.SubAreaCode = 260
                Case 131D To 136.99999D
                    myRSRV.SeismicRegion = 20
                    myRSRV.GeoAreaCode = 241
                    myRSRV.SubAreaCode = 241
                Case 137D To 140.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 214
                    myRSRV.SubAreaCode = 214
                ' Area 215 is returned for 141 up to just under 144 and again from 146 up to just
                ' under 150, with 216 between them.
                Case 141D To 143.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 215
                    myRSRV.SubAreaCode = 215
                Case 144D To 145.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 216
                    myRSRV.SubAreaCode = 216
                Case 146D To 149.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 215
                    myRSRV.SubAreaCode = 215
                ' This open-ended arm catches everything from 150 upward, including values above
                ' 180, which get the same 39 and 611 as 179 does.
                Case Is >= 150D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 611
                    myRSRV.SubAreaCode = 611
            End Select
        Else
            ' The extended table keeps every boundary and SeismicRegion of the basic one. In each
            ' arm, GeoAreaCode is the basic code times ten and SubAreaCode is the basic code times
            ' one hundred plus one. For example, basic 53 becomes 530 and 5301, and basic 611
            ' becomes 6110 and 61101. A change to a range or region in one table has to be made in
            ' the other to keep SeismicRegion equal between schemes.
            Select Case Lon
                Case -180D To -175.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 6110
                    myRSRV.SubAreaCode = 61101
                Case -175D To -159.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 6120
                    myRSRV.SubAreaCode = 61201
                Case -159D To -154.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 6130
                    myRSRV.SubAreaCode = 61301
                Case -154D To -150.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 6120
                    myRSRV.SubAreaCode = 61201
                Case -150D To -120.00001D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 6110
                    myRSRV.SubAreaCode = 61101
                Case -120D To -115.00001D
                    myRSRV.SeismicRegion = 44
                    myRSRV.GeoAreaCode = 6930
                    myRSRV.SubAreaCode = 69301
                ' Two-digit basic codes grow to three and four digits here, so code lengths vary
                ' between arms: 530 and 5301 sit next to 6930 and 69301 in the arm before.
                Case -115D To -108.00001D
                    myRSRV.SeismicRegion = 5
                    myRSRV.GeoAreaCode = 530
                    myRSRV.SubAreaCode = 5301
                Case -108D To -106.00001D
                    myRSRV.SeismicRegion = 5
                    myRSRV.GeoAreaCode = 540
                    myRSRV.SubAreaCode = 5401
                Case -106D To -105.00001D
                    myRSRV.SeismicRegion = 5
                    myRSRV.GeoAreaCode = 550
                    myRSRV.SubAreaCode = 5501
                Case -105D To -102.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 5240
                    myRSRV.SubAreaCode = 52401
                Case -102D To -99.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 5230
                    myRSRV.SubAreaCode = 52301
                Case -99D To -96.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 5250
                    myRSRV.SubAreaCode = 52501
                Case -96D To -91.00001D
                    myRSRV.SeismicRegion = 34
                    myRSRV.GeoAreaCode = 5270
                    myRSRV.SubAreaCode = 52701
                Case -91D To -86.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 840
                    myRSRV.SubAreaCode = 8401
                Case -86D To -74.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 850
                    myRSRV.SubAreaCode = 8501
                Case -74D To -72.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 870
                    myRSRV.SubAreaCode = 8701
                Case -72D To -69.00001D
                    myRSRV.SeismicRegion = 7
                    myRSRV.GeoAreaCode = 880
                    myRSRV.SubAreaCode = 8801
                ' The 402/403/402 split repeats here as 4020 and 40201 on both sides of the 4030
                ' and 40301 strip.
                Case -69D To -48.00001D
                    myRSRV.SeismicRegion = 32
                    myRSRV.GeoAreaCode = 4020
                    myRSRV.SubAreaCode = 40201
                Case -48D To -43.00001D
                    myRSRV.SeismicRegion = 32
                    myRSRV.GeoAreaCode = 4030
                    myRSRV.SubAreaCode = 40301
                Case -43D To -18.00001D
                    myRSRV.SeismicRegion = 32
                    myRSRV.GeoAreaCode = 4020
                    myRSRV.SubAreaCode = 40201
                Case -18D To -6.00001D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 7440
                    myRSRV.SubAreaCode = 74401
                ' Zero and small values of either sign give 7450 and 74501 here, matching 745 in
                ' the basic table; 2.5 would instead give 5510 and 55101.
                Case -6D To 0.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 7450
                    myRSRV.SubAreaCode = 74501
                Case 1D To 7.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 5510
                    myRSRV.SubAreaCode = 55101
                Case 8D To 11.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 7540
                    myRSRV.SubAreaCode = 75401
                Case 12D To 24.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 5560
                    myRSRV.SubAreaCode = 55601
                Case 25D To 37.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 5570
                    myRSRV.SubAreaCode = 55701
                Case 38D To 38.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 5540
                    myRSRV.SubAreaCode = 55401
                Case 39D To 44.99999D
                    myRSRV.SeismicRegion = 37
                    myRSRV.GeoAreaCode = 5550
                    myRSRV.SubAreaCode = 55501
                Case 45D To 58.99999D
                    myRSRV.SeismicRegion = 29
                    myRSRV.GeoAreaCode = 3510
                    myRSRV.SubAreaCode = 35101
                Case 59D To 62.99999D
                    myRSRV.SeismicRegion = 33
                    myRSRV.GeoAreaCode = 7400
                    myRSRV.SubAreaCode = 74001
                Case 63D To 69.99999D
                    myRSRV.SeismicRegion = 33
                    myRSRV.GeoAreaCode = 4170
                    myRSRV.SubAreaCode = 41701
                Case 70D To 86.99999D
                    myRSRV.SeismicRegion = 26
                    myRSRV.GeoAreaCode = 3140
                    myRSRV.SubAreaCode = 31401
                Case 87D To 91.99999D
                    myRSRV.SeismicRegion = 26
                    myRSRV.GeoAreaCode = 3190
                    myRSRV.SubAreaCode = 31901
                Case 92D To 99.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 2960
                    myRSRV.SubAreaCode = 29601
                Case 100D To 104.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 7340
                    myRSRV.SubAreaCode = 73401
                Case 105D To 106.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 7360
                    myRSRV.SubAreaCode = 73601
                Case 107D To 107.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 7370
                    myRSRV.SubAreaCode = 73701
                ' The region-41 strip: 109 returns 41, 6640 and 66401, while 112 already returns
                ' 25, 3010 and 30101.
                Case 108D To 111.99999D
                    myRSRV.SeismicRegion = 41
                    myRSRV.GeoAreaCode = 6640
                    myRSRV.SubAreaCode = 66401
                Case 112D To 116.99999D
                    myRSRV.SeismicRegion = 25
                    myRSRV.GeoAreaCode = 3010
                    myRSRV.SubAreaCode = 30101
                Case 117D To 125.99999D
                    myRSRV.SeismicRegion = 22
                    myRSRV.GeoAreaCode = 2480
                    myRSRV.SubAreaCode = 24801
                Case 126D To 130.99999D
                    myRSRV.SeismicRegion = 22
                    myRSRV.GeoAreaCode = 2600
                    myRSRV.SubAreaCode = 26001
                Case 131D To 136.99999D
                    myRSRV.SeismicRegion = 20
                    myRSRV.GeoAreaCode = 2410
                    myRSRV.SubAreaCode = 24101
                Case 137D To 140.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 2140
                    myRSRV.SubAreaCode = 21401
                Case 141D To 143.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 2150
                    myRSRV.SubAreaCode = 21501
                Case 144D To 145.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 2160
                    myRSRV.SubAreaCode = 21601
                Case 146D To 149.99999D
                    myRSRV.SeismicRegion = 18
                    myRSRV.GeoAreaCode = 2150
                    myRSRV.SubAreaCode = 21501
                ' As in the basic table, this arm has no upper bound and reuses the codes of the
                ' -180 and -150 ranges, 6110 and 61101.
                Case Is >= 150D
                    myRSRV.SeismicRegion = 39
                    myRSRV.GeoAreaCode = 6110
                    myRSRV.SubAreaCode = 61101
            End Select
        End If

        ' Either branch returns the one RegionCodes; only the fields set by the matching arm differ from
        ' their initial values.
        Return myRSRV
    End Function

#End Region

End Class
