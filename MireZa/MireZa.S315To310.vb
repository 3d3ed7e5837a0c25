' Maps a longitude in degrees to a RegionCodes record by truncating it to five decimals and
' matching it against a fixed table of longitude bands. One function holds two parallel tables
' chosen by a Boolean flag, and each table fills the seismic region, area code and sub-area code
' of a fresh RegionCodes and returns it. Bands run upward from -180, and every longitude at or
' above 178 lands in the last band. The function reads no shared state and keeps none between
' calls, so callers need no particular call order.
Partial Public Class MireZa

#Region "scrty31/scrty32"
    ''' <summary>
    ''' Returns a new RegionCodes for longitude Lon in degrees. GLRegions picks the coding scheme: False gives
    ''' three-digit area codes, and True gives four-digit area codes with five-digit sub-area codes.
    ''' Most bands share their seismic region across both schemes, but a few bounds differ, so the
    ''' two tables cannot be edited in lockstep.
    ''' </summary>
    Private Function S315To310(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every matched band sets all three fields, so only the unmatched case leaves any field at
        ' its initial value.
        Dim t As New RegionCodes
        ' Decimal.Floor rounds toward negative infinity, so 12.345678 becomes 12.34567 and
        ' -12.345678 becomes -12.34568. With at most five decimals left, lng can never fall
        ' between one band's upper bound and the next band's lower bound. Multiplying by 100000D
        ' overflows Decimal for a Lon above roughly 7.9E23 in magnitude, which throws an
        ' OverflowException before any band is tested.
        Dim lng As Decimal = Decimal.Floor(Lon * 100000D) / 100000D '46 wf arrived dateline
        ' With GLRegions False the area and sub-area codes are always the same three-digit value.
        If GLRegions = False Then
            ' The band ranges do not overlap, so the first-match rule of Select Case never has to
            ' choose between two bands. A new band must split an existing one rather than overlap
            ' it, or the earlier Case would hide the later one.
            Select Case lng
                ' Each band runs from its lower bound up to 0.00001 below the next bound, so an
                ' exact bound such as -170 belongs to the band that starts there. lng is floored to
                ' five decimals, so a value such as -170.000005 falls in the band below the bound.
                Case -180 To -170 - 0.00001D
                    ' In this scheme the -180 band and the >= 178 band both give region 12 and
                    ' code 177, so -179.5 and 179.5 get identical codes.
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 177
                    t.SubAreaCode = 177
                ' Region 39 has its widest band here. Its upper bound is where the two schemes
                ' first part, so any edit to it must be checked against the four-digit table,
                ' whose matching band ends at -118.
                Case -170 To -119 - 0.00001D
                    t.SeismicRegion = 39
                    t.GeoAreaCode = 632
                    t.SubAreaCode = 632
                ' Region 43 covers five consecutive bands from -119 up to -77, and their codes
                ' 684, 685, 686, 683 and 687 are not in ascending order, so a code cannot be
                ' derived from a band's position.
                Case -119 To -115 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 684
                    t.SubAreaCode = 684
                Case -115 To -102 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 685
                    t.SubAreaCode = 685
                Case -102 To -97 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 686
                    t.SubAreaCode = 686
                Case -97 To -85 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 683
                    t.SubAreaCode = 683
                Case -85 To -77 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 687
                    t.SubAreaCode = 687
                ' Region 8 spans eight bands from -77 to -55. Here the split between 134 and 135
                ' is at -72, so -71.5 falls in -72 To -71.00001 and gives 135.
                Case -77 To -72 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 134
                    t.SubAreaCode = 134
                Case -72 To -71 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 135
                    t.SubAreaCode = 135
                Case -71 To -70 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 127
                    t.SubAreaCode = 127
                Case -70 To -67 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 137
                    t.SubAreaCode = 137
                Case -67 To -66 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 138
                    t.SubAreaCode = 138
                Case -66 To -62 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 141
                    t.SubAreaCode = 141
                Case -62 To -58 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 133
                    t.SubAreaCode = 133
                Case -58 To -55 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 142
                    t.SubAreaCode = 142
                Case -55 To -50 - 0.00001D
                    t.SeismicRegion = 35
                    t.GeoAreaCode = 528
                    t.SubAreaCode = 528
                ' Code 409 appears for two separate bands, -50 to -18 and -9 to 15, with 410
                ' between them, so one code does not mean one contiguous range. For example, -30
                ' and 0 both give 409 while -10 gives 410.
                Case -50 To -18 - 0.00001D
                    t.SeismicRegion = 32
                    t.GeoAreaCode = 409
                    t.SubAreaCode = 409
                Case -18 To -9 - 0.00001D
                    t.SeismicRegion = 32
                    t.GeoAreaCode = 410
                    t.SubAreaCode = 410
                Case -9 To 15 - 0.00001D
                    t.SeismicRegion = 32
                    t.GeoAreaCode = 409
                    t.SubAreaCode = 409
                ' 587 likewise repeats on both sides of 584: 16 and 33 give 587, while 20 gives
                ' 584.
                Case 15 To 17 - 0.00001D
                    t.SeismicRegion = 37
                    t.GeoAreaCode = 587
                    t.SubAreaCode = 587
                Case 17 To 31 - 0.00001D
                    t.SeismicRegion = 37
                    t.GeoAreaCode = 584
                    t.SubAreaCode = 584
                Case 31 To 35 - 0.00001D
                    t.SeismicRegion = 37
                    t.GeoAreaCode = 587
                    t.SubAreaCode = 587
                ' 425 repeats on both sides of 428: 40 and 70 give 425, while 58 gives 428.
                Case 35 To 56 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 425
                    t.SubAreaCode = 425
                Case 56 To 61 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 428
                    t.SubAreaCode = 428
                Case 61 To 74 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 425
                    t.SubAreaCode = 425
                Case 74 To 79 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 429
                    t.SubAreaCode = 429
                ' This is the last band with region 33. Region 38 takes over at 105 and holds
                ' until 173.
                Case 79 To 105 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 434
                    t.SubAreaCode = 434
                Case 105 To 114 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 589
                    t.SubAreaCode = 589
                Case 114 To 129 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 590
                    t.SubAreaCode = 590
                Case 129 To 135 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 600
                    t.SubAreaCode = 600
                Case 135 To 141 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 592
                    t.SubAreaCode = 592
                Case 141 To 152 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 601
                    t.SubAreaCode = 601
                Case 152 To 155 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 604
                    t.SubAreaCode = 604
                Case 155 To 165 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 605
                    t.SubAreaCode = 605
                Case 165 To 173 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 607
                    t.SubAreaCode = 607
                ' Region 12 returns at 173, so the bands at both ends of the longitude range share
                ' the region that the table starts with at -180.
                Case 173 To 178 - 0.00001D
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 176
                    t.SubAreaCode = 176
                ' Is >= 178 has no upper bound, so a longitude above 180, such as 185, also gives
                ' region 12 and 177. Anything below -180 reaches Case Else instead. For example,
                ' -180.000001 floors to -180.00001.
                Case Is >= 178
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 177
                    t.SubAreaCode = 177
                ' This branch is reached below -180. It assigns nothing, so the returned RegionCodes is
                ' exactly as New created it.
                Case Else
            End Select
        Else
            ' In this scheme GeoAreaCode is mostly the three-digit code times ten, and SubAreaCode
            ' appends a 1 to it, so 632 becomes 6320 and 63201. The bands near the dateline break
            ' that pattern, and band bounds differ from the other table at -174, -118 and -73.
            Select Case lng
                ' The other scheme's single -180 to -170 band is split here at -174. So -175 gives
                ' 1770 and 17701, while -172 gives 1792 and 17921, a code not formed from 177.
                Case -180 To -174 - 0.00001D
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 1770
                    t.SubAreaCode = 17701
                Case -174 To -170 - 0.00001D
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 1792
                    t.SubAreaCode = 17921
                ' This band ends at -118 here but at -119 in the other scheme. So -118.5 gives
                ' region 39 here but region 43 with GLRegions False.
                Case -170 To -118 - 0.00001D
                    t.SeismicRegion = 39
                    t.GeoAreaCode = 6320
                    t.SubAreaCode = 63201
                ' This band covers only -118 to -115.00001, one degree narrower than its 684
                ' counterpart in the other table.
                Case -118 To -115 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 6840
                    t.SubAreaCode = 68401
                Case -115 To -102 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 6850
                    t.SubAreaCode = 68501
                Case -102 To -97 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 6860
                    t.SubAreaCode = 68601
                Case -97 To -85 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 6830
                    t.SubAreaCode = 68301
                Case -85 To -77 - 0.00001D
                    t.SeismicRegion = 43
                    t.GeoAreaCode = 6870
                    t.SubAreaCode = 68701
                ' This band ends at -73 here but at -72 in the other scheme. So -72.5 gives 1350
                ' here but 134 with GLRegions False.
                Case -77 To -73 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1340
                    t.SubAreaCode = 13401
                ' This band starts one degree lower than its counterpart: 1350 covers -73 to
                ' -71.00001, whereas 135 covers only -72 to -71.00001.
                Case -73 To -71 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1350
                    t.SubAreaCode = 13501
                Case -71 To -70 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1270
                    t.SubAreaCode = 12701
                Case -70 To -67 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1370
                    t.SubAreaCode = 13701
                Case -67 To -66 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1380
                    t.SubAreaCode = 13801
                Case -66 To -62 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1410
                    t.SubAreaCode = 14101
                Case -62 To -58 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1330
                    t.SubAreaCode = 13301
                Case -58 To -55 - 0.00001D
                    t.SeismicRegion = 8
                    t.GeoAreaCode = 1420
                    t.SubAreaCode = 14201
                Case -55 To -50 - 0.00001D
                    t.SeismicRegion = 35
                    t.GeoAreaCode = 5280
                    t.SubAreaCode = 52801
                ' 4090 and 40901 repeat for -9 to 15 below, matching the split of 409 around 410
                ' in the other table.
                Case -50 To -18 - 0.00001D
                    t.SeismicRegion = 32
                    t.GeoAreaCode = 4090
                    t.SubAreaCode = 40901
                Case -18 To -9 - 0.00001D
                    t.SeismicRegion = 32
                    t.GeoAreaCode = 4100
                    t.SubAreaCode = 41001
                Case -9 To 15 - 0.00001D
                    t.SeismicRegion = 32
                    t.GeoAreaCode = 4090
                    t.SubAreaCode = 40901
                Case 15 To 17 - 0.00001D
                    t.SeismicRegion = 37
                    t.GeoAreaCode = 5870
                    t.SubAreaCode = 58701
                Case 17 To 31 - 0.00001D
                    t.SeismicRegion = 37
                    t.GeoAreaCode = 5840
                    t.SubAreaCode = 58401
                Case 31 To 35 - 0.00001D
                    t.SeismicRegion = 37
                    t.GeoAreaCode = 5870
                    t.SubAreaCode = 58701
                Case 35 To 56 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 4250
                    t.SubAreaCode = 42501
                Case 56 To 61 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 4280
                    t.SubAreaCode = 42801
                Case 61 To 74 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 4250
                    t.SubAreaCode = 42501
                Case 74 To 79 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 4290
                    t.SubAreaCode = 42901
                Case 79 To 105 - 0.00001D
                    t.SeismicRegion = 33
                    t.GeoAreaCode = 4340
                    t.SubAreaCode = 43401
                Case 105 To 114 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 5890
                    t.SubAreaCode = 58901
                Case 114 To 129 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 5900
                    t.SubAreaCode = 59001
                Case 129 To 135 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 6000
                    t.SubAreaCode = 60001
                Case 135 To 141 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 5920
                    t.SubAreaCode = 59201
                Case 141 To 152 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 6010
                    t.SubAreaCode = 60101
                Case 152 To 155 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 6040
                    t.SubAreaCode = 60401
                Case 155 To 165 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 6050
                    t.SubAreaCode = 60501
                Case 165 To 173 - 0.00001D
                    t.SeismicRegion = 38
                    t.GeoAreaCode = 6070
                    t.SubAreaCode = 60701
                ' Region 12 resumes at 173 with 1760, the four-digit form of 176.
                Case 173 To 178 - 0.00001D
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 1760
                    t.SubAreaCode = 17601
                ' The open upper band gives 1791 and 17911, not the 1770 used at -180. So, unlike
                ' the three-digit scheme, the two ends of the range get different area codes:
                ' 179.5 gives 1791 while -179.5 gives 1770.
                Case Is >= 178
                    t.SeismicRegion = 12
                    t.GeoAreaCode = 1791
                    t.SubAreaCode = 17911
                ' As in the other scheme, an unmatched longitude returns the RegionCodes untouched.
                Case Else
            End Select
        End If
        ' Both branches fill the same RegionCodes created at the top, and each call gets its own
        ' instance.
        Return t
    End Function


#End Region


End Class
