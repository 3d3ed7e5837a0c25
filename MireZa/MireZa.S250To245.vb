' Maps a longitude to a seismic region, geographic area code and sub-area code, using a fixed
' table of longitude bands that runs from -180 upward with no gaps. The GLRegions flag chooses
' between two code schemes. Both schemes use the same band edges and the same seismic regions, and
' differ only in how the area codes are numbered. The longitude is first truncated to five
' decimals so that it lands inside one of the inclusive Case ranges. All results are held in the
' returned RegionCodes object, and the code shown reads or writes nothing else on the class.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    '*******************************************************************************
    ' NAME:		   S250To245
    ' PURPOSE:	   to return the seismic region, geo area and sub area given a longitude
    ' PARAMETERS:  Longitude and GLRegions indicator
    '
    ' RETURNS:	   The seismic region, geo area and subarea
    '
    ' REVISIONS:   DATE        DESCRIPTION
    '			   04/02/2014  Created
    '*******************************************************************************
    Private Function S250To245(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before the Select so the caller always gets an object back. A longitude
        ' below -180 matches no Case and returns with its fields as New RegionCodes leaves them.
        S250To245 = New RegionCodes

        ' False selects the short scheme, where GeoAreaCode and SubAreaCode are always equal; True
        ' selects the longer scheme in the Else branch. Both branches repeat the same band edges
        ' and seismic regions, so moving an edge in one table without the other makes the two
        ' schemes split that longitude differently.
        If (Not GLRegions) Then 'old matrix
            ' Each Case upper bound sits 0.00001 below the next band's lower bound, so an
            ' untruncated value between the two would match nothing. Flooring at five decimals
            ' closes that gap. For example, -176.000004 becomes Floor(-17600000.4) = -17600001,
            ' which is -176.00001, and that falls in the first band. Decimal keeps this arithmetic
            ' exact, but a longitude of about 7.9E23 or more overflows when it is multiplied by
            ' 100000.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Case ranges are inclusive at both ends. This band and the Is >= 175 case at the
                ' end return identical codes, so 175 through 180 and -180 through -176 act as one
                ' band across the antimeridian. Exactly -180 matches here.
                Case -180 To -176.00001D
                    S250To245.SeismicRegion = 12
                    S250To245.GeoAreaCode = 171
                    S250To245.SubAreaCode = 171
                Case -176 To -170.00001D
                    S250To245.SeismicRegion = 12
                    S250To245.GeoAreaCode = 175
                    S250To245.SubAreaCode = 175
                ' Area 632 is returned for two separate bands, this one and -133 to -124, with 629
                ' and 631 between them. The table is keyed only by longitude, so one code can
                ' cover disjoint ranges.
                Case -170 To -156.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 632
                    S250To245.SubAreaCode = 632
                Case -156 To -145.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 629
                    S250To245.SubAreaCode = 629
                Case -145 To -133.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 631
                    S250To245.SubAreaCode = 631
                Case -133 To -124.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 632
                    S250To245.SubAreaCode = 632
                Case -124 To -115.00001D
                    S250To245.SeismicRegion = 43
                    S250To245.GeoAreaCode = 684
                    S250To245.SubAreaCode = 684
                Case -115 To -102.00001D
                    S250To245.SeismicRegion = 43
                    S250To245.GeoAreaCode = 685
                    S250To245.SubAreaCode = 685
                Case -102 To -77.00001D
                    S250To245.SeismicRegion = 43
                    S250To245.GeoAreaCode = 683
                    S250To245.SubAreaCode = 683
                ' The bands from -77 to -54 all return seismic region 8. They are split into
                ' pieces one to six degrees wide, and each piece has its own area code.
                Case -77 To -71.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 121
                    S250To245.SubAreaCode = 121
                Case -71 To -70.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 122
                    S250To245.SubAreaCode = 122
                Case -70 To -69.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 123
                    S250To245.SubAreaCode = 123
                Case -69 To -67.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 127
                    S250To245.SubAreaCode = 127
                Case -67 To -62.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 129
                    S250To245.SubAreaCode = 129
                Case -62 To -59.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 133
                    S250To245.SubAreaCode = 133
                Case -59 To -54.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 126
                    S250To245.SubAreaCode = 126
                Case -54 To -44.00001D
                    S250To245.SeismicRegion = 35
                    S250To245.GeoAreaCode = 528
                    S250To245.SubAreaCode = 528
                ' Area 409 here and in the -10 to 14 band surrounds area 410. So a longitude of
                ' -15 returns 410, while both -20 and 0 return 409.
                Case -44 To -18.00001D
                    S250To245.SeismicRegion = 32
                    S250To245.GeoAreaCode = 409
                    S250To245.SubAreaCode = 409
                Case -18 To -10.00001D
                    S250To245.SeismicRegion = 32
                    S250To245.GeoAreaCode = 410
                    S250To245.SubAreaCode = 410
                ' From here on, upper bounds are written as .99999 but still sit 0.00001 below the
                ' next lower bound. For example, 13.999995 truncates to 13.99999 and lands in this
                ' band, and exactly 14 starts the next one.
                Case -10 To 13.99999D
                    S250To245.SeismicRegion = 32
                    S250To245.GeoAreaCode = 409
                    S250To245.SubAreaCode = 409
                Case 14 To 19.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 578
                    S250To245.SubAreaCode = 578
                Case 20 To 25.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 579
                    S250To245.SubAreaCode = 579
                Case 26 To 31.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 584
                    S250To245.SubAreaCode = 584
                Case 32 To 35.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 581
                    S250To245.SubAreaCode = 581
                Case 36 To 41.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 582
                    S250To245.SubAreaCode = 582
                Case 42 To 47.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 583
                    S250To245.SubAreaCode = 583
                ' Area 425 is returned for this band and again for 76 to 105, with 427 and 429
                ' between them.
                Case 48 To 52.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 425
                    S250To245.SubAreaCode = 425
                Case 53 To 66.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 427
                    S250To245.SubAreaCode = 427
                Case 67 To 75.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 429
                    S250To245.SubAreaCode = 429
                Case 76 To 104.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 425
                    S250To245.SubAreaCode = 425
                Case 105 To 111.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 589
                    S250To245.SubAreaCode = 589
                Case 112 To 128.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 590
                    S250To245.SubAreaCode = 590
                Case 129 To 137.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 591
                    S250To245.SubAreaCode = 591
                Case 138 To 153.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 594
                    S250To245.SubAreaCode = 594
                Case 154 To 161.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 605
                    S250To245.SubAreaCode = 605
                Case 162 To 168.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 597
                    S250To245.SubAreaCode = 597
                ' Region 14 appears only in this band. The next case hands 175 and above back to
                ' region 12.
                Case 169 To 174.99999D
                    S250To245.SeismicRegion = 14
                    S250To245.GeoAreaCode = 189
                    S250To245.SubAreaCode = 189
                ' This is the only open-ended case: any value of 175 or more, including values
                ' past 180, gets the same codes as the -180 band. No wraparound arithmetic is
                ' done, so a value above 180 is never converted to a negative longitude or tested
                ' against the other bands.
                Case Is >= 175
                    S250To245.SeismicRegion = 12
                    S250To245.GeoAreaCode = 171
                    S250To245.SubAreaCode = 171
            End Select

        Else 'new matrix

            ' The band edges and seismic regions match the branch above, but the codes are longer.
            ' In every Case, GeoAreaCode is the short code times 10 and SubAreaCode is the short
            ' code times 100 plus 1. For example, the first band returns 171 and 171 in the short
            ' scheme and 1710 and 17101 here. Truncation is repeated for the same gap-closing
            ' reason as above.
            Select Case Math.Floor(Lon * 100000D) / 100000D

                ' A band added or moved here without a matching change in the short table would
                ' make the two schemes give different answers for the same longitude.
                Case -180 To -176.00001D
                    S250To245.SeismicRegion = 12
                    S250To245.GeoAreaCode = 1710
                    S250To245.SubAreaCode = 17101
                Case -176 To -170.00001D
                    S250To245.SeismicRegion = 12
                    S250To245.GeoAreaCode = 1750
                    S250To245.SubAreaCode = 17501
                Case -170 To -156.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 6320
                    S250To245.SubAreaCode = 63201
                Case -156 To -145.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 6290
                    S250To245.SubAreaCode = 62901
                Case -145 To -133.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 6310
                    S250To245.SubAreaCode = 63101
                Case -133 To -124.00001D
                    S250To245.SeismicRegion = 39
                    S250To245.GeoAreaCode = 6320
                    S250To245.SubAreaCode = 63201
                Case -124 To -115.00001D
                    S250To245.SeismicRegion = 43
                    S250To245.GeoAreaCode = 6840
                    S250To245.SubAreaCode = 68401
                Case -115 To -102.00001D
                    S250To245.SeismicRegion = 43
                    S250To245.GeoAreaCode = 6850
                    S250To245.SubAreaCode = 68501
                Case -102 To -77.00001D
                    S250To245.SeismicRegion = 43
                    S250To245.GeoAreaCode = 6830
                    S250To245.SubAreaCode = 68301
                Case -77 To -71.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1210
                    S250To245.SubAreaCode = 12101
                Case -71 To -70.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1220
                    S250To245.SubAreaCode = 12201
                Case -70 To -69.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1230
                    S250To245.SubAreaCode = 12301
                Case -69 To -67.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1270
                    S250To245.SubAreaCode = 12701
                Case -67 To -62.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1290
                    S250To245.SubAreaCode = 12901
                Case -62 To -59.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1330
                    S250To245.SubAreaCode = 13301
                Case -59 To -54.00001D
                    S250To245.SeismicRegion = 8
                    S250To245.GeoAreaCode = 1260
                    S250To245.SubAreaCode = 12601
                Case -54 To -44.00001D
                    S250To245.SeismicRegion = 35
                    S250To245.GeoAreaCode = 5280
                    S250To245.SubAreaCode = 52801
                ' As in the short table, 4090 and 40901 appear for this band and again for -10 to
                ' 14, surrounding 4100 and 41001 for -18 to -10.
                Case -44 To -18.00001D
                    S250To245.SeismicRegion = 32
                    S250To245.GeoAreaCode = 4090
                    S250To245.SubAreaCode = 40901
                Case -18 To -10.00001D
                    S250To245.SeismicRegion = 32
                    S250To245.GeoAreaCode = 4100
                    S250To245.SubAreaCode = 41001
                Case -10 To 13.99999D
                    S250To245.SeismicRegion = 32
                    S250To245.GeoAreaCode = 4090
                    S250To245.SubAreaCode = 40901
                Case 14 To 19.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 5780
                    S250To245.SubAreaCode = 57801
                Case 20 To 25.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 5790
                    S250To245.SubAreaCode = 57901
                Case 26 To 31.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 5840
                    S250To245.SubAreaCode = 58401
                Case 32 To 35.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 5810
                    S250To245.SubAreaCode = 58101
                Case 36 To 41.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 5820
                    S250To245.SubAreaCode = 58201
                Case 42 To 47.99999D
                    S250To245.SeismicRegion = 37
                    S250To245.GeoAreaCode = 5830
                    S250To245.SubAreaCode = 58301
                Case 48 To 52.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 4250
                    S250To245.SubAreaCode = 42501
                Case 53 To 66.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 4270
                    S250To245.SubAreaCode = 42701
                Case 67 To 75.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 4290
                    S250To245.SubAreaCode = 42901
                Case 76 To 104.99999D
                    S250To245.SeismicRegion = 33
                    S250To245.GeoAreaCode = 4250
                    S250To245.SubAreaCode = 42501
                Case 105 To 111.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 5890
                    S250To245.SubAreaCode = 58901
                Case 112 To 128.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 5900
                    S250To245.SubAreaCode = 59001
                Case 129 To 137.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 5910
                    S250To245.SubAreaCode = 59101
                Case 138 To 153.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 5940
                    S250To245.SubAreaCode = 59401
                Case 154 To 161.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 6050
                    S250To245.SubAreaCode = 60501
                Case 162 To 168.99999D
                    S250To245.SeismicRegion = 38
                    S250To245.GeoAreaCode = 5970
                    S250To245.SubAreaCode = 59701
                ' Region 14 with 1890 and 18901 is the last bounded band; everything from 175 on
                ' falls to the final case.
                Case 169 To 174.99999D
                    S250To245.SeismicRegion = 14
                    S250To245.GeoAreaCode = 1890
                    S250To245.SubAreaCode = 18901
                ' Returns the first band's codes, 1710 and 17101, for any value from 175 upward.
                ' This joins the two ends of the range across the antimeridian, just as in the
                ' short scheme.
                Case Is >= 175
                    S250To245.SeismicRegion = 12
                    S250To245.GeoAreaCode = 1710
                    S250To245.SubAreaCode = 17101

            End Select
        End If
    End Function
End Class
