Imports System.Math


Partial Public Class MireZa
    ''' <summary>
    ''' Maps Lon to a seismic region, a geographic area code and a sub-area code. With GLRegions False the
    ''' standard table is used and SubAreaCode always equals GeoAreaCode. With GLRegions True the extended
    ''' table is used. Lon and all bounds are Decimal, so the D-suffixed limits compare exactly.
    ''' </summary>
    Private Function S400To395(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' This is returned unchanged when Lon matches no case, so its fields then hold whatever
        ' New RegionCodes gives them.
        Dim res As New RegionCodes
        ' Decimal arithmetic keeps this truncation exact. Without it, a value such as 14.999995
        ' would fall in the gap between 14.99999 and 15 and match no case. Floor rounds toward
        ' negative infinity, so 14.999995 becomes 14.99999 (area 409), and -0.000001 becomes
        ' -0.00001, which still falls in the -6 range. If Lon is so large that Lon * 100000 leaves
        ' the Decimal range, this line throws an OverflowException.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' Only the flag chooses the table. Both tables use the same truncated Lon and the same
        ' return at the end.
        If GLRegions = False Then
            ' Each Case compares the truncated Lon against inclusive Decimal bounds, and the first
            ' match wins. The ranges do not overlap and leave no gap at five decimals, so every
            ' Lon from -180 upward matches exactly one case.
            Select Case Lon

                ' Each range includes its lower bound and ends 0.00001 below the start of the next
                ' one. Lon is first rounded down to five decimals, so -174.000005 falls in the range
                ' ending at -174.00001. Lon below -180 matches nothing.
                Case -180D To -174.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 688
                    res.SubAreaCode = 688
                Case -174D To -117.00001D
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 632
                    res.SubAreaCode = 632
                Case -117D To -105.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 684
                    res.SubAreaCode = 684
                Case -105D To -95.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 692
                    res.SubAreaCode = 692
                Case -95D To -92.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 756
                    res.SubAreaCode = 756
                Case -92D To -85.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 686
                    res.SubAreaCode = 686
                Case -85D To -80.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 683
                    res.SubAreaCode = 683
                ' S405To400 splits this stretch differently. There, area 683 ends at -81.00001,
                ' and -81 to -74.00001 is region 9, area 143. So for every Lon from -81 up to
                ' -74.00001, the two functions return different codes.
                Case -80D To -74.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 134
                    res.SubAreaCode = 134
                Case -74D To -73.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 135
                    res.SubAreaCode = 135
                Case -73D To -72.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 136
                    res.SubAreaCode = 136
                Case -72D To -71.00001D
                    res.SeismicRegion = 9
                    res.GeoAreaCode = 145
                    res.SubAreaCode = 145
                Case -71D To -62.00001D
                    res.SeismicRegion = 9
                    res.GeoAreaCode = 146
                    res.SubAreaCode = 146
                ' Area 133 appears only in this function. In S405To400, the stretch -62 to
                ' -60.00001 already belongs to area 409.
                Case -62D To -60.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 133
                    res.SubAreaCode = 133
                ' Area 409 is used again for -6 to 15, and 425 appears at 35, 50 and 97. Change
                ' repeated codes in every range that uses them.
                Case -60D To -21.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 409
                    res.SubAreaCode = 409
                Case -21D To -16.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 410
                    res.SubAreaCode = 410
                Case -16D To -6.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 411
                    res.SubAreaCode = 411
                Case -6D To 14.99999D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 409
                    res.SubAreaCode = 409
                Case 15D To 34.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 587
                    res.SubAreaCode = 587
                ' Here area 425 runs to 43.99999 and area 428 starts at 44. S405To400 splits at
                ' 40, so Lon 42 gives 425 here and 428 there.
                Case 35D To 43.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 425
                    res.SubAreaCode = 425
                Case 44D To 49.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 428
                    res.SubAreaCode = 428
                ' This range ends one degree later than the matching range in S405To400, so Lon
                ' 72.5 gives area 425 here and 429 there.
                Case 50D To 72.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 425
                    res.SubAreaCode = 425
                Case 73D To 83.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 429
                    res.SubAreaCode = 429
                Case 84D To 96.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 435
                    res.SubAreaCode = 435
                ' S405To400 keeps 84 to 104.99999 in area 435, so Lon 100 gives 425 here and 435
                ' there.
                Case 97D To 104.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 425
                    res.SubAreaCode = 425
                Case 105D To 113.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 598
                    res.SubAreaCode = 598
                ' For this same stretch, S405To400 returns region 33 and area 437 instead of
                ' region 38 and area 599.
                Case 114D To 141.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 599
                    res.SubAreaCode = 599
                Case 142D To 148.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 608
                    res.SubAreaCode = 608
                Case 149D To 164.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 610
                    res.SubAreaCode = 610
                ' From 165 eastward the two functions differ again. Here 165 to 171.99999 is
                ' region 38, area 607, and 172 to 176.99999 is split into 158 and 159. S405To400
                ' uses region 11 with areas 161, 163 and 159, with edges at 173 and 175.
                Case 165D To 171.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 607
                    res.SubAreaCode = 607
                Case 172D To 173.99999D
                    res.SeismicRegion = 11
                    res.GeoAreaCode = 158
                    res.SubAreaCode = 158
                Case 174D To 176.99999D
                    res.SeismicRegion = 11
                    res.GeoAreaCode = 159
                    res.SubAreaCode = 159
                ' This case has no upper limit, so Lon above 180 still returns region 11 and area
                ' 160.
                Case Is >= 177D
                    res.SeismicRegion = 11
                    res.GeoAreaCode = 160
                    res.SubAreaCode = 160
                ' Only a Lon below -180 reaches this empty branch.
                Case Else
            End Select
        Else
            ' Most extended codes follow the standard ones. GeoAreaCode is the standard code times
            ' 10, and SubAreaCode is that value with a 1 appended, so 688 becomes 6880 and 68801.
            ' From 172 eastward the ranges and codes differ from the standard table.
            Select Case Lon

                ' From -180 to 171.99999 the range edges and regions are the same as in the
                ' standard table, and only the area codes grow. For Lon -100, the standard table
                ' gives 43 and 692, while this one gives 43, 6920 and 69201.
                Case -180D To -174.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 6880
                    res.SubAreaCode = 68801
                Case -174D To -117.00001D
                    res.SeismicRegion = 39
                    res.GeoAreaCode = 6320
                    res.SubAreaCode = 63201
                Case -117D To -105.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 6840
                    res.SubAreaCode = 68401
                Case -105D To -95.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 6920
                    res.SubAreaCode = 69201
                Case -95D To -92.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 7560
                    res.SubAreaCode = 75601
                Case -92D To -85.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 6860
                    res.SubAreaCode = 68601
                Case -85D To -80.00001D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 6830
                    res.SubAreaCode = 68301
                Case -80D To -74.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 1340
                    res.SubAreaCode = 13401
                Case -74D To -73.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 1350
                    res.SubAreaCode = 13501
                Case -73D To -72.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 1360
                    res.SubAreaCode = 13601
                Case -72D To -71.00001D
                    res.SeismicRegion = 9
                    res.GeoAreaCode = 1450
                    res.SubAreaCode = 14501
                Case -71D To -62.00001D
                    res.SeismicRegion = 9
                    res.GeoAreaCode = 1460
                    res.SubAreaCode = 14601
                Case -62D To -60.00001D
                    res.SeismicRegion = 8
                    res.GeoAreaCode = 1330
                    res.SubAreaCode = 13301
                Case -60D To -21.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4090
                    res.SubAreaCode = 40901
                Case -21D To -16.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4100
                    res.SubAreaCode = 41001
                Case -16D To -6.00001D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4110
                    res.SubAreaCode = 41101
                Case -6D To 14.99999D
                    res.SeismicRegion = 32
                    res.GeoAreaCode = 4090
                    res.SubAreaCode = 40901
                Case 15D To 34.99999D
                    res.SeismicRegion = 37
                    res.GeoAreaCode = 5870
                    res.SubAreaCode = 58701
                Case 35D To 43.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 4250
                    res.SubAreaCode = 42501
                Case 44D To 49.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 4280
                    res.SubAreaCode = 42801
                Case 50D To 72.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 4250
                    res.SubAreaCode = 42501
                Case 73D To 83.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 4290
                    res.SubAreaCode = 42901
                Case 84D To 96.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 4350
                    res.SubAreaCode = 43501
                Case 97D To 104.99999D
                    res.SeismicRegion = 33
                    res.GeoAreaCode = 4250
                    res.SubAreaCode = 42501
                Case 105D To 113.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 5980
                    res.SubAreaCode = 59801
                Case 114D To 141.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 5990
                    res.SubAreaCode = 59901
                Case 142D To 148.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 6080
                    res.SubAreaCode = 60801
                Case 149D To 164.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 6100
                    res.SubAreaCode = 61001
                Case 165D To 171.99999D
                    res.SeismicRegion = 38
                    res.GeoAreaCode = 6070
                    res.SubAreaCode = 60701
                ' In the standard table, area 158 runs from 172 to 174. Here its extended code
                ' stops at 173.
                Case 172D To 172.99999D
                    res.SeismicRegion = 11
                    res.GeoAreaCode = 1580
                    res.SubAreaCode = 15801
                ' These two ranges do not follow the times-10 pattern. Area 159 splits at 175.8
                ' into 1592 and 1593, with sub-areas ending in 3 and 2 rather than 1.
                Case 173D To 175.79999D
                    res.SeismicRegion = 11
                    res.GeoAreaCode = 1592
                    res.SubAreaCode = 15923
                ' Lon 175.85 stays 175.85 after truncation and lands here, giving 11, 1593 and
                ' 15932. Lon 175.799995 truncates to 175.79999 and stays in the 1592 range. This
                ' range also covers 177 to 178.99999, which the standard table puts in area 160.
                ' S405To400 uses the same edges but returns sub-areas 15924 and 15933.
                Case 175.8D To 178.99999D
                    res.SeismicRegion = 11
                    res.GeoAreaCode = 1593
                    res.SubAreaCode = 15932
                ' The standard table returns region 11 and area 160 from 177 upward. Here, from
                ' 179 upward, the codes of the -180 range are reused, including region 43.
                Case Is >= 179D
                    res.SeismicRegion = 43
                    res.GeoAreaCode = 6880
                    res.SubAreaCode = 68801
                ' As in the standard branch, only a Lon below -180 arrives here.
                Case Else
            End Select
        End If
        ' Each call builds a new res, and the function writes nothing but res and its own Lon
        ' parameter, so calls with different Lon values do not affect each other.
        Return res
    End Function

End Class
