' Assigns a seismic region, a geographic area code and a sub-area code to a longitude, with one
' function per latitude band. Each function truncates Lon to five decimal places and then matches
' it against a fixed run of longitude ranges. It has two parallel tables chosen by GLRegions, and
' both tables share the same range boundaries and seismic regions. The functions share no state.
' Each call builds and returns a new RegionCodes, so callers can call them in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in this latitude band to a seismic region, an area code and a sub-area
    ''' code. When GLRegions is False, GeoAreaCode and SubAreaCode are the same three-digit code. When GLRegions
    ''' is True, the same band gives GeoAreaCode as that code times ten and SubAreaCode as the code
    ''' times one hundred plus one. For example, 690 becomes 6900 and 69001. SeismicRegion is the
    ''' same under both schemes.
    ''' </summary>
    Private Function S605To600(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A Lon below -180 matches no Case, so the fields stay as this freshly created RegionCodes holds
        ' them.
        Dim RRSRV As New RegionCodes
        ' Decimal.Floor rounds toward negative infinity, so this keeps five decimals and drops the
        ' rest, which closes the gaps between Case bounds such as 19.99999 and 20. For example,
        ' 19.999995 becomes 19.99999 and lands in the -5 To 19.99999 row, and -170.000004 becomes
        ' -170.00001 and gives 690. Without this step such values would match no Case. A Lon whose
        ' magnitude is above about 7.9E+23 makes the multiply throw OverflowException.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' Both branches list identical longitude boundaries in the same order, so moving a
        ' boundary in one table means making the same change in the other.
        If GLRegions = False Then
            Select Case Lon
                ' VB Case ranges include both ends, so exactly -180 lands here and exactly -170
                ' falls to the next row.
                Case -180 To -170.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 690
                    RRSRV.SubAreaCode = 690
                Case -170 To -148.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 691
                    RRSRV.SubAreaCode = 691
                Case -148 To -73.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 692
                    RRSRV.SubAreaCode = 692
                ' At -73 the seismic region changes from 43 to 10. The codes in this stretch are
                ' not in ascending order by longitude: 149, 154, 150, 153, 732, 156.
                Case -73 To -59.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 149
                    RRSRV.SubAreaCode = 149
                Case -59 To -52.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 154
                    RRSRV.SubAreaCode = 154
                Case -52 To -31.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 150
                    RRSRV.SubAreaCode = 150
                Case -31 To -22.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 153
                    RRSRV.SubAreaCode = 153
                Case -22 To -15.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 732
                    RRSRV.SubAreaCode = 732
                Case -15 To -5.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 156
                    RRSRV.SubAreaCode = 156
                ' This row spans zero, so any input from -5 through 19.99999 gives region 32 and
                ' code 414.
                Case -5 To 19.99999D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 414
                    RRSRV.SubAreaCode = 414
                ' Code 425 appears again for 86 To 113.99999, with 436 between the two rows, so
                ' one GeoAreaCode can stand for two separate longitude ranges.
                Case 20 To 70.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 425
                    RRSRV.SubAreaCode = 425
                Case 71 To 85.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 436
                    RRSRV.SubAreaCode = 436
                Case 86 To 113.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 425
                    RRSRV.SubAreaCode = 425
                Case 114 To 134.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 437
                    RRSRV.SubAreaCode = 437
                Case 135 To 154.99999D
                    RRSRV.SeismicRegion = 45
                    RRSRV.GeoAreaCode = 701
                    RRSRV.SubAreaCode = 701
                Case 155 To 163.99999D
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 167
                    RRSRV.SubAreaCode = 167
                ' This row has no upper limit, so any value above 180 also gets region 11 and code
                ' 168. Only the lower end, below -180, is left unmatched.
                Case Is >= 164
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 168
                    RRSRV.SubAreaCode = 168
            End Select
        Else

            ' Each row here has the same range and SeismicRegion as the row in the same position
            ' in the first table. Only the two codes are scaled.
            Select Case Lon
                Case -180 To -170.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6900
                    RRSRV.SubAreaCode = 69001
                Case -170 To -148.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6910
                    RRSRV.SubAreaCode = 69101
                Case -148 To -73.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6920
                    RRSRV.SubAreaCode = 69201
                Case -73 To -59.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1490
                    RRSRV.SubAreaCode = 14901
                Case -59 To -52.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1540
                    RRSRV.SubAreaCode = 15401
                Case -52 To -31.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1500
                    RRSRV.SubAreaCode = 15001
                Case -31 To -22.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1530
                    RRSRV.SubAreaCode = 15301
                Case -22 To -15.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 7320
                    RRSRV.SubAreaCode = 73201
                Case -15 To -5.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1560
                    RRSRV.SubAreaCode = 15601
                Case -5 To 19.99999D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 4140
                    RRSRV.SubAreaCode = 41401
                Case 20 To 70.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4250
                    RRSRV.SubAreaCode = 42501
                Case 71 To 85.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4360
                    RRSRV.SubAreaCode = 43601
                Case 86 To 113.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4250
                    RRSRV.SubAreaCode = 42501
                Case 114 To 134.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4370
                    RRSRV.SubAreaCode = 43701
                Case 135 To 154.99999D
                    RRSRV.SeismicRegion = 45
                    RRSRV.GeoAreaCode = 7010
                    RRSRV.SubAreaCode = 70101
                Case 155 To 163.99999D
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 1670
                    RRSRV.SubAreaCode = 16701
                Case Is >= 164
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 1680
                    RRSRV.SubAreaCode = 16801
            End Select
        End If
        ' Under either scheme a non-matching Lon returns the default fields of a new RegionCodes.
        Return RRSRV
    End Function
    ''' <summary>
    ''' Uses the same truncation, the same two-table layout and the same scaling rule as S605To600:
    ''' for example, 632 becomes 6320 and 63201. Only the boundaries and codes of this band differ.
    ''' For Lon = -120.5 the value stays -120.5 after truncation and matches -127 To -117.00001,
    ''' which gives region 43 and 684, or 6840 and 68401 when GLRegions is True. A Lon below -180
    ''' matches no Case and returns the default fields.
    ''' </summary>
    Private Function S600To595(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim RRSRV As New RegionCodes
        ' Same five-decimal truncation toward negative infinity as in S605To600, so that a value
        ' between a row's upper bound and the next row's lower bound lands in the lower row.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -170.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 690
                    RRSRV.SubAreaCode = 690
                ' This is the only row in either function that gives seismic region 39.
                Case -170 To -160.00001D
                    RRSRV.SeismicRegion = 39
                    RRSRV.GeoAreaCode = 632
                    RRSRV.SubAreaCode = 632
                ' The -160 to -73 span is split three ways here into 691, 684 and 692. In
                ' S605To600, 691 ends at -148 and 692 runs from -148.
                Case -160 To -127.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 691
                    RRSRV.SubAreaCode = 691
                Case -127 To -117.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 684
                    RRSRV.SubAreaCode = 684
                Case -117 To -73.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 692
                    RRSRV.SubAreaCode = 692
                Case -73 To -59.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 149
                    RRSRV.SubAreaCode = 149
                ' This single row covers what S605To600 splits into 154 and 150, so code 154 is
                ' never returned for this band.
                Case -59 To -31.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 150
                    RRSRV.SubAreaCode = 150
                Case -31 To -22.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 153
                    RRSRV.SubAreaCode = 153
                ' Code 732 runs on to -7.00001 here, and region 32 begins at -7 rather than at -5
                ' as in S605To600.
                Case -22 To -7.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 732
                    RRSRV.SubAreaCode = 732
                Case -7 To -2.00001D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 410
                    RRSRV.SubAreaCode = 410
                ' -2 To 8.99999 and 9 To 19.99999 split what the other band gives as one 414 row.
                Case -2 To 8.99999D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 412
                    RRSRV.SubAreaCode = 412
                Case 9 To 19.99999D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 413
                    RRSRV.SubAreaCode = 413
                ' 20 To 31.99999 gives 430 before 425 takes over at 32. As in S605To600, 425
                ' returns again for 86 To 113.99999.
                Case 20 To 31.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 430
                    RRSRV.SubAreaCode = 430
                Case 32 To 70.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 425
                    RRSRV.SubAreaCode = 425
                Case 71 To 85.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 436
                    RRSRV.SubAreaCode = 436
                Case 86 To 113.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 425
                    RRSRV.SubAreaCode = 425
                Case 114 To 134.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 437
                    RRSRV.SubAreaCode = 437
                Case 135 To 154.99999D
                    RRSRV.SeismicRegion = 45
                    RRSRV.GeoAreaCode = 701
                    RRSRV.SubAreaCode = 701
                Case 155 To 163.99999D
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 167
                    RRSRV.SubAreaCode = 167
                ' The open-ended row, so input above 180 is accepted with no check and gets region
                ' 11 and code 168.
                Case Is >= 164
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 168
                    RRSRV.SubAreaCode = 168
            End Select
        Else

            ' Mirrors the first table row for row, with each GeoAreaCode times ten and each
            ' SubAreaCode times one hundred plus one. For example, 410 becomes 4100 and 41001.
            Select Case Lon
                Case -180 To -170.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6900
                    RRSRV.SubAreaCode = 69001
                Case -170 To -160.00001D
                    RRSRV.SeismicRegion = 39
                    RRSRV.GeoAreaCode = 6320
                    RRSRV.SubAreaCode = 63201
                Case -160 To -127.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6910
                    RRSRV.SubAreaCode = 69101
                Case -127 To -117.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6840
                    RRSRV.SubAreaCode = 68401
                Case -117 To -73.00001D
                    RRSRV.SeismicRegion = 43
                    RRSRV.GeoAreaCode = 6920
                    RRSRV.SubAreaCode = 69201
                Case -73 To -59.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1490
                    RRSRV.SubAreaCode = 14901
                Case -59 To -31.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1500
                    RRSRV.SubAreaCode = 15001
                Case -31 To -22.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 1530
                    RRSRV.SubAreaCode = 15301
                Case -22 To -7.00001D
                    RRSRV.SeismicRegion = 10
                    RRSRV.GeoAreaCode = 7320
                    RRSRV.SubAreaCode = 73201
                Case -7 To -2.00001D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 4100
                    RRSRV.SubAreaCode = 41001
                Case -2 To 8.99999D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 4120
                    RRSRV.SubAreaCode = 41201
                Case 9 To 19.99999D
                    RRSRV.SeismicRegion = 32
                    RRSRV.GeoAreaCode = 4130
                    RRSRV.SubAreaCode = 41301
                Case 20 To 31.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4300
                    RRSRV.SubAreaCode = 43001
                Case 32 To 70.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4250
                    RRSRV.SubAreaCode = 42501
                Case 71 To 85.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4360
                    RRSRV.SubAreaCode = 43601
                Case 86 To 113.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4250
                    RRSRV.SubAreaCode = 42501
                Case 114 To 134.99999D
                    RRSRV.SeismicRegion = 33
                    RRSRV.GeoAreaCode = 4370
                    RRSRV.SubAreaCode = 43701
                Case 135 To 154.99999D
                    RRSRV.SeismicRegion = 45
                    RRSRV.GeoAreaCode = 7010
                    RRSRV.SubAreaCode = 70101
                Case 155 To 163.99999D
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 1670
                    RRSRV.SubAreaCode = 16701
                Case Is >= 164
                    RRSRV.SeismicRegion = 11
                    RRSRV.GeoAreaCode = 1680
                    RRSRV.SubAreaCode = 16801
            End Select
        End If
        ' The caller cannot tell a no-match result from a match by checking for Nothing. It can
        ' only check the RegionCodes fields against their default values.
        Return RRSRV
    End Function
End Class
