' Holds one member of the partial MireZa class. It is a lookup that turns a decimal longitude into
' a RegionCodes value carrying a seismic region, a geographic area code and a sub-area code. A
' Boolean argument picks one of two parallel Select Case tables built over the same whole-degree
' bands. The first Case whose range contains the longitude fills all three fields, and the
' function returns that new object. No class state is read or written here, so calls need no
' particular order, and the same arguments always give the same codes.
Imports MIVONEXDto
Imports MIVONEXCommonData
Partial Public Class MireZa
    ''' <summary>
    ''' *COBOL Spec Reference CFCDSLRU.cbl Lines 8704 to 9007   
    ''' </summary>
    Private Function N480To485(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Maps a longitude in degrees to a seismic region, a geographic area code and a
        ' sub-area code, using whole-degree bands. The existing band comments mark west as
        ' negative and east as positive. A new result is built on every call. A longitude
        ' below -180 matches no band, so it comes back without any of the three codes set
        ' here.
        Dim result As New RegionCodes
        ' The GLRegions flag only picks which code set is returned. Both branches use the same band
        ' edges and the same seismic regions; only the area codes differ. A change to a band
        ' edge or a region therefore has to be made in both Select blocks.
        If Not GLRegions Then
            '       | -180 to -165 W
            Select Case Lon
                ' Each Case range is inclusive at both ends, and each upper bound sits 0.00001
                ' below the next band's edge, so a whole-degree edge belongs to the band that
                ' starts there. For example, Lon = -165 is greater than -165.00001, so it fails
                ' this Case and is caught by the next one, giving codes 17. Lon = -170.25 stays
                ' here and gets region 1 with codes 16.
                Case -180 To -165.00001
                    '       | Log-50010
                    result.SeismicRegion = 1
                    ' In this table the geographic area code and the sub-area code get the same
                    ' number in every band, so a sub-area cannot be told apart from its area here;
                    ' only the other table gives them distinct values.
                    result.GeoAreaCode = 16
                    result.SubAreaCode = 16
                    '       | -165 and -142 W
                Case -165 To -142.00001
                    '       | Log-50002, 5/25/2004
                    result.SeismicRegion = 1
                    ' Region 1 spans the two bands from -180 to -142, which differ only in their
                    ' area codes, 16 and 17.
                    result.GeoAreaCode = 17
                    result.SubAreaCode = 17
                    '       | -142 to -132 W
                Case -142 To -132.00001
                    '       | Log-50002, 5/25/2004
                    result.SeismicRegion = 2
                    ' Region 2 spans three adjacent bands from -142 to -117; Lon = -130 lies
                    ' between -132 and -123.00001, so it lands in the middle one and gets codes
                    ' 25.
                    result.GeoAreaCode = 21
                    result.SubAreaCode = 21
                    '       | -132 to -123 W
                Case -132 To -123.00001
                    '       | Log-50002, 5/25/2004
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 25
                    result.SubAreaCode = 25
                    '       | -123 to -117 W
                Case -123 To -117.00001
                    '       | Log-50002, 5/25/2004
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 29
                    result.SubAreaCode = 29
                    '       | -117 to -116 W
                Case -117 To -116.00001
                    '              Log-50002, 5/25/2004
                    result.SeismicRegion = 3
                    ' This one-degree band is the only place either table sets region 3, so
                    ' widening or removing it changes which longitudes can ever get that region.
                    result.GeoAreaCode = 33
                    result.SubAreaCode = 33
                    '       | -116 to -104 W
                Case -116 To -104.00001
                    ' Region 34 runs through nine consecutive bands from -116 up to -52. The area
                    ' codes along them are not in numeric order (456, 461, 464, then 441, 447,
                    ' 448, 454, 455, 446), so a code cannot be worked out from a band's position
                    ' and must be read from its own Case.
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 456
                    result.SubAreaCode = 456
                    '       | -104 to -97 W
                Case -104 To -97.00001
                    ' No two ranges overlap, so the order of the Case blocks does not decide which
                    ' one matches. A new band must keep that property, because Select Case takes
                    ' whichever overlapping Case comes first.
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 461
                    result.SubAreaCode = 461
                    '       | -97 to -94 W
                Case -97 To -94.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 464
                    result.SubAreaCode = 464
                    '       | -94 to -79 W
                Case -94 To -79.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 441
                    result.SubAreaCode = 441
                    '       | -79 to -70 W
                Case -79 To -70.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 447
                    result.SubAreaCode = 447
                    '       | -70 to -64 W 
                Case -70 To -64.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 448
                    result.SubAreaCode = 448
                    '       | -64 to -59 W
                Case -64 To -59.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 454
                    result.SubAreaCode = 454
                    '       | -59 to -53 W
                Case -59 To -53.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 455
                    result.SubAreaCode = 455
                    '       | -53 to -52 W
                Case -53 To -52.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 446
                    result.SubAreaCode = 446
                    '       | -52 to -34 W
                Case -52 To -34.00001
                    ' Region 32 covers -52 to -5 in three bands, and the first and third both
                    ' return area code 402. Two separate longitude ranges therefore give an
                    ' identical result, so nothing that maps a code back to a longitude can assume
                    ' one band per code.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                    '       | -34 to -24 W
                Case -34 To -24.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403
                    '       | -24 to -5 W
                Case -24 To -5.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                    '       | -5 to  8 E
                Case -5 To 7.99999
                    ' This band straddles zero, and from here on the upper bounds are written as
                    ' the next edge minus 0.00001 on the positive side (7.99999 for an edge at 8).
                    ' Lon = 0 lands here with region 36 and codes 538, while Lon = 8 moves on to
                    ' the next band and codes 543.
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 538
                    result.SubAreaCode = 538
                    '       | 8 to 13 E
                Case 8 To 12.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 543
                    result.SubAreaCode = 543
                    '       | 13 to 17 E
                Case 13 To 16.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 546
                    result.SubAreaCode = 546
                    '       | 17 to 21 E
                Case 17 To 20.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 547
                    result.SubAreaCode = 547
                    '       | 21 to 22 E
                Case 21 To 21.99999

                    ' Region 36 covers five bands from -5 to 22, and this last one is only one
                    ' degree wide.
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 549
                    result.SubAreaCode = 549
                    '       | 22 to 47 E
                Case 22 To 46.99999
                    ' Region 30 here and region 29 next each come from a single wide band, 25
                    ' degrees for 22 to 47 and 18 degrees for 47 to 65.
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 357
                    result.SubAreaCode = 357
                    '       | 47 to 65 E
                Case 47 To 64.99999
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 336

                    result.SubAreaCode = 336
                    '       | 65 to 75 E
                Case 65 To 74.99999
                    ' Region 48 appears only for 65 to 75, in both tables.
                    result.SeismicRegion = 48
                    result.GeoAreaCode = 713
                    result.SubAreaCode = 713
                    '       | 75 to 85 E
                Case 75 To 84.99999
                    ' Region 28 covers four bands from 75 to 116, including a two-degree band (85
                    ' to 87) and a one-degree band (87 to 88).
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 329
                    result.SubAreaCode = 329
                    '       | 85 to 87 E
                Case 85 To 86.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 331
                    result.SubAreaCode = 331
                    '       | 87 to 88 E
                Case 87 To 87.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 332
                    result.SubAreaCode = 332
                    '       | 88 to 116 E
                Case 88 To 115.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 334

                    result.SubAreaCode = 334
                ' From here the band comments sit under each Case line instead of above it, and
                ' each describes the Case just above it.
                Case 116 To 128.99999
                    '       | 116 to 129 E
                    result.SeismicRegion = 41
                    ' Region 41 spans five bands from 116 to 148. Area code 658 comes before 657,
                    ' another sign that codes do not rise with longitude.
                    result.GeoAreaCode = 658
                    result.SubAreaCode = 658
                Case 129 To 134.99999
                    '       | 129 to 135 E
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 657
                    result.SubAreaCode = 657
                Case 135 To 140.99999
                    '       | 135 to 141 E
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 661
                    result.SubAreaCode = 661
                Case 141 To 143.99999
                    '       | 141 to 144 E
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 662

                    result.SubAreaCode = 662
                Case 144 To 147.99999
                    '       | 144 to 148 E
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 663
                    result.SubAreaCode = 663
                Case 148 To 150.99999
                    '       | 148 to 151 E
                    result.SeismicRegion = 19
                    ' Region 19 covers three bands from 148 to 164, with area codes 220, 221 and
                    ' 222 in order.
                    result.GeoAreaCode = 220
                    result.SubAreaCode = 220
                Case 151 To 155.99999
                    '       | 151 to 156 E
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 221
                    result.SubAreaCode = 221
                Case 156 To 163.99999
                    '       | 156 to 164 E
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 222
                    result.SubAreaCode = 222
                ' This open-ended Case takes every value from 164 upward, with no upper limit, and
                ' gives the same codes as the -180 to -165 band. So Lon = 170 and Lon = -170 both
                ' come back as region 1 with codes 16, and a value above 180 still matches here
                ' instead of falling through.
                Case Is >= 164
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 16
                    result.SubAreaCode = 16
            End Select
        Else
            '         | -180 to -165 W
            Select Case Lon
                ' This table keeps the seismic regions of the other one but scales the codes. The
                ' area code is the other table's code times ten, and the sub-area code is that
                ' result times ten plus one, so for this band 16 becomes 160 and then 1601. The
                ' same rule holds for every band in both tables, so a band added to one table can
                ' be derived for the other.
                Case -180 To -165.00001
                    '         | Log-50010
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 160

                    result.SubAreaCode = 1601
                    '         | -165 and -142 W
                Case -165 To -142.00001
                    '         | Log-50002, 5/25/2004
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 170
                    result.SubAreaCode = 1701
                    '         | -142 to -132 W
                Case -142 To -132.00001
                    ' By the same rule, code 21 in the other table gives area 210 and sub-area
                    ' 2101 here.
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 210
                    result.SubAreaCode = 2101
                    '         | -132 to -123 W
                Case -132 To -123.00001
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 250
                    result.SubAreaCode = 2501
                    '         | -123 to -117 W
                Case -123 To -117.00001
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 290
                    result.SubAreaCode = 2901
                    '         | -117 to -116 W
                Case -117 To -116.00001
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 330
                    result.SubAreaCode = 3301
                    '         | -116 to -104 W
                Case -116 To -104.00001
                    ' Three-digit codes in the other table become four-digit area codes and
                    ' five-digit sub-area codes here; for example, 456 becomes 4560 and 45601.
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4560
                    result.SubAreaCode = 45601
                    '         | -104 to -97 W
                Case -104 To -97.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4610
                    result.SubAreaCode = 46101
                    '         | -97 to -94 W
                Case -97 To -94.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4640
                    result.SubAreaCode = 46401
                    '         | -94 to -79 W     
                Case -94 To -79.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4410
                    result.SubAreaCode = 44101
                    '        | -79 to -70 W
                Case -79 To -70.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4470
                    result.SubAreaCode = 44701
                    '        | -70 to -64 W
                Case -70 To -64.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4480
                    result.SubAreaCode = 44801
                    '        | -64 to -59 W
                Case -64 To -59.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4540
                    result.SubAreaCode = 45401
                    '        | -59 to -53 W
                Case -59 To -53.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4550
                    result.SubAreaCode = 45501
                    '        | -53 to -52 W
                Case -53 To -52.00001
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4460
                    result.SubAreaCode = 44601
                    '        | -52 to -34 W
                Case -52 To -34.00001
                    result.SeismicRegion = 32
                    ' As in the other table, area code 4020 with sub-area 40201 appears for both
                    ' -52 to -34 and -24 to -5.
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                    '        | -34 to -24 W
                Case -34 To -24.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301
                    '        | -24 to -5 W
                Case -24 To -5.00001
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                    '        | -5 to  8 E
                Case -5 To 7.99999
                    ' Lon = 0 gives region 36 with area 5380 and sub-area 53801 here, against 538
                    ' and 538 when the flag is False.
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5380
                    result.SubAreaCode = 53801
                    '        | 8 to 13 E
                Case 8 To 12.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5430
                    result.SubAreaCode = 54301
                    '        | 13 to 17 E
                Case 13 To 16.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5460
                    result.SubAreaCode = 54601
                    '        | 17 to 21 E
                Case 17 To 20.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5470
                    result.SubAreaCode = 54701
                    '        | 21 to 22 E
                Case 21 To 21.99999
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5490
                    result.SubAreaCode = 54901
                    '        | 22 to 47 E
                Case 22 To 46.99999
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3570
                    result.SubAreaCode = 35701
                    '        | 47 to 65 E
                Case 47 To 64.99999
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3360
                    result.SubAreaCode = 33601
                    '        | 65 to 75 E
                Case 65 To 74.99999
                    ' Region 48 again: 713 in the other table becomes 7130 and 71301.
                    result.SeismicRegion = 48
                    result.GeoAreaCode = 7130
                    result.SubAreaCode = 71301

                    '        | 75 to 85 E
                Case 75 To 84.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3290
                    result.SubAreaCode = 32901
                    '        | 85 to 87 E
                Case 85 To 86.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3310
                    result.SubAreaCode = 33101
                    '        | 87 to 88 E
                Case 87 To 87.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3320
                    result.SubAreaCode = 33201
                    '        | 88 to 116 E
                Case 88 To 115.99999
                    result.SeismicRegion = 28
                    result.GeoAreaCode = 3340
                    result.SubAreaCode = 33401
                    '        | 116 to 129 E
                Case 116 To 128.99999
                    result.SeismicRegion = 41
                    ' Within region 41 the codes keep the other table's order, 6580 before 6570,
                    ' since each is simply ten times its counterpart.
                    result.GeoAreaCode = 6580
                    result.SubAreaCode = 65801
                    '        | 129 to 135 E
                Case 129 To 134.99999
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6570
                    result.SubAreaCode = 65701
                    '        | 135 to 141 E
                Case 135 To 140.99999
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6610
                    result.SubAreaCode = 66101
                    '        | 141 to 144 E
                Case 141 To 143.99999
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6620
                    result.SubAreaCode = 66201
                    '        | 144 to 148 E
                Case 144 To 147.99999
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6630
                    result.SubAreaCode = 66301
                    '        | 148 to 151 E
                Case 148 To 150.99999
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2200
                    result.SubAreaCode = 22001
                    '        | 151 to 156 E
                Case 151 To 155.99999
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2210
                    result.SubAreaCode = 22101
                    '        | 156 to 164 E
                Case 156 To 163.99999
                    result.SeismicRegion = 19
                    result.GeoAreaCode = 2220
                    result.SubAreaCode = 22201
                ' As in the other table, longitudes of 164 and above get the -180 to -165 codes,
                ' here 160 and 1601, so the two ends of this table must be changed together.
                Case Is >= 164
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 160
                    result.SubAreaCode = 1601
            End Select
        End If
        ' Every band sets all three fields together, so a matched longitude never returns a
        ' partly filled result.
        Return result
    End Function

End Class
