Option Explicit On
Option Strict On

Partial Public Class MireZa


#Region "Private Functions"

#Region "Judgment Functions"

    ''' <summary>
    ''' Maps a longitude in degrees to seismic region, geographic area and sub-area codes. Both
    ''' branches use the same range boundaries and the same SeismicRegion for each range. A boundary
    ''' moved in one table must move in the other, or the two modes will classify the same point
    ''' differently.
    ''' </summary>
    Private Function N145To150(ByVal Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' Built fresh on every call, so each caller gets its own object. Lon is used as given, not
        ' rounded down to a whole degree as N150To155 does, so fractional longitudes are compared
        ' against the bounds directly.
        Dim objRsrv As New RegionCodes

        ' When GLRegions is False, the short area code is written to both GeoAreaCode and SubAreaCode.
        ' When GLRegions is True, GeoAreaCode is the short code times 10 and SubAreaCode is the short
        ' code times 100 plus 1. For example, 611 becomes 6110 and 61101, and 63 becomes 630 and
        ' 6301.
        If (GLRegions = False) Then
            ' Case X To Y is inclusive at both ends, and since no two ranges overlap, at most one
            ' case can match. Every bound carries the D suffix, so the comparisons against the
            ' Decimal Lon are exact. For example, Lon = -120.00001 still takes the first case,
            ' while -120 takes the second.
            Select Case Lon
                ' Each upper bound stops 0.00001 below the next whole degree, so the ranges never
                ' overlap. A longitude with finer precision that lies between a bound and the next
                ' whole degree, such as -120.000005, matches no case. Anything below -180 also
                ' matches nothing.
                Case -180D To -120.00001D
                    ' SeismicRegion 39 with area 611 is returned at both ends of this table: here
                    ' from -180, and again from 150 to 158.99999 near the end.
                    objRsrv.SeismicRegion = 39
                    objRsrv.GeoAreaCode = 611
                    objRsrv.SubAreaCode = 611
                Case -120D To -115.00001D
                    ' Region 44 is given only for this five-degree band.
                    objRsrv.SeismicRegion = 44
                    objRsrv.GeoAreaCode = 693
                    objRsrv.SubAreaCode = 693
                Case -115D To -106.00001D
                    ' Region 5 spans the seven consecutive cases from -115 to -89.00001, and only
                    ' the area code changes across them.
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 63
                    objRsrv.SubAreaCode = 63
                Case -106D To -104.00001D
                    objRsrv.SeismicRegion = 5
                    ' Here the area is the three-digit 730, while its neighbours 63 and 65 are
                    ' two-digit, so code length does not follow longitude order.
                    objRsrv.GeoAreaCode = 730
                    objRsrv.SubAreaCode = 730
                Case -104D To -98.00001D
                    objRsrv.SeismicRegion = 5
                    ' For example, Lon = -100.5 lies between -104 and -98.00001, so the result is
                    ' region 5 with 65 in both code fields.
                    objRsrv.GeoAreaCode = 65
                    objRsrv.SubAreaCode = 65
                Case -98D To -95.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 67
                    objRsrv.SubAreaCode = 67
                Case -95D To -94.00001D
                    ' This band is only one degree wide: -94.5 gives area 68, while -94 itself
                    ' moves on to area 69 in the next case.
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 68
                    objRsrv.SubAreaCode = 68
                Case -94D To -92.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 69
                    objRsrv.SubAreaCode = 69
                Case -92D To -89.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 70
                    objRsrv.SubAreaCode = 70
                Case -89D To -85.00001D
                    ' Region 6 covers only the two cases from -89 to -83.00001.
                    objRsrv.SeismicRegion = 6
                    objRsrv.GeoAreaCode = 72
                    objRsrv.SubAreaCode = 72
                Case -85D To -83.00001D
                    objRsrv.SeismicRegion = 6
                    objRsrv.GeoAreaCode = 75
                    objRsrv.SubAreaCode = 75
                Case -83D To -63.00001D
                    ' At twenty degrees this is the widest band west of zero. Both -70 and -64
                    ' land here with area 94.
                    objRsrv.SeismicRegion = 7
                    objRsrv.GeoAreaCode = 94
                    objRsrv.SubAreaCode = 94
                Case -63D To -59.00001D
                    objRsrv.SeismicRegion = 7
                    objRsrv.GeoAreaCode = 95
                    objRsrv.SubAreaCode = 95
                ' Area 402 covers both -59 to -48 and -43 to -18, with area 403 between them.
                ' Merging the two 402 cases into one range would swallow 403.
                Case -59D To -48.00001D
                    ' Tracing the split: -50 gives 402, -45 gives 403 and -30 gives 402 again, all
                    ' with region 32.
                    objRsrv.SeismicRegion = 32
                    objRsrv.GeoAreaCode = 402
                    objRsrv.SubAreaCode = 402
                Case -48D To -43.00001D
                    objRsrv.SeismicRegion = 32
                    objRsrv.GeoAreaCode = 403
                    objRsrv.SubAreaCode = 403
                Case -43D To -18.00001D
                    objRsrv.SeismicRegion = 32
                    objRsrv.GeoAreaCode = 402
                    objRsrv.SubAreaCode = 402
                Case -18D To -12.00001D
                    ' Region 37 runs unbroken from -18 through 47.99999, so every case in that
                    ' stretch shares it and only the area codes change.
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 746
                    objRsrv.SubAreaCode = 746
                Case -12D To -2.00001D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 745
                    objRsrv.SubAreaCode = 745
                ' The negative side ends at -0.00001 and the positive side starts at 0, so zero
                ' itself belongs to area 754.
                Case -2D To -0.00001D
                    ' A value such as -0.000005 lies above this range's upper bound but below 0,
                    ' so it matches no case and reaches the empty Case Else.
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 751
                    objRsrv.SubAreaCode = 751
                ' Positive-side bounds end at .99999 instead of the negative side's .00001 form,
                ' but the gap is the same size: 11.999995 matches neither this case nor the next.
                Case 0D To 11.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 754
                    objRsrv.SubAreaCode = 754
                Case 12D To 21.99999D
                    ' For example, Lon = 15 falls between 12 and 21.99999 and gets area 556.
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 556
                    objRsrv.SubAreaCode = 556
                Case 22D To 35.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 557
                    objRsrv.SubAreaCode = 557
                Case 36D To 41.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 558
                    objRsrv.SubAreaCode = 558
                Case 42D To 47.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 555
                    objRsrv.SubAreaCode = 555
                Case 48D To 50.99999D
                    ' Region 29 appears only in this three-degree band from 48 to 50.99999.
                    objRsrv.SeismicRegion = 29
                    objRsrv.GeoAreaCode = 351
                    objRsrv.SubAreaCode = 351
                Case 51D To 52.99999D
                    ' Region 33 is shared by the three cases from 51 to 72.99999, with areas 415,
                    ' 740 and 417.
                    objRsrv.SeismicRegion = 33
                    objRsrv.GeoAreaCode = 415
                    objRsrv.SubAreaCode = 415
                Case 53D To 60.99999D
                    objRsrv.SeismicRegion = 33
                    objRsrv.GeoAreaCode = 740
                    objRsrv.SubAreaCode = 740
                Case 61D To 72.99999D
                    objRsrv.SeismicRegion = 33
                    objRsrv.GeoAreaCode = 417
                    objRsrv.SubAreaCode = 417
                Case 73D To 80.99999D
                    objRsrv.SeismicRegion = 26
                    objRsrv.GeoAreaCode = 314
                    objRsrv.SubAreaCode = 314
                Case 81D To 89.99999D
                    objRsrv.SeismicRegion = 26
                    objRsrv.GeoAreaCode = 319
                    objRsrv.SubAreaCode = 319
                Case 90D To 96.99999D
                    ' Region 46 is given only here. The band to the west carries region 26 and the
                    ' band to the east carries region 25.
                    objRsrv.SeismicRegion = 46
                    objRsrv.GeoAreaCode = 703
                    objRsrv.SubAreaCode = 703
                Case 97D To 98.99999D
                    ' Region 25 spans the five cases from 97 to 116.99999.
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 298
                    objRsrv.SubAreaCode = 298
                Case 99D To 104.99999D
                    ' Lon = 104.5 lands here with area 733, while 105 moves on to 734.
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 733
                    objRsrv.SubAreaCode = 733
                Case 105D To 106.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 734
                    objRsrv.SubAreaCode = 734
                Case 107D To 109.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 736
                    objRsrv.SubAreaCode = 736
                Case 110D To 116.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 301
                    objRsrv.SubAreaCode = 301
                ' Area 248 covers both 117 to 119 and 125 to 128, with area 249 between them. The
                ' two 248 cases cannot be merged into one range.
                Case 117D To 118.99999D
                    ' Region 22 runs from 117 to 130.99999, so both 248 ranges share it, as do the
                    ' 249 band between them and the 260 band after them.
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 248
                    objRsrv.SubAreaCode = 248
                Case 119D To 124.99999D
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 249
                    objRsrv.SubAreaCode = 249
                Case 125D To 127.99999D
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 248
                    objRsrv.SubAreaCode = 248
                Case 128D To 130.99999D
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 260
                    objRsrv.SubAreaCode = 260
                Case 131D To 136.99999D
                    ' Region 20 is given only for 131 to 136.99999.
                    objRsrv.SeismicRegion = 20
                    objRsrv.GeoAreaCode = 241
                    objRsrv.SubAreaCode = 241
                Case 137D To 140.99999D
                    ' Region 18 covers 137 to 149.99999, including both 215 ranges and the 216
                    ' band between them.
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 214
                    objRsrv.SubAreaCode = 214
                ' Area 215 covers both 141 to 144 and 147 to 150, with area 216 between them. The
                ' two 215 cases cannot be merged into one range.
                Case 141D To 143.99999D
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 215
                    objRsrv.SubAreaCode = 215
                Case 144D To 146.99999D
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 216
                    objRsrv.SubAreaCode = 216
                Case 147D To 149.99999D
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 215
                    objRsrv.SubAreaCode = 215
                ' Area 611 also covers -180 to -120 at the start of this table. A change to this
                ' code here needs the same change there.
                Case 150D To 158.99999D
                    objRsrv.SeismicRegion = 39
                    objRsrv.GeoAreaCode = 611
                    objRsrv.SubAreaCode = 611
                ' This case has no upper limit. Every longitude of 159 or more gets area 615,
                ' including values past 180.
                Case Is >= 159D
                    ' For example, Lon = 170 and Lon = 200 both end here with region 39 and area
                    ' 615.
                    objRsrv.SeismicRegion = 39
                    objRsrv.GeoAreaCode = 615
                    objRsrv.SubAreaCode = 615
                ' An unmatched longitude falls through here and leaves objRsrv untouched. The
                ' caller then receives the fields exactly as RegionCodes sets them on construction.
                Case Else
            End Select
        Else
            ' This detailed table has the same boundaries as the short table above. Only the area
            ' and sub-area values differ, following the times 10 and times 100 plus 1 pattern.
            Select Case Lon
                ' Every case from here to the end must list the same bounds as the matching case
                ' in the short table, with an identical SeismicRegion. For example, Lon = -100.5
                ' again takes the -104 to -98.00001 case, now giving 650 and 6501.
                Case -180D To -120.00001D
                    objRsrv.SeismicRegion = 39
                    ' 611 times 10 is 6110, and 611 times 100 plus 1 is 61101.
                    objRsrv.GeoAreaCode = 6110
                    objRsrv.SubAreaCode = 61101
                Case -120D To -115.00001D
                    objRsrv.SeismicRegion = 44
                    objRsrv.GeoAreaCode = 6930
                    objRsrv.SubAreaCode = 69301
                Case -115D To -106.00001D
                    objRsrv.SeismicRegion = 5
                    ' Because the short code 63 has two digits, the results are 630 and 6301, one
                    ' digit shorter than results built from three-digit codes such as 693.
                    objRsrv.GeoAreaCode = 630
                    objRsrv.SubAreaCode = 6301
                Case -106D To -104.00001D
                    objRsrv.SeismicRegion = 5
                    ' 730 times 10 gives 7300, and 730 times 100 plus 1 gives 73001. The
                    ' neighbouring rows follow the same rule from two-digit short codes and so
                    ' come out shorter.
                    objRsrv.GeoAreaCode = 7300
                    objRsrv.SubAreaCode = 73001
                Case -104D To -98.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 650
                    objRsrv.SubAreaCode = 6501
                Case -98D To -95.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 670
                    objRsrv.SubAreaCode = 6701
                Case -95D To -94.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 680
                    objRsrv.SubAreaCode = 6801
                Case -94D To -92.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 690
                    objRsrv.SubAreaCode = 6901
                Case -92D To -89.00001D
                    objRsrv.SeismicRegion = 5
                    objRsrv.GeoAreaCode = 700
                    objRsrv.SubAreaCode = 7001
                Case -89D To -85.00001D
                    objRsrv.SeismicRegion = 6
                    objRsrv.GeoAreaCode = 720
                    objRsrv.SubAreaCode = 7201
                Case -85D To -83.00001D
                    objRsrv.SeismicRegion = 6
                    objRsrv.GeoAreaCode = 750
                    objRsrv.SubAreaCode = 7501
                Case -83D To -63.00001D
                    objRsrv.SeismicRegion = 7
                    objRsrv.GeoAreaCode = 940
                    objRsrv.SubAreaCode = 9401
                Case -63D To -59.00001D
                    objRsrv.SeismicRegion = 7
                    objRsrv.GeoAreaCode = 950
                    objRsrv.SubAreaCode = 9501
                Case -59D To -48.00001D
                    objRsrv.SeismicRegion = 32
                    ' These values must stay equal to those in the -43 to -18.00001 case below,
                    ' since both come from short code 402.
                    objRsrv.GeoAreaCode = 4020
                    objRsrv.SubAreaCode = 40201
                Case -48D To -43.00001D
                    objRsrv.SeismicRegion = 32
                    objRsrv.GeoAreaCode = 4030
                    objRsrv.SubAreaCode = 40301
                Case -43D To -18.00001D
                    objRsrv.SeismicRegion = 32
                    ' Repeats 4020 and 40201 from the -59 to -48.00001 case. A change to either
                    ' must be copied to the other and to both 402 rows in the short table.
                    objRsrv.GeoAreaCode = 4020
                    objRsrv.SubAreaCode = 40201
                Case -18D To -12.00001D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 7460
                    objRsrv.SubAreaCode = 74601
                Case -12D To -2.00001D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 7450
                    objRsrv.SubAreaCode = 74501
                Case -2D To -0.00001D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 7510
                    objRsrv.SubAreaCode = 75101
                ' Zero lands here, giving 7540 and 75401, which are 754 times 10 and 754 times 100
                ' plus 1.
                Case 0D To 11.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 7540
                    objRsrv.SubAreaCode = 75401
                Case 12D To 21.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 5560
                    objRsrv.SubAreaCode = 55601
                Case 22D To 35.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 5570
                    objRsrv.SubAreaCode = 55701
                Case 36D To 41.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 5580
                    objRsrv.SubAreaCode = 55801
                Case 42D To 47.99999D
                    objRsrv.SeismicRegion = 37
                    objRsrv.GeoAreaCode = 5550
                    objRsrv.SubAreaCode = 55501
                Case 48D To 50.99999D
                    objRsrv.SeismicRegion = 29
                    objRsrv.GeoAreaCode = 3510
                    objRsrv.SubAreaCode = 35101
                Case 51D To 52.99999D
                    objRsrv.SeismicRegion = 33
                    objRsrv.GeoAreaCode = 4150
                    objRsrv.SubAreaCode = 41501
                Case 53D To 60.99999D
                    objRsrv.SeismicRegion = 33
                    objRsrv.GeoAreaCode = 7400
                    objRsrv.SubAreaCode = 74001
                Case 61D To 72.99999D
                    objRsrv.SeismicRegion = 33
                    objRsrv.GeoAreaCode = 4170
                    objRsrv.SubAreaCode = 41701
                Case 73D To 80.99999D
                    objRsrv.SeismicRegion = 26
                    objRsrv.GeoAreaCode = 3140
                    objRsrv.SubAreaCode = 31401
                Case 81D To 89.99999D
                    objRsrv.SeismicRegion = 26
                    objRsrv.GeoAreaCode = 3190
                    objRsrv.SubAreaCode = 31901
                Case 90D To 96.99999D
                    objRsrv.SeismicRegion = 46
                    objRsrv.GeoAreaCode = 7030
                    objRsrv.SubAreaCode = 70301
                Case 97D To 98.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 2980
                    objRsrv.SubAreaCode = 29801
                Case 99D To 104.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 7330
                    objRsrv.SubAreaCode = 73301
                Case 105D To 106.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 7340
                    objRsrv.SubAreaCode = 73401
                Case 107D To 109.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 7360
                    objRsrv.SubAreaCode = 73601
                Case 110D To 116.99999D
                    objRsrv.SeismicRegion = 25
                    objRsrv.GeoAreaCode = 3010
                    objRsrv.SubAreaCode = 30101
                Case 117D To 118.99999D
                    objRsrv.SeismicRegion = 22
                    ' Same values as the 125 to 127.99999 case, since both come from short code
                    ' 248.
                    objRsrv.GeoAreaCode = 2480
                    objRsrv.SubAreaCode = 24801
                Case 119D To 124.99999D
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 2490
                    objRsrv.SubAreaCode = 24901
                Case 125D To 127.99999D
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 2480
                    objRsrv.SubAreaCode = 24801
                Case 128D To 130.99999D
                    objRsrv.SeismicRegion = 22
                    objRsrv.GeoAreaCode = 2600
                    objRsrv.SubAreaCode = 26001
                Case 131D To 136.99999D
                    objRsrv.SeismicRegion = 20
                    objRsrv.GeoAreaCode = 2410
                    objRsrv.SubAreaCode = 24101
                Case 137D To 140.99999D
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 2140
                    objRsrv.SubAreaCode = 21401
                Case 141D To 143.99999D
                    objRsrv.SeismicRegion = 18
                    ' Shared with the 147 to 149.99999 case, since both come from short code 215.
                    objRsrv.GeoAreaCode = 2150
                    objRsrv.SubAreaCode = 21501
                Case 144D To 146.99999D
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 2160
                    objRsrv.SubAreaCode = 21601
                Case 147D To 149.99999D
                    objRsrv.SeismicRegion = 18
                    objRsrv.GeoAreaCode = 2150
                    objRsrv.SubAreaCode = 21501
                Case 150D To 158.99999D
                    objRsrv.SeismicRegion = 39
                    ' These detailed codes match the -180 to -120.00001 case at the top of this
                    ' table.
                    objRsrv.GeoAreaCode = 6110
                    objRsrv.SubAreaCode = 61101
                ' Like its twin in the short table, this case is open-ended: any Lon of 159 or
                ' more, including 200, gives 6150 and 61501.
                Case Is >= 159D
                    objRsrv.SeismicRegion = 39
                    objRsrv.GeoAreaCode = 6150
                    objRsrv.SubAreaCode = 61501
                ' As in the short table, an unmatched Lon, such as one below -180, leaves objRsrv
                ' as constructed, and that object is still returned.
                Case Else
            End Select
        End If
        ' A new instance is always returned, never Nothing, even when no range matched the
        ' longitude.
        Return objRsrv
    End Function

#End Region



#End Region

End Class
