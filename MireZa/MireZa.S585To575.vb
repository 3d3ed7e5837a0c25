Option Explicit On

Imports System.Reflection.Assembly


Partial Public Class MireZa

#Region "Private Methods"

    ''' <summary>
    ''' Maps a longitude within this latitude strip to seismic region, area and sub-area codes. When
    ''' GLRegions is True it returns extended codes, and when False it returns short codes. Both branches
    ''' use the same band edges and seismic regions, so any change to a band must be made in both.
    ''' </summary>
    Private Function S585To580(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every call starts from a new RegionCodes, and each case below assigns SeismicRegion,
        ' GeoAreaCode and SubAreaCode together, so a matched result never mixes values from two
        ' bands or from the two tables.
        Dim retVal As New RegionCodes

        ' Each extended code is derived from its short code. The area code is the short code times
        ' 10, and the sub-area code is that value times 10 plus 1. For example, 690 gives 6900 and
        ' 69001.
        If GLRegions Then

            ' Lon is Decimal, so comparisons against these Decimal literals are exact, with no
            ' binary rounding at the band edges.
            Select Case Lon
                ' Each band starts at a whole degree and ends 0.00001 below the next band's start,
                ' so a boundary such as -170 belongs to the band to its east. Select Case stops at
                ' the first matching case, so overlapping bands would send a longitude to the
                ' earlier one. A longitude below -180 matches no case, and the RegionCodes is returned
                ' without any code set here.
                Case -180 To -170.00001D
                    ' The western edge is inclusive, so a Lon of exactly -180 lands here and gets
                    ' region 43, area 6900 and sub-area 69001.
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6900
                    retVal.SubAreaCode = 69001
                ' In this strip the region 39 band stops just below -160. A Lon of -165 gives 39,
                ' 6320 and 63201, while -160 itself falls through to the 6910 band below.
                Case -170 To -160.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6320
                    retVal.SubAreaCode = 63201
                ' This is the widest region 43 band, 33 degrees across. A Lon of -140 gives 6910
                ' and 69101.
                Case -160 To -127.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6910
                    retVal.SubAreaCode = 69101
                ' A Lon of -120 gives 6840 and 68401, while -117 moves on to 6920 because that
                ' whole degree starts the next band.
                Case -127 To -117.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6840
                    retVal.SubAreaCode = 68401
                Case -117 To -73.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6920
                    retVal.SubAreaCode = 69201
                ' The region changes from 43 to 10 at -73. A Lon of -73 gives 1490 and 14901,
                ' while -73.5 still gives 6920 from the band above.
                Case -73 To -59.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1490
                    retVal.SubAreaCode = 14901
                Case -59 To -31.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1500
                    retVal.SubAreaCode = 15001
                Case -31 To -22.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1530
                    retVal.SubAreaCode = 15301
                ' Here one band covers -22 to -7 with area 7320, and there is no separate band for
                ' -22 to -18. A Lon of -20 gives 7320 in this strip but 1560 in S580To575.
                Case -22 To -7.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 7320
                    retVal.SubAreaCode = 73201
                ' Region 32 begins at -7 and runs to just below 20, across areas 4100, 4120 and
                ' 4130.
                Case -7 To -2.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4100
                    retVal.SubAreaCode = 41001
                ' This band straddles the prime meridian, so 0 and a small negative value such as
                ' -1.5 both give 4120 and 41201.
                Case -2 To 8.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4120
                    retVal.SubAreaCode = 41201
                Case 9 To 19.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4130
                    retVal.SubAreaCode = 41301
                ' Region 33 begins at 20 and holds every band from here up to just below 135.
                Case 20 To 31.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4300
                    retVal.SubAreaCode = 43001
                ' Area 4250 also covers 86 to 114 further down, with area 4360 between the two.
                ' One area code can therefore occupy more than one band.
                Case 32 To 70.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                ' A Lon of 80 gives 4360 and 43601, while 86 returns to 4250 and 42501, the same
                ' codes that 50 gets.
                Case 71 To 85.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4360
                    retVal.SubAreaCode = 43601
                Case 86 To 113.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                ' Area 4370 closes region 33. A Lon of 134.99999 still gives 4370, and 135 moves
                ' to region 45.
                Case 114 To 134.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4370
                    retVal.SubAreaCode = 43701
                ' Region 45 holds a single band in this strip, 135 to just below 155, with area
                ' 7010.
                Case 135 To 154.99999D
                    retVal.SeismicRegion = 45
                    retVal.GeoAreaCode = 7010
                    retVal.SubAreaCode = 70101
                ' Region 11 spans two bands with different areas. A Lon of 160 gives 1670 and
                ' 16701, while 164 gives 1680 and 16801.
                Case 155 To 163.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1670
                    retVal.SubAreaCode = 16701
                ' This case is open-ended, so every value from 164 upward, including anything past
                ' 180, falls in this band.
                Case Is >= 164
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1680
                    retVal.SubAreaCode = 16801
            End Select

        Else

            ' In short codes the sub-area code always equals the area code.
            Select Case Lon
                ' The short table repeats the band edges above in the same order. For example,
                ' -180 gives 690 in both GeoAreaCode and SubAreaCode, the short form of 6900 and
                ' 69001.
                Case -180 To -170.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 690
                    retVal.SubAreaCode = 690
                ' The -160 edge here must match the one in the extended table. A Lon of -165 gives
                ' region 39 and 632 in both code fields.
                Case -170 To -160.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 632
                    retVal.SubAreaCode = 632
                Case -160 To -127.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 691
                    retVal.SubAreaCode = 691
                Case -127 To -117.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 684
                    retVal.SubAreaCode = 684
                Case -117 To -73.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 692
                    retVal.SubAreaCode = 692
                Case -73 To -59.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 149
                    retVal.SubAreaCode = 149
                Case -59 To -31.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 150
                    retVal.SubAreaCode = 150
                Case -31 To -22.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 153
                    retVal.SubAreaCode = 153
                ' As in the extended branch, 732 spans -22 to -7 in this strip, so a Lon of -20
                ' gives 732.
                Case -22 To -7.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 732
                    retVal.SubAreaCode = 732
                Case -7 To -2.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 410
                    retVal.SubAreaCode = 410
                Case -2 To 8.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 412
                    retVal.SubAreaCode = 412
                Case 9 To 19.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 413
                    retVal.SubAreaCode = 413
                Case 20 To 31.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 430
                    retVal.SubAreaCode = 430
                ' Code 425 appears again at 86 to 114, matching the way 4250 is split in the
                ' extended table.
                Case 32 To 70.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 71 To 85.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 436
                    retVal.SubAreaCode = 436
                Case 86 To 113.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 114 To 134.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 437
                    retVal.SubAreaCode = 437
                Case 135 To 154.99999D
                    retVal.SeismicRegion = 45
                    retVal.GeoAreaCode = 701
                    retVal.SubAreaCode = 701
                Case 155 To 163.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 167
                    retVal.SubAreaCode = 167
                ' Like its extended counterpart, this last case has no upper limit, so a Lon of
                ' 200 would also give region 11 and 168.
                Case Is >= 164
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 168
                    retVal.SubAreaCode = 168
            End Select

        End If

        ' Only one of the two Select Case blocks ran. retVal therefore holds codes from one table
        ' only, or whatever New RegionCodes left in its fields when Lon is below -180.
        Return retVal
    End Function
    ''' <summary>
    ''' This follows the same layout as S585To580, with two differences. The region 39 band reaches
    ''' east to -157 instead of -160. The range -22 to -18 is split out as area 1560 (short 156)
    ''' ahead of area 7320 (short 732). All other bands and codes match that table.
    ''' </summary>
    Private Function S580To575(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in S585To580, the result starts new and is filled by at most one case of one table.
        Dim retVal As New RegionCodes
        ' True takes the extended codes, the same branch order that S585To580 uses. A given Lon
        ' falls in the same band in both branches.
        If GLRegions Then
            Select Case Lon
                Case -180 To -170.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6900
                    retVal.SubAreaCode = 69001
                ' This band and the next meet at -157, so both bounds have to move together.
                ' Otherwise a longitude lands in no band, or in whichever band comes first.
                Case -170 To -157.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6320
                    retVal.SubAreaCode = 63201
                ' Here -157 starts the 6910 band. A Lon of -158 gives 6320 in this strip but 6910
                ' in S585To580, and -157 gives 6910 in both.
                Case -157 To -127.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6910
                    retVal.SubAreaCode = 69101
                ' The 6840/6920 edge stays at -117 in this strip. It moves to -113 only in
                ' S570To565.
                Case -127 To -117.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6840
                    retVal.SubAreaCode = 68401
                Case -117 To -73.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6920
                    retVal.SubAreaCode = 69201
                Case -73 To -59.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1490
                    retVal.SubAreaCode = 14901
                ' Area 1500 still runs unbroken from -59 to -31 in this strip. The split at -40,
                ' with 1510 to the east, appears only in S570To565.
                Case -59 To -31.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1500
                    retVal.SubAreaCode = 15001
                Case -31 To -22.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1530
                    retVal.SubAreaCode = 15301
                ' This band exists only in this strip. It shortens the following 7320 band so that
                ' it starts at -18, which keeps the two adjacent.
                Case -22 To -18.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1560
                    retVal.SubAreaCode = 15601
                ' Here -18 begins the 7320 band, so -18 gives 7320 and 73201, while -18.5 gives
                ' 1560 from the band above.
                Case -18 To -7.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 7320
                    retVal.SubAreaCode = 73201
                Case -7 To -2.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4100
                    retVal.SubAreaCode = 41001
                Case -2 To 8.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4120
                    retVal.SubAreaCode = 41201
                Case 9 To 19.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4130
                    retVal.SubAreaCode = 41301
                Case 20 To 31.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4300
                    retVal.SubAreaCode = 43001
                Case 32 To 70.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                ' The 4360 band ends below 86 here, as in S585To580. S570To565 ends it at 83, so a
                ' Lon of 84 gives 4360 here and 4250 there.
                Case 71 To 85.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4360
                    retVal.SubAreaCode = 43601
                Case 86 To 113.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501
                Case 114 To 134.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4370
                    retVal.SubAreaCode = 43701
                Case 135 To 154.99999D
                    retVal.SeismicRegion = 45
                    retVal.GeoAreaCode = 7010
                    retVal.SubAreaCode = 70101
                Case 155 To 163.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1670
                    retVal.SubAreaCode = 16701
                Case Is >= 164
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1680
                    retVal.SubAreaCode = 16801
            End Select

        Else
            ' The short-code branch mirrors the extended one above, including the extra 156 band
            ' and the -157 edge.
            Select Case Lon
                ' The short table also starts at -180. A Lon of -175 gives region 43 and 690 in
                ' both code fields.
                Case -180 To -170.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 690
                    retVal.SubAreaCode = 690
                Case -170 To -157.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 632
                    retVal.SubAreaCode = 632
                Case -157 To -127.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 691
                    retVal.SubAreaCode = 691
                Case -127 To -117.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 684
                    retVal.SubAreaCode = 684
                Case -117 To -73.00001D
                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 692
                    retVal.SubAreaCode = 692
                Case -73 To -59.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 149
                    retVal.SubAreaCode = 149
                Case -59 To -31.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 150
                    retVal.SubAreaCode = 150
                Case -31 To -22.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 153
                    retVal.SubAreaCode = 153
                ' A Lon of -20 gives 156 in both fields, the short form of 1560 and 15601.
                Case -22 To -18.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 156
                    retVal.SubAreaCode = 156
                ' A Lon of -10 gives 732 here. -18 is the first value to reach this band, and
                ' anything from -22 up to just below -18 stays at 156.
                Case -18 To -7.00001D
                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 732
                    retVal.SubAreaCode = 732
                Case -7 To -2.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 410
                    retVal.SubAreaCode = 410
                Case -2 To 8.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 412
                    retVal.SubAreaCode = 412
                Case 9 To 19.99999D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 413
                    retVal.SubAreaCode = 413
                Case 20 To 31.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 430
                    retVal.SubAreaCode = 430
                Case 32 To 70.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                ' A Lon of 80 gives 436, and 90 gives 425 from the band that follows.
                Case 71 To 85.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 436
                    retVal.SubAreaCode = 436
                Case 86 To 113.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425
                Case 114 To 134.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 437
                    retVal.SubAreaCode = 437
                Case 135 To 154.99999D
                    retVal.SeismicRegion = 45
                    retVal.GeoAreaCode = 701
                    retVal.SubAreaCode = 701
                Case 155 To 163.99999D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 167
                    retVal.SubAreaCode = 167
                ' This case is open-ended as well, so 180 and anything larger give region 11 and
                ' 168.
                Case Is >= 164
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 168
                    retVal.SubAreaCode = 168
            End Select
        End If

        ' The caller gets codes from one table only, chosen by GLRegions. The same Lon gives
        ' matching bands in both: -20 yields 156 and 156, or 1560 and 15601.
        Return retVal

    End Function

#End Region

End Class
