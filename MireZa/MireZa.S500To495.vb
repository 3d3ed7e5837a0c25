' Maps one longitude to a seismic region, a geographic area code and a sub-area code for a single
' latitude band, and returns them in a fresh RegionCodes. The flag picks one of two Select Case
' tables of back-to-back longitude ranges, and each range sets all three fields together. The
' first table gives three-digit codes and the second gives codes in the extended numbering. Both
' tables give the same seismic region for matching ranges, but the extended table moves the two
' easternmost boundaries, so one longitude can land on different areas. Only the returned record
' is written.
Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one longitude in this latitude band and returns a new RegionCodes holding the seismic
    ''' region and the area and sub-area codes. GLRegions selects the extended numbering instead of the
    ''' standard one.
    ''' </summary>
    Private Function S500To495(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        '-- Returns structure with working record values
        Dim R As RegionCodes = New RegionCodes
        ' In the standard numbering the area and sub-area codes are always set to the same value,
        ' so neither field adds information over the other in this table.
        If (Not GLRegions) Then
            '-- part A3 working record
            Select Case Lon
                ' Each range ends 0.00001 below the next one's start, so the ranges only meet when
                ' Lon has at most five decimal places. A value such as -170.000005 matches no
                ' case, and so does anything below -180. Either way R keeps whatever New RegionCodes set.
                Case -180 To -170.00001D
                    ' Lon = -175 lands here and gives region 43 with area and sub-area 690; -170
                    ' itself already belongs to the next case.
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 690
                    R.SubAreaCode = 690
                ' Bounds such as -117.00001D carry the D suffix, so they are Decimal literals like
                ' Lon and each comparison is exact in base ten, with no rounding through a binary
                ' Double.
                Case -170 To -117.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632
                Case -117 To -105.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 684
                    R.SubAreaCode = 684
                Case -105 To -83.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 692
                    R.SubAreaCode = 692
                Case -83 To -76.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 143
                    R.SubAreaCode = 143
                Case -76 To -73.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 144
                    R.SubAreaCode = 144
                Case -73 To -71.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 145
                    R.SubAreaCode = 145
                Case -71 To -67.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 146
                    R.SubAreaCode = 146
                ' The ranges -67 to -65 and -55 to -30 both give region 32 and code 409, while -65
                ' to -55 between them gives region 10 and code 148. One code can therefore cover
                ' two separate stretches, and a code alone does not identify a single range.
                Case -67 To -65.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 409
                    R.SubAreaCode = 409
                Case -65 To -55.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 148
                    R.SubAreaCode = 148
                Case -55 To -30.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 409
                    R.SubAreaCode = 409
                Case -30 To -23.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 152
                    R.SubAreaCode = 152
                Case -23 To -10.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 156
                    R.SubAreaCode = 156
                Case -10 To -2.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 410
                    R.SubAreaCode = 410
                ' Zero longitude falls in this range, which straddles the meridian: 0, -2 and
                ' 8.99999 all give region 32 with area 412.
                Case -2 To 8.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 412
                    R.SubAreaCode = 412
                Case 9 To 19.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 413
                    R.SubAreaCode = 413
                Case 20 To 31.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 430
                    R.SubAreaCode = 430
                Case 32 To 43.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 431
                    R.SubAreaCode = 431
                Case 44 To 56.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 432
                    R.SubAreaCode = 432
                ' Region 33 runs from 20 through 141.99999 across eight area codes that aren't
                ' ordered by longitude (425 and 429 sit among 430 to 435, and 742 comes last), so
                ' no code here can be computed from the longitude and each range must stay an
                ' explicit case.
                Case 57 To 62.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425
                Case 63 To 75.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 433
                    R.SubAreaCode = 433
                Case 76 To 83.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 429
                    R.SubAreaCode = 429
                Case 84 To 113.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 435
                    R.SubAreaCode = 435
                Case 114 To 141.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 742
                    R.SubAreaCode = 742
                Case 142 To 149.99999D
                    R.SeismicRegion = 45
                    R.GeoAreaCode = 700
                    R.SubAreaCode = 700
                Case 150 To 161.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 165
                    R.SubAreaCode = 165
                Case 162 To 169.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 166
                    R.SubAreaCode = 166
                ' This case has no upper limit, so any value above 180 still gets 168, while the
                ' lower end stops hard at -180.
                Case Is >= 170
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 168
                    R.SubAreaCode = 168
            End Select
        Else
            '-- part A3 GLRegions working record
            Select Case Lon
                ' Up to 149.99999 the extended table uses the same bounds as the standard one.
                ' Each area code is the standard code times ten and each sub-area code is the
                ' standard code times 100 plus 1; for example, 690 becomes area 6900 and sub-area
                ' 69001.
                Case -180 To -170.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6900
                    R.SubAreaCode = 69001
                Case -170 To -117.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201
                Case -117 To -105.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6840
                    R.SubAreaCode = 68401
                Case -105 To -83.00001D
                    R.SeismicRegion = 43
                    R.GeoAreaCode = 6920
                    R.SubAreaCode = 69201
                Case -83 To -76.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1430
                    R.SubAreaCode = 14301
                Case -76 To -73.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1440
                    R.SubAreaCode = 14401
                Case -73 To -71.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1450
                    R.SubAreaCode = 14501
                Case -71 To -67.00001D
                    R.SeismicRegion = 9
                    R.GeoAreaCode = 1460
                    R.SubAreaCode = 14601
                Case -67 To -65.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4090
                    R.SubAreaCode = 40901
                Case -65 To -55.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1480
                    R.SubAreaCode = 14801
                ' The 4090 and 40901 pair repeats here, in step with the repeated 409 in the
                ' standard table, so the two disjoint stretches stay merged under one code in both
                ' numberings.
                Case -55 To -30.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4090
                    R.SubAreaCode = 40901
                Case -30 To -23.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1520
                    R.SubAreaCode = 15201
                Case -23 To -10.00001D
                    R.SeismicRegion = 10
                    R.GeoAreaCode = 1560
                    R.SubAreaCode = 15601
                Case -10 To -2.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4100
                    R.SubAreaCode = 41001
                Case -2 To 8.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4120
                    R.SubAreaCode = 41201
                Case 9 To 19.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4130
                    R.SubAreaCode = 41301
                Case 20 To 31.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4300
                    R.SubAreaCode = 43001
                Case 32 To 43.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4310
                    R.SubAreaCode = 43101
                Case 44 To 56.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4320
                    R.SubAreaCode = 43201
                Case 57 To 62.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501
                Case 63 To 75.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4330
                    R.SubAreaCode = 43301
                Case 76 To 83.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4290
                    R.SubAreaCode = 42901
                Case 84 To 113.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4350
                    R.SubAreaCode = 43501
                Case 114 To 141.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 7420
                    R.SubAreaCode = 74201
                Case 142 To 149.99999D
                    R.SeismicRegion = 45
                    R.GeoAreaCode = 7000
                    R.SubAreaCode = 70001
                ' The boundary moves here: the standard table ends area 165 at 161.99999, but this
                ' table ends it at 160.99999. Lon = 161.5 therefore gives 165 with the flag off
                ' but 1660 and 16601 with it on.
                Case 150 To 160.99999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1650
                    R.SubAreaCode = 16501
                ' Lon = 170.2 shows the other moved edge. The standard table gives 168 from 170
                ' onward, while this range runs to 170.49999 and gives area 1660 with sub-area
                ' 16601.
                Case 161 To 170.49999D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1660
                    R.SubAreaCode = 16601
                ' The open-ended top range starts at 170.5 here, and values above 180 still match
                ' it. A value such as 170.499995 lies in the gap between the last two ranges,
                ' matches neither case and leaves R as constructed.
                Case Is >= 170.5D
                    R.SeismicRegion = 11
                    R.GeoAreaCode = 1680
                    R.SubAreaCode = 16801
            End Select
        End If
        ' Only the table selected by GLRegions has been applied, so the codes in R always come from a
        ' single numbering.
        Return R
    End Function
End Class
