' Maps a longitude to a seismic region, a geographic area code and a sub-area code for two
' neighbouring latitude bands, with one function per band. Each function makes a new RegionCodes
' and uses GLRegions to choose between a standard and an extended table. It then runs a Select
' Case over Lon, and the first range that contains it sets all three fields. The two tables inside
' each function match range for range, and the two bands differ only at a few boundaries. The
' functions share no state and depend only on their two arguments, so they can be called in any
' order.
Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one latitude band, named by the function as 57.5 down to 57.0, and returns the
    ''' region and codes for Lon. Cases are tested top to bottom and the first match wins. A Lon
    ''' below -180 matches no case, so result comes back as New RegionCodes built it, with none of its fields
    ''' set here.
    ''' </summary>
    Private Function S575To570(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Each call makes its own RegionCodes, so a result is never shared between calls or
        ' changed by a later lookup.
        Dim result As New RegionCodes

        ' GLRegions False picks the standard codes, where GeoAreaCode and SubAreaCode are equal. GLRegions
        ' True picks the extended table, whose ranges must stay identical to this one.
        If GLRegions = False Then

            ' Each upper bound stops at .00001 below the next whole degree, so a whole-degree
            ' boundary belongs to the range that starts there. For example, Lon = -170 does not
            ' match the first case, whose top is -170.00001. It matches -170 To -157.00001
            ' instead, which gives region 39 and code 632.
            Select Case Lon
                ' This range starts exactly at -180, so -180 is the lowest longitude that gets
                ' codes in this band.
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690
                Case -170 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -157 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                Case -127 To -117.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                ' Worked example: Lon = -115 falls between -117 and -73.00001 and gets 692. The
                ' band to the south returns 684 for the same value because its boundary is at
                ' -113.
                Case -117 To -73.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                Case -73 To -59.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 149
                    result.SubAreaCode = 149
                Case -59 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 150
                    result.SubAreaCode = 150
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 153
                    result.SubAreaCode = 153
                Case -22 To -18.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                Case -18 To -7.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 732
                    result.SubAreaCode = 732
                Case -7 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                ' Zero longitude is not a boundary here: Lon = 0 and Lon = -1.5 both fall in -2 To
                ' 8.99999 and get 412.
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 412
                    result.SubAreaCode = 412
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                ' Two separate ranges return code 425: this one and 86 To 113.99999, with 436
                ' between them. A change to 425's values has to be made in both cases and in their
                ' matching extended cases.
                Case 32 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                ' Lon = 84 matches here and returns 436. S570To565 returns 425 for 84 because its
                ' 436 range stops at 82.99999.
                Case 71 To 85.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 436
                    result.SubAreaCode = 436
                Case 86 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 701
                    result.SubAreaCode = 701
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 167
                    result.SubAreaCode = 167
                ' This last case has no upper bound, so any Lon of 164 or more, including 180,
                ' gets region 11 and code 168.
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168
            End Select

        Else

            ' Every range and SeismicRegion in this table matches the standard table above. Each
            ' code is derived from the standard one: GeoAreaCode is the code times 10 and
            ' SubAreaCode is the code times 100 plus 1, so standard 690 becomes 6900 and 69001.
            Select Case Lon
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001
                Case -170 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -157 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                Case -127 To -117.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -117 To -73.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                Case -73 To -59.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1490
                    result.SubAreaCode = 14901
                Case -59 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1500
                    result.SubAreaCode = 15001
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1530
                    result.SubAreaCode = 15301
                Case -22 To -18.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                Case -18 To -7.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 7320
                    result.SubAreaCode = 73201
                Case -7 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4120
                    result.SubAreaCode = 41201
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001
                Case 32 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 71 To 85.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4360
                    result.SubAreaCode = 43601
                Case 86 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7010
                    result.SubAreaCode = 70101
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1670
                    result.SubAreaCode = 16701
                ' Like the matching standard case, this open-ended case takes every Lon at or
                ' above 164.
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801
            End Select

        End If

        ' Both branches return the same object, holding the three fields set by the one case that
        ' matched.
        Return result

    End Function

    ''' <summary>
    ''' This is the next band south, named as 57.0 down to 56.5, and it shares most ranges with
    ''' S575To570. It differs in three places: the 684/692 boundary is at -113 rather than -117,
    ''' code 150 is split at -40 with 151 taking -40 to -31, and the 436/425 boundary is at 83
    ''' rather than 86. A Lon below -180 again returns result with no field set here.
    ''' </summary>
    Private Function S570To565(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' This function starts from its own new RegionCodes, so its result does not depend on any
        ' result from S575To570.
        Dim result As New RegionCodes

        ' This is the same GLRegions switch as in the band to the north: False gives three-digit
        ' codes with GeoAreaCode equal to SubAreaCode, and True gives the extended codes.
        If GLRegions = False Then

            ' The rule that a range starts on the whole degree still holds here, so Lon = -113 is
            ' the first value that moves from 684 to 692.
            Select Case Lon
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690
                Case -170 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -157 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691
                ' This range reaches -113.00001, four degrees east of the northern band's -117
                ' limit. So -117 through -113.00001 gets 684 here but 692 one band north.
                Case -127 To -113.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -113 To -73.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                Case -73 To -59.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 149
                    result.SubAreaCode = 149
                ' Code 150 ends at -40.00001 here instead of running to -31. Lon = -35 therefore
                ' skips this case and gets 151 from the next one, while S575To570 returns 150 for
                ' the same value.
                Case -59 To -40.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 150
                    result.SubAreaCode = 150
                ' Only this band has code 151. Its extended counterpart below uses 1510 and 15101
                ' and has to cover the same range.
                Case -40 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 151
                    result.SubAreaCode = 151
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 153
                    result.SubAreaCode = 153
                Case -22 To -18.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156
                Case -18 To -7.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 732
                    result.SubAreaCode = 732
                Case -7 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 412
                    result.SubAreaCode = 412
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                Case 32 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                ' Code 436 stops at 82.99999 here, three degrees short of the northern band's
                ' limit, so 83 through 85.99999 go to 425 instead.
                Case 71 To 82.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 436
                    result.SubAreaCode = 436
                ' This 425 range starts at 83 rather than 86, so in this band it covers 31 whole
                ' degrees instead of 28.
                Case 83 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 701
                    result.SubAreaCode = 701
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 167
                    result.SubAreaCode = 167
                ' This case is open-ended like the one in the northern band, so Lon = 170 returns
                ' region 11 and code 168.
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168
            End Select

        Else

            ' This is the extended table for this band. Its ranges, including the boundaries at
            ' -113, -40 and 83, have to match the standard table above case for case, or the two
            ' code sets would give a longitude different areas.
            Select Case Lon
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001
                Case -170 To -157.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -157 To -127.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101
                ' This is the extended form of the widened 684 range, so its upper bound also
                ' moves to -113.00001.
                Case -127 To -113.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -113 To -73.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                Case -73 To -59.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1490
                    result.SubAreaCode = 14901
                Case -59 To -40.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1500
                    result.SubAreaCode = 15001
                ' This is the extended form of 151, derived like the others: 151 times 10 is 1510,
                ' and 151 times 100 plus 1 is 15101.
                Case -40 To -31.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1510
                    result.SubAreaCode = 15101
                Case -31 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1530
                    result.SubAreaCode = 15301
                Case -22 To -18.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601
                Case -18 To -7.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 7320
                    result.SubAreaCode = 73201
                Case -7 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4120
                    result.SubAreaCode = 41201
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001
                Case 32 To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                ' This is the extended 436 range with the shorter upper bound, matching 71 To
                ' 82.99999 in the standard table.
                Case 71 To 82.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4360
                    result.SubAreaCode = 43601
                Case 83 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 114 To 134.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701
                Case 135 To 154.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7010
                    result.SubAreaCode = 70101
                Case 155 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1670
                    result.SubAreaCode = 16701
                Case Is >= 164
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801
            End Select

        End If

        ' This returns the single result object, which at most one case has filled, because Select
        ' Case stops at the first match.
        Return result

    End Function

End Class
