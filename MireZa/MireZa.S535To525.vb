Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, an area code and a sub-area code using
    ''' fixed bands. When GLRegions is True, the same bands give the codes in the extended numbering
    ''' instead. Lon is Decimal, so band edges such as -170.00001 compare exactly, with no binary
    ''' rounding.
    ''' </summary>
    Private Function S535To530(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each call builds its own r, so a result handed back is never shared with another call.
        ' Only the three fields SeismicRegion, GeoAreaCode and SubAreaCode are set below, and only
        ' when a case matches.
        Dim r As New RegionCodes

        ' The False and True branches must keep the same band edges and the same SeismicRegion for
        ' each band. Only the two code fields differ, so an edge moved in one branch has to be
        ' moved in the other.
        If GLRegions = False Then
            ' Lon is floored to five decimal places before matching, which closes the gaps between
            ' bands. For example, -170.000005 times 100000 is -17000000.5, which floors to
            ' -17000001 and gives -170.00001, so it lands in the -180 band. Likewise 31.999999
            ' becomes 31.99999 and gets code 430. Floor rounds toward negative infinity, so
            ' negative inputs move west and positive ones move down.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Each band runs from its whole-degree start to just below the next band's start,
                ' so a whole-degree boundary always belongs to the band east of it. For example,
                ' Lon = -170 gives region 39 and code 632, not 690. Lon = -180 exactly is taken by
                ' this case.
                Case -180 To -170.00001D
                    ' SeismicRegion 43 is used by this band and again from -147 to -83. Region 39
                    ' sits between them, so one region number can cover longitude ranges that are
                    ' not adjacent. Lon = -175.25 matches here and gives 43 and 690.
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 690
                    r.SubAreaCode = 690
                ' The only band with SeismicRegion 39. Lon = -150.5 is unchanged by the flooring,
                ' falls between -170 and -147.00001, and gives 39 and 632.
                Case -170 To -147.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632
                Case -147 To -127.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 691
                    r.SubAreaCode = 691
                Case -127 To -105.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 684
                    r.SubAreaCode = 684
                Case -105 To -83.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 692
                    r.SubAreaCode = 692
                ' In this function the 143 band runs to -75. Lon = -75.5 gives 143 here, but it
                ' gives 144 in S530To525, where the edge is -76.
                Case -83 To -75.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 143
                    r.SubAreaCode = 143
                ' This band is only four degrees wide, from -75 up to -71.00001. Lon = -71 exactly
                ' belongs to the next band and gets code 147.
                Case -75 To -71.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 144
                    r.SubAreaCode = 144
                Case -71 To -65.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 147
                    r.SubAreaCode = 147
                Case -65 To -55.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 148
                    r.SubAreaCode = 148
                ' SeismicRegion 32 breaks into the run of region 10 here. Region 10 covers -71 to
                ' -55 and resumes from -40 to -10, so region alone does not order the bands.
                Case -55 To -40.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 409
                    r.SubAreaCode = 409
                Case -40 To -31.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 151
                    r.SubAreaCode = 151
                ' Here code 152 covers only -31 to -29.00001. Lon = -28.5 falls in the next band
                ' and gets 156, while S530To525 maps the same value to 152.
                Case -31 To -29.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 152
                    r.SubAreaCode = 152
                Case -29 To -10.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 156
                    r.SubAreaCode = 156
                Case -10 To -2.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 410
                    r.SubAreaCode = 410
                ' This is the only band that crosses zero. Lon = -0.000005 floors to -0.00001 and
                ' Lon = 0 stays 0, and both match here for region 32 and code 412.
                Case -2 To 8.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 412
                    r.SubAreaCode = 412
                Case 9 To 19.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 413
                    r.SubAreaCode = 413
                ' SeismicRegion changes from 32 to 33 at 20 and stays 33 for every band up to
                ' 134.99999.
                Case 20 To 31.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 430
                    r.SubAreaCode = 430
                ' Code 425 is also used for 80 to 95.99999 further down. Codes 433 and 436 sit
                ' between the two, so one area code can cover longitude ranges that are not
                ' adjacent.
                Case 32 To 62.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425
                Case 63 To 75.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 433
                    r.SubAreaCode = 433
                Case 76 To 79.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 436
                    r.SubAreaCode = 436
                Case 80 To 95.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425
                Case 96 To 113.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 435
                    r.SubAreaCode = 435
                ' This band keeps SeismicRegion 33 like its neighbours, even though its code of
                ' 742 is far from the 4xx codes around it. Lon = 117 gives 33 and 742.
                Case 114 To 119.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 742
                    r.SubAreaCode = 742
                Case 120 To 134.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 437
                    r.SubAreaCode = 437
                ' The only band with SeismicRegion 45. Lon = 135 exactly starts here, and
                ' 134.999995 floors to 134.99999 and stays in the band before.
                Case 135 To 154.99999D
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 701
                    r.SubAreaCode = 701
                ' Region 11 starts at 155 and continues into the open-ended band after this one.
                ' Only the code changes at 164, from 167 to 168.
                Case 155 To 163.99999D
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 167
                    r.SubAreaCode = 167
                ' This band has no upper limit, so any Lon of 164 or more, including values past
                ' 180, gets code 168.
                Case Is >= 164
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 168
                    r.SubAreaCode = 168
                ' A Lon below -180 matches no case. r is then returned with whatever values New
                ' RegionCodes gave it, and no error is raised.
                Case Else
            End Select
        Else
            ' The same five-place flooring as in the standard branch. It is written out separately
            ' in each branch, so a change to the rounding has to be made in both for the branches
            ' to keep matching.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' In the extended scheme, GeoAreaCode is the standard code times 10 and
                ' SubAreaCode is the standard code times 100 plus 1. For example, 690 becomes 6900
                ' and 69001, and 742 becomes 7420 and 74201.
                Case -180 To -170.00001D
                    ' For example, Lon = -175 gives region 43 with 6900 and 69001. The standard
                    ' branch gives 690 for the same value, and 690 times 10 is 6900.
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6900
                    r.SubAreaCode = 69001
                Case -170 To -147.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201
                Case -147 To -127.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6910
                    r.SubAreaCode = 69101
                Case -127 To -105.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6840
                    r.SubAreaCode = 68401
                Case -105 To -83.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6920
                    r.SubAreaCode = 69201
                Case -83 To -75.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 1430
                    r.SubAreaCode = 14301
                Case -75 To -71.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 1440
                    r.SubAreaCode = 14401
                Case -71 To -65.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1470
                    r.SubAreaCode = 14701
                Case -65 To -55.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1480
                    r.SubAreaCode = 14801
                Case -55 To -40.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4090
                    r.SubAreaCode = 40901
                Case -40 To -31.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1510
                    r.SubAreaCode = 15101
                ' This band gives 1520 and 15201 from the standard 152. Its east edge of -29 is
                ' where S530To525 differs, since it uses -28.
                Case -31 To -29.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1520
                    r.SubAreaCode = 15201
                Case -29 To -10.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1560
                    r.SubAreaCode = 15601
                Case -10 To -2.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4100
                    r.SubAreaCode = 41001
                Case -2 To 8.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4120
                    r.SubAreaCode = 41201
                Case 9 To 19.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4130
                    r.SubAreaCode = 41301
                Case 20 To 31.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4300
                    r.SubAreaCode = 43001
                Case 32 To 62.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501
                Case 63 To 75.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4330
                    r.SubAreaCode = 43301
                Case 76 To 79.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4360
                    r.SubAreaCode = 43601
                ' This band repeats 4250 and 42501 from the 32 to 62.99999 band. A GeoAreaCode of
                ' 4250 alone does not show which of the two ranges the longitude was in.
                Case 80 To 95.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501
                Case 96 To 113.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4350
                    r.SubAreaCode = 43501
                Case 114 To 119.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 7420
                    r.SubAreaCode = 74201
                Case 120 To 134.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4370
                    r.SubAreaCode = 43701
                Case 135 To 154.99999D
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 7010
                    r.SubAreaCode = 70101
                Case 155 To 163.99999D
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 1670
                    r.SubAreaCode = 16701
                ' Open-ended like the standard branch. Lon = 200 gives region 11 with 1680 and
                ' 16801.
                Case Is >= 164
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 1680
                    r.SubAreaCode = 16801
                ' As in the standard branch, a Lon below -180 leaves r as New RegionCodes created it.
                Case Else
            End Select
        End If

        ' Every path reaches this return; no case throws.
        Return r
    End Function

    ''' <summary>
    ''' Same mapping as S535To530 except for two band edges. Here the 143/144 split is at -76
    ''' instead of -75, and the 152/156 split is at -28 instead of -29. All other bands, regions and
    ''' codes match. A change to a shared band must therefore be made in both functions and in both
    ''' branches of each.
    ''' </summary>
    Private Function S530To525(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in S535To530, a fresh r is built per call, and its fields stay as New RegionCodes
        ' left them when Lon is below -180.
        Dim r As New RegionCodes
        If GLRegions = False Then
            ' The same five-place flooring as in S535To530. For example, -76.000001 times 100000
            ' is -7600000.1, which floors to -7600001 and gives -76.00001, so it falls in the -83
            ' band for code 143 instead of 144.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                Case -180 To -170.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 690
                    r.SubAreaCode = 690
                Case -170 To -147.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632
                Case -147 To -127.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 691
                    r.SubAreaCode = 691
                Case -127 To -105.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 684
                    r.SubAreaCode = 684
                Case -105 To -83.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 692
                    r.SubAreaCode = 692
                ' The edge is -76 here, where S535To530 uses -75, so code 143 ends one degree
                ' further west in this function.
                Case -83 To -76.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 143
                    r.SubAreaCode = 143
                ' With the edge at -76, Lon = -75.5 gets 144 here but 143 in S535To530. Lon = -76
                ' exactly starts this band.
                Case -76 To -71.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 144
                    r.SubAreaCode = 144
                Case -71 To -65.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 147
                    r.SubAreaCode = 147
                Case -65 To -55.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 148
                    r.SubAreaCode = 148
                Case -55 To -40.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 409
                    r.SubAreaCode = 409
                Case -40 To -31.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 151
                    r.SubAreaCode = 151
                ' The edge is -28 here versus -29 in S535To530. This widens code 152 to span from
                ' -31 up to just below -28.
                Case -31 To -28.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 152
                    r.SubAreaCode = 152
                ' Lon = -28 exactly starts this band and gets 156. Lon = -28.5 stays in the band
                ' above and gets 152, which is the second place where this function differs from
                ' S535To530.
                Case -28 To -10.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 156
                    r.SubAreaCode = 156
                Case -10 To -2.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 410
                    r.SubAreaCode = 410
                Case -2 To 8.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 412
                    r.SubAreaCode = 412
                Case 9 To 19.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 413
                    r.SubAreaCode = 413
                Case 20 To 31.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 430
                    r.SubAreaCode = 430
                ' As in S535To530, code 425 is used here and again from 80 to 95.99999, so both
                ' bands need the same code if either one is edited.
                Case 32 To 62.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425
                Case 63 To 75.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 433
                    r.SubAreaCode = 433
                Case 76 To 79.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 436
                    r.SubAreaCode = 436
                Case 80 To 95.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425
                Case 96 To 113.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 435
                    r.SubAreaCode = 435
                Case 114 To 119.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 742
                    r.SubAreaCode = 742
                Case 120 To 134.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 437
                    r.SubAreaCode = 437
                Case 135 To 154.99999D
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 701
                    r.SubAreaCode = 701
                Case 155 To 163.99999D
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 167
                    r.SubAreaCode = 167
                ' As in S535To530, there is no upper bound: any Lon of 164 or more gets code 168.
                Case Is >= 164
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 168
                    r.SubAreaCode = 168
                ' A Lon below -180 returns r unchanged from New RegionCodes.
                Case Else
            End Select
        Else
            ' Extended codes follow the same rule as in S535To530. GeoAreaCode is the standard
            ' code times 10 and SubAreaCode is the standard code times 100 plus 1, for example
            ' 1430 and 14301 for 143.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' The extended branch keeps the same two edges as the standard branch of this
                ' function, -76 and -28. The band list here must match the one above line for
                ' line, apart from the two code fields.
                Case -180 To -170.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6900
                    r.SubAreaCode = 69001
                Case -170 To -147.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201
                Case -147 To -127.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6910
                    r.SubAreaCode = 69101
                Case -127 To -105.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6840
                    r.SubAreaCode = 68401
                Case -105 To -83.00001D
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6920
                    r.SubAreaCode = 69201
                ' Lon = -80 gives region 9 with 1430 and 14301. Lon = -76 moves to the next band,
                ' which gives 1440 and 14401.
                Case -83 To -76.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 1430
                    r.SubAreaCode = 14301
                Case -76 To -71.00001D
                    r.SeismicRegion = 9
                    r.GeoAreaCode = 1440
                    r.SubAreaCode = 14401
                Case -71 To -65.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1470
                    r.SubAreaCode = 14701
                Case -65 To -55.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1480
                    r.SubAreaCode = 14801
                Case -55 To -40.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4090
                    r.SubAreaCode = 40901
                Case -40 To -31.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1510
                    r.SubAreaCode = 15101
                ' Extended form of the wider 152 band, running from -31 to -28.00001. Lon = -28.5
                ' gives 1520 and 15201 here.
                Case -31 To -28.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1520
                    r.SubAreaCode = 15201
                Case -28 To -10.00001D
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1560
                    r.SubAreaCode = 15601
                Case -10 To -2.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4100
                    r.SubAreaCode = 41001
                Case -2 To 8.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4120
                    r.SubAreaCode = 41201
                Case 9 To 19.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4130
                    r.SubAreaCode = 41301
                Case 20 To 31.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4300
                    r.SubAreaCode = 43001
                Case 32 To 62.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501
                Case 63 To 75.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4330
                    r.SubAreaCode = 43301
                Case 76 To 79.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4360
                    r.SubAreaCode = 43601
                Case 80 To 95.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501
                Case 96 To 113.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4350
                    r.SubAreaCode = 43501
                ' Code 7420 and 74201 follow the times-10 and times-100-plus-1 rule from 742 like
                ' every other band. Region 33 is unchanged, as in the standard branch.
                Case 114 To 119.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 7420
                    r.SubAreaCode = 74201
                Case 120 To 134.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4370
                    r.SubAreaCode = 43701
                Case 135 To 154.99999D
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 7010
                    r.SubAreaCode = 70101
                Case 155 To 163.99999D
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 1670
                    r.SubAreaCode = 16701
                Case Is >= 164
                    r.SeismicRegion = 11
                    r.GeoAreaCode = 1680
                    r.SubAreaCode = 16801
                Case Else
            End Select
        End If

        ' Every band in both branches sets all three fields together. A returned r therefore has
        ' either all three assigned or none, and none only for Lon below -180.
        Return r
    End Function

End Class
