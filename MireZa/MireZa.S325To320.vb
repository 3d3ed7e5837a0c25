Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in
    ''' degrees. When GLRegions is False, the standard table is used and both codes are always equal. When
    ''' GLRegions is True, the finer table returns four-digit area codes and five-digit sub-area codes.
    ''' </summary>
    Private Function S325To320(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Both branches write into this one object. Each matching case sets SeismicRegion,
        ' GeoAreaCode and SubAreaCode together, so no result mixes codes from two spans.
        Dim returnVal As New RegionCodes
        ' Flooring rounds toward negative infinity. So -170.000005 becomes -170.00001 and lands in
        ' the -180 span (region 12), while 14.999995 becomes 14.99999 and stays in area 409. The
        ' multiply by 100000D also means a Lon beyond about ±7.9e23 throws OverflowException here,
        ' before any case is tried.
        If Not GLRegions Then
            ' Each case runs from a whole degree up to 0.00001 below the next one. A whole-degree
            ' longitude therefore belongs to the span that starts there: -170 gives region 39, not
            ' 12. The bounds are Decimal literals, and Lon is first floored to five decimals, so
            ' no value falls between one span and the next.
            Select Case Decimal.Floor(Lon * 100000D) / 100000D
                ' A Lon below -180 matches no case in either table. No field is assigned here, so
                ' the result keeps whatever New RegionCodes gave it.
                Case -180 To -170.00001D
                    ' Worked case: Lon = -175.25 floors to itself, passes -180 <= x <= -170.00001,
                    ' and returns region 12 with 179 in both code fields.
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 179
                    returnVal.SubAreaCode = 179
                ' Lon = -150 falls here, since it is at least -170 and at most -119.00001, giving
                ' region 39 and area 632. At 51 degrees this is the widest bounded span in the
                ' standard table.
                Case -170 To -119.00001D
                    returnVal.SeismicRegion = 39
                    returnVal.GeoAreaCode = 632
                    returnVal.SubAreaCode = 632
                ' Region 43 covers four consecutive cases, from -119 up to -77.00001. Only the
                ' area code tells 684, 686, 683 and 687 apart.
                Case -119 To -105.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 684
                    returnVal.SubAreaCode = 684
                Case -105 To -97.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 686
                    returnVal.SubAreaCode = 686
                Case -97 To -85.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 683
                    returnVal.SubAreaCode = 683
                Case -85 To -77.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 687
                    returnVal.SubAreaCode = 687
                ' Region 8 runs from here through -53.00001 over eight cases, several only one or
                ' two degrees wide. A small change to a bound here moves Lon between areas without
                ' changing the region.
                Case -77 To -72.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 134
                    returnVal.SubAreaCode = 134
                ' -72 and -71 each start one-degree spans. So -71.5 returns area 135, while -70.5
                ' returns 127.
                Case -72 To -71.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 135
                    returnVal.SubAreaCode = 135
                Case -71 To -70.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 127
                    returnVal.SubAreaCode = 127
                Case -70 To -67.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 139
                    returnVal.SubAreaCode = 139
                Case -67 To -65.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 140
                    returnVal.SubAreaCode = 140
                Case -65 To -62.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 141
                    returnVal.SubAreaCode = 141
                Case -62 To -58.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 133
                    returnVal.SubAreaCode = 133
                Case -58 To -53.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 142
                    returnVal.SubAreaCode = 142
                ' Region 35 appears only in this two-degree span; -52 returns it with area 528.
                Case -53 To -51.00001D
                    returnVal.SeismicRegion = 35
                    returnVal.GeoAreaCode = 528
                    returnVal.SubAreaCode = 528
                ' Area 409 is returned on both sides of area 410, so one code does not mark one
                ' contiguous span. The same holds for 587 around 584 and for 425 around 428.
                Case -51 To -27.00001D
                    returnVal.SeismicRegion = 32
                    returnVal.GeoAreaCode = 409
                    returnVal.SubAreaCode = 409
                Case -27 To -10.00001D
                    returnVal.SeismicRegion = 32
                    returnVal.GeoAreaCode = 410
                    returnVal.SubAreaCode = 410
                ' Lon = 0 falls in this span and returns region 32, area 409, the same area as -30
                ' in the span two cases earlier.
                Case -10 To 14.99999D
                    returnVal.SeismicRegion = 32
                    returnVal.GeoAreaCode = 409
                    returnVal.SubAreaCode = 409
                ' A whole-degree 15 starts this span. So 14.99999 still returns 409 in region 32,
                ' while 15 returns 587 in region 37.
                Case 15 To 16.99999D
                    returnVal.SeismicRegion = 37
                    returnVal.GeoAreaCode = 587
                    returnVal.SubAreaCode = 587
                Case 17 To 29.99999D
                    returnVal.SeismicRegion = 37
                    returnVal.GeoAreaCode = 584
                    returnVal.SubAreaCode = 584
                Case 30 To 34.99999D
                    returnVal.SeismicRegion = 37
                    returnVal.GeoAreaCode = 587
                    returnVal.SubAreaCode = 587
                Case 35 To 53.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 425
                    returnVal.SubAreaCode = 425
                Case 54 To 59.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 428
                    returnVal.SubAreaCode = 428
                Case 60 To 73.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 425
                    returnVal.SubAreaCode = 425
                Case 74 To 78.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 429
                    returnVal.SubAreaCode = 429
                ' 79 through 104.99999 is one span, so 80 and 104 both return area 434. Region 33
                ' covers 35 up to 104.99999 in five cases.
                Case 79 To 104.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 434
                    returnVal.SubAreaCode = 434
                ' Region 38 starts here and runs through 172.99999 in eight cases.
                Case 105 To 113.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 589
                    returnVal.SubAreaCode = 589
                Case 114 To 128.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 590
                    returnVal.SubAreaCode = 590
                Case 129 To 139.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 600
                    returnVal.SubAreaCode = 600
                ' This span is one degree wide: 140.5 returns 592, while 139.5 returns 600 and
                ' 141.5 returns 601.
                Case 140 To 140.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 592
                    returnVal.SubAreaCode = 592
                Case 141 To 150.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 601
                    returnVal.SubAreaCode = 601
                Case 151 To 153.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 603
                    returnVal.SubAreaCode = 603
                Case 154 To 164.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 605
                    returnVal.SubAreaCode = 605
                Case 165 To 172.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 607
                    returnVal.SubAreaCode = 607
                ' Region 12 appears again here after region 38, so it is returned at both ends of
                ' the longitude range. Area 176 occurs only in this span.
                Case 173 To 177.99999D
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 176
                    returnVal.SubAreaCode = 176
                ' This case has no upper bound. Everything from 178 upward, including values past
                ' 180, returns 179. That is the same area as the -180 to -170 span, so the band
                ' continues across the 180 meridian.
                Case Is >= 178
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 179
                    returnVal.SubAreaCode = 179
            End Select
        Else
            ' The finer table does not share every breakpoint with the standard one. It moves -119
            ' to -118, -97 to -94, -72 to -73, -62 to -63, 30 to 27, 151 to 150 and 154 to 153.
            ' For example, Lon = -118.5 gives region 43, area 684 in the standard table, but
            ' region 39, area 6320 here. Codes in this branch must not be derived from the
            ' standard ones by scaling alone.
            Select Case Lon
                ' Lon is matched here as given, without the five-decimal flooring the standard
                ' branch applies, and no arithmetic is done on it.
                Case -180 To -174.00001D
                    ' In this table every sub-area code is the area code times 10 plus 1, e.g.
                    ' 1791 gives 17911 and 6320 gives 63201.
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 1791
                    returnVal.SubAreaCode = 17911
                ' The standard 179 span is split at -174 into 1791 and 1792. Only 1791 is reused
                ' for 178 and above.
                Case -174 To -170.00001D
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 1792
                    returnVal.SubAreaCode = 17921
                ' Every area code in this table is the standard code with a trailing zero, such as
                ' 632 becoming 6320, except the 1791 and 1792 pair. So -150 returns region 39,
                ' area 6320, sub-area 63201.
                Case -170 To -118.00001D
                    returnVal.SeismicRegion = 39
                    returnVal.GeoAreaCode = 6320
                    returnVal.SubAreaCode = 63201
                Case -118 To -105.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 6840
                    returnVal.SubAreaCode = 68401
                ' Because this span ends at -94.00001 rather than -97.00001, Lon = -95.5 returns
                ' area 6860 here but 683 in the standard table. The region, 43, is the same in
                ' both.
                Case -105 To -94.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 6860
                    returnVal.SubAreaCode = 68601
                Case -94 To -85.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 6830
                    returnVal.SubAreaCode = 68301
                Case -85 To -77.00001D
                    returnVal.SeismicRegion = 43
                    returnVal.GeoAreaCode = 6870
                    returnVal.SubAreaCode = 68701
                ' This span stops at -73.00001. So Lon = -72.5 falls in the next case, area 1350,
                ' while the standard table gives 134; both are region 8.
                Case -77 To -73.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1340
                    returnVal.SubAreaCode = 13401
                Case -73 To -71.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1350
                    returnVal.SubAreaCode = 13501
                Case -71 To -70.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1270
                    returnVal.SubAreaCode = 12701
                Case -70 To -67.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1390
                    returnVal.SubAreaCode = 13901
                Case -67 To -65.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1400
                    returnVal.SubAreaCode = 14001
                ' This span stops at -63.00001, so Lon = -62.5 returns 1330 from the next case,
                ' against 141 in the standard table.
                Case -65 To -63.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1410
                    returnVal.SubAreaCode = 14101
                Case -63 To -58.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1330
                    returnVal.SubAreaCode = 13301
                Case -58 To -53.00001D
                    returnVal.SeismicRegion = 8
                    returnVal.GeoAreaCode = 1420
                    returnVal.SubAreaCode = 14201
                Case -53 To -51.00001D
                    returnVal.SeismicRegion = 35
                    returnVal.GeoAreaCode = 5280
                    returnVal.SubAreaCode = 52801
                Case -51 To -27.00001D
                    returnVal.SeismicRegion = 32
                    returnVal.GeoAreaCode = 4090
                    returnVal.SubAreaCode = 40901
                Case -27 To -10.00001D
                    returnVal.SeismicRegion = 32
                    returnVal.GeoAreaCode = 4100
                    returnVal.SubAreaCode = 41001
                Case -10 To 14.99999D
                    returnVal.SeismicRegion = 32
                    returnVal.GeoAreaCode = 4090
                    returnVal.SubAreaCode = 40901
                Case 15 To 16.99999D
                    returnVal.SeismicRegion = 37
                    returnVal.GeoAreaCode = 5870
                    returnVal.SubAreaCode = 58701
                ' This span ends at 26.99999, three degrees earlier than the standard 584 span. So
                ' 28 returns 5870 here and 584 in the standard table.
                Case 17 To 26.99999D
                    returnVal.SeismicRegion = 37
                    returnVal.GeoAreaCode = 5840
                    returnVal.SubAreaCode = 58401
                Case 27 To 34.99999D
                    returnVal.SeismicRegion = 37
                    returnVal.GeoAreaCode = 5870
                    returnVal.SubAreaCode = 58701
                Case 35 To 53.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 4250
                    returnVal.SubAreaCode = 42501
                Case 54 To 59.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 4280
                    returnVal.SubAreaCode = 42801
                Case 60 To 73.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 4250
                    returnVal.SubAreaCode = 42501
                Case 74 To 78.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 4290
                    returnVal.SubAreaCode = 42901
                Case 79 To 104.99999D
                    returnVal.SeismicRegion = 33
                    returnVal.GeoAreaCode = 4340
                    returnVal.SubAreaCode = 43401
                Case 105 To 113.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 5890
                    returnVal.SubAreaCode = 58901
                Case 114 To 128.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 5900
                    returnVal.SubAreaCode = 59001
                Case 129 To 139.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 6000
                    returnVal.SubAreaCode = 60001
                Case 140 To 140.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 5920
                    returnVal.SubAreaCode = 59201
                ' With the edge at 150, Lon = 150.5 returns area 6030 here, against 601 in the
                ' standard table.
                Case 141 To 149.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 6010
                    returnVal.SubAreaCode = 60101
                Case 150 To 152.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 6030
                    returnVal.SubAreaCode = 60301
                ' This span starts at 153, so 153.5 returns 6050 here. The standard table gives
                ' 603, because its 605 span only starts at 154.
                Case 153 To 164.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 6050
                    returnVal.SubAreaCode = 60501
                Case 165 To 172.99999D
                    returnVal.SeismicRegion = 38
                    returnVal.GeoAreaCode = 6070
                    returnVal.SubAreaCode = 60701
                ' This case has the same region and bounds as the standard 173 span. Only the
                ' codes differ: 1760 and 17601 against 176.
                Case 173 To 177.99999D
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 1760
                    returnVal.SubAreaCode = 17601
                ' These are the same codes as the -180 to -174.00001 case, so longitudes just
                ' either side of 180 report one area.
                Case Is >= 178
                    returnVal.SeismicRegion = 12
                    returnVal.GeoAreaCode = 1791
                    returnVal.SubAreaCode = 17911
            End Select

        End If
        ' At most one case in one branch assigns fields, so the returned codes always come from a
        ' single span of a single table.
        Return returnVal
    End Function

End Class
