' Translates a longitude into a seismic region, an area code and a sub-area code, with one
' function per latitude band. Each function fills a fresh RegionCodes through a Select Case over
' inclusive Decimal ranges. The GLRegions flag picks one of two independent tables inside each
' function: a basic one and an extended one with longer codes. The two functions share no state
' and can be called in any order. Their tables are identical below 57 and from 84 to 159.99999,
' and differ only from 57 to 83.99999 and from 160 eastward. A longitude that matches no range
' yields the RegionCodes exactly as its constructor left it.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps Lon to a seismic region, an area code and a sub-area code for this latitude band. With
    ''' GLRegions False the codes have three digits and GeoAreaCode equals SubAreaCode. With GLRegions True the
    ''' longer codes are used, and the two tables split at partly different longitudes, so an
    ''' extended code cannot be derived from the basic one.
    ''' </summary>
    Private Function S445To440(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' rc is created before the flag test so both branches fill the same object. Every case in
        ' both tables sets all three fields, so a match leaves no constructor value behind.
        Dim rc As New RegionCodes
        ' The flag is tested once, and each branch is a complete, separate table. A boundary
        ' changed in one branch is not mirrored in the other, so both must be edited when a range
        ' moves.
        If (GLRegions = False) Then
            ' Each Case To range includes both ends, and each upper bound sits 0.00001 below the
            ' next lower bound. A Lon with at most five decimal places therefore lands in exactly
            ' one range. Values with more decimals can fall into a seam between two ranges.
            Select Case Lon
                ' -180 is included, so Lon exactly -180 gives area 689, while -180.00001 matches
                ' nothing and falls through.
                Case -180D To -170.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 689
                    rc.SubAreaCode = 689
                Case -170D To -117.00001D
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 632
                    rc.SubAreaCode = 632
                Case -117D To -105.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 684
                    rc.SubAreaCode = 684
                Case -105D To -86.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 692
                    rc.SubAreaCode = 692
                Case -86D To -81.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 686
                    rc.SubAreaCode = 686
                Case -81D To -75.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 143
                    rc.SubAreaCode = 143
                Case -75D To -72.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 144
                    rc.SubAreaCode = 144
                Case -72D To -71.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 145
                    rc.SubAreaCode = 145
                Case -71D To -64.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 146
                    rc.SubAreaCode = 146
                ' Area 409 is used for two separate spans, -64 to -22.00001 and again -8 to
                ' 8.99999, with 410 between them. An area code alone therefore does not identify
                ' one contiguous longitude range.
                Case -64D To -22.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 409
                    rc.SubAreaCode = 409
                Case -22D To -8.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 410
                    rc.SubAreaCode = 410
                Case -8D To 8.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 409
                    rc.SubAreaCode = 409
                Case 9D To 19.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 413
                    rc.SubAreaCode = 413
                Case 20D To 31.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 430
                    rc.SubAreaCode = 430
                Case 32D To 43.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 431
                    rc.SubAreaCode = 431
                Case 44D To 56.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 432
                    rc.SubAreaCode = 432
                Case 57D To 62.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 425
                    rc.SubAreaCode = 425
                ' Area 433 exists only in this function. S440To435 has no range that returns it,
                ' and gives 425 or 429 for these longitudes instead.
                Case 63D To 75.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 433
                    rc.SubAreaCode = 433
                Case 76D To 83.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 429
                    rc.SubAreaCode = 429
                Case 84D To 113.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 435
                    rc.SubAreaCode = 435
                Case 114D To 141.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 437
                    rc.SubAreaCode = 437
                Case 142D To 149.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 609
                    rc.SubAreaCode = 609
                Case 150D To 159.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 610
                    rc.SubAreaCode = 610
                Case 160D To 166.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 161
                    rc.SubAreaCode = 161
                Case 167D To 171.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 162
                    rc.SubAreaCode = 162
                ' Is >= 172 also catches every value above 180, so Lon 185 returns region 11, area
                ' 164, rather than falling through as values below -180 do.
                Case Is >= 172D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 164
                    rc.SubAreaCode = 164
            End Select
        Else
            Select Case Lon
                ' This table starts at -168 rather than -170. Lon -169 therefore gives 6890 in
                ' region 43 here but 632 in region 39 with GLRegions False.
                Case -180D To -168.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6890
                    ' SeismicRegion and GeoAreaCode are the same for Lon -179 and Lon 179. Only
                    ' SubAreaCode, ending in 2 on this western side and in 1 at the eastern end,
                    ' tells the two sides apart.
                    rc.SubAreaCode = 68902
                Case -168D To -117.00001D
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 6320
                    ' Most extended sub-areas are the area code times ten plus one, for example
                    ' 6320 gives 63201. In this function the only exception is 68902.
                    rc.SubAreaCode = 63201
                Case -117D To -105.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6840
                    rc.SubAreaCode = 68401
                Case -105D To -86.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6920
                    rc.SubAreaCode = 69201
                Case -86D To -81.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6860
                    rc.SubAreaCode = 68601
                Case -81D To -75.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1430
                    rc.SubAreaCode = 14301
                Case -75D To -72.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1440
                    rc.SubAreaCode = 14401
                Case -72D To -71.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1450
                    rc.SubAreaCode = 14501
                Case -71D To -64.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1460
                    rc.SubAreaCode = 14601
                Case -64D To -22.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4090
                    rc.SubAreaCode = 40901
                Case -22D To -8.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4100
                    rc.SubAreaCode = 41001
                Case -8D To 8.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4090
                    rc.SubAreaCode = 40901
                Case 9D To 19.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4130
                    rc.SubAreaCode = 41301
                Case 20D To 31.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4300
                    rc.SubAreaCode = 43001
                Case 32D To 43.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4310
                    rc.SubAreaCode = 43101
                Case 44D To 56.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4320
                    rc.SubAreaCode = 43201
                Case 57D To 62.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4250
                    rc.SubAreaCode = 42501
                Case 63D To 75.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4330
                    rc.SubAreaCode = 43301
                Case 76D To 83.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4290
                    rc.SubAreaCode = 42901
                Case 84D To 113.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4350
                    rc.SubAreaCode = 43501
                Case 114D To 141.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4370
                    rc.SubAreaCode = 43701
                Case 142D To 149.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 6090
                    rc.SubAreaCode = 60901
                ' This range runs to 160.99999, where the basic table stops at 159.99999. Lon
                ' 160.5 falls in region 38 here but region 11 (161) with GLRegions False.
                Case 150D To 160.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 6100
                    rc.SubAreaCode = 61001
                Case 161D To 166.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1610
                    rc.SubAreaCode = 16101
                ' The basic table's single area 162 (167 to 171.99999) is split here at 169.5 into
                ' 1623 and 1624, and 1640 starts at 172.5 rather than 172. Lon 172.2 is therefore
                ' 164 with GLRegions False but 1624 here.
                Case 167D To 169.49999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1623
                    rc.SubAreaCode = 16231
                Case 169.5D To 172.49999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1624
                    rc.SubAreaCode = 16241
                Case 172.5D To 175.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1640
                    rc.SubAreaCode = 16401
                ' With GLRegions False, Lon 172 and above stays in region 11. Here, longitudes from 176
                ' join area 6890 from the other side of the 180 meridian, with sub-area 68901
                ' instead of 68902.
                Case Is >= 176D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6890
                    rc.SubAreaCode = 68901
            End Select
        End If
        ' A Lon below -180 matches no case, and so does one that falls between a case's upper
        ' bound and the next case's lower bound, such as -170.000005. In both cases rc comes back
        ' exactly as New RegionCodes built it.
        Return rc
    End Function

    ''' <summary>
    ''' Works like S445To440, with the same inclusive ranges and the same fall-through for Lon below
    ''' -180 or in a seam, but its tables differ in two stretches. Area 433 is absent, so 425
    ''' reaches to 70.99999 and 429 starts at 71. The ranges from 160 eastward (161 in the extended
    ''' table) are drawn at other points. With GLRegions False, GeoAreaCode and SubAreaCode are
    ''' equal three-digit codes, as in S445To440.
    ''' </summary>
    Private Function S440To435(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim rc As New RegionCodes
        If (GLRegions = False) Then
            Select Case Lon
                Case -180D To -170.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 689
                    rc.SubAreaCode = 689
                Case -170D To -117.00001D
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 632
                    rc.SubAreaCode = 632
                Case -117D To -105.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 684
                    rc.SubAreaCode = 684
                Case -105D To -86.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 692
                    rc.SubAreaCode = 692
                Case -86D To -81.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 686
                    rc.SubAreaCode = 686
                Case -81D To -75.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 143
                    rc.SubAreaCode = 143
                Case -75D To -72.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 144
                    rc.SubAreaCode = 144
                Case -72D To -71.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 145
                    rc.SubAreaCode = 145
                Case -71D To -64.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 146
                    rc.SubAreaCode = 146
                Case -64D To -22.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 409
                    rc.SubAreaCode = 409
                Case -22D To -8.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 410
                    rc.SubAreaCode = 410
                Case -8D To 8.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 409
                    rc.SubAreaCode = 409
                Case 9D To 19.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 413
                    rc.SubAreaCode = 413
                Case 20D To 31.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 430
                    rc.SubAreaCode = 430
                Case 32D To 43.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 431
                    rc.SubAreaCode = 431
                Case 44D To 56.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 432
                    rc.SubAreaCode = 432
                ' Here 425 covers 57 to 70.99999 and takes over most of the span that S445To440
                ' gives to 433. Lon 65 gives 425 here and 433 there.
                Case 57D To 70.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 425
                    rc.SubAreaCode = 425
                ' 429 starts at 71 here instead of 76, so Lon 73 is 429 in this function but 433
                ' in S445To440.
                Case 71D To 83.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 429
                    rc.SubAreaCode = 429
                Case 84D To 113.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 435
                    rc.SubAreaCode = 435
                Case 114D To 141.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 437
                    rc.SubAreaCode = 437
                Case 142D To 149.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 609
                    rc.SubAreaCode = 609
                Case 150D To 159.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 610
                    rc.SubAreaCode = 610
                ' From 160 eastward the split points move compared with S445To440: 161 runs to
                ' 168.99999 instead of 166.99999, 162 covers 169 to 172.99999, and 164 begins at
                ' 173. Lon 172.5 therefore gives 162 here and 164 there.
                Case 160D To 168.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 161
                    rc.SubAreaCode = 161
                Case 169D To 172.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 162
                    rc.SubAreaCode = 162
                ' As in S445To440, this open-ended case also takes Lon above 180, so no value from
                ' 173 upward falls through.
                Case Is >= 173D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 164
                    rc.SubAreaCode = 164
            End Select
        Else
            Select Case Lon
                ' The extended table starts at -168 as in S445To440, so Lon between -170 and
                ' -168.00001 again gives 6890 in region 43 here but 632 in region 39 with
                ' GLRegions False.
                Case -180D To -168.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6890
                    rc.SubAreaCode = 68902
                Case -168D To -117.00001D
                    rc.SeismicRegion = 39
                    rc.GeoAreaCode = 6320
                    rc.SubAreaCode = 63201
                Case -117D To -105.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6840
                    rc.SubAreaCode = 68401
                Case -105D To -86.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6920
                    rc.SubAreaCode = 69201
                Case -86D To -81.00001D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6860
                    rc.SubAreaCode = 68601
                Case -81D To -75.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1430
                    rc.SubAreaCode = 14301
                Case -75D To -72.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1440
                    rc.SubAreaCode = 14401
                Case -72D To -71.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1450
                    rc.SubAreaCode = 14501
                Case -71D To -64.00001D
                    rc.SeismicRegion = 9
                    rc.GeoAreaCode = 1460
                    rc.SubAreaCode = 14601
                Case -64D To -22.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4090
                    rc.SubAreaCode = 40901
                Case -22D To -8.00001D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4100
                    rc.SubAreaCode = 41001
                Case -8D To 8.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4090
                    rc.SubAreaCode = 40901
                Case 9D To 19.99999D
                    rc.SeismicRegion = 32
                    rc.GeoAreaCode = 4130
                    rc.SubAreaCode = 41301
                Case 20D To 31.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4300
                    rc.SubAreaCode = 43001
                Case 32D To 43.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4310
                    rc.SubAreaCode = 43101
                Case 44D To 56.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4320
                    rc.SubAreaCode = 43201
                Case 57D To 70.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4250
                    rc.SubAreaCode = 42501
                Case 71D To 83.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4290
                    rc.SubAreaCode = 42901
                Case 84D To 113.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4350
                    rc.SubAreaCode = 43501
                Case 114D To 141.99999D
                    rc.SeismicRegion = 33
                    rc.GeoAreaCode = 4370
                    rc.SubAreaCode = 43701
                Case 142D To 149.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 6090
                    rc.SubAreaCode = 60901
                ' As in S445To440, 6100 runs to 160.99999 while the basic table gives Lon 160 to
                ' area 161. Lon 160.5 is region 38 here and region 11 with GLRegions False.
                Case 150D To 160.99999D
                    rc.SeismicRegion = 38
                    rc.GeoAreaCode = 6100
                    rc.SubAreaCode = 61001
                ' 1610 runs to 167.99999 here, one degree further than in S445To440, so Lon 167.5
                ' is 1610 here but 1623 there.
                Case 161D To 167.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1610
                    rc.SubAreaCode = 16101
                Case 168D To 171.49999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1621
                    ' Areas 1621 and 1625 appear only in this function. Besides 68902, 16212 is
                    ' the one sub-area here that breaks the times-ten-plus-one pattern, since 1621
                    ' would give 16211.
                    rc.SubAreaCode = 16212
                ' These boundaries fall on half degrees and are offset from the basic table. Lon
                ' 171.7 is 1625 here but 162 basic, and Lon 173.2 is 1625 here but 164 basic.
                Case 171.5D To 173.49999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1625
                    rc.SubAreaCode = 16251
                Case 173.5D To 175.99999D
                    rc.SeismicRegion = 11
                    rc.GeoAreaCode = 1640
                    rc.SubAreaCode = 16401
                ' From 176 the extended table wraps into area 6890 with sub-area 68901, matching
                ' S445To440. The basic table keeps these longitudes in region 11, area 164.
                Case Is >= 176D
                    rc.SeismicRegion = 43
                    rc.GeoAreaCode = 6890
                    rc.SubAreaCode = 68901
            End Select
        End If
        ' Lon below -180, or a value in a seam such as 8.999995, returns rc with only its
        ' constructor values, as in S445To440.
        Return rc
    End Function

End Class
