' Looks up a longitude in a fixed table of bands and returns a RegionCodes holding a seismic
' region number, a geographic area code and a sub-area code. The input is first truncated to five
' decimal places. It is then matched against inclusive ranges that run upward from -180 and end in
' an open range for 150 and above. A Boolean picks one of two parallel Select Case tables that
' share bounds and region numbers and differ only in code length. The function reads and writes no
' shared state, so calls need no particular order.
Partial Public Class MireZa

#Region "deprecated"

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in this
    ''' latitude band. With GLRegions False both codes hold the short form and are always equal. With GLRegions
    ''' True the area code is the short code times 10, and the sub-area code is that times 10 plus
    ''' 1: 611 becomes 6110 and 61101, and 53 becomes 530 and 5301. SeismicRegion is the same in
    ''' both branches for every band.
    ''' </summary>
    Private Function N215To220(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is returned on every call, never Nothing. A longitude that matches no case
        ' comes back with the fields as New RegionCodes left them.
        Dim rsrv As New RegionCodes

        ' Truncating to five decimals makes the gaps between cases harmless. Every band ends at
        ' N.99999 or -N.00001 and the next one starts at a whole degree, so an untruncated
        ' 8.999995 would fall between 8.99999 and 9 and match nothing. Math.Floor rounds toward
        ' negative infinity, so negative inputs move down. For example, -175.000004 becomes
        ' -175.00001 and stays in the first band, and -0.000004 becomes -0.00001, which lands in
        ' the -6 band rather than the 0 band.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' False selects the short-code table. True falls to the Else branch with the long codes.
        If (GLRegions = False) Then


            ' Select Case runs only the first matching case, and each To range includes both ends.
            ' The ranges do not overlap, so at most one case can match. There is no lower
            ' catch-all, so a truncated value below -180 matches nothing.
            Select Case Lon

                ' -180 itself is included. A value like -179.5 lands here and gets SeismicRegion
                ' 39 with codes 611.
                Case -180 To -175.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611

                ' After truncation every value is a multiple of 0.00001, so -175.00001 and -175
                ' leave no value between this band and the one above.
                Case -175 To -161.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 612
                    rsrv.SubAreaCode = 612

                Case -161 To -155.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 613
                    rsrv.SubAreaCode = 613

                ' Codes repeat across bands that are not adjacent. This band returns 612 like -175
                ' to -161, with 613 between them, so a code alone does not identify one longitude
                ' range.
                Case -155 To -150.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 612
                    rsrv.SubAreaCode = 612

                ' This band returns 611, as the first band does. For example, -130 lands here and
                ' gets the same result as -178.
                Case -150 To -120.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611

                ' Region 44 appears only for this band, and region 5 only for the next one.
                Case -120 To -115.00001D

                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 693
                    rsrv.SubAreaCode = 693

                Case -115 To -108.00001D

                    rsrv.SeismicRegion = 5
                    rsrv.GeoAreaCode = 53
                    rsrv.SubAreaCode = 53

                Case -108 To -106.00001D

                    rsrv.SeismicRegion = 4
                    rsrv.GeoAreaCode = 51
                    rsrv.SubAreaCode = 51

                Case -106 To -105.00001D

                    rsrv.SeismicRegion = 4
                    rsrv.GeoAreaCode = 52
                    rsrv.SubAreaCode = 52

                Case -105 To -104.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 523
                    rsrv.SubAreaCode = 523

                ' Area code 523 appears both before and after this band. So -102 gives 524, while
                ' -104.5 and -100 both give 523.
                Case -104 To -101.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 524
                    rsrv.SubAreaCode = 524

                Case -101 To -99.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 523
                    rsrv.SubAreaCode = 523

                Case -99 To -97.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 525
                    rsrv.SubAreaCode = 525

                Case -97 To -91.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 526
                    rsrv.SubAreaCode = 526

                Case -91 To -86.00001D

                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 84
                    rsrv.SubAreaCode = 84

                Case -86 To -74.00001D

                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 85
                    rsrv.SubAreaCode = 85

                Case -74 To -69.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 515
                    rsrv.SubAreaCode = 515

                ' A wide band: -69 through -48.00001 all map to 402. Code 402 resumes at -43,
                ' after the short 403 band.
                Case -69 To -48.00001D

                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402

                Case -48 To -43.00001D

                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 403
                    rsrv.SubAreaCode = 403

                Case -43 To -18.00001D

                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 402
                    rsrv.SubAreaCode = 402

                Case -18 To -13.00001D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 743
                    rsrv.SubAreaCode = 743

                Case -13 To -6.00001D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 744
                    rsrv.SubAreaCode = 744

                ' The upper bound -0.00001 is the largest value below zero after truncation, so
                ' only values of 0 and above reach the next case.
                Case -6 To -0.00001D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 745
                    rsrv.SubAreaCode = 745

                ' Zero itself belongs to this band, and 0.000004 truncates to 0 and lands here
                ' too.
                Case 0 To 8.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 551
                    rsrv.SubAreaCode = 551

                Case 9 To 11.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 754
                    rsrv.SubAreaCode = 754

                Case 12 To 24.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 556
                    rsrv.SubAreaCode = 556

                Case 25 To 37.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 557
                    rsrv.SubAreaCode = 557

                ' A one-degree band: only values from 38 up to 38.99999 map to 554.
                Case 38 To 38.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 554
                    rsrv.SubAreaCode = 554

                Case 39 To 44.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 555
                    rsrv.SubAreaCode = 555

                ' Region 29 appears only in this band of the table.
                Case 45 To 59.99999D

                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 351
                    rsrv.SubAreaCode = 351

                Case 60 To 63.99999D

                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 740
                    rsrv.SubAreaCode = 740

                Case 64 To 68.99999D

                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 417
                    rsrv.SubAreaCode = 417

                Case 69 To 88.99999D

                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 314
                    rsrv.SubAreaCode = 314

                Case 89 To 90.99999D

                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 316
                    rsrv.SubAreaCode = 316

                ' This band and the next are each one degree wide. Region 26 ends at 91.99999 and
                ' region 25 starts at exactly 92.
                Case 91 To 91.99999D

                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 319
                    rsrv.SubAreaCode = 319

                Case 92 To 92.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 295
                    rsrv.SubAreaCode = 295

                Case 93 To 98.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 296
                    rsrv.SubAreaCode = 296

                Case 99 To 101.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 297
                    rsrv.SubAreaCode = 297

                Case 102 To 102.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 734
                    rsrv.SubAreaCode = 734

                Case 103 To 107.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 736
                    rsrv.SubAreaCode = 736

                ' Region 41 appears only here, for 108 through 111.99999.
                Case 108 To 111.99999D

                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 664
                    rsrv.SubAreaCode = 664

                Case 112 To 116.99999D

                    rsrv.SeismicRegion = 21
                    rsrv.GeoAreaCode = 242
                    rsrv.SubAreaCode = 242

                Case 117 To 122.99999D

                    rsrv.SeismicRegion = 21
                    rsrv.GeoAreaCode = 243
                    rsrv.SubAreaCode = 243

                Case 123 To 125.99999D

                    rsrv.SeismicRegion = 21
                    rsrv.GeoAreaCode = 247
                    rsrv.SubAreaCode = 247

                Case 126 To 136.99999D

                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 241
                    rsrv.SubAreaCode = 241

                Case 137 To 140.99999D

                    rsrv.SeismicRegion = 18
                    rsrv.GeoAreaCode = 214
                    rsrv.SubAreaCode = 214

                Case 141 To 149.99999D

                    rsrv.SeismicRegion = 18
                    rsrv.GeoAreaCode = 215
                    rsrv.SubAreaCode = 215

                ' This range has no upper bound. 150, 180 and any larger value all give region 39
                ' and code 611, the same result as the -180 band, so both ends of the table agree.
                ' A value above 180 is not rejected.
                Case Is >= 150

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 611
                    rsrv.SubAreaCode = 611

            End Select

        Else

            ' The long-code table, reached when GLRegions is True. SeismicRegion values are the
            ' same as in the short table.
            Select Case Lon

                ' Bounds here must match the short table case for case. Otherwise the GLRegions flag
                ' would change which band a longitude lands in, not just the code length.
                Case -180 To -175.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101

                Case -175 To -161.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6120
                    rsrv.SubAreaCode = 61201

                Case -161 To -155.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6130
                    rsrv.SubAreaCode = 61301

                Case -155 To -150.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6120
                    rsrv.SubAreaCode = 61201

                ' Worked case: Lon -130 with GLRegions True gives SeismicRegion 39, GeoAreaCode
                ' 6110 and SubAreaCode 61101. The short table gives 39, 611 and 611 for the same
                ' input.
                Case -150 To -120.00001D

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101

                Case -120 To -115.00001D

                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6930
                    rsrv.SubAreaCode = 69301

                Case -115 To -108.00001D

                    rsrv.SeismicRegion = 5
                    rsrv.GeoAreaCode = 530
                    rsrv.SubAreaCode = 5301

                Case -108 To -106.00001D

                    rsrv.SeismicRegion = 4
                    rsrv.GeoAreaCode = 510
                    rsrv.SubAreaCode = 5101

                Case -106 To -105.00001D

                    rsrv.SeismicRegion = 4
                    rsrv.GeoAreaCode = 520
                    rsrv.SubAreaCode = 5201

                Case -105 To -104.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5230
                    rsrv.SubAreaCode = 52301

                Case -104 To -101.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5240
                    rsrv.SubAreaCode = 52401

                Case -101 To -99.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5230
                    rsrv.SubAreaCode = 52301

                Case -99 To -97.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5250
                    rsrv.SubAreaCode = 52501

                Case -97 To -91.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5260
                    rsrv.SubAreaCode = 52601

                Case -91 To -86.00001D

                    ' Two-digit short codes grow to three and four digits here: 84 becomes 840 and
                    ' 8401. Code width therefore depends on the band, and callers cannot assume a
                    ' fixed length.
                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 840
                    rsrv.SubAreaCode = 8401


                Case -86 To -74.00001D

                    rsrv.SeismicRegion = 7
                    rsrv.GeoAreaCode = 850
                    rsrv.SubAreaCode = 8501

                Case -74 To -69.00001D

                    rsrv.SeismicRegion = 34
                    rsrv.GeoAreaCode = 5150
                    rsrv.SubAreaCode = 51501

                Case -69 To -48.00001D

                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201

                Case -48 To -43.00001D

                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4030
                    rsrv.SubAreaCode = 40301

                Case -43 To -18.00001D

                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4020
                    rsrv.SubAreaCode = 40201

                Case -18 To -13.00001D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7430
                    rsrv.SubAreaCode = 74301

                Case -13 To -6.00001D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7440
                    rsrv.SubAreaCode = 74401

                Case -6 To -0.00001D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7450
                    rsrv.SubAreaCode = 74501

                ' Same boundary as the short table: 0 starts this band, so a truncated -0.00001
                ' stays in the 7450 band.
                Case 0 To 8.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5510
                    rsrv.SubAreaCode = 55101

                Case 9 To 11.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 7540
                    rsrv.SubAreaCode = 75401

                Case 12 To 24.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5560
                    rsrv.SubAreaCode = 55601

                Case 25 To 37.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5570
                    rsrv.SubAreaCode = 55701

                Case 38 To 38.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5540
                    rsrv.SubAreaCode = 55401

                Case 39 To 44.99999D

                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5550
                    rsrv.SubAreaCode = 55501

                Case 45 To 59.99999D

                    rsrv.SeismicRegion = 29
                    rsrv.GeoAreaCode = 3510
                    rsrv.SubAreaCode = 35101

                Case 60 To 63.99999D

                    rsrv.SeismicRegion = 33
                    ' 7400 and 74001 come from the short code 740. The short code's trailing zero
                    ' is kept, so 7400 is not the long form of 74.
                    rsrv.GeoAreaCode = 7400
                    rsrv.SubAreaCode = 74001

                Case 64 To 68.99999D

                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4170
                    rsrv.SubAreaCode = 41701

                Case 69 To 88.99999D

                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3140
                    rsrv.SubAreaCode = 31401

                Case 89 To 90.99999D

                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3160
                    rsrv.SubAreaCode = 31601

                Case 91 To 91.99999D

                    rsrv.SeismicRegion = 26
                    rsrv.GeoAreaCode = 3190
                    rsrv.SubAreaCode = 31901

                Case 92 To 92.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 2950
                    rsrv.SubAreaCode = 29501

                Case 93 To 98.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 2960
                    rsrv.SubAreaCode = 29601


                Case 99 To 101.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 2970
                    rsrv.SubAreaCode = 29701


                Case 102 To 102.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 7340
                    rsrv.SubAreaCode = 73401


                Case 103 To 107.99999D

                    rsrv.SeismicRegion = 25
                    rsrv.GeoAreaCode = 7360
                    rsrv.SubAreaCode = 73601

                Case 108 To 111.99999D

                    rsrv.SeismicRegion = 41
                    rsrv.GeoAreaCode = 6640
                    rsrv.SubAreaCode = 66401

                Case 112 To 116.99999D

                    rsrv.SeismicRegion = 21
                    rsrv.GeoAreaCode = 2420
                    rsrv.SubAreaCode = 24201

                Case 117 To 122.99999D

                    rsrv.SeismicRegion = 21
                    rsrv.GeoAreaCode = 2430
                    rsrv.SubAreaCode = 24301

                Case 123 To 125.99999D

                    rsrv.SeismicRegion = 21
                    rsrv.GeoAreaCode = 2470
                    rsrv.SubAreaCode = 24701

                Case 126 To 136.99999D

                    rsrv.SeismicRegion = 20
                    rsrv.GeoAreaCode = 2410
                    rsrv.SubAreaCode = 24101

                Case 137 To 140.99999D

                    rsrv.SeismicRegion = 18
                    rsrv.GeoAreaCode = 2140
                    rsrv.SubAreaCode = 21401

                ' The last closed range: 149.99999 is the highest value that maps to 2150, because
                ' 150 goes to the open case below.
                Case 141 To 149.99999D

                    rsrv.SeismicRegion = 18
                    rsrv.GeoAreaCode = 2150
                    rsrv.SubAreaCode = 21501

                ' This mirrors the short table's open range: 150 and above give 6110 and 61101.
                Case Is >= 150

                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6110
                    rsrv.SubAreaCode = 61101

            End Select

        End If

        ' Both branches reach this single return, and neither Select Case has a Case Else. The
        ' only input left unmatched is a value below -180 after truncation; for example,
        ' -180.000001 truncates down to -180.00001 and misses every case.
        Return rsrv

    End Function

#End Region


End Class
