' Converts a longitude within one latitude band into a seismic region number plus area and
' sub-area codes, choosing between a standard code set and an extended one by a Boolean flag. The
' longitude is floored to five decimal places, then matched against a chain of contiguous
' inclusive ranges that climbs from -180 and ends in an open-ended case. Both branches use the
' same region numbers and mostly the same boundaries. The extended set uses longer codes and
' splits or shifts a few ranges near the antimeridian. The method touches no fields; it fills a
' new RegionCodes and returns it.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude (degrees, expected from -180) to the seismic region and area codes for this
    ''' latitude band. GLRegions selects the extended code set over the standard one. Cases are tested in
    ''' order and the first match wins. The ranges do not overlap, so order only matters if a new
    ''' range is added that overlaps an old one.
    ''' </summary>
    Private Function S345To340(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Any longitude that matches no case returns this object with its fields as constructed.
        ' That covers values below -180.
        Dim result As New RegionCodes

        ' Round down to five decimal places so that every longitude lands inside a range.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' In the standard set GeoAreaCode and SubAreaCode get the same number in every case, so on
        ' this path the sub-area adds nothing beyond the area.
        If GLRegions = False Then
            ' VB To ranges include both ends and compare as Decimal, so a floored value of exactly
            ' -118 matches the case starting at -118 and not the one ending at -118.00001.
            Select Case Lon
                ' Each upper bound stops 0.00001 short of the next lower bound. A longitude with
                ' more than five decimal places, such as -170.000005, is rounded down above and
                ' so falls in the lower range. Moving a boundary means editing both ends to keep
                ' this pattern.
                Case -180 To -170.00001D
                    ' This first range and the open Case Is >= 178 at the end assign the same
                    ' codes, so the band wraps across the antimeridian: -179.5 and 179.5 both give
                    ' region 12, area 179.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 179
                    result.SubAreaCode = 179
                Case -170 To -118.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -118 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -105 To -94.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 686
                    result.SubAreaCode = 686
                Case -94 To -85.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                Case -85 To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 687
                    result.SubAreaCode = 687
                Case -77 To -73.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 134
                    result.SubAreaCode = 134
                Case -73 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 135
                    result.SubAreaCode = 135
                Case -71 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 127
                    result.SubAreaCode = 127
                Case -69 To -67.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 139
                    result.SubAreaCode = 139
                Case -67 To -65.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 140
                    result.SubAreaCode = 140
                Case -65 To -63.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 141
                    result.SubAreaCode = 141
                ' A single one-degree slice goes to region 9 while the ranges on both sides stay
                ' in region 8; widening it means moving the ends of the -65 and -62 ranges as
                ' well.
                Case -63 To -62.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 146
                    result.SubAreaCode = 146
                Case -62 To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 133
                    result.SubAreaCode = 133
                Case -58 To -53.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 142
                    result.SubAreaCode = 142
                ' Area 409 is assigned here and again for -6 to 14.99999, with 410 and 411 in
                ' between, so an area code is not unique to one range and cannot be turned back
                ' into a single longitude span.
                Case -53 To -25.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -25 To -16.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                Case -16 To -6.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 411
                    result.SubAreaCode = 411
                ' Worked example: 14.999999 floors to 14.99999 and lands here, while 15 exactly
                ' goes to the next case in region 37.
                Case -6 To 14.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                ' Region 37 gives 587, then 584, then 587 again, the same split-around pattern
                ' seen with 409.
                Case 15 To 16.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 587
                    result.SubAreaCode = 587
                Case 17 To 26.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 584
                    result.SubAreaCode = 584
                Case 27 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 587
                    result.SubAreaCode = 587
                ' Area 425 covers three separate spans, from 35, from 56 and from 87, with 428,
                ' 429, 434 and 435 between them.
                Case 35 To 48.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 49 To 55.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 428
                    result.SubAreaCode = 428
                Case 56 To 73.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 74 To 78.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 79 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 434
                    result.SubAreaCode = 434
                Case 84 To 86.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 435
                    result.SubAreaCode = 435
                Case 87 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 105 To 113.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 589
                    result.SubAreaCode = 589
                Case 114 To 124.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                Case 125 To 133.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 599
                    result.SubAreaCode = 599
                Case 134 To 139.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 600
                    result.SubAreaCode = 600
                ' This one-degree range gives area 592, which sits between 600 and 601 in
                ' longitude, so area codes do not rise with longitude and must not be used for
                ' ordering.
                Case 140 To 140.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 592
                    result.SubAreaCode = 592
                Case 141 To 149.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 601
                    result.SubAreaCode = 601
                Case 150 To 152.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 603
                    result.SubAreaCode = 603
                Case 153 To 164.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 605
                    result.SubAreaCode = 605
                Case 165 To 172.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 607
                    result.SubAreaCode = 607
                ' Region 11 covers 173 to 175.99999 in the standard set, but 172.5 to 174.99999 in
                ' the extended set. A longitude such as 175.5 therefore gets region 11 here and
                ' region 12 when GLRegions is True.
                Case 173 To 175.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 160
                    result.SubAreaCode = 160
                Case 176 To 177.99999D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 176
                    result.SubAreaCode = 176
                ' There is no upper bound, so a longitude above 180, such as 181, still returns
                ' region 12, area 179. Values below -180 fall through to the unfilled result, so
                ' the two ends are handled differently.
                Case Is >= 178
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 179
                    result.SubAreaCode = 179
            End Select

        Else

            ' In the extended set the area code is mostly the standard code times ten, and the
            ' sub-area code appends a 1, for example 632 becomes 6320 and 63201. The exceptions
            ' are the antimeridian codes 1791 and 1792, and 1601 for region 11.
            Select Case Lon
                ' The standard -180 to -170.00001 range is split at -174 here. This half gives
                ' 1791, the same codes as the final Case Is >= 178, so the wrap across the
                ' antimeridian still holds.
                Case -180 To -174.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1791
                    result.SubAreaCode = 17911
                ' Only the extended set has this range, giving area 1792 and sub-area 17921 where
                ' the standard set gives 179 for the whole span from -180.
                Case -174 To -170.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1792
                    result.SubAreaCode = 17921
                Case -170 To -118.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -118 To -105.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -105 To -94.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6860
                    result.SubAreaCode = 68601
                Case -94 To -85.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                Case -85 To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6870
                    result.SubAreaCode = 68701
                Case -77 To -73.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1340
                    result.SubAreaCode = 13401
                Case -73 To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1350
                    result.SubAreaCode = 13501
                Case -71 To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1270
                    result.SubAreaCode = 12701
                Case -69 To -67.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1390
                    result.SubAreaCode = 13901
                Case -67 To -65.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1400
                    result.SubAreaCode = 14001
                Case -65 To -63.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1410
                    result.SubAreaCode = 14101
                Case -63 To -62.00001D
                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1460
                    result.SubAreaCode = 14601
                Case -62 To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1330
                    result.SubAreaCode = 13301
                Case -58 To -53.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1420
                    result.SubAreaCode = 14201
                Case -53 To -25.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -25 To -16.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                Case -16 To -6.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4110
                    result.SubAreaCode = 41101
                ' Like the standard branch, 4090 is assigned both here and for -53 to -25.00001,
                ' so repeated extended codes follow the same ranges as the repeated standard
                ' codes.
                Case -6 To 14.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 15 To 16.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5870
                    result.SubAreaCode = 58701
                Case 17 To 26.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5840
                    result.SubAreaCode = 58401
                Case 27 To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5870
                    result.SubAreaCode = 58701
                Case 35 To 48.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 49 To 55.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4280
                    result.SubAreaCode = 42801
                Case 56 To 73.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 74 To 78.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 79 To 83.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4340
                    result.SubAreaCode = 43401
                Case 84 To 86.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4350
                    result.SubAreaCode = 43501
                Case 87 To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105 To 113.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5890
                    result.SubAreaCode = 58901
                Case 114 To 124.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5900
                    result.SubAreaCode = 59001
                Case 125 To 133.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5990
                    result.SubAreaCode = 59901
                Case 134 To 139.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6000
                    result.SubAreaCode = 60001
                Case 140 To 140.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5920
                    result.SubAreaCode = 59201
                Case 141 To 149.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6010
                    result.SubAreaCode = 60101
                Case 150 To 152.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6030
                    result.SubAreaCode = 60301
                Case 153 To 164.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6050
                    result.SubAreaCode = 60501
                ' This range ends at 172.49999 rather than 172.99999 because the next case starts
                ' at the half degree 172.5. The 0.00001 gap still holds, so 172.499995 floors to
                ' 172.49999 and stays here.
                Case 165 To 172.49999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6070
                    result.SubAreaCode = 60701
                ' Region 11 spans 2.5 degrees here against 3 degrees in the standard set, and its
                ' codes 1601 and 16011 break the times-ten pattern of the standard 160.
                Case 172.5D To 174.99999D
                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1601
                    result.SubAreaCode = 16011
                ' This range starts at 175 rather than 176, so 175.5 yields region 12, area 1760
                ' here but region 11, area 160 in the standard branch.
                Case 175 To 177.99999D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1760
                    result.SubAreaCode = 17601
                ' Like the standard branch, this case has no upper limit, and its 1791 and 17911
                ' codes match the first extended case, closing the wrap.
                Case Is >= 178
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1791
                    result.SubAreaCode = 17911
            End Select

        End If

        ' Each call builds and returns its own RegionCodes. A longitude below -180 reaches this
        ' line with none of the three fields assigned by either branch.
        Return result

    End Function

End Class
