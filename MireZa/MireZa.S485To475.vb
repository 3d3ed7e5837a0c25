' Turns a longitude in degrees into a RegionCodes value holding a seismic region, an area code and
' a sub-area code, by testing it against fixed longitude bands in Select Case blocks. Each of the
' two private functions picks one of two band tables from its GLRegions flag: a standard table
' whose area and sub-area codes are equal, or a detailed table with four-digit area codes and
' five-digit sub-area codes. Both functions use the same detailed table, but several of their
' standard band edges differ, so the same longitude can get a different standard code depending on
' which function is called. Neither function keeps state between calls; each builds one
' RegionCodes, fills it in a single Case and returns it.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, an area code and a sub-area code. With GLRegions
    ''' False the standard codes are used and SubAreaCode always equals GeoAreaCode. With GLRegions True
    ''' the detailed codes are used.
    ''' </summary>
    Private Function S485To480(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Created before the Select so that a Lon matching no Case still yields a RegionCodes
        ' object rather than Nothing.
        Dim rv As New RegionCodes
        ' Math.Floor on a Decimal rounds toward negative infinity, so scaling by 100000, flooring
        ' and scaling back drops everything past the fifth decimal place. For example, 8.999995
        ' becomes 899999.5, then 899999, then 8.99999, which lands in the -2 To 8.99999 band
        ' instead of between bands. A Lon large enough to push the multiplication past the Decimal
        ' range throws an OverflowException before any band is tested.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' Both branches must cover the same longitudes. A band added to one and not the other
        ' leaves that range unmatched for one value of GLRegions.
        If Not GLRegions Then

            Select Case Lon
                ' Each band runs from its start to five decimals below the next band's start, so
                ' consecutive Cases never overlap. Lon is first rounded down to five decimal
                ' places, so e.g. -170.000005 becomes -170.00001 and falls in the lower band.
                ' Any Lon below -180 matches nothing, and rv is returned as constructed.
                Case -180 To -170.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 690
                    rv.SubAreaCode = 690
                Case -170 To -117.00001D
                    rv.SeismicRegion = 39
                    rv.GeoAreaCode = 632
                    rv.SubAreaCode = 632
                Case -117 To -105.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 684
                    rv.SubAreaCode = 684
                Case -105 To -83.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 692
                    rv.SubAreaCode = 692
                Case -83 To -76.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 143
                    rv.SubAreaCode = 143
                Case -76 To -73.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 144
                    rv.SubAreaCode = 144
                Case -73 To -71.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 145
                    rv.SubAreaCode = 145
                Case -71 To -66.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 146
                    rv.SubAreaCode = 146
                ' Area 409 is the only standard code used by two separate bands: this one and -2
                ' To 8.99999 further on, with 152 and 410 between them. Lon -40 and Lon 5 both
                ' give region 32, area 409.
                Case -66 To -28.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 409
                    rv.SubAreaCode = 409
                Case -28 To -22.00001D
                    rv.SeismicRegion = 10
                    rv.GeoAreaCode = 152
                    rv.SubAreaCode = 152
                Case -22 To -2.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 410
                    rv.SubAreaCode = 410
                Case -2 To 8.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 409
                    rv.SubAreaCode = 409
                Case 9 To 19.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 413
                    rv.SubAreaCode = 413
                ' Region 33 holds every band from 20 up to 141.99999, and only the area code
                ' changes across them, so the region changes only at 20 and at 142.
                Case 20 To 31.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 430
                    rv.SubAreaCode = 430
                Case 32 To 43.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 431
                    rv.SubAreaCode = 431
                Case 44 To 56.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 432
                    rv.SubAreaCode = 432
                Case 57 To 62.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 425
                    rv.SubAreaCode = 425
                Case 63 To 75.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 433
                    rv.SubAreaCode = 433
                Case 76 To 83.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 429
                    rv.SubAreaCode = 429
                Case 84 To 113.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 435
                    rv.SubAreaCode = 435
                Case 114 To 141.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 742
                    rv.SubAreaCode = 742
                ' This is the only band that gives region 45, in both tables.
                Case 142 To 149.99999D
                    rv.SeismicRegion = 45
                    rv.GeoAreaCode = 700
                    rv.SubAreaCode = 700
                Case 150 To 161.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 165
                    rv.SubAreaCode = 165
                Case 162 To 168.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 161
                    rv.SubAreaCode = 161
                Case 169 To 172.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 164
                    rv.SubAreaCode = 164
                ' The band has no upper bound, so anything from 173 upward, including values past
                ' 180 such as 200, gets region 11 and area 168.
                Case Is >= 173
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 168
                    rv.SubAreaCode = 168
            End Select
        Else
            ' From -180 up to 149.99999 the detailed table has the same edges as the standard one.
            ' Each area code is ten times its standard code, and the sub-area code is that value
            ' times ten plus one, so 690 becomes 6900 and 69001. East of 150 the edges differ, and
            ' that range is split more finely.
            Select Case Lon
                Case -180 To -170.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 6900
                    rv.SubAreaCode = 69001
                Case -170 To -117.00001D
                    rv.SeismicRegion = 39
                    rv.GeoAreaCode = 6320
                    rv.SubAreaCode = 63201
                Case -117 To -105.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 6840
                    rv.SubAreaCode = 68401
                Case -105 To -83.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 6920
                    rv.SubAreaCode = 69201
                Case -83 To -76.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1430
                    rv.SubAreaCode = 14301
                Case -76 To -73.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1440
                    rv.SubAreaCode = 14401
                Case -73 To -71.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1450
                    rv.SubAreaCode = 14501
                Case -71 To -66.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1460
                    rv.SubAreaCode = 14601
                Case -66 To -28.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4090
                    rv.SubAreaCode = 40901
                Case -28 To -22.00001D
                    rv.SeismicRegion = 10
                    rv.GeoAreaCode = 1520
                    rv.SubAreaCode = 15201
                Case -22 To -2.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4100
                    rv.SubAreaCode = 41001
                Case -2 To 8.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4090
                    rv.SubAreaCode = 40901
                Case 9 To 19.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4130
                    rv.SubAreaCode = 41301
                Case 20 To 31.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4300
                    rv.SubAreaCode = 43001
                Case 32 To 43.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4310
                    rv.SubAreaCode = 43101
                Case 44 To 56.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4320
                    rv.SubAreaCode = 43201
                Case 57 To 62.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4250
                    rv.SubAreaCode = 42501
                Case 63 To 75.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4330
                    rv.SubAreaCode = 43301
                Case 76 To 83.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4290
                    rv.SubAreaCode = 42901
                Case 84 To 113.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4350
                    rv.SubAreaCode = 43501
                Case 114 To 141.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 7420
                    rv.SubAreaCode = 74201
                Case 142 To 149.99999D
                    rv.SeismicRegion = 45
                    rv.GeoAreaCode = 7000
                    rv.SubAreaCode = 70001
                ' This band ends at 160.99999, a degree before the standard one does. Lon 161.5
                ' gives 165 from the standard table but 1611 with sub-area 16112 here.
                Case 150 To 160.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1650
                    rv.SubAreaCode = 16501
                ' Two bands share area 1611 and differ only in sub-area: 161 to 163.99999 gives
                ' 16112 and 164 to 167.24999 gives 16111. These two and 16246 below do not follow
                ' the times-ten-plus-one pattern of the other detailed codes.
                Case 161 To 163.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1611
                    rv.SubAreaCode = 16112
                Case 164 To 167.24999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1611
                    rv.SubAreaCode = 16111
                ' The edges fall at a quarter and a half degree, 167.25 and 170.5. Because Lon was
                ' already floored to five decimals, 167.249995 becomes 167.24999 and stays in the
                ' 1611 band.
                Case 167.25D To 170.49999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1624
                    rv.SubAreaCode = 16246
                Case 170.5D To 175.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1640
                    rv.SubAreaCode = 16401
                ' This band is open-ended like the standard one but starts at 176 rather than 173.
                ' Lon 174 gives 168 from the standard table but 1640 with sub-area 16401 here.
                Case Is >= 176
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1680
                    rv.SubAreaCode = 16801
            End Select
        End If
        ' Every path ends here with the single rv built at the top; no branch returns early.
        Return rv
    End Function
    ''' <summary>
    ''' Does the same band lookup as S485To480, with the same detailed table and a standard table
    ''' that moves several edges, so the area code can change with the function called. Traced: Lon
    ''' -72.5 gives 144 here but 145 there; -27 gives 409 here but 152 there; -3 gives 409 here but
    ''' 410 there; 175 gives 164 here but 168 there.
    ''' </summary>
    Private Function S480To475(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim rv As New RegionCodes
        If Not GLRegions Then
            Select Case Lon
                Case -180 To -170.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 690
                    rv.SubAreaCode = 690
                Case -170 To -117.00001D
                    rv.SeismicRegion = 39
                    rv.GeoAreaCode = 632
                    rv.SubAreaCode = 632
                Case -117 To -105.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 684
                    rv.SubAreaCode = 684
                Case -105 To -83.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 692
                    rv.SubAreaCode = 692
                Case -83 To -76.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 143
                    rv.SubAreaCode = 143
                ' The edge sits at -72 instead of -73, so this band is four degrees wide and area
                ' 145 covers only -72 to -71.00001.
                Case -76 To -72.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 144
                    rv.SubAreaCode = 144
                Case -72 To -71.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 145
                    rv.SubAreaCode = 145
                Case -71 To -66.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 146
                    rv.SubAreaCode = 146
                ' This band runs two degrees further east than in S485To480, to -26, which shrinks
                ' area 152 to -26 up to -22.00001.
                Case -66 To -26.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 409
                    rv.SubAreaCode = 409
                Case -26 To -22.00001D
                    rv.SeismicRegion = 10
                    rv.GeoAreaCode = 152
                    rv.SubAreaCode = 152
                ' Here 410 stops at -4 and 409 starts there, two degrees west of S485To480's -2
                ' boundary. Lon -3 therefore falls in the 409 band below.
                Case -22 To -4.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 410
                    rv.SubAreaCode = 410
                Case -4 To 8.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 409
                    rv.SubAreaCode = 409
                Case 9 To 19.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 413
                    rv.SubAreaCode = 413
                Case 20 To 31.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 430
                    rv.SubAreaCode = 430
                Case 32 To 43.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 431
                    rv.SubAreaCode = 431
                Case 44 To 56.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 432
                    rv.SubAreaCode = 432
                Case 57 To 62.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 425
                    rv.SubAreaCode = 425
                Case 63 To 75.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 433
                    rv.SubAreaCode = 433
                Case 76 To 83.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 429
                    rv.SubAreaCode = 429
                Case 84 To 113.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 435
                    rv.SubAreaCode = 435
                Case 114 To 141.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 742
                    rv.SubAreaCode = 742
                Case 142 To 149.99999D
                    rv.SeismicRegion = 45
                    rv.GeoAreaCode = 700
                    rv.SubAreaCode = 700
                Case 150 To 161.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 165
                    rv.SubAreaCode = 165
                Case 162 To 168.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 161
                    rv.SubAreaCode = 161
                ' This band widens area 164 to eight degrees and moves the open-ended 168 band to
                ' start at 177, so Lon 176.5 gives 164.
                Case 169 To 176.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 164
                    rv.SubAreaCode = 164
                ' Any Lon of 177 or more, including values past 180, gets region 11 and area 168.
                Case Is >= 177
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 168
                    rv.SubAreaCode = 168
            End Select
        Else
            ' This table matches S485To480's detailed table case for case, so it keeps the -73,
            ' -28, -2 and 176 edges the standard branch above moved. The two branches here
            ' therefore give different areas for some longitudes: Lon -72.5 gives 144 with
            ' GLRegions False but 1450 with sub-area 14501 with GLRegions True, and Lon 176.5
            ' gives 164 but 1680 with sub-area 16801.
            Select Case Lon
                Case -180 To -170.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 6900
                    rv.SubAreaCode = 69001
                Case -170 To -117.00001D
                    rv.SeismicRegion = 39
                    rv.GeoAreaCode = 6320
                    rv.SubAreaCode = 63201
                Case -117 To -105.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 6840
                    rv.SubAreaCode = 68401
                Case -105 To -83.00001D
                    rv.SeismicRegion = 43
                    rv.GeoAreaCode = 6920
                    rv.SubAreaCode = 69201
                Case -83 To -76.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1430
                    rv.SubAreaCode = 14301
                Case -76 To -73.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1440
                    rv.SubAreaCode = 14401
                Case -73 To -71.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1450
                    rv.SubAreaCode = 14501
                Case -71 To -66.00001D
                    rv.SeismicRegion = 9
                    rv.GeoAreaCode = 1460
                    rv.SubAreaCode = 14601
                Case -66 To -28.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4090
                    rv.SubAreaCode = 40901
                Case -28 To -22.00001D
                    rv.SeismicRegion = 10
                    rv.GeoAreaCode = 1520
                    rv.SubAreaCode = 15201
                Case -22 To -2.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4100
                    rv.SubAreaCode = 41001
                Case -2 To 8.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4090
                    rv.SubAreaCode = 40901
                Case 9 To 19.99999D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4130
                    rv.SubAreaCode = 41301
                Case 20 To 31.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4300
                    rv.SubAreaCode = 43001
                Case 32 To 43.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4310
                    rv.SubAreaCode = 43101
                Case 44 To 56.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4320
                    rv.SubAreaCode = 43201
                Case 57 To 62.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4250
                    rv.SubAreaCode = 42501
                Case 63 To 75.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4330
                    rv.SubAreaCode = 43301
                Case 76 To 83.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4290
                    rv.SubAreaCode = 42901
                Case 84 To 113.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 4350
                    rv.SubAreaCode = 43501
                Case 114 To 141.99999D
                    rv.SeismicRegion = 33
                    rv.GeoAreaCode = 7420
                    rv.SubAreaCode = 74201
                Case 142 To 149.99999D
                    rv.SeismicRegion = 45
                    rv.GeoAreaCode = 7000
                    rv.SubAreaCode = 70001
                ' From 150 eastward the detailed edges (161, 164, 167.25, 170.5 and 176) match
                ' neither standard table. In this range a detailed code cannot be got from the
                ' standard one by multiplying by ten.
                Case 150 To 160.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1650
                    rv.SubAreaCode = 16501
                Case 161 To 163.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1611
                    rv.SubAreaCode = 16112
                Case 164 To 167.24999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1611
                    rv.SubAreaCode = 16111
                Case 167.25D To 170.49999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1624
                    rv.SubAreaCode = 16246
                Case 170.5D To 175.99999D
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1640
                    rv.SubAreaCode = 16401
                Case Is >= 176
                    rv.SeismicRegion = 11
                    rv.GeoAreaCode = 1680
                    rv.SubAreaCode = 16801
            End Select
        End If
        ' Returns the one rv built at the top. A Lon below -180 matches neither table and comes
        ' back with no field set by this function.
        Return rv
    End Function
End Class
