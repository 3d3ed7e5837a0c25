' Maps a longitude to a set of region codes by walking an ordered list of longitude bands that
' starts at -180 and runs east. N505To510 fills one RegionCodes with SeismicRegion, GeoAreaCode
' and SubAreaCode. The GLRegions flag chooses which of two Select Case tables is read, and the two
' tables share the same band edges. Each call builds and returns its own result, so calls share no
' state and can be made in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Picks the region and area codes for a longitude in this latitude band. When GLRegions is False it
    ''' returns the short codes; otherwise it returns the detailed codes. Both branches must list
    ''' the same bands with the same SeismicRegion values.
    ''' </summary>
    Private Function N505To510(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each call starts from a new RegionCodes, so no value carries over from an earlier call.
        ' If Lon matches none of the Cases below, for example a value under -180, the fields keep
        ' whatever values New RegionCodes gives them.
        Dim result As New RegionCodes

        ' The flag only picks the table. Band edges and SeismicRegion values are identical in both
        ' branches, so switching GLRegions changes GeoAreaCode and SubAreaCode but never
        ' SeismicRegion.
        If Not GLRegions Then
            ' Select Case tests the Cases from top to bottom and takes the first one that matches,
            ' and each "A To B" range includes both ends. Bands must therefore stay in ascending
            ' order. If two bands overlapped, a longitude would land in the earlier band with no
            ' sign of the clash.
            Select Case Lon
                ' Each upper bound is the next band's start minus 0.00001, written with a D suffix
                ' so the comparison stays in Decimal. For example, -172.00001 stays in this band,
                ' while -172 fails here and matches the next Case.
                Case -180 To -172.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 7
                    result.SubAreaCode = 7
                Case -172 To -165.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 16
                    result.SubAreaCode = 16
                Case -165 To -142.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 17
                    result.SubAreaCode = 17
                Case -142 To -132.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 21
                    result.SubAreaCode = 21
                Case -132 To -125.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 25
                    result.SubAreaCode = 25
                Case -125 To -115.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 23
                    result.SubAreaCode = 23
                Case -115 To -110.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 24
                    result.SubAreaCode = 24
                ' SeismicRegion changes from 2 to 34 at -110. A longitude of -110.00001 reports
                ' region 2 with code 24, while -110 reports region 34 with code 438.
                Case -110 To -102.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 438
                    result.SubAreaCode = 438
                Case -102 To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 439
                    result.SubAreaCode = 439
                Case -95 To -79.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 441
                    result.SubAreaCode = 441
                Case -79 To -67.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 447
                    result.SubAreaCode = 447
                Case -67 To -58.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 449
                    result.SubAreaCode = 449
                Case -58 To -55.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 455
                    result.SubAreaCode = 455
                Case -55 To -52.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 446
                    result.SubAreaCode = 446
                ' Code 402 appears twice, here and again from -24 to -6.00001, with 403 between
                ' them. A single code can therefore cover bands that are not adjacent, and looking
                ' up a longitude range from a code would not give a unique answer.
                Case -52 To -33.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -33 To -24.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403
                Case -24 To -6.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                ' This band crosses zero: Lon = -6 and Lon = 0 both give region 36 and code 533,
                ' and Lon = 1 starts code 538. From here on the upper bounds are written as
                ' N.99999 because each following band begins at a positive whole number.
                Case -6 To 0.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 533
                    result.SubAreaCode = 533
                Case 1 To 2.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 538
                    result.SubAreaCode = 538
                Case 3 To 5.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 541
                    result.SubAreaCode = 541
                Case 6 To 12.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 543
                    result.SubAreaCode = 543
                Case 13 To 15.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 547
                    result.SubAreaCode = 547
                Case 16 To 23.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 548
                    result.SubAreaCode = 548
                ' These wider bands each change SeismicRegion. 24 to 48.99999 gives region 49, 49
                ' to 64.99999 gives region 29 and 65 to 74.99999 gives region 48, so one degree at
                ' 49 or 65 changes both the region and the area code.
                Case 24 To 48.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 724
                    result.SubAreaCode = 724
                Case 49 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 336
                    result.SubAreaCode = 336
                Case 65 To 74.99999D
                    result.SeismicRegion = 48
                    result.GeoAreaCode = 713
                    result.SubAreaCode = 713
                Case 75 To 83.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 329
                    result.SubAreaCode = 329
                Case 84 To 88.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 326
                    result.SubAreaCode = 326
                ' Code 333 is split by 334 (99 to 101.99999) and 327 (109 to 112.99999), so it
                ' appears three times. For example, Lon = 100 gives 334 and Lon = 105 gives 333.
                Case 89 To 98.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 333
                    result.SubAreaCode = 333
                Case 99 To 101.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 334
                    result.SubAreaCode = 334
                Case 102 To 108.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 333
                    result.SubAreaCode = 333
                Case 109 To 112.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 327
                    result.SubAreaCode = 327
                Case 113 To 116.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 333
                    result.SubAreaCode = 333
                ' This is the narrowest band in the table, covering a single degree: 117 to
                ' 117.99999 gives code 328, and 118 moves to region 41.
                Case 117 To 117.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 328
                    result.SubAreaCode = 328
                Case 118 To 119.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 657
                    result.SubAreaCode = 657
                Case 120 To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 658
                    result.SubAreaCode = 658
                ' Code 657 is split by 658 in the same way, covering 118 to 119.99999 and 126 to
                ' 127.99999 with 658 from 120 to 125.99999.
                Case 126 To 127.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 657
                    result.SubAreaCode = 657
                Case 128 To 136.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 656
                    result.SubAreaCode = 656
                Case 137 To 140.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 661
                    result.SubAreaCode = 661
                Case 141 To 144.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 662
                    result.SubAreaCode = 662
                Case 145 To 149.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 663
                    result.SubAreaCode = 663
                Case 150 To 152.99999D
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 220
                    result.SubAreaCode = 220
                Case 153 To 157.99999D
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 221
                    result.SubAreaCode = 221
                Case 158 To 163.99999D
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 222
                    result.SubAreaCode = 222

                ' Region 1 with code 16 appears at both ends of the table, here at 164 to
                ' 174.99999 and also at -172 to -165.00001. The same codes therefore come back on
                ' either side of the 180 degree line.
                Case 164 To 174.99999D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 16
                    result.SubAreaCode = 16
                ' Is >= 175 has no upper limit, so any value of 175 or more, including numbers
                ' above 180, gets region 1 and code 6.
                Case Is >= 175
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 6
                    result.SubAreaCode = 6

            End Select
        Else
            ' The detailed table uses the same bands as the short one. Each GeoAreaCode is the
            ' short code times 10, and each SubAreaCode is the short code times 100 plus 1. For
            ' example, short code 438 becomes GeoAreaCode 4380 and SubAreaCode 43801, and short
            ' code 6 becomes 60 and 601.
            Select Case Lon
                ' A change to a band edge here must be mirrored in the short table above, or the
                ' two flag values would place the same longitude in different bands. For example,
                ' Lon = -175 gives 7 and 7 in the short table and 70 and 701 here.
                Case -180 To -172.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 70
                    result.SubAreaCode = 701
                Case -172 To -165.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 160
                    result.SubAreaCode = 1601
                Case -165 To -142.00001D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 170
                    result.SubAreaCode = 1701
                Case -142 To -132.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 210
                    result.SubAreaCode = 2101
                Case -132 To -125.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 250
                    result.SubAreaCode = 2501
                Case -125 To -115.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 230
                    result.SubAreaCode = 2301
                Case -115 To -110.00001D
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 240
                    result.SubAreaCode = 2401
                Case -110 To -102.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4380
                    result.SubAreaCode = 43801
                Case -102 To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4390
                    result.SubAreaCode = 43901
                Case -95 To -79.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4410
                    result.SubAreaCode = 44101
                Case -79 To -67.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4470
                    result.SubAreaCode = 44701
                Case -67 To -58.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4490
                    result.SubAreaCode = 44901
                Case -58 To -55.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4550
                    result.SubAreaCode = 45501
                Case -55 To -52.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4460
                    result.SubAreaCode = 44601
                Case -52 To -33.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -33 To -24.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301
                Case -24 To -6.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                ' Lon = 0 gives GeoAreaCode 5330 and SubAreaCode 53301 here, which is the detailed
                ' form of short code 533 for the same band.
                Case -6 To 0.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5330
                    result.SubAreaCode = 53301
                Case 1 To 2.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5380
                    result.SubAreaCode = 53801
                Case 3 To 5.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5410
                    result.SubAreaCode = 54101
                Case 6 To 12.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5430
                    result.SubAreaCode = 54301
                Case 13 To 15.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5470
                    result.SubAreaCode = 54701
                Case 16 To 23.99999D
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5480
                    result.SubAreaCode = 54801
                Case 24 To 48.99999D
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7240
                    result.SubAreaCode = 72401
                Case 49 To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3360
                    result.SubAreaCode = 33601
                Case 65 To 74.99999D
                    result.SeismicRegion = 48
                    result.GeoAreaCode = 7130
                    result.SubAreaCode = 71301
                Case 75 To 83.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3290
                    result.SubAreaCode = 32901
                Case 84 To 88.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3260
                    result.SubAreaCode = 32601
                Case 89 To 98.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3330
                    result.SubAreaCode = 33301
                Case 99 To 101.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3340
                    result.SubAreaCode = 33401
                Case 102 To 108.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3330
                    result.SubAreaCode = 33301
                Case 109 To 112.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3270
                    result.SubAreaCode = 32701
                Case 113 To 116.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3330
                    result.SubAreaCode = 33301
                Case 117 To 117.99999D
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3280
                    result.SubAreaCode = 32801
                Case 118 To 119.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6570
                    result.SubAreaCode = 65701
                Case 120 To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6580
                    result.SubAreaCode = 65801
                Case 126 To 127.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6570
                    result.SubAreaCode = 65701
                Case 128 To 136.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6560
                    result.SubAreaCode = 65601
                Case 137 To 140.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6610
                    result.SubAreaCode = 66101
                Case 141 To 144.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6620
                    result.SubAreaCode = 66201
                Case 145 To 149.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6630
                    result.SubAreaCode = 66301
                ' Region 19 starts at 150 in both tables. For example, Lon = 155.5 gives 2210 and
                ' 22101 here, against 221 in the short table.
                Case 150 To 152.99999D
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2200
                    result.SubAreaCode = 22001
                Case 153 To 157.99999D
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2210
                    result.SubAreaCode = 22101
                Case 158 To 163.99999D
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2220
                    result.SubAreaCode = 22201

                Case 164 To 174.99999D
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 160
                    result.SubAreaCode = 1601
                ' As in the short table, this open-ended Case takes every Lon of 175 or more and
                ' gives GeoAreaCode 60 with SubAreaCode 601, the detailed form of short code 6.
                Case Is >= 175
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 60
                    result.SubAreaCode = 601

            End Select
        End If

        ' One RegionCodes is returned for either flag value. Callers cannot tell short codes from
        ' detailed ones by the type alone, only by the size of the numbers.
        Return result
    End Function

End Class
