' Picks a seismic region number and two area codes for a point from its decimal longitude alone,
' as one private function of the partial MireZa class. The caller passes the longitude and a flag.
' The flag chooses between two parallel Select Case tables that share the same whole-degree bands
' and seismic regions and differ only in the format of the area codes. The function builds a fresh
' RegionCodes, fills it from the one band that contains the longitude, and returns it without
' touching any shared state, so calls need no particular order.
Imports System.Data.OleDb
Partial Public Class MireZa
    'white out boundaries are arbitrary now, -b/c too difficult to establish where geo areas start and end
    'start at full degree lines, -and end w/small buffer, -pending update, available if this becomes available
    Private Function S230To225(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Builds one RegionCodes from a longitude alone. No latitude is taken, so every point in a
        ' whole-degree strip gets the same seismic region and codes.
        Dim lRSRV As New RegionCodes

        ' When GLRegions is False the short three-digit codes are used, and GeoAreaCode and SubAreaCode
        ' are always equal. When GLRegions is True the extended scheme is used for the same bands and
        ' regions.
        If GLRegions = False Then
            ' Each band runs from its lower whole degree, inclusive, to 0.00001 below the next
            ' whole degree. So -176 falls in the second band and 14 starts the 578 band. Decimal
            ' keeps finer values, such as -176.000005 or 19.999995, and these match no case.
            ' Nothing below -180 matches either. Those inputs come back as New RegionCodes left them,
            ' with no region or codes assigned here.
            Select Case Lon
                ' Longitudes from -180 through just under -176 and those of 175 or more, in the
                ' last case, get the same region 12 and code 171, so the strip on each side of the
                ' 180 degree line is coded as one area. The bands never overlap, so the order of
                ' the cases does not change which one matches.
                Case -180 To -176.00001D
                    lRSRV.SeismicRegion = 12
                    lRSRV.GeoAreaCode = 171 'a colored\covered aleutain geo, -no-cw\code
                    lRSRV.SubAreaCode = 171
                ' Worked case: -170.5 lies between -176 and -166.00001, so it gets region 12 and
                ' code 174, the same region as the first band but a different area.
                Case -176 To -166.00001D
                    lRSRV.SeismicRegion = 12
                    lRSRV.GeoAreaCode = 174
                    lRSRV.SubAreaCode = 174
                ' Region 39 spans four bands in a row from -166 up to just under -124, with codes
                ' 627, 629, 631 and 632. If a band here is split, the next band's lower bound must
                ' equal this band's upper whole degree, or the values between them will match no
                ' case.
                Case -166 To -156.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 627
                    lRSRV.SubAreaCode = 627
                Case -156 To -145.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 629
                    lRSRV.SubAreaCode = 629
                Case -145 To -133.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 631
                    lRSRV.SubAreaCode = 631
                Case -133 To -124.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 632
                    lRSRV.SubAreaCode = 632
                ' Region 43 covers -124 to just under -77 in three bands whose codes are out of
                ' numeric order: 684, then 685, then 683 for the widest of the three at 25
                ' degrees, so code order says nothing about west-to-east order.
                Case -124 To -115.00001D
                    lRSRV.SeismicRegion = 43
                    lRSRV.GeoAreaCode = 684
                    lRSRV.SubAreaCode = 684
                Case -115 To -102.00001D
                    lRSRV.SeismicRegion = 43
                    lRSRV.GeoAreaCode = 685
                    lRSRV.SubAreaCode = 685
                Case -102 To -77.00001D
                    lRSRV.SeismicRegion = 43
                    lRSRV.GeoAreaCode = 683
                    lRSRV.SubAreaCode = 683
                ' Region 8 is split into seven narrow bands between -77 and -56, some only one
                ' degree wide. For example -71.5 gives 121, while -71 exactly starts the next band
                ' and gives 122, and -70 itself already gives 123.
                Case -77 To -71.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 121
                    lRSRV.SubAreaCode = 121
                Case -71 To -70.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 122
                    lRSRV.SubAreaCode = 122
                Case -70 To -68.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 123
                    lRSRV.SubAreaCode = 123
                Case -68 To -67.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 124
                    lRSRV.SubAreaCode = 124
                Case -67 To -65.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 128
                    lRSRV.SubAreaCode = 128
                Case -65 To -62.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 129
                    lRSRV.SubAreaCode = 129
                ' The last region 8 band gives 126, although the two bands before it gave 128 and
                ' 129, so codes in this region also do not rise with longitude.
                Case -62 To -56.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 126
                    lRSRV.SubAreaCode = 126
                ' Region 35 has a single band, from -56 to just under -40, coded 528.
                Case -56 To -40.00001D
                    lRSRV.SeismicRegion = 35
                    lRSRV.GeoAreaCode = 528
                    lRSRV.SubAreaCode = 528
                ' Region 32 code 409 is used by two separate bands, this one and the -10 to
                ' 13.99999 band, with 410 between them. So -20 and 0 both give 409, while -15
                ' gives 410.
                Case -40 To -18.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 409
                    lRSRV.SubAreaCode = 409
                Case -18 To -10.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 410
                    lRSRV.SubAreaCode = 410
                ' Zero longitude lands here: 0 lies between -10 and 13.99999, giving region 32 and
                ' code 409. This is the only band that crosses zero, so the sign of Lon alone does
                ' not decide the region.
                Case -10 To 13.99999D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 409
                    lRSRV.SubAreaCode = 409
                ' Region 37 runs from 14 to just under 49 across six bands. The two westernmost
                ' give 578 and 579, and the rest give 584, 581, 582 and 583 in that west-to-east
                ' order.
                Case 14 To 19.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 578 'bronze (default to 579?, prior to splitting into Bronze & Gold)
                    lRSRV.SubAreaCode = 578
                Case 20 To 28.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 579 'gold
                    lRSRV.SubAreaCode = 579
                Case 29 To 30.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 584
                    lRSRV.SubAreaCode = 584
                Case 31 To 35.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 581
                    lRSRV.SubAreaCode = 581
                Case 36 To 41.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 582
                    lRSRV.SubAreaCode = 582
                Case 42 To 48.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 583
                    lRSRV.SubAreaCode = 583
                ' Region 33 reuses code 425 for this band and for the wide band from 73 to just
                ' under 105, with 427 and 429 between them, so longitudes 50 and 80 return
                ' identical results.
                Case 49 To 52.99999D
                    lRSRV.SeismicRegion = 33
                    lRSRV.GeoAreaCode = 425
                    lRSRV.SubAreaCode = 425
                Case 53 To 66.99999D
                    lRSRV.SeismicRegion = 33
                    lRSRV.GeoAreaCode = 427
                    lRSRV.SubAreaCode = 427
                Case 67 To 72.99999D
                    lRSRV.SeismicRegion = 33
                    lRSRV.GeoAreaCode = 429
                    lRSRV.SubAreaCode = 429
                ' At 32 degrees this is the widest band in the table, so every longitude from 73
                ' up to 104.99999 gets region 33 and code 425.
                Case 73 To 104.99999D
                    lRSRV.SeismicRegion = 33 'seismic note, -will have to code, -catch-all-seismically for Russia, didn't see how they split Moscow etc... out, as were briefly at a regional meeting (and wouldn't want to miss the meeting to check something), so using a catch-all-for now
                    lRSRV.GeoAreaCode = 425
                    lRSRV.SubAreaCode = 425
                ' Region 38 spans 105 to just under 164 in six bands. Its codes rise 589, 590,
                ' 591, 594, then 605, before dropping back to 597 for 160 to 163.99999.
                Case 105 To 111.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 589
                    lRSRV.SubAreaCode = 589
                Case 112 To 128.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 590
                    lRSRV.SubAreaCode = 590
                Case 129 To 137.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 591
                    lRSRV.SubAreaCode = 591
                Case 138 To 151.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 594
                    lRSRV.SubAreaCode = 594
                Case 152 To 159.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 605
                    lRSRV.SubAreaCode = 605
                Case 160 To 163.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 597
                    lRSRV.SubAreaCode = 597
                ' Region 14 has two bands, 164 to just under 169 with code 187 and 169 to just
                ' under 175 with code 189. It is the last region before the table comes back to
                ' region 12.
                Case 164 To 168.99999D
                    lRSRV.SeismicRegion = 14
                    lRSRV.GeoAreaCode = 187
                    lRSRV.SubAreaCode = 187
                Case 169 To 174.99999D
                    lRSRV.SeismicRegion = 14
                    lRSRV.GeoAreaCode = 189
                    lRSRV.SubAreaCode = 189
                ' This case has no upper bound, so anything from 175 up, including 180 and larger
                ' values such as 190, gets region 12 and code 171, and input outside the usual
                ' longitude range is not rejected here.
                Case Is >= 175
                    lRSRV.SeismicRegion = 12
                    lRSRV.GeoAreaCode = 171 'a colored\covered aleutain geo, -no-cw\code
                    lRSRV.SubAreaCode = 171
            End Select

        Else
            ' The extended scheme derives both codes from the short ones. GeoAreaCode is the short
            ' code times ten, and SubAreaCode is the short code times one hundred plus one. For
            ' 171 that gives 1710 and 17101, and for 410 it gives 4100 and 41001. The band limits
            ' and seismic regions copy the branch above, so a boundary change in one branch has to
            ' be made in the other as well, or the two schemes will disagree for the same
            ' longitude.
            Select Case Lon
                ' -180 itself matches here, giving 1710 and 17101, the same pair the last case of
                ' this branch gives for 175 and above.
                Case -180 To -176.00001D
                    lRSRV.SeismicRegion = 12
                    lRSRV.GeoAreaCode = 1710 'a colored\covered aleutain geo, -no-cw\code
                    lRSRV.SubAreaCode = 17101
                Case -176 To -166.00001D
                    lRSRV.SeismicRegion = 12
                    lRSRV.GeoAreaCode = 1740
                    lRSRV.SubAreaCode = 17401
                Case -166 To -156.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 6270
                    lRSRV.SubAreaCode = 62701
                Case -156 To -145.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 6290
                    lRSRV.SubAreaCode = 62901
                Case -145 To -133.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 6310
                    lRSRV.SubAreaCode = 63101
                Case -133 To -124.00001D
                    lRSRV.SeismicRegion = 39
                    lRSRV.GeoAreaCode = 6320
                    lRSRV.SubAreaCode = 63201
                ' A longitude of -120 falls here and gets region 43 with 6840 and 68401. In the
                ' short scheme the same point gets 684 for both codes.
                Case -124 To -115.00001D
                    lRSRV.SeismicRegion = 43
                    lRSRV.GeoAreaCode = 6840
                    lRSRV.SubAreaCode = 68401
                Case -115 To -102.00001D
                    lRSRV.SeismicRegion = 43
                    lRSRV.GeoAreaCode = 6850
                    lRSRV.SubAreaCode = 68501
                Case -102 To -77.00001D
                    lRSRV.SeismicRegion = 43
                    lRSRV.GeoAreaCode = 6830
                    lRSRV.SubAreaCode = 68301
                Case -77 To -71.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1210
                    lRSRV.SubAreaCode = 12101
                Case -71 To -70.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1220
                    lRSRV.SubAreaCode = 12201
                Case -70 To -68.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1230
                    lRSRV.SubAreaCode = 12301
                Case -68 To -67.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1240
                    lRSRV.SubAreaCode = 12401
                Case -67 To -65.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1280
                    lRSRV.SubAreaCode = 12801
                Case -65 To -62.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1290
                    lRSRV.SubAreaCode = 12901
                Case -62 To -56.00001D
                    lRSRV.SeismicRegion = 8
                    lRSRV.GeoAreaCode = 1260
                    lRSRV.SubAreaCode = 12601
                Case -56 To -40.00001D
                    lRSRV.SeismicRegion = 35
                    lRSRV.GeoAreaCode = 5280
                    lRSRV.SubAreaCode = 52801
                Case -40 To -18.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 4090
                    lRSRV.SubAreaCode = 40901
                Case -18 To -10.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 4100
                    lRSRV.SubAreaCode = 41001
                ' This band and the -40 to -18.00001 band return the identical pair 4090 and
                ' 40901, so the extended codes do not tell the two bands apart any more than the
                ' short codes did.
                Case -10 To 13.99999D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 4090
                    lRSRV.SubAreaCode = 40901
                Case 14 To 19.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 5780 'bronze (default to 579?, prior to splitting into Bronze & Gold)
                    lRSRV.SubAreaCode = 57801
                Case 20 To 28.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 5790 'gold
                    lRSRV.SubAreaCode = 57901
                Case 29 To 30.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 5840
                    lRSRV.SubAreaCode = 58401
                Case 31 To 35.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 5810
                    lRSRV.SubAreaCode = 58101
                Case 36 To 41.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 5820
                    lRSRV.SubAreaCode = 58201
                Case 42 To 48.99999D
                    lRSRV.SeismicRegion = 37
                    lRSRV.GeoAreaCode = 5830
                    lRSRV.SubAreaCode = 58301
                Case 49 To 52.99999D
                    lRSRV.SeismicRegion = 33
                    lRSRV.GeoAreaCode = 4250
                    lRSRV.SubAreaCode = 42501
                Case 53 To 66.99999D
                    lRSRV.SeismicRegion = 33
                    lRSRV.GeoAreaCode = 4270
                    lRSRV.SubAreaCode = 42701
                Case 67 To 72.99999D
                    lRSRV.SeismicRegion = 33
                    lRSRV.GeoAreaCode = 4290
                    lRSRV.SubAreaCode = 42901
                ' As in the short branch, this band and the 49 to 52.99999 band both return 4250
                ' and 42501.
                Case 73 To 104.99999D
                    lRSRV.SeismicRegion = 33 'seismic note, -will have to code, -catch-all-seismically for Russia, didn't see how they split Moscow etc... out, as were briefly at a regional meeting (and wouldn't want to miss the meeting to check something), so using a catch-all-for now
                    lRSRV.GeoAreaCode = 4250
                    lRSRV.SubAreaCode = 42501
                Case 105 To 111.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 5890
                    lRSRV.SubAreaCode = 58901
                Case 112 To 128.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 5900
                    lRSRV.SubAreaCode = 59001
                Case 129 To 137.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 5910
                    lRSRV.SubAreaCode = 59101
                Case 138 To 151.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 5940
                    lRSRV.SubAreaCode = 59401
                Case 152 To 159.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 6050
                    lRSRV.SubAreaCode = 60501
                Case 160 To 163.99999D
                    lRSRV.SeismicRegion = 38
                    lRSRV.GeoAreaCode = 5970
                    lRSRV.SubAreaCode = 59701
                Case 164 To 168.99999D
                    lRSRV.SeismicRegion = 14
                    lRSRV.GeoAreaCode = 1870
                    lRSRV.SubAreaCode = 18701
                Case 169 To 174.99999D
                    lRSRV.SeismicRegion = 14
                    lRSRV.GeoAreaCode = 1890
                    lRSRV.SubAreaCode = 18901
                ' With no upper limit, 175, 180 and anything larger end here with region 12, 1710
                ' and 17101, matching the first case of this branch.
                Case Is >= 175
                    lRSRV.SeismicRegion = 12
                    lRSRV.GeoAreaCode = 1710 'a colored\covered aleutain geo, -no-cw\code
                    lRSRV.SubAreaCode = 17101
            End Select

        End If

        ' For example, Lon 25.5 falls in 20 To 28.99999 and gives region 37 with 579/579 when GLRegions
        ' is False, or 5790/57901 when it is True.
        Return lRSRV
    End Function
End Class
