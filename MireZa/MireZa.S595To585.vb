' Holds two private lookup functions that turn a Decimal longitude into a RegionCodes object by
' walking a fixed table of longitude ranges. Each function picks one of two tables from GLRegions,
' fills SeismicRegion, GeoAreaCode and SubAreaCode from the first matching Case, and returns that
' object. The functions share no state and need no call order, since each call builds its own
' RegionCodes. Their tables are line-for-line copies, so for any longitude and flag the two
' functions return the same codes.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude to fixed region codes for the S595To590 band. Ranges are tested in order
    ''' and the first match wins. Both bounds of each Case are inclusive. When GLRegions is True it
    ''' returns the extended codes with a sub-area; otherwise it returns the plain codes.
    ''' </summary>
    Private Function S595To590(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude that matches no Case returns this object as New RegionCodes left it. That happens
        ' below -180, or in a gap between ranges.
        Dim ret As New RegionCodes

        ' In the plain table SubAreaCode is set equal to GeoAreaCode in every Case, so when
        ' GLRegions is False the two fields always carry the same number.
        If Not GLRegions Then
            Select Case Lon
                ' Each upper bound sits 0.00001 below the next lower bound, which leaves a narrow
                ' open gap between them. For example, -170.000005 is above -170.00001 and below
                ' -170, so it matches no Case and the returned object keeps its constructor
                ' defaults.
                Case -180 To -170.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 690
                    ret.SubAreaCode = 690
                ' This is the only range with SeismicRegion 39, and both of its neighbours carry
                ' 43. SeismicRegion values therefore do not form contiguous blocks of longitude.
                Case -170 To -160.00001
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 632
                    ret.SubAreaCode = 632
                Case -160 To -127.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 691
                    ret.SubAreaCode = 691
                Case -127 To -117.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 684
                    ret.SubAreaCode = 684
                ' At 44 degrees this is the widest bounded range. For example, -100 lands here and
                ' gets SeismicRegion 43 and code 692.
                Case -117 To -73.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 692
                    ret.SubAreaCode = 692
                Case -73 To -59.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 149
                    ret.SubAreaCode = 149
                Case -59.0 To -31.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 150
                    ret.SubAreaCode = 150
                Case -31 To -22.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 153
                    ret.SubAreaCode = 153
                Case -22 To -7.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 732
                    ret.SubAreaCode = 732
                ' At 5 degrees this is the narrowest range in the table, so moving either bound
                ' shifts longitudes between codes 410, 732 and 412.
                Case -7 To -2.00001
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 410
                    ret.SubAreaCode = 410
                ' From here on the bounds end at x.99999 rather than x.00001, because the next
                ' range starts at a non-negative whole number. -2 itself falls in this Case, while
                ' 8.999995 lands in the gap before 9 and matches nothing.
                Case -2 To 8.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 412
                    ret.SubAreaCode = 412
                Case 9 To 19.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 413
                    ret.SubAreaCode = 413
                Case 20 To 31.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 430
                    ret.SubAreaCode = 430
                ' Code 425 is used by two separate ranges, this one and 86 To 113.99999, with 436
                ' between them. Looking up by GeoAreaCode alone therefore does not identify a
                ' single longitude range.
                Case 32 To 70.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 71 To 85.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 436
                    ret.SubAreaCode = 436
                Case 86 To 113.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 114 To 134.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 437
                    ret.SubAreaCode = 437
                ' This is the only range that yields SeismicRegion 45.
                Case 135 To 154.99999
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 701
                    ret.SubAreaCode = 701
                Case 155 To 163.99999
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 167
                    ret.SubAreaCode = 167
                ' This last Case has no upper limit. Any longitude of 164 or more, including
                ' values past 180 such as 200, gets 168 instead of falling through.
                Case Is >= 164
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 168
                    ret.SubAreaCode = 168
            End Select
        Else
            ' The extended table uses the same ranges and SeismicRegion values as the plain one.
            ' Each GeoAreaCode is the plain code times ten, and each SubAreaCode is the plain code
            ' times one hundred plus one. For example, plain 690 becomes GeoAreaCode 6900 and
            ' SubAreaCode 69001.
            Select Case Lon
                Case -180 To -170.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6900
                    ret.SubAreaCode = 69001
                Case -170 To -160.00001
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6320
                    ret.SubAreaCode = 63201
                Case -160 To -127.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6910
                    ret.SubAreaCode = 69101
                Case -127 To -117.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6840
                    ret.SubAreaCode = 68401
                Case -117 To -73.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6920
                    ret.SubAreaCode = 69201
                Case -73 To -59.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1490
                    ret.SubAreaCode = 14901
                Case -59.0 To -31.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1500
                    ret.SubAreaCode = 15001
                Case -31 To -22.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1530
                    ret.SubAreaCode = 15301
                Case -22 To -7.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 7320
                    ret.SubAreaCode = 73201
                Case -7 To -2.00001
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4100
                    ret.SubAreaCode = 41001
                Case -2 To 8.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4120
                    ret.SubAreaCode = 41201
                Case 9 To 19.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4130
                    ret.SubAreaCode = 41301
                Case 20 To 31.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4300
                    ret.SubAreaCode = 43001
                Case 32 To 70.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 71 To 85.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4360
                    ret.SubAreaCode = 43601
                ' As in the plain table, this range repeats the codes of 32 To 70.99999, giving
                ' 4250 and 42501 again on the far side of the 4360 strip.
                Case 86 To 113.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 114 To 134.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4370
                    ret.SubAreaCode = 43701
                Case 135 To 154.99999
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 7010
                    ret.SubAreaCode = 70101
                Case 155 To 163.99999
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1670
                    ret.SubAreaCode = 16701
                ' Open-ended like the plain branch: 164 and above, with no check against 180,
                ' always gives 1680 and 16801.
                Case Is >= 164
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1680
                    ret.SubAreaCode = 16801
            End Select
        End If

        ' ret is created anew on every call, so a caller that changes the returned object does not
        ' affect later lookups. This one exit serves both branches and every gap case.
        Return ret

    End Function

    ''' <summary>
    ''' Maps a longitude to fixed region codes for the S590To585 band. Ranges, SeismicRegion values
    ''' and codes are identical to S595To590 in both branches, so a change to one table must be
    ''' mirrored in the other for the two bands to keep agreeing. Matching is first-match and
    ''' inclusive at both ends. A value below -180, or one falling in a gap between ranges, returns
    ''' New RegionCodes unchanged.
    ''' </summary>
    Private Function S590To585(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The object is created before the branch so that both tables write into it and a single
        ' Return covers them. Fields not set by a Case keep whatever RegionCodes starts with.
        Dim ret As New RegionCodes

        ' This is the same plain table as in S595To590. SubAreaCode mirrors GeoAreaCode, and the
        ' ranges step from -180 up to an open-ended 164.
        If Not GLRegions Then
            Select Case Lon
                Case -180 To -170.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 690
                    ret.SubAreaCode = 690
                Case -170 To -160.00001
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 632
                    ret.SubAreaCode = 632
                Case -160 To -127.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 691
                    ret.SubAreaCode = 691
                Case -127 To -117.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 684
                    ret.SubAreaCode = 684
                Case -117 To -73.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 692
                    ret.SubAreaCode = 692
                Case -73 To -59.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 149
                    ret.SubAreaCode = 149
                ' -59.0 is the same Decimal value as -59, so the different spelling has no effect
                ' on matching. The range starts right after the gap above -59.00001.
                Case -59.0 To -31.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 150
                    ret.SubAreaCode = 150
                Case -31 To -22.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 153
                    ret.SubAreaCode = 153
                Case -22 To -7.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 732
                    ret.SubAreaCode = 732
                ' This is the narrowest range here as well. -5 gets SeismicRegion 32 and 410,
                ' while -2 already belongs to the next Case and gets 412.
                Case -7 To -2.00001
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 410
                    ret.SubAreaCode = 410
                Case -2 To 8.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 412
                    ret.SubAreaCode = 412
                Case 9 To 19.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 413
                    ret.SubAreaCode = 413
                Case 20 To 31.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 430
                    ret.SubAreaCode = 430
                ' The gap after each x.99999 bound works the same as on the negative side:
                ' 31.999995 is above 31.99999 and below 32, so it matches nothing.
                Case 32 To 70.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 71 To 85.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 436
                    ret.SubAreaCode = 436
                Case 86 To 113.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 425
                    ret.SubAreaCode = 425
                Case 114 To 134.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 437
                    ret.SubAreaCode = 437
                Case 135 To 154.99999
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 701
                    ret.SubAreaCode = 701
                Case 155 To 163.99999
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 167
                    ret.SubAreaCode = 167
                ' Any longitude of 164 or more ends here, because there is no upper bound at 180.
                Case Is >= 164
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 168
                    ret.SubAreaCode = 168
            End Select
        Else
            ' This is the extended table for this band. As in S595To590, GeoAreaCode is the plain
            ' code times ten and SubAreaCode is that value times ten plus one. For example, the
            ' 425 ranges give 4250 and 42501.
            Select Case Lon
                Case -180 To -170.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6900
                    ret.SubAreaCode = 69001
                Case -170 To -160.00001
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6320
                    ret.SubAreaCode = 63201
                Case -160 To -127.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6910
                    ret.SubAreaCode = 69101
                Case -127 To -117.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6840
                    ret.SubAreaCode = 68401
                Case -117 To -73.00001
                    ret.SeismicRegion = 43
                    ret.GeoAreaCode = 6920
                    ret.SubAreaCode = 69201
                Case -73 To -59.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1490
                    ret.SubAreaCode = 14901
                Case -59.0 To -31.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1500
                    ret.SubAreaCode = 15001
                Case -31 To -22.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 1530
                    ret.SubAreaCode = 15301
                Case -22 To -7.00001
                    ret.SeismicRegion = 10
                    ret.GeoAreaCode = 7320
                    ret.SubAreaCode = 73201
                Case -7 To -2.00001
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4100
                    ret.SubAreaCode = 41001
                Case -2 To 8.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4120
                    ret.SubAreaCode = 41201
                Case 9 To 19.99999
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4130
                    ret.SubAreaCode = 41301
                Case 20 To 31.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4300
                    ret.SubAreaCode = 43001
                Case 32 To 70.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 71 To 85.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4360
                    ret.SubAreaCode = 43601
                ' This is the second range mapped to 4250 and 42501. It repeats the codes of 32 To
                ' 70.99999 after the 4360 strip between them.
                Case 86 To 113.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4250
                    ret.SubAreaCode = 42501
                Case 114 To 134.99999
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4370
                    ret.SubAreaCode = 43701
                Case 135 To 154.99999
                    ret.SeismicRegion = 45
                    ret.GeoAreaCode = 7010
                    ret.SubAreaCode = 70101
                Case 155 To 163.99999
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1670
                    ret.SubAreaCode = 16701
                ' This Case is open-ended like its plain counterpart, so any value of 164 or more
                ' yields 1680 and 16801.
                Case Is >= 164
                    ret.SeismicRegion = 11
                    ret.GeoAreaCode = 1680
                    ret.SubAreaCode = 16801
            End Select
        End If

        ' This is the same single exit as in S595To590. A longitude in a gap or below -180 reaches
        ' it with no field assigned by any Case.
        Return ret

    End Function


End Class
