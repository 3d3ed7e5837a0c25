' Holds longitude-to-code lookup tables that turn a Decimal longitude into a RegionCodes result
' carrying a seismic region, a geographical area code and a sub-area code. Each of the two methods
' holds two tables, and the GLRegions flag picks one. With GLRegions False the area code and
' sub-area code are the same three-digit number. With GLRegions True the area code has four
' digits, and the sub-area code is that area code with one more digit after it. The methods share
' no state, and nothing has to be called first.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to its seismic region, area code and sub-area code. GLRegions picks which table
    ''' is used, and each table is a Select Case whose ranges are tried top to bottom.
    ''' </summary>
    Private Function S435To430(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'RegionCodes is the Search Result for Seismic Region Code, 
        'Geographical Area Code & Sub Area Code 
        Dim s As New RegionCodes
        ' The flag only picks a table. Both branches fill the same three fields of s and fall
        ' through to the single Return, so any new band must be added to both branches or the two
        ' modes will disagree for that longitude.
        If GLRegions = False Then
            ' VB Select Case tries the cases top to bottom and takes the first one that matches.
            ' The bands are listed in ascending order and do not overlap, so at most one band can
            ' match. A longitude below -180 matches no case, and s is then returned with none of
            ' its fields set here.
            Select Case Lon
                ' Each upper bound sits 0.00001 below the next band's lower bound, so a Decimal
                ' that falls strictly inside that gap, such as -170.000005, matches no case and
                ' leaves s unset. Example: Lon = -170 skips this band and lands in the next one,
                ' giving 39/632/632.
                Case -180 To -170.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 689
                    s.SubAreaCode = 689
                Case -170 To -117.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 632
                    s.SubAreaCode = 632
                Case -117 To -105.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 684
                    s.SubAreaCode = 684
                Case -105 To -86.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 692
                    s.SubAreaCode = 692
                Case -86 To -81.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 686
                    s.SubAreaCode = 686
                Case -81 To -75.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 143
                    s.SubAreaCode = 143
                Case -75 To -72.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 144
                    s.SubAreaCode = 144
                Case -72 To -71.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 145
                    s.SubAreaCode = 145
                Case -71 To -64.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 146
                    s.SubAreaCode = 146
                Case -64 To -22.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 409
                    s.SubAreaCode = 409
                Case -22 To -8.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 410
                    s.SubAreaCode = 410
                ' Area code 409 is used twice in this table, for -64..-22.00001 and again for
                ' -8..8.99999, with 410 between them. A caller cannot rely on one area code
                ' covering a single run of longitudes.
                Case -8 To 8.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 409
                    s.SubAreaCode = 409
                Case 9 To 19.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 413
                    s.SubAreaCode = 413
                Case 20 To 31.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 430
                    s.SubAreaCode = 430
                Case 32 To 43.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 431
                    s.SubAreaCode = 431
                Case 44 To 56.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 432
                    s.SubAreaCode = 432
                Case 57 To 70.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 425
                    s.SubAreaCode = 425
                Case 71 To 83.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 429
                    s.SubAreaCode = 429
                ' Worked example: Lon = 100 falls in 84..113.99999 and gives region 33, area 435,
                ' sub-area 435. In the GLRegions branch the same longitude gives 33, 4350, 43501.
                Case 84 To 113.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 435
                    s.SubAreaCode = 435
                Case 114 To 141.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 437
                    s.SubAreaCode = 437
                Case 142 To 149.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 609
                    s.SubAreaCode = 609
                Case 150 To 159.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 610
                    s.SubAreaCode = 610
                ' Region 11 begins at 160 in this table but at 161 in the GLRegions table. Lon =
                ' 160.5 therefore gives region 11 here and region 38 (6100/61001) when GLRegions
                ' is True.
                Case 160 To 168.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 161
                    s.SubAreaCode = 161
                Case 169 To 172.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 162
                    s.SubAreaCode = 162
                ' This open-ended case has no upper limit, so longitudes above 180 also return
                ' region 11, area 164.
                Case Is >= 173
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 164
                    s.SubAreaCode = 164
            End Select
        Else

            ' Most bands here match the other branch with the area code times ten plus a trailing
            ' sub-area digit, for example 689 becoming 6890/68902. Some boundaries shift, though:
            ' the first band ends at -168 instead of -170, and the eastern end is cut into more
            ' pieces.
            Select Case Lon
                ' Example: Lon = -169 falls here and gives 43/6890/68902, while the GLRegions
                ' False table puts the same longitude in region 39, area 632.
                Case -180 To -168.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6890
                    s.SubAreaCode = 68902
                Case -168 To -117.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 6320
                    s.SubAreaCode = 63201
                Case -117 To -105.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6840
                    s.SubAreaCode = 68401
                Case -105 To -86.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6920
                    s.SubAreaCode = 69201
                Case -86 To -81.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6860
                    s.SubAreaCode = 68601
                Case -81 To -75.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1430
                    s.SubAreaCode = 14301
                Case -75 To -72.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1440
                    s.SubAreaCode = 14401
                Case -72 To -71.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1450
                    s.SubAreaCode = 14501
                Case -71 To -64.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1460
                    s.SubAreaCode = 14601
                Case -64 To -22.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4090
                    s.SubAreaCode = 40901
                Case -22 To -8.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4100
                    s.SubAreaCode = 41001
                ' Sub-area 40901 repeats the -64..-22.00001 band here as well, in the same way as
                ' the other branch.
                Case -8 To 8.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4090
                    s.SubAreaCode = 40901
                Case 9 To 19.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4130
                    s.SubAreaCode = 41301
                Case 20 To 31.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4300
                    s.SubAreaCode = 43001
                Case 32 To 43.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4310
                    s.SubAreaCode = 43101
                Case 44 To 56.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4320
                    s.SubAreaCode = 43201
                Case 57 To 70.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4250
                    s.SubAreaCode = 42501
                Case 71 To 83.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4290
                    s.SubAreaCode = 42901
                Case 84 To 113.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4350
                    s.SubAreaCode = 43501
                Case 114 To 141.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4370
                    s.SubAreaCode = 43701
                Case 142 To 149.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 6090
                    s.SubAreaCode = 60901
                Case 150 To 160.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 6100
                    s.SubAreaCode = 61001
                Case 161 To 167.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1610
                    s.SubAreaCode = 16101
                ' These bands break at half degrees. Their upper bounds end in .49999, so values
                ' such as 171.499995 fall in a gap and match no case.
                Case 168 To 171.49999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1621
                    s.SubAreaCode = 16212
                ' Example: Lon = 172.5 falls in 171.5..173.49999 and gives 11/1625/16251. With
                ' GLRegions False the same longitude falls in 169..172.99999 and gives 11/162/162.
                Case 171.5D To 173.49999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1625
                    s.SubAreaCode = 16251
                Case 173.5D To 175.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1640
                    s.SubAreaCode = 16401
                ' The far eastern band goes back to region 43 and area 6890, the same area as the
                ' westernmost band, but with sub-area 68901 instead of 68902. Both ends of the
                ' longitude range therefore share one area code and are told apart only by
                ' sub-area. Example: Lon = 180 gives 43/6890/68901.
                Case Is >= 176
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6890
                    s.SubAreaCode = 68901
            End Select

        End If

        ' The caller gets a new RegionCodes on every call, so changing it does not affect later lookups.
        Return s
    End Function

    ''' <summary>
    ''' Uses the same lookup shape as S435To430, with two ascending Select Case tables and the
    ''' GLRegions flag choosing between them, but some bands are split or shifted. Between -105 and
    ''' -81 there is an extra area 756 band (-94..-89.00001). There is an extra area 411 band
    ''' (-16..-6.00001). The western edge of region 32 moves to -63, and the eastern bands change as
    ''' well.
    ''' </summary>
    Private Function S430To425(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'RegionCodes is the Search Result for Seismic Region Code, 
        'Geographical Area Code & Sub Area Code 

        Dim s As New RegionCodes
        ' Either branch may leave s with no fields set, when Lon is below -180 or falls in one of
        ' the 0.00001-wide gaps between bands. Callers get no error in that case.
        If GLRegions = False Then
            ' The bands are in ascending order and do not overlap, so the first matching case is
            ' the only match. As in S435To430, each upper bound stops 0.00001 short of the next
            ' lower bound.
            Select Case Lon
                Case -180 To -170.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 689
                    s.SubAreaCode = 689
                Case -170 To -117.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 632
                    s.SubAreaCode = 632
                Case -117 To -105.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 684
                    s.SubAreaCode = 684
                ' S435To430 runs area 692 to -86.00001. Here it stops at -94.00001, which makes
                ' room for the area 756 band that follows.
                Case -105 To -94.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 692
                    s.SubAreaCode = 692
                ' Example: Lon = -90 falls here and gives 43/756/756. In S435To430 the same
                ' longitude gives 43/692/692.
                Case -94 To -89.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 756
                    s.SubAreaCode = 756
                Case -89 To -81.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 686
                    s.SubAreaCode = 686
                Case -81 To -75.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 143
                    s.SubAreaCode = 143
                Case -75 To -72.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 144
                    s.SubAreaCode = 144
                Case -72 To -71.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 145
                    s.SubAreaCode = 145
                Case -71 To -63.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 146
                    s.SubAreaCode = 146
                Case -63 To -21.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 409
                    s.SubAreaCode = 409
                Case -21 To -16.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 410
                    s.SubAreaCode = 410
                ' This band is not in S435To430. Together with the 410 band it narrows the stretch
                ' that S435To430 gives to 410, and area 409 resumes at -6 instead of -8.
                Case -16 To -6.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 411
                    s.SubAreaCode = 411
                Case -6 To 8.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 409
                    s.SubAreaCode = 409
                Case 9 To 19.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 413
                    s.SubAreaCode = 413
                Case 20 To 31.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 430
                    s.SubAreaCode = 430
                Case 32 To 43.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 431
                    s.SubAreaCode = 431
                Case 44 To 56.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 432
                    s.SubAreaCode = 432
                Case 57 To 70.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 425
                    s.SubAreaCode = 425
                Case 71 To 83.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 429
                    s.SubAreaCode = 429
                Case 84 To 113.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 435
                    s.SubAreaCode = 435
                Case 114 To 141.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 437
                    s.SubAreaCode = 437
                Case 142 To 149.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 609
                    s.SubAreaCode = 609
                Case 150 To 159.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 610
                    s.SubAreaCode = 610
                ' Region 11 area 161 stretches to 170.99999 here, where S435To430 stops it at
                ' 168.99999. Lon = 170 therefore gives 161 here but 162 there.
                Case 160 To 170.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 161
                    s.SubAreaCode = 161
                Case 171 To 173.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 162
                    s.SubAreaCode = 162
                ' Open-ended like the matching case in S435To430, but it starts at 174 instead of
                ' 173, so Lon = 173.5 gives area 162 here. Longitudes above 180 also match.
                Case Is >= 174
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 164
                    s.SubAreaCode = 164
            End Select
        Else

            ' Apart from the bands added in the GLRegions False table, this table keeps area codes
            ' equal to the False table's codes times ten. The one-digit sub-area suffix is 1,
            ' except in the westernmost band (68902) and the area 1621 and 1622 bands, whose
            ' sub-areas are 16211 and 16221.
            Select Case Lon
                Case -180 To -168.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6890
                    s.SubAreaCode = 68902
                Case -168 To -117.00001D
                    s.SeismicRegion = 39
                    s.GeoAreaCode = 6320
                    s.SubAreaCode = 63201
                Case -117 To -105.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6840
                    s.SubAreaCode = 68401
                Case -105 To -94.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6920
                    s.SubAreaCode = 69201
                ' The four-digit form of area 756, covering the same -94..-89.00001 band as in the
                ' False branch.
                Case -94 To -89.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 7560
                    s.SubAreaCode = 75601
                Case -89 To -81.00001D
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6860
                    s.SubAreaCode = 68601
                Case -81 To -75.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1430
                    s.SubAreaCode = 14301
                Case -75 To -72.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1440
                    s.SubAreaCode = 14401
                Case -72 To -71.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1450
                    s.SubAreaCode = 14501
                Case -71 To -63.00001D
                    s.SeismicRegion = 9
                    s.GeoAreaCode = 1460
                    s.SubAreaCode = 14601
                Case -63 To -21.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4090
                    s.SubAreaCode = 40901
                Case -21 To -16.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4100
                    s.SubAreaCode = 41001
                ' The four-digit form of the area 411 band. Like the False branch, it moves the
                ' start of the second 4090 stretch to -6.
                Case -16 To -6.00001D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4110
                    s.SubAreaCode = 41101
                Case -6 To 8.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4090
                    s.SubAreaCode = 40901
                Case 9 To 19.99999D
                    s.SeismicRegion = 32
                    s.GeoAreaCode = 4130
                    s.SubAreaCode = 41301
                Case 20 To 31.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4300
                    s.SubAreaCode = 43001
                Case 32 To 43.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4310
                    s.SubAreaCode = 43101
                Case 44 To 56.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4320
                    s.SubAreaCode = 43201
                Case 57 To 70.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4250
                    s.SubAreaCode = 42501
                Case 71 To 83.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4290
                    s.SubAreaCode = 42901
                Case 84 To 113.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4350
                    s.SubAreaCode = 43501
                Case 114 To 141.99999D
                    s.SeismicRegion = 33
                    s.GeoAreaCode = 4370
                    s.SubAreaCode = 43701
                Case 142 To 149.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 6090
                    s.SubAreaCode = 60901
                Case 150 To 160.99999D
                    s.SeismicRegion = 38
                    s.GeoAreaCode = 6100
                    s.SubAreaCode = 61001
                ' Region 11 ends at 175.99999 in this table and is cut at 170 and 172. S435To430
                ' cuts its matching table at 168, 171.5 and 173.5, so the same longitude can give
                ' different codes from the two methods.
                Case 161 To 169.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1610
                    s.SubAreaCode = 16101
                ' Example: Lon = 171 gives 11/1621/16211 here. S435To430 with GLRegions True gives
                ' 11/1621/16212 for the same longitude, the same area with a different sub-area
                ' digit.
                Case 170 To 171.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1621
                    s.SubAreaCode = 16211
                ' Area 1622 appears only in this method. S435To430 uses 1625 and 1640 for this
                ' stretch.
                Case 172 To 175.99999D
                    s.SeismicRegion = 11
                    s.GeoAreaCode = 1622
                    s.SubAreaCode = 16221
                ' As in S435To430, the eastern end maps back to region 43, area 6890, sub-area
                ' 68901, while the western end uses sub-area 68902.
                Case Is >= 176
                    s.SeismicRegion = 43
                    s.GeoAreaCode = 6890
                    s.SubAreaCode = 68901
            End Select

        End If
        ' A Lon that no case matched also reaches this line, and s comes back with only whatever
        ' values RegionCodes sets when it is constructed.
        Return s
    End Function

End Class
