' Resolves a Decimal longitude into a RegionCodes value holding SeismicRegion, GeoAreaCode and
' SubAreaCode, with S495To490 and S490To485 each applying their own fixed span tables of the same
' shape. Each function builds a fresh RegionCodes, fills it from the Select Case span that
' contains Lon and returns it. Calls share no state and can come in any order. The GLRegions flag
' chooses between an ordinary table, where GeoAreaCode and SubAreaCode are the same three-digit
' code, and an extended table, where for most spans GeoAreaCode is the ordinary code times ten and
' SubAreaCode is the ordinary code times one hundred plus one. Longitudes that no case covers come
' back as ret was constructed.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to the ordinary or extended codes for one latitude band. GLRegions =
    ''' True selects the extended table. In both tables each longitude span gives the same
    ''' SeismicRegion; only the area codes differ.
    ''' </summary>
    Private Function S495To490(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' ret is written only inside a matching case, so whatever New RegionCodes leaves in its
        ' fields is what callers receive for an uncovered longitude.
        Dim ret As New RegionCodes
        ' Both branches use identical longitude spans except the last three, so moving a boundary
        ' west of 150 usually has to be done in both tables to keep them aligned.
        If Not GLRegions Then
            ' Lower bounds are whole degrees and each upper bound is the next bound less 0.00001.
            ' The cases therefore assume longitudes carry at most five decimal places. A value
            ' below -180 matches no case, and ret is returned as New RegionCodes made it.
            Select Case Lon
                ' Both ends of a Case range are inclusive, so -180 itself lands here, and
                ' -170.00001 is the last five-decimal value this span accepts before -170 starts
                ' the next one.
                Case -180 To -170.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 690
                    ret.SubAreaCode = 690
                ' SeismicRegion 39 appears only in this span of the ordinary table, which covers
                ' the 53 degrees from -170 up to just below -117.
                Case -170 To -117.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 632
                    ret.SubAreaCode = 632
                Case -117 To -105.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 684
                    ret.SubAreaCode = 684
                Case -105 To -83.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 692
                    ret.SubAreaCode = 692
                Case -83 To -76.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 143
                    ret.SubAreaCode = 143
                Case -76 To -73.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 144
                    ret.SubAreaCode = 144
                Case -73 To -71.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 145
                    ret.SubAreaCode = 145
                Case -71 To -67.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 146
                    ret.SubAreaCode = 146
                ' Code 409 is set here and again for -55 to -30, with the 148 span between them,
                ' so -66 and -40 both return SeismicRegion 32 with codes 409 while -60 returns 10
                ' and 148.
                Case -67 To -65.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                Case -65 To -55.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 148
                    ret.SubAreaCode = 148
                Case -55 To -30.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                ' SeismicRegion 10 comes from three separate spans (-65 to -55, -30 to -23, -23 to
                ' -10), each with its own code, so region and code cannot be derived from each
                ' other.
                Case -30 To -23.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 152
                    ret.SubAreaCode = 152
                Case -23 To -10.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 156
                    ret.SubAreaCode = 156
                Case -10 To -2.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 410
                    ret.SubAreaCode = 410
                ' This span straddles zero, so Lon = 0 and Lon = -1.5 both give SeismicRegion 32
                ' with code 412.
                Case -2 To 8.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 412
                    ret.SubAreaCode = 412
                Case 9 To 19.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 413
                    ret.SubAreaCode = 413
                Case 20 To 31.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 430
                    ret.SubAreaCode = 430
                Case 32 To 43.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 431
                    ret.SubAreaCode = 431
                Case 44 To 56.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 432
                    ret.SubAreaCode = 432
                Case 57 To 62.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 63 To 75.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 433
                    ret.SubAreaCode = 433
                Case 76 To 83.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 429
                    ret.SubAreaCode = 429
                Case 84 To 113.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 435
                    ret.SubAreaCode = 435
                ' Codes do not rise with longitude: 425 sits between 432 and 433, 429 between 433
                ' and 435, and 742 follows 435, so no code can be computed from its neighbours.
                Case 114 To 141.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 742
                    ret.SubAreaCode = 742
                Case 142 To 149.99999D
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 700
                    ret.SubAreaCode = 700
                ' The ordinary table splits this eastern end at 162 and 170, while the extended
                ' table splits it at 161 and 170.5. Lon = 161.5 therefore yields 165 here but 1660
                ' and 16601 when GLRegions is True.
                Case 150 To 161.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 165
                    ret.SubAreaCode = 165
                Case 162 To 169.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 166
                    ret.SubAreaCode = 166
                ' Is >= 170 has no upper limit, so a longitude beyond 180, such as 190, still
                ' yields 168 rather than falling through.
                Case Is >= 170
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 168
                    ret.SubAreaCode = 168
            End Select
        Else
            ' For every span shared with the ordinary table the extended codes follow a fixed
            ' pattern. For example, 690 becomes GeoAreaCode 6900 and SubAreaCode 69001, and 742
            ' becomes 7420 and 74201.
            Select Case Lon
                Case -180 To -170.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6900
                    ret.SubAreaCode = 69001
                Case -170 To -117.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6320
                    ret.SubAreaCode = 63201
                Case -117 To -105.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6840
                    ret.SubAreaCode = 68401
                Case -105 To -83.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6920
                    ret.SubAreaCode = 69201
                Case -83 To -76.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1430
                    ret.SubAreaCode = 14301
                Case -76 To -73.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1440
                    ret.SubAreaCode = 14401
                Case -73 To -71.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1450
                    ret.SubAreaCode = 14501
                Case -71 To -67.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1460
                    ret.SubAreaCode = 14601
                ' As in the ordinary table, 4090 and 40901 are returned both for -67 to -65 and
                ' for -55 to -30, with the 1480 span between them.
                Case -67 To -65.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case -65 To -55.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1480
                    ret.SubAreaCode = 14801
                Case -55 To -30.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case -30 To -23.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1520
                    ret.SubAreaCode = 15201
                Case -23 To -10.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1560
                    ret.SubAreaCode = 15601
                Case -10 To -2.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4100
                    ret.SubAreaCode = 41001
                Case -2 To 8.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4120
                    ret.SubAreaCode = 41201
                Case 9 To 19.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4130
                    ret.SubAreaCode = 41301
                Case 20 To 31.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4300
                    ret.SubAreaCode = 43001
                Case 32 To 43.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4310
                    ret.SubAreaCode = 43101
                Case 44 To 56.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4320
                    ret.SubAreaCode = 43201
                Case 57 To 62.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 63 To 75.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4330
                    ret.SubAreaCode = 43301
                Case 76 To 83.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4290
                    ret.SubAreaCode = 42901
                Case 84 To 113.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4350
                    ret.SubAreaCode = 43501
                Case 114 To 141.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 7420
                    ret.SubAreaCode = 74201
                Case 142 To 149.99999D
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 7000
                    ret.SubAreaCode = 70001
                ' The upper bound here is 160.99999, one degree lower than in the ordinary table,
                ' so Lon = 161 gets 1660 here but 165 there.
                Case 150 To 160.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1650
                    ret.SubAreaCode = 16501
                ' This is the only bound that ends in a half degree. Its upper limit 170.49999
                ' still leaves a gap below 170.5 that a value with more than five decimals can
                ' fall into. Lon = 170.2 yields 1660 and 16601 here, while the ordinary table
                ' gives 168.
                Case 161 To 170.49999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1660
                    ret.SubAreaCode = 16601
                ' Open-ended like the ordinary table's last case, so any value from 170.5 upward,
                ' including values past 180, maps to 1680 and 16801.
                Case Is >= 170.5D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1680
                    ret.SubAreaCode = 16801
            End Select
        End If
        ' This single exit returns ret whether or not a case matched, so out-of-range input
        ' produces no error.
        Return ret
    End Function

    ''' <summary>
    ''' Same structure, inclusive five-decimal span bounds and GLRegions split as S495To490, but
    ''' some spans in the west-central part and in the ordinary eastern part differ in both bounds
    ''' and codes.
    ''' </summary>
    Private Function S490To485(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in S495To490, ret's fields stay as the constructor left them unless one of the cases
        ' below matches.
        Dim ret As New RegionCodes
        ' Here the ordinary and extended tables share spans only up to 150. From there the
        ' ordinary table splits at 162, 169 and 173, while the extended branch reuses S495To490's
        ' extended bounds of 161 and 170.5.
        If Not GLRegions Then
            Select Case Lon
                Case -180 To -170.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 690
                    ret.SubAreaCode = 690
                Case -170 To -117.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 632
                    ret.SubAreaCode = 632
                Case -117 To -105.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 684
                    ret.SubAreaCode = 684
                Case -105 To -83.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 692
                    ret.SubAreaCode = 692
                Case -83 To -76.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 143
                    ret.SubAreaCode = 143
                Case -76 To -73.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 144
                    ret.SubAreaCode = 144
                Case -73 To -71.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 145
                    ret.SubAreaCode = 145
                ' This span stops at -66 instead of -67, and the 409 span then runs unbroken to
                ' just below -28, covering longitudes that S495To490 assigns to 148 and 156.
                Case -71 To -66.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 146
                    ret.SubAreaCode = 146
                Case -66 To -28.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                ' This is the only SeismicRegion 10 span in this ordinary table, so -25 yields 10
                ' and 152 while -30 and -20 both yield SeismicRegion 32.
                Case -28 To -22.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 152
                    ret.SubAreaCode = 152
                Case -22 To -2.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 410
                    ret.SubAreaCode = 410
                ' Gives 409, not S495To490's 412, so -40 and 0 return identical codes here even
                ' though the 410 span lies between them.
                Case -2 To 8.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 409
                    ret.SubAreaCode = 409
                Case 9 To 19.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 413
                    ret.SubAreaCode = 413
                Case 20 To 31.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 430
                    ret.SubAreaCode = 430
                Case 32 To 43.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 431
                    ret.SubAreaCode = 431
                Case 44 To 56.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 432
                    ret.SubAreaCode = 432
                Case 57 To 62.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 63 To 75.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 433
                    ret.SubAreaCode = 433
                Case 76 To 83.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 429
                    ret.SubAreaCode = 429
                Case 84 To 113.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 435
                    ret.SubAreaCode = 435
                Case 114 To 141.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 742
                    ret.SubAreaCode = 742
                Case 142 To 149.99999D
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 700
                    ret.SubAreaCode = 700
                Case 150 To 161.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 165
                    ret.SubAreaCode = 165
                ' Codes 161 and 164 exist only in this ordinary table and have no extended
                ' counterpart. Lon = 165 yields 161 here, but 1660 and 16601 when GLRegions is
                ' True.
                Case 162 To 168.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 161
                    ret.SubAreaCode = 161
                Case 169 To 172.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 164
                    ret.SubAreaCode = 164
                ' 172.99999 still yields 164, while 173 and anything above it, including values
                ' past 180, yield 168.
                Case Is >= 173
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 168
                    ret.SubAreaCode = 168
            End Select
        Else
            ' Up to 150 the extended codes follow the same pattern, ordinary times ten and
            ' ordinary times one hundred plus one, such as 409 becoming 4090 and 40901.
            Select Case Lon
                Case -180 To -170.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6900
                    ret.SubAreaCode = 69001
                Case -170 To -117.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6320
                    ret.SubAreaCode = 63201
                Case -117 To -105.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6840
                    ret.SubAreaCode = 68401
                Case -105 To -83.00001D
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6920
                    ret.SubAreaCode = 69201
                Case -83 To -76.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1430
                    ret.SubAreaCode = 14301
                Case -76 To -73.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1440
                    ret.SubAreaCode = 14401
                Case -73 To -71.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1450
                    ret.SubAreaCode = 14501
                Case -71 To -66.00001D
                    ret.SeismicRegion = 9
                    ret.GeoAreaCode = 1460
                    ret.SubAreaCode = 14601
                ' The one span from -66 to just below -28 replaces several S495To490 extended
                ' spans, so -60 gives 4090 here but 1480 there.
                Case -66 To -28.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case -28 To -22.00001D
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1520
                    ret.SubAreaCode = 15201
                Case -22 To -2.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4100
                    ret.SubAreaCode = 41001
                ' Repeats the -66 to -28 codes, 4090 and 40901, matching the ordinary table's
                ' reuse of 409 for this span.
                Case -2 To 8.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4090
                    ret.SubAreaCode = 40901
                Case 9 To 19.99999D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4130
                    ret.SubAreaCode = 41301
                Case 20 To 31.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4300
                    ret.SubAreaCode = 43001
                Case 32 To 43.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4310
                    ret.SubAreaCode = 43101
                Case 44 To 56.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4320
                    ret.SubAreaCode = 43201
                Case 57 To 62.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 63 To 75.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4330
                    ret.SubAreaCode = 43301
                Case 76 To 83.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4290
                    ret.SubAreaCode = 42901
                Case 84 To 113.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4350
                    ret.SubAreaCode = 43501
                Case 114 To 141.99999D
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 7420
                    ret.SubAreaCode = 74201
                Case 142 To 149.99999D
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 7000
                    ret.SubAreaCode = 70001
                ' From here to the end, this branch's spans and codes are identical to S495To490's
                ' extended table, so an edit to one eastern span may need repeating there.
                Case 150 To 160.99999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1650
                    ret.SubAreaCode = 16501
                Case 161 To 170.49999D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1660
                    ret.SubAreaCode = 16601
                Case Is >= 170.5D
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1680
                    ret.SubAreaCode = 16801
            End Select
        End If
        ' As in S495To490, a longitude below -180 or one lying in a gap between spans, such as
        ' -28.000005 between -28.00001 and -28, leaves ret as constructed.
        Return ret
    End Function

End Class
