Imports MIVONEXDto
Imports MIVONEXCommonData
Partial Public Class MireZa
    ''' <summary>
    ''' *COBOL Spec Reference CFCDSLRU.cbl Lines 8704 to 9007   
    ''' </summary>
    Private Function N480To485(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Maps a longitude in degrees to a seismic region, a geographic area code and a
        ' sub-area code, using whole-degree bands. The existing band comments mark west as
        ' negative and east as positive. A new response is built on every call. A longitude
        ' below -180 matches no band, so it comes back without any of the three codes set
        ' here.
        Dim response As New RegionCodes
        ' The GLRegions flag only picks which code set is returned. Both branches use the same band
        ' edges and the same seismic regions; only the area codes differ. A change to a band
        ' edge or a region therefore has to be made in both Select blocks.
        If Not GLRegions Then
            '       | -180 to -165 W
            Select Case Lon
                ' A VB range case includes both of its ends. Each band stops 0.00001 short of
                ' the next whole degree, so a boundary such as -165 falls in the band that
                ' starts there, not the one that ends there.
                Case -180 To -165.00001
                    '       | Log-50010
                    response.SeismicRegion = 1
                    ' In this branch the sub-area code always equals the geographic area code.
                    response.GeoAreaCode = 16
                    response.SubAreaCode = 16
                    '       | -165 and -142 W
                Case -165 To -142.00001
                    '       | Log-50002, 5/25/2004
                    response.SeismicRegion = 1
                    response.GeoAreaCode = 17
                    response.SubAreaCode = 17
                    '       | -142 to -132 W
                Case -142 To -132.00001
                    '       | Log-50002, 5/25/2004
                    response.SeismicRegion = 2
                    response.GeoAreaCode = 21
                    response.SubAreaCode = 21
                    '       | -132 to -123 W
                Case -132 To -123.00001
                    '       | Log-50002, 5/25/2004
                    response.SeismicRegion = 2
                    response.GeoAreaCode = 25
                    response.SubAreaCode = 25
                    '       | -123 to -117 W
                Case -123 To -117.00001
                    '       | Log-50002, 5/25/2004
                    response.SeismicRegion = 2
                    response.GeoAreaCode = 29
                    response.SubAreaCode = 29
                    '       | -117 to -116 W
                Case -117 To -116.00001
                    '              Log-50002, 5/25/2004
                    response.SeismicRegion = 3
                    response.GeoAreaCode = 33
                    response.SubAreaCode = 33
                    '       | -116 to -104 W
                Case -116 To -104.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 456
                    response.SubAreaCode = 456
                    '       | -104 to -97 W
                Case -104 To -97.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 461
                    response.SubAreaCode = 461
                    '       | -97 to -94 W
                Case -97 To -94.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 464
                    response.SubAreaCode = 464
                    '       | -94 to -79 W
                Case -94 To -79.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 441
                    response.SubAreaCode = 441
                    '       | -79 to -70 W
                Case -79 To -70.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 447
                    response.SubAreaCode = 447
                    '       | -70 to -64 W 
                Case -70 To -64.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 448
                    response.SubAreaCode = 448
                    '       | -64 to -59 W
                Case -64 To -59.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 454
                    response.SubAreaCode = 454
                    '       | -59 to -53 W
                Case -59 To -53.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 455
                    response.SubAreaCode = 455
                    '       | -53 to -52 W
                Case -53 To -52.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 446
                    response.SubAreaCode = 446
                    '       | -52 to -34 W
                Case -52 To -34.00001
                    ' The -52 to -34 band and the -24 to -5 band share region 32 and code 402,
                    ' with code 403 between them. Editing one of these bands leaves the other
                    ' unchanged.
                    response.SeismicRegion = 32
                    response.GeoAreaCode = 402
                    response.SubAreaCode = 402
                    '       | -34 to -24 W
                Case -34 To -24.00001
                    response.SeismicRegion = 32
                    response.GeoAreaCode = 403
                    response.SubAreaCode = 403
                    '       | -24 to -5 W
                Case -24 To -5.00001
                    response.SeismicRegion = 32
                    response.GeoAreaCode = 402
                    response.SubAreaCode = 402
                    '       | -5 to  8 E
                Case -5 To 7.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 538
                    response.SubAreaCode = 538
                    '       | 8 to 13 E
                Case 8 To 12.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 543
                    response.SubAreaCode = 543
                    '       | 13 to 17 E
                Case 13 To 16.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 546
                    response.SubAreaCode = 546
                    '       | 17 to 21 E
                Case 17 To 20.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 547
                    response.SubAreaCode = 547
                    '       | 21 to 22 E
                Case 21 To 21.99999

                    response.SeismicRegion = 36
                    response.GeoAreaCode = 549
                    response.SubAreaCode = 549
                    '       | 22 to 47 E
                Case 22 To 46.99999
                    response.SeismicRegion = 30
                    response.GeoAreaCode = 357
                    response.SubAreaCode = 357
                    '       | 47 to 65 E
                Case 47 To 64.99999
                    response.SeismicRegion = 29
                    response.GeoAreaCode = 336

                    response.SubAreaCode = 336
                    '       | 65 to 75 E
                Case 65 To 74.99999
                    response.SeismicRegion = 48
                    response.GeoAreaCode = 713
                    response.SubAreaCode = 713
                    '       | 75 to 85 E
                Case 75 To 84.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 329
                    response.SubAreaCode = 329
                    '       | 85 to 87 E
                Case 85 To 86.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 331
                    response.SubAreaCode = 331
                    '       | 87 to 88 E
                Case 87 To 87.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 332
                    response.SubAreaCode = 332
                    '       | 88 to 116 E
                Case 88 To 115.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 334

                    response.SubAreaCode = 334
                Case 116 To 128.99999
                    '       | 116 to 129 E
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 658
                    response.SubAreaCode = 658
                Case 129 To 134.99999
                    '       | 129 to 135 E
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 657
                    response.SubAreaCode = 657
                Case 135 To 140.99999
                    '       | 135 to 141 E
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 661
                    response.SubAreaCode = 661
                Case 141 To 143.99999
                    '       | 141 to 144 E
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 662

                    response.SubAreaCode = 662
                Case 144 To 147.99999
                    '       | 144 to 148 E
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 663
                    response.SubAreaCode = 663
                Case 148 To 150.99999
                    '       | 148 to 151 E
                    response.SeismicRegion = 19
                    response.GeoAreaCode = 220
                    response.SubAreaCode = 220
                Case 151 To 155.99999
                    '       | 151 to 156 E
                    response.SeismicRegion = 19
                    response.GeoAreaCode = 221
                    response.SubAreaCode = 221
                Case 156 To 163.99999
                    '       | 156 to 164 E
                    response.SeismicRegion = 19
                    response.GeoAreaCode = 222
                    response.SubAreaCode = 222
                ' Any longitude of 164 or more, including values past 180, gets the same codes
                ' as the -180 to -165 band, so that area wraps across the 180th meridian. For
                ' example, 170 gives region 1 and area code 16.
                Case Is >= 164
                    response.SeismicRegion = 1
                    response.GeoAreaCode = 16
                    response.SubAreaCode = 16
            End Select
        Else
            '         | -180 to -165 W
            Select Case Lon
                ' Each detailed code follows from the coarse code for the same band. The
                ' geographic area code is the coarse code times 10, and the sub-area code is
                ' that times 10 plus 1. For example, 16 becomes 160 and 1601, and 456 becomes
                ' 4560 and 45601. Keep this relation when a coarse code changes.
                Case -180 To -165.00001
                    '         | Log-50010
                    response.SeismicRegion = 1
                    response.GeoAreaCode = 160

                    response.SubAreaCode = 1601
                    '         | -165 and -142 W
                Case -165 To -142.00001
                    '         | Log-50002, 5/25/2004
                    response.SeismicRegion = 1
                    response.GeoAreaCode = 170
                    response.SubAreaCode = 1701
                    '         | -142 to -132 W
                Case -142 To -132.00001
                    response.SeismicRegion = 2
                    response.GeoAreaCode = 210
                    response.SubAreaCode = 2101
                    '         | -132 to -123 W
                Case -132 To -123.00001
                    response.SeismicRegion = 2
                    response.GeoAreaCode = 250
                    response.SubAreaCode = 2501
                    '         | -123 to -117 W
                Case -123 To -117.00001
                    response.SeismicRegion = 2
                    response.GeoAreaCode = 290
                    response.SubAreaCode = 2901
                    '         | -117 to -116 W
                Case -117 To -116.00001
                    response.SeismicRegion = 3
                    response.GeoAreaCode = 330
                    response.SubAreaCode = 3301
                    '         | -116 to -104 W
                Case -116 To -104.00001
                    ' Region 34 covers every band from -116 to -52; only the area codes
                    ' separate these bands.
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4560
                    response.SubAreaCode = 45601
                    '         | -104 to -97 W
                Case -104 To -97.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4610
                    response.SubAreaCode = 46101
                    '         | -97 to -94 W
                Case -97 To -94.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4640
                    response.SubAreaCode = 46401
                    '         | -94 to -79 W     
                Case -94 To -79.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4410
                    response.SubAreaCode = 44101
                    '        | -79 to -70 W
                Case -79 To -70.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4470
                    response.SubAreaCode = 44701
                    '        | -70 to -64 W
                Case -70 To -64.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4480
                    response.SubAreaCode = 44801
                    '        | -64 to -59 W
                Case -64 To -59.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4540
                    response.SubAreaCode = 45401
                    '        | -59 to -53 W
                Case -59 To -53.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4550
                    response.SubAreaCode = 45501
                    '        | -53 to -52 W
                Case -53 To -52.00001
                    response.SeismicRegion = 34
                    response.GeoAreaCode = 4460
                    response.SubAreaCode = 44601
                    '        | -52 to -34 W
                Case -52 To -34.00001
                    ' As in the coarse set, the -52 to -34 and -24 to -5 bands share code 4020
                    ' and sub-area 40201.
                    response.SeismicRegion = 32
                    response.GeoAreaCode = 4020
                    response.SubAreaCode = 40201
                    '        | -34 to -24 W
                Case -34 To -24.00001
                    response.SeismicRegion = 32
                    response.GeoAreaCode = 4030
                    response.SubAreaCode = 40301
                    '        | -24 to -5 W
                Case -24 To -5.00001
                    response.SeismicRegion = 32
                    response.GeoAreaCode = 4020
                    response.SubAreaCode = 40201
                    '        | -5 to  8 E
                Case -5 To 7.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 5380
                    response.SubAreaCode = 53801
                    '        | 8 to 13 E
                Case 8 To 12.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 5430
                    response.SubAreaCode = 54301
                    '        | 13 to 17 E
                Case 13 To 16.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 5460
                    response.SubAreaCode = 54601
                    '        | 17 to 21 E
                Case 17 To 20.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 5470
                    response.SubAreaCode = 54701
                    '        | 21 to 22 E
                Case 21 To 21.99999
                    response.SeismicRegion = 36
                    response.GeoAreaCode = 5490
                    response.SubAreaCode = 54901
                    '        | 22 to 47 E
                Case 22 To 46.99999
                    response.SeismicRegion = 30
                    response.GeoAreaCode = 3570
                    response.SubAreaCode = 35701
                    '        | 47 to 65 E
                Case 47 To 64.99999
                    response.SeismicRegion = 29
                    response.GeoAreaCode = 3360
                    response.SubAreaCode = 33601
                    '        | 65 to 75 E
                Case 65 To 74.99999
                    response.SeismicRegion = 48
                    response.GeoAreaCode = 7130
                    response.SubAreaCode = 71301

                    '        | 75 to 85 E
                Case 75 To 84.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 3290
                    response.SubAreaCode = 32901
                    '        | 85 to 87 E
                Case 85 To 86.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 3310
                    response.SubAreaCode = 33101
                    '        | 87 to 88 E
                Case 87 To 87.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 3320
                    response.SubAreaCode = 33201
                    '        | 88 to 116 E
                Case 88 To 115.99999
                    response.SeismicRegion = 28
                    response.GeoAreaCode = 3340
                    response.SubAreaCode = 33401
                    '        | 116 to 129 E
                Case 116 To 128.99999
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 6580
                    response.SubAreaCode = 65801
                    '        | 129 to 135 E
                Case 129 To 134.99999
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 6570
                    response.SubAreaCode = 65701
                    '        | 135 to 141 E
                Case 135 To 140.99999
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 6610
                    response.SubAreaCode = 66101
                    '        | 141 to 144 E
                Case 141 To 143.99999
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 6620
                    response.SubAreaCode = 66201
                    '        | 144 to 148 E
                Case 144 To 147.99999
                    response.SeismicRegion = 41
                    response.GeoAreaCode = 6630
                    response.SubAreaCode = 66301
                    '        | 148 to 151 E
                Case 148 To 150.99999
                    response.SeismicRegion = 19
                    response.GeoAreaCode = 2200
                    response.SubAreaCode = 22001
                    '        | 151 to 156 E
                Case 151 To 155.99999
                    response.SeismicRegion = 19
                    response.GeoAreaCode = 2210
                    response.SubAreaCode = 22101
                    '        | 156 to 164 E
                Case 156 To 163.99999
                    response.SeismicRegion = 19
                    response.GeoAreaCode = 2220
                    response.SubAreaCode = 22201
                ' Mirrors the -180 to -165 band above, so the wrapped area keeps codes 160 and
                ' 1601 on both sides of the 180th meridian.
                Case Is >= 164
                    response.SeismicRegion = 1
                    response.GeoAreaCode = 160
                    response.SubAreaCode = 1601
            End Select
        End If
        ' Every band sets all three fields together, so a matched longitude never returns a
        ' partly filled response.
        Return response
    End Function

End Class
