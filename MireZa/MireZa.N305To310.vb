' Maps a longitude in degrees to a seismic region number plus an area and sub-area code, stored in
' a RegionCodes object that this method builds and returns. First the longitude is floored to a
' multiple of 0.00001. Then one of two Select Case tables is chosen by GLRegions. Both tables use
' the same longitude bands and the same SeismicRegion values. In the GLRegions table, each
' GeoAreaCode is the short code times ten and each SubAreaCode is the short code times one hundred
' plus one. With Option Strict On and D-suffixed literals, every comparison stays in Decimal, so
' band edges such as -165.00001 are exact.
Option Strict On

Partial Public Class MireZa


#Region "Types"

#End Region '" Types"

#Region "Functions"

    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in degrees, in one of two code
    ''' formats. The band edges and region numbers are the same in both formats; only the area and
    ''' sub-area codes differ. A new RegionCodes is built on every call, so callers never share a result.
    ''' </summary>
    Private Function N305To310(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Fields keep whatever New RegionCodes gives them when Lon matches no case, for example any value
        ' below -180. Callers get an object back in that case, not an error.
        Dim rsrvOut As New RegionCodes

        ' Lon is cut down to five decimals first, so a value between a band's last step and the
        ' next edge stays in that band.
        Dim lonStep As Decimal = Lon Mod 0.00001D
        ' Decimal Mod keeps the sign of Lon, so subtracting the remainder cuts Lon toward zero to
        ' five decimals. For a positive value such as 24.999996, the remainder is 0.000006 and Lon
        ' becomes 24.99999, which stays in band 401 and does not reach 25.
        Lon -= lonStep
        If lonStep < 0D Then Lon -= 0.00001D

        ' When GLRegions is False, GeoAreaCode and SubAreaCode are always set to the same short code.
        If GLRegions = False Then
            ' Each band includes its lower whole-degree edge and ends at the fifth decimal below
            ' the next edge. That puts every whole-degree boundary in the band to its east. For
            ' example, -117 gives region 4, area 48, while -117.5 gives region 4, area 47. Select
            ' Case takes the first band that matches. The bands do not overlap, so their order
            ' does not change the result, but any edge moved here must be moved the same way in
            ' the GLRegions branch.
            Select Case Lon
                ' Area 612 is also given by the final Case Is >= 177, so the two 612 bands
                ' together span the antimeridian: 177 up to 180 and -180 up to -165.00001. A Lon
                ' below -180 matches no case at all.
                Case -180D To -165.00001D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 612
                    rsrvOut.SubAreaCode = 612
                ' Area 611 is used again for 144 to 176.99999, so the same area code covers two
                ' separate stretches on either side of the 612 bands.
                Case -165D To -122.00001D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 611
                    rsrvOut.SubAreaCode = 611
                ' Worked case: -119.25 has no digits past the fifth decimal, so flooring leaves it
                ' unchanged. It falls between -122 and -117.00001 and gives region 4, area 47.
                Case -122D To -117.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 47
                    rsrvOut.SubAreaCode = 47
                Case -117D To -115.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 48
                    rsrvOut.SubAreaCode = 48
                Case -115D To -113.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 49
                    rsrvOut.SubAreaCode = 49
                Case -113D To -109.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 50
                    rsrvOut.SubAreaCode = 50
                ' Region changes from 4 to 34 at exactly -109. -109 itself is region 34, area 521,
                ' and -109.00001 is still region 4, area 50.
                Case -109D To -106.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 521
                    rsrvOut.SubAreaCode = 521
                Case -106D To -104.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 518
                    rsrvOut.SubAreaCode = 518
                Case -104D To -100.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 498
                    rsrvOut.SubAreaCode = 498
                Case -100D To -95.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 500
                    rsrvOut.SubAreaCode = 500
                Case -95D To -94.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 503
                    rsrvOut.SubAreaCode = 503
                Case -94D To -90.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 504
                    rsrvOut.SubAreaCode = 504
                Case -90D To -88.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 505
                    rsrvOut.SubAreaCode = 505
                Case -88D To -83.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 508
                    rsrvOut.SubAreaCode = 508
                Case -83D To -81.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 510
                    rsrvOut.SubAreaCode = 510
                Case -81D To -69.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 513
                    rsrvOut.SubAreaCode = 513
                ' Area 402 appears in two bands, this one and -36 to -22.00001, with 403 between
                ' them. So an area code alone does not identify a single band; a lookup from code
                ' back to longitude would find two ranges.
                Case -69D To -46.00001D
                    rsrvOut.SeismicRegion = 32
                    rsrvOut.GeoAreaCode = 402
                    rsrvOut.SubAreaCode = 402
                Case -46D To -36.00001D
                    rsrvOut.SeismicRegion = 32
                    rsrvOut.GeoAreaCode = 403
                    rsrvOut.SubAreaCode = 403
                Case -36D To -22.00001D
                    rsrvOut.SeismicRegion = 32
                    rsrvOut.GeoAreaCode = 402
                    rsrvOut.SubAreaCode = 402
                Case -22D To -10.00001D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 394
                    rsrvOut.SubAreaCode = 394
                Case -10D To -3.00001D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 395
                    rsrvOut.SubAreaCode = 395
                ' This band straddles zero. A Lon of 0 gives a remainder of 0 and is not adjusted,
                ' so it gives region 31, area 396. A small negative such as -0.000001 floors to
                ' -0.00001 and also lands here.
                Case -3D To 8.99999D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 396
                    rsrvOut.SubAreaCode = 396
                ' Like the 49 and 65 bands further on, this band is one degree wide. Only values
                ' from 9 through 9.99999 after flooring reach it, and 10 moves on to area 401.
                Case 9D To 9.99999D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 397
                    rsrvOut.SubAreaCode = 397
                ' From here on, the upper ends are written as .99999 instead of .00001 because the
                ' edges are positive. The rule is unchanged: each band includes its whole-degree
                ' lower edge and reaches the last five-decimal step below the next edge.
                Case 10D To 24.99999D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 401
                    rsrvOut.SubAreaCode = 401
                Case 25D To 33.99999D
                    rsrvOut.SeismicRegion = 37
                    rsrvOut.GeoAreaCode = 553
                    rsrvOut.SubAreaCode = 553
                Case 34D To 36.99999D
                    rsrvOut.SeismicRegion = 30
                    rsrvOut.GeoAreaCode = 373
                    rsrvOut.SubAreaCode = 373
                Case 37D To 42.99999D
                    rsrvOut.SeismicRegion = 30
                    rsrvOut.GeoAreaCode = 374
                    rsrvOut.SubAreaCode = 374
                Case 43D To 46.99999D
                    rsrvOut.SeismicRegion = 30
                    rsrvOut.GeoAreaCode = 375
                    rsrvOut.SubAreaCode = 375
                Case 47D To 48.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 346
                    rsrvOut.SubAreaCode = 346
                Case 49D To 49.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 347
                    rsrvOut.SubAreaCode = 347
                Case 50D To 60.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 348
                    rsrvOut.SubAreaCode = 348
                Case 61D To 64.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 350
                    rsrvOut.SubAreaCode = 350
                Case 65D To 65.99999D
                    rsrvOut.SeismicRegion = 47
                    rsrvOut.GeoAreaCode = 709
                    rsrvOut.SubAreaCode = 709
                Case 66D To 72.99999D
                    rsrvOut.SeismicRegion = 47
                    rsrvOut.GeoAreaCode = 710
                    rsrvOut.SubAreaCode = 710
                Case 73D To 74.99999D
                    rsrvOut.SeismicRegion = 47
                    rsrvOut.GeoAreaCode = 712
                    rsrvOut.SubAreaCode = 712
                Case 75D To 78.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 308
                    rsrvOut.SubAreaCode = 308
                Case 79D To 80.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 305
                    rsrvOut.SubAreaCode = 305
                Case 81D To 98.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 306
                    rsrvOut.SubAreaCode = 306
                Case 99D To 108.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 307
                    rsrvOut.SubAreaCode = 307
                ' Region changes from 26 to 41 at 109, so 108.99999 gives area 307 and 109 gives
                ' area 664.
                Case 109D To 122.99999D
                    rsrvOut.SeismicRegion = 41
                    rsrvOut.GeoAreaCode = 664
                    rsrvOut.SubAreaCode = 664
                Case 123D To 125.99999D
                    rsrvOut.SeismicRegion = 41
                    rsrvOut.GeoAreaCode = 666
                    rsrvOut.SubAreaCode = 666
                Case 126D To 128.99999D
                    rsrvOut.SeismicRegion = 20
                    rsrvOut.GeoAreaCode = 234
                    rsrvOut.SubAreaCode = 234
                Case 129D To 131.99999D
                    rsrvOut.SeismicRegion = 20
                    rsrvOut.GeoAreaCode = 235
                    rsrvOut.SubAreaCode = 235
                Case 132D To 136.99999D
                    rsrvOut.SeismicRegion = 20
                    rsrvOut.GeoAreaCode = 237
                    rsrvOut.SubAreaCode = 237
                ' This band is the only one with region 18. The next band, from 144, returns to
                ' region 39 and the area 611 used near -165.
                Case 137D To 143.99999D
                    rsrvOut.SeismicRegion = 18
                    rsrvOut.GeoAreaCode = 211
                    rsrvOut.SubAreaCode = 211
                Case 144D To 176.99999D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 611
                    rsrvOut.SubAreaCode = 611
                ' This case has no upper limit, so 180 and any larger value, even beyond 360, also
                ' give region 39, area 612. Only Lon below -180 leaves the result unset.
                Case Is >= 177D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 612
                    rsrvOut.SubAreaCode = 612
            End Select ' Lon
        Else
            ' Same band edges and region numbers as the short-code table above. Each code here is
            ' derived from the short code: GeoAreaCode is the short code times ten, and
            ' SubAreaCode is the short code times one hundred plus one. For example, short code 47
            ' becomes 470 and 4701, and 612 becomes 6120 and 61201. A band added or moved in one
            ' table needs the matching change in the other.
            Select Case Lon
                Case -180D To -165.00001D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 6120
                    rsrvOut.SubAreaCode = 61201
                Case -165D To -122.00001D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 6110
                    rsrvOut.SubAreaCode = 61101
                ' Worked case: -117.5 floors unchanged and lands here, giving region 4,
                ' GeoAreaCode 470 and SubAreaCode 4701.
                Case -122D To -117.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 470
                    rsrvOut.SubAreaCode = 4701
                Case -117D To -115.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 480
                    rsrvOut.SubAreaCode = 4801
                Case -115D To -113.00001D
                    rsrvOut.SeismicRegion = 4
                    rsrvOut.GeoAreaCode = 490
                    rsrvOut.SubAreaCode = 4901
                Case -113D To -109.00001D
                    rsrvOut.SeismicRegion = 4
                    ' GeoAreaCode 500 here comes from short code 50 times ten. It differs from
                    ' short code 500 in the -100 band, which becomes 5000 and 50001 below.
                    rsrvOut.GeoAreaCode = 500
                    rsrvOut.SubAreaCode = 5001
                Case -109D To -106.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5210
                    rsrvOut.SubAreaCode = 52101
                Case -106D To -104.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5180
                    rsrvOut.SubAreaCode = 51801
                Case -104D To -100.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 4980
                    rsrvOut.SubAreaCode = 49801
                Case -100D To -95.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5000
                    rsrvOut.SubAreaCode = 50001
                Case -95D To -94.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5030
                    rsrvOut.SubAreaCode = 50301
                Case -94D To -90.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5040
                    rsrvOut.SubAreaCode = 50401
                Case -90D To -88.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5050
                    rsrvOut.SubAreaCode = 50501
                Case -88D To -83.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5080
                    rsrvOut.SubAreaCode = 50801
                Case -83D To -81.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5100
                    rsrvOut.SubAreaCode = 51001
                Case -81D To -69.00001D
                    rsrvOut.SeismicRegion = 34
                    rsrvOut.GeoAreaCode = 5130
                    rsrvOut.SubAreaCode = 51301
                ' As in the short-code table, 4020 and 40201 appear again for -36 to -22.00001,
                ' with 4030 and 40301 between them.
                Case -69D To -46.00001D
                    rsrvOut.SeismicRegion = 32
                    rsrvOut.GeoAreaCode = 4020
                    rsrvOut.SubAreaCode = 40201
                Case -46D To -36.00001D
                    rsrvOut.SeismicRegion = 32
                    rsrvOut.GeoAreaCode = 4030
                    rsrvOut.SubAreaCode = 40301
                Case -36D To -22.00001D
                    rsrvOut.SeismicRegion = 32
                    rsrvOut.GeoAreaCode = 4020
                    rsrvOut.SubAreaCode = 40201
                Case -22D To -10.00001D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 3940
                    rsrvOut.SubAreaCode = 39401
                Case -10D To -3.00001D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 3950
                    rsrvOut.SubAreaCode = 39501
                ' Lon 0 lands in this band, giving region 31, GeoAreaCode 3960 and SubAreaCode
                ' 39601.
                Case -3D To 8.99999D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 3960
                    rsrvOut.SubAreaCode = 39601
                Case 9D To 9.99999D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 3970
                    rsrvOut.SubAreaCode = 39701
                Case 10D To 24.99999D
                    rsrvOut.SeismicRegion = 31
                    rsrvOut.GeoAreaCode = 4010
                    rsrvOut.SubAreaCode = 40101
                Case 25D To 33.99999D
                    rsrvOut.SeismicRegion = 37
                    rsrvOut.GeoAreaCode = 5530
                    rsrvOut.SubAreaCode = 55301
                Case 34D To 36.99999D
                    rsrvOut.SeismicRegion = 30
                    rsrvOut.GeoAreaCode = 3730
                    rsrvOut.SubAreaCode = 37301
                Case 37D To 42.99999D
                    rsrvOut.SeismicRegion = 30
                    rsrvOut.GeoAreaCode = 3740
                    rsrvOut.SubAreaCode = 37401
                Case 43D To 46.99999D
                    rsrvOut.SeismicRegion = 30
                    rsrvOut.GeoAreaCode = 3750
                    rsrvOut.SubAreaCode = 37501
                Case 47D To 48.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 3460
                    rsrvOut.SubAreaCode = 34601
                Case 49D To 49.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 3470
                    rsrvOut.SubAreaCode = 34701
                Case 50D To 60.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 3480
                    rsrvOut.SubAreaCode = 34801
                Case 61D To 64.99999D
                    rsrvOut.SeismicRegion = 29
                    rsrvOut.GeoAreaCode = 3500
                    rsrvOut.SubAreaCode = 35001
                Case 65D To 65.99999D
                    rsrvOut.SeismicRegion = 47
                    rsrvOut.GeoAreaCode = 7090
                    rsrvOut.SubAreaCode = 70901
                Case 66D To 72.99999D
                    rsrvOut.SeismicRegion = 47
                    rsrvOut.GeoAreaCode = 7100
                    rsrvOut.SubAreaCode = 71001
                Case 73D To 74.99999D
                    rsrvOut.SeismicRegion = 47
                    rsrvOut.GeoAreaCode = 7120
                    rsrvOut.SubAreaCode = 71201
                Case 75D To 78.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 3080
                    rsrvOut.SubAreaCode = 30801
                Case 79D To 80.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 3050
                    rsrvOut.SubAreaCode = 30501
                Case 81D To 98.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 3060
                    rsrvOut.SubAreaCode = 30601
                Case 99D To 108.99999D
                    rsrvOut.SeismicRegion = 26
                    rsrvOut.GeoAreaCode = 3070
                    rsrvOut.SubAreaCode = 30701
                Case 109D To 122.99999D
                    rsrvOut.SeismicRegion = 41
                    rsrvOut.GeoAreaCode = 6640
                    rsrvOut.SubAreaCode = 66401
                Case 123D To 125.99999D
                    rsrvOut.SeismicRegion = 41
                    rsrvOut.GeoAreaCode = 6660
                    rsrvOut.SubAreaCode = 66601
                Case 126D To 128.99999D
                    rsrvOut.SeismicRegion = 20
                    rsrvOut.GeoAreaCode = 2340
                    rsrvOut.SubAreaCode = 23401
                Case 129D To 131.99999D
                    rsrvOut.SeismicRegion = 20
                    rsrvOut.GeoAreaCode = 2350
                    rsrvOut.SubAreaCode = 23501
                Case 132D To 136.99999D
                    rsrvOut.SeismicRegion = 20
                    rsrvOut.GeoAreaCode = 2370
                    rsrvOut.SubAreaCode = 23701
                Case 137D To 143.99999D
                    rsrvOut.SeismicRegion = 18
                    rsrvOut.GeoAreaCode = 2110
                    rsrvOut.SubAreaCode = 21101
                ' Same codes as the -165 band, 6110 and 61101, mirroring the repeated 611 in the
                ' short-code table.
                Case 144D To 176.99999D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 6110
                    rsrvOut.SubAreaCode = 61101
                ' As in the short-code table, there is no upper limit here, so every Lon of 177 or
                ' more gives 6120 and 61201.
                Case Is >= 177D
                    rsrvOut.SeismicRegion = 39
                    rsrvOut.GeoAreaCode = 6120
                    rsrvOut.SubAreaCode = 61201
            End Select
        End If


        ' With GLRegions False, the result is fully set only for Lon from -180 upward that lands inside
        ' one of the bands.
        Return rsrvOut

    End Function

#End Region '" Functions"

End Class
