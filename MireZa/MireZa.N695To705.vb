' Maps a longitude to a seismic region number and two area codes through two sibling lookup tables
' of longitude bands, listed from -180 eastward and scanned by Select Case. Both functions work
' the same way: they fill a new RegionCodes from the first band whose inclusive range holds Lon
' and return it. GLRegions only chooses between two code sets. In the three-digit set the two
' codes are equal; in the extended set GeoAreaCode is the area times ten and SubAreaCode is the
' area times one hundred plus one. The functions differ in their band edges and codes, and only
' N695To700 first truncates Lon. Neither keeps state between calls, so call order does not matter.
Partial Public Class MireZa
    ''' <summary>
    ''' Looks up the seismic region and area codes for a longitude within this method's latitude
    ''' band. The bands run east from -180, and the seismic region follows from the band, not from
    ''' the area code. When GLRegions is False both codes hold the plain three-digit area; otherwise they
    ''' hold the extended forms.
    ''' </summary>
    Private Function N695To700(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no band matches, geo is returned exactly as constructed here, with whatever values a
        ' new RegionCodes holds.
        Dim geo As New RegionCodes
        ' Cuts Lon to five decimal places, the step the band edges are written in, by scaling by
        ' 100000, flooring and scaling back. Floor rounds toward negative infinity, so 14.999995
        ' becomes 14.99999 (the 0 To 14.99999 band) and -20.000005 becomes -20.00001 (the -40
        ' band). Without this, such values would fall between one band's end and the next band's
        ' start. A Lon beyond about 7.9E23 in size overflows the Decimal multiply and throws.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' False selects the three-digit codes, where GeoAreaCode and SubAreaCode always get the
        ' same value.
        If GLRegions = False Then
            ' Ranges are inclusive, do not overlap and run west to east, and the first match wins.
            ' A Lon below -180 matches no Case, so geo comes back unfilled.
            Select Case (Lon)
                ' Each upper bound is the next band's start minus 0.00001. A band therefore holds
                ' its own start and stops just short of the next one, so -178 itself belongs to
                ' the 672 band below.
                Case -180 To -178 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 670
                    geo.SubAreaCode = 670
                Case -178 To -164 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 672
                    geo.SubAreaCode = 672
                Case -164 To -141 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 676
                    geo.SubAreaCode = 676
                Case -141 To -137 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 677
                    geo.SubAreaCode = 677
                Case -137 To -78 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 679
                    geo.SubAreaCode = 679
                Case -78 To -67 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 682
                    geo.SubAreaCode = 682
                Case -67 To -55 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 681
                    geo.SubAreaCode = 681
                Case -55 To -40 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 680
                    geo.SubAreaCode = 680
                ' SeismicRegion switches here from 42 to 40. Both branches list the same edges, so
                ' an edge moved here must be moved at the same place in the GLRegions branch too.
                Case -40 To -20 - 0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 636
                    geo.SubAreaCode = 636
                ' The negative side ends at -0.00001 so that 0 itself falls in the next band.
                Case -20 To -0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 639
                    geo.SubAreaCode = 639
                Case 0 To 14.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 642
                    geo.SubAreaCode = 642
                Case 15 To 25.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 646
                    geo.SubAreaCode = 646
                ' The region goes to 49 at 26, back to 40 for 37 To 47.99999 and to 49 again from
                ' 48. Region changes do not follow a single order along the longitude, so each
                ' band must set its own region.
                Case 26 To 27.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 721
                    geo.SubAreaCode = 721
                Case 28 To 28.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 723
                    geo.SubAreaCode = 723
                Case 29 To 31.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 722
                    geo.SubAreaCode = 722
                ' Area 724 appears in two separate bands, 32 to under 37 and 48 to under 66, with
                ' the region-40 area 647 between them.
                Case 32 To 36.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 724
                    geo.SubAreaCode = 724
                Case 37 To 47.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 647
                    geo.SubAreaCode = 647
                Case 48 To 65.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 724
                    geo.SubAreaCode = 724
                Case 66 To 84.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 725
                    geo.SubAreaCode = 725
                Case 85 To 129.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 726
                    geo.SubAreaCode = 726
                Case 130 To 149.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 671
                    geo.SubAreaCode = 671
                ' This last band has no upper bound, so any Lon from 150 up, including values past
                ' 180, gets 670. That is the same code as the westernmost band from -180, so the
                ' area is reached from both ends of the table.
                Case Is >= 150
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 670
                    geo.SubAreaCode = 670
            End Select
        Else

            ' GLRegions True uses the same bands, and Lon is still truncated. For every band in
            ' both functions, GeoAreaCode is the three-digit area times ten and SubAreaCode is the
            ' area times one hundred plus one: 670 gives 6700 and 67001.
            Select Case (Lon)
                Case -180 To -178 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6700
                    geo.SubAreaCode = 67001
                Case -178 To -164 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6720
                    geo.SubAreaCode = 67201
                Case -164 To -141 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6760
                    geo.SubAreaCode = 67601
                Case -141 To -137 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6770
                    geo.SubAreaCode = 67701
                Case -137 To -78 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6790
                    geo.SubAreaCode = 67901
                Case -78 To -67 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6820
                    geo.SubAreaCode = 68201
                Case -67 To -55 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6810
                    geo.SubAreaCode = 68101
                Case -55 To -40 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6800
                    geo.SubAreaCode = 68001
                Case -40 To -20 - 0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6360
                    geo.SubAreaCode = 63601
                Case -20 To -0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6390
                    geo.SubAreaCode = 63901
                Case 0 To 14.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6420
                    geo.SubAreaCode = 64201
                Case 15 To 25.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6460
                    geo.SubAreaCode = 64601
                Case 26 To 27.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7210
                    geo.SubAreaCode = 72101
                Case 28 To 28.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7230
                    geo.SubAreaCode = 72301
                Case 29 To 31.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7220
                    geo.SubAreaCode = 72201
                Case 32 To 36.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7240
                    geo.SubAreaCode = 72401
                Case 37 To 47.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6470
                    geo.SubAreaCode = 64701
                Case 48 To 65.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7240
                    geo.SubAreaCode = 72401
                Case 66 To 84.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7250
                    geo.SubAreaCode = 72501
                Case 85 To 129.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7260
                    geo.SubAreaCode = 72601
                Case 130 To 149.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6710
                    geo.SubAreaCode = 67101
                Case Is >= 150
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6700
                    geo.SubAreaCode = 67001
            End Select
        End If
        ' geo is created with New, so the result is never Nothing even when no band matched.
        Return (geo)
    End Function
    ''' <summary>
    ''' Performs the same lookup as N695To700 with a different band table, but Lon is compared as
    ''' passed, with no five-decimal truncation. A Lon lying between a band's upper bound and the
    ''' next band's start, such as 17.999995 between 17.99999 and 18, matches no Case and comes back
    ''' as the unfilled geo. The same happens for any Lon below -180.
    ''' </summary>
    Private Function N700To705(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim geo As New RegionCodes
        ' False gives equal three-digit codes, as in N695To700.
        If GLRegions = False Then
            Select Case (Lon)
                Case -180 To -177 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 670
                    geo.SubAreaCode = 670
                Case -177 To -163 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 672
                    geo.SubAreaCode = 672
                Case -163 To -141 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 676
                    geo.SubAreaCode = 676
                ' Area 675 covers -141 to just under -130, where N695To700 uses 677 for a band
                ' ending at -137.
                Case -141 To -130 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 675
                    geo.SubAreaCode = 675
                Case -130 To -90 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 679
                    geo.SubAreaCode = 679
                Case -90 To -67 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 682
                    geo.SubAreaCode = 682
                Case -67 To -55 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 681
                    geo.SubAreaCode = 681
                Case -55 To -40 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 680
                    geo.SubAreaCode = 680
                Case -40 To -20 - 0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 636
                    geo.SubAreaCode = 636
                Case -20 To -0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 639
                    geo.SubAreaCode = 639
                ' The region-40 bands reach further east than in N695To700. Area 724 (region 49)
                ' shrinks to the single 58 To 60.99999 band, set between the region-40 areas 648
                ' and 649.
                Case 0 To 17.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 642
                    geo.SubAreaCode = 642
                Case 18 To 30.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 646
                    geo.SubAreaCode = 646
                Case 31 To 49.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 647
                    geo.SubAreaCode = 647
                Case 50 To 57.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 648
                    geo.SubAreaCode = 648
                Case 58 To 60.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 724
                    geo.SubAreaCode = 724
                Case 61 To 65.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 649
                    geo.SubAreaCode = 649
                Case 66 To 84.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 725
                    geo.SubAreaCode = 725
                Case 85 To 129.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 726
                    geo.SubAreaCode = 726
                ' From 130 eastward the codes alternate 670, 669, 670, 669, 670 over five bands.
                ' Area 670 also covers -180 to just under -177 at the western end.
                Case 130 To 160.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 670
                    geo.SubAreaCode = 670
                Case 161 To 167.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 669
                    geo.SubAreaCode = 669
                Case 168 To 171.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 670
                    geo.SubAreaCode = 670
                Case 172 To 177.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 669
                    geo.SubAreaCode = 669
                ' This band is open-ended like the 150 band in N695To700: anything from 178 up,
                ' including values beyond 180, gets 670.
                Case Is >= 178
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 670
                    geo.SubAreaCode = 670
            End Select
        Else

            ' The extended codes use the same edges as the branch above and follow the times-ten
            ' and times-one-hundred-plus-one pattern. Both branches must be kept in step when a
            ' band or code changes.
            Select Case (Lon)
                Case -180 To -177 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6700
                    geo.SubAreaCode = 67001
                Case -177 To -163 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6720
                    geo.SubAreaCode = 67201
                Case -163 To -141 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6760
                    geo.SubAreaCode = 67601
                Case -141 To -130 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6750
                    geo.SubAreaCode = 67501
                Case -130 To -90 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6790
                    geo.SubAreaCode = 67901
                Case -90 To -67 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6820
                    geo.SubAreaCode = 68201
                Case -67 To -55 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6810
                    geo.SubAreaCode = 68101
                Case -55 To -40 - 0.00001
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6800
                    geo.SubAreaCode = 68001
                Case -40 To -20 - 0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6360
                    geo.SubAreaCode = 63601
                Case -20 To -0.00001
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6390
                    geo.SubAreaCode = 63901
                Case 0 To 17.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6420
                    geo.SubAreaCode = 64201
                Case 18 To 30.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6460
                    geo.SubAreaCode = 64601
                Case 31 To 49.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6470
                    geo.SubAreaCode = 64701
                Case 50 To 57.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6480
                    geo.SubAreaCode = 64801
                Case 58 To 60.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7240
                    geo.SubAreaCode = 72401
                Case 61 To 65.99999
                    geo.SeismicRegion = 40
                    geo.GeoAreaCode = 6490
                    geo.SubAreaCode = 64901
                Case 66 To 84.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7250
                    geo.SubAreaCode = 72501
                Case 85 To 129.99999
                    geo.SeismicRegion = 49
                    geo.GeoAreaCode = 7260
                    geo.SubAreaCode = 72601
                Case 130 To 160.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6700
                    geo.SubAreaCode = 67001
                Case 161 To 167.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6690
                    geo.SubAreaCode = 66901
                Case 168 To 171.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6700
                    geo.SubAreaCode = 67001
                Case 172 To 177.99999
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6690
                    geo.SubAreaCode = 66901
                Case Is >= 178
                    geo.SeismicRegion = 42
                    geo.GeoAreaCode = 6700
                    geo.SubAreaCode = 67001
            End Select
        End If
        ' geo is never Nothing, so a miss can only be told apart by the values a new RegionCodes
        ' holds.
        Return (geo)
    End Function
End Class
