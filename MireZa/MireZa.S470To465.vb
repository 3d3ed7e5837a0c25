' Converts a longitude into a RegionCodes value. It truncates the longitude to five decimal
' places, then matches it against one of two fixed tables of contiguous longitude bands, with
' GLRegions choosing the table. Each band sets SeismicRegion, GeoAreaCode and SubAreaCode
' together. The method reads no fields and keeps no state, so calls may come in any order and the
' result depends only on the two arguments.
Partial Public Class MireZa

#Region "Methods"
    ''' <summary>
    ''' Maps a longitude to its seismic region and area codes. When GLRegions is False the plain codes are
    ''' used; otherwise the extended ones are. A longitude that matches no band, such as anything
    ''' below -180, returns the object with its defaults.
    ''' </summary>
    Private Function S470To465(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Fields are only set inside a matching Case, so an unmatched longitude keeps whatever
        ' defaults RegionCodes gives.
        Dim result As New RegionCodes
        ' Bounds are given to five decimals, so round down to that step before matching.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' In each table, a band's upper bound is the next band's lower bound minus 0.00001, and To
        ' is inclusive at both ends. After truncation, every longitude from -180 upward therefore
        ' falls in exactly one band. Example: 8.999995 truncates to 8.99999 and lands in the -6
        ' band; untruncated, it would sit between 8.99999 and 9 and match nothing. A Decimal too
        ' large to multiply by 100000 makes the truncation throw OverflowException before either
        ' table is reached.
        If Not GLRegions Then
            ' In the plain table, GeoAreaCode and SubAreaCode are always set to the same number.
            Select Case Lon '2.15.54
                ' Example: -170 itself belongs to the next band. Math.Floor rounds toward negative
                ' infinity, so -170.000005 becomes -170.00001 and stays in this band.
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690
                Case -170 To -117.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -117 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -105 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692
                Case -83 To -76.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 143
                    result.SubAreaCode = 143
                Case -76 To -72.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 144
                    result.SubAreaCode = 144
                Case -72 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 145
                    result.SubAreaCode = 145
                Case -71 To -66.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 146
                    result.SubAreaCode = 146
                ' This band and the -6 To 8.99999 band are disjoint yet give identical codes
                ' (region 32, area 409), so a code does not identify a single longitude span.
                Case -66 To -24.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -24 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 152
                    result.SubAreaCode = 152
                Case -22 To -6.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -6 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430
                Case 32 To 43.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 431
                    result.SubAreaCode = 431
                Case 44 To 56.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 432
                    result.SubAreaCode = 432
                Case 57 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 433
                    result.SubAreaCode = 433
                Case 76 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 84 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 435
                    result.SubAreaCode = 435
                Case 114 To 141.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437
                Case 142 To 149.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 700
                    result.SubAreaCode = 700
                Case 150 To 161.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 165
                    result.SubAreaCode = 165
                Case 162 To 167.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 161
                    result.SubAreaCode = 161
                Case 168 To 169.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 162
                    result.SubAreaCode = 162
                Case 170 To 176.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 164
                    result.SubAreaCode = 164
                ' This band has no upper bound, so any longitude of 177 or more, including values
                ' past 180, gets region 11 and area 168.
                Case Is >= 177
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168
            End Select
        Else
            ' In the extended table, GeoAreaCode is four digits and SubAreaCode is five, mostly
            ' the geo code followed by 1. Several band edges differ from the plain table, so the
            ' two tables can disagree even on seismic region. Example: -25 gives region 32 and
            ' area 409 when plain, but region 10 and area 1520 when extended.
            Select Case Lon '2.15.54
                Case -180 To -170.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001
                Case -170 To -117.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -117 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -105 To -83.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201
                Case -83 To -76.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1430
                    result.SubAreaCode = 14301
                ' The edge here is -73 rather than the plain table's -72. So -72.5 maps to area
                ' 1450 when extended but to 144 when plain.
                Case -76 To -73.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1440
                    result.SubAreaCode = 14401
                Case -73 To -71.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1450
                    result.SubAreaCode = 14501
                Case -71 To -66.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1460
                    result.SubAreaCode = 14601
                Case -66 To -28.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -28 To -22.00001D
                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1520
                    result.SubAreaCode = 15201
                ' This band ends at -2 rather than the plain table's -6. So -4 gives area 4100
                ' when extended but 409 when plain.
                Case -22 To -2.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -2 To 8.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 9 To 19.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301
                Case 20 To 31.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001
                Case 32 To 43.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4310
                    result.SubAreaCode = 43101
                Case 44 To 56.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4320
                    result.SubAreaCode = 43201
                Case 57 To 62.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 63 To 75.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4330
                    result.SubAreaCode = 43301
                Case 76 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 84 To 113.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4350
                    result.SubAreaCode = 43501
                Case 114 To 141.99999D
                    result.SeismicRegion = 33
                    ' Most extended geo codes equal the plain code times ten, but this band gives
                    ' 7420 where the plain table gives 437. Neither code can therefore be computed
                    ' from the other.
                    result.GeoAreaCode = 7420
                    result.SubAreaCode = 74201
                Case 142 To 149.99999D
                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7000
                    result.SubAreaCode = 70001
                Case 150 To 160.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1650
                    result.SubAreaCode = 16501
                ' This band and the next share GeoAreaCode 1611 and differ only in SubAreaCode,
                ' 16112 here versus 16111 there.
                Case 161 To 163.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1611
                    result.SubAreaCode = 16112
                Case 164 To 167.24999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1611
                    result.SubAreaCode = 16111
                ' These bounds fall on quarter and half degrees and still line up with the
                ' five-decimal truncation. Example: 167.249996 becomes 167.24999 and stays in the
                ' previous band, while 167.25 starts this one.
                Case 167.25D To 170.49999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1624
                    result.SubAreaCode = 16245
                Case 170.5D To 175.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1640
                    result.SubAreaCode = 16401
                ' The open-ended band starts at 176 here but at 177 in the plain table. So 176.5
                ' gets area 1680 when extended but 164 when plain.
                Case Is >= 176
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801
            End Select
        End If
        ' The result is returned whether or not a Case matched. Callers get no signal for an
        ' unmatched longitude other than the default field values.
        Return result
    End Function
#End Region

End Class
