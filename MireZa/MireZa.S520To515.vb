' Maps a longitude in degrees to a seismic region number and two area codes, using fixed longitude
' bands written out in two parallel Select Case tables. The function keeps no state and calls
' nothing else: it builds one result object, fills its three fields from the band that contains
' the value, and returns it. Bands run west to east with inclusive ends, and each upper end sits
' just below the next band's start, so a whole-degree boundary belongs to the eastern band. Any
' longitude at or above the last threshold lands in the final band, with no upper limit.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns a seismic region and area codes
    ''' corresponding to a given longitude.
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    ''' <returns cref="RegionCodes">Returns the region in .SeismicRegion and the area codes in .GeoAreaCode and .SubAreaCode</returns>
    Private Function S520To515(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' GLRegions picks the table: False gives the short codes, True the extended codes. Region
        ' numbers match between the tables except in some bands. Each extended GeoAreaCode is
        ' the short code times ten, and each SubAreaCode is the short code times one hundred
        ' plus one. For example, short 690 becomes 6900 and 69001.
        Dim retVal As New RegionCodes
        ' The two Select blocks below use the same band boundaries up to 150. Changing a
        ' boundary in one table without the other gives different answers for the same
        ' longitude depending on GLRegions.
        If GLRegions = False Then

            ' Select Case on a Decimal uses inclusive To ranges and takes the first Case that
            ' matches. Each upper end stops five decimal places short of the next start, so Lon =
            ' -170 exactly goes to the second band (region 39, code 632), not the first. A value
            ' with more decimals inside that step, such as -170.000005, matches neither band and
            ' falls through like an out-of-range value.
            Select Case Lon
                ' A longitude below -180 matches no Case here. It returns retVal as New RegionCodes
                ' made it, with no region or codes assigned by this method.
                Case -180 To -170.00001D

                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 690
                    retVal.SubAreaCode = 690

                ' This is the only band that yields region 39, in either table.
                Case -170 To -125.00001D

                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 632
                    retVal.SubAreaCode = 632

                Case -125 To -105.00001D

                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 684
                    retVal.SubAreaCode = 684

                Case -105 To -83.00001D

                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 692
                    retVal.SubAreaCode = 692

                Case -83 To -76.00001D

                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 143
                    retVal.SubAreaCode = 143


                Case -76 To -72.00001D

                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 144
                    retVal.SubAreaCode = 144

                ' This band and the next give region 10 here but region 9 in the extended table.
                ' So Lon = -70 returns region 10 with 146 here, and region 9 with 1460 and 14601
                ' there. Callers must not treat SeismicRegion as independent of GLRegions.
                Case -72 To -71.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 145
                    retVal.SubAreaCode = 145

                Case -71 To -68.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 146
                    retVal.SubAreaCode = 146

                ' Code 409 is returned for two separate bands, -68 to -65.00001 and -55 to
                ' -34.00001, with 148 between them. A code therefore does not identify a single
                ' longitude range, and mapping a code back to a longitude needs this band list.
                Case -68 To -65.00001D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 409
                    retVal.SubAreaCode = 409

                Case -65 To -55.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 148
                    retVal.SubAreaCode = 148

                Case -55 To -34.00001D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 409
                    retVal.SubAreaCode = 409

                Case -34 To -26.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 152
                    retVal.SubAreaCode = 152

                Case -26 To -10.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 156
                    retVal.SubAreaCode = 156

                Case -10 To -2.00001D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 410
                    retVal.SubAreaCode = 410

                ' This band crosses zero, so Lon = 0 gives region 32 with code 412. Negative and
                ' positive longitudes go through the same comparisons, with no sign handling.
                Case -2 To 8.99999D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 412
                    retVal.SubAreaCode = 412

                ' Lon = 15.5 falls here and gives region 32 with codes 413 and 413. With GLRegions
                ' True the same value gives 4130 and 41301.
                Case 9 To 19.99999D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 413
                    retVal.SubAreaCode = 413

                Case 20 To 31.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 430
                    retVal.SubAreaCode = 430

                Case 32 To 43.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 431
                    retVal.SubAreaCode = 431

                Case 44 To 56.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 432
                    retVal.SubAreaCode = 432

                ' Code 425 also covers two separate bands, 57 to 62.99999 and 80 to 95.99999, with
                ' 433 and 436 in between.
                Case 57 To 62.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425

                Case 63 To 75.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 433
                    retVal.SubAreaCode = 433

                Case 76 To 79.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 436
                    retVal.SubAreaCode = 436

                Case 80 To 95.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 425
                    retVal.SubAreaCode = 425

                Case 96 To 113.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 435
                    retVal.SubAreaCode = 435

                Case 114 To 141.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 742
                    retVal.SubAreaCode = 742

                ' Region 45 comes only from this band. It is also the last band whose boundaries
                ' are identical in both tables.
                Case 142 To 149.99999D

                    retVal.SeismicRegion = 45
                    retVal.GeoAreaCode = 700
                    retVal.SubAreaCode = 700

                ' The last three bands here do not line up with the extended table. Lon = 161.5
                ' gives 165 here but 1660 there, not 1650. Lon = 170.2 gives 168 here but 1660
                ' there. The times-ten relation between the tables does not hold from 161 up to
                ' 170.5.
                Case 150 To 161.99999D

                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 165
                    retVal.SubAreaCode = 165

                Case 162 To 169.99999D

                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 166
                    retVal.SubAreaCode = 166

                ' Is >= 170 has no upper bound, so 200 or 360 still returns region 11 with code
                ' 168. Values above 180 are neither rejected nor wrapped, while values below -180
                ' get no match at all.
                Case Is >= 170
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 168
                    retVal.SubAreaCode = 168

            End Select
        Else
            ' Each Case here writes the same three fields as its short-table counterpart. The
            ' returned object has the same shape whichever table is read; only the numbers differ.
            Select Case Lon
                Case -180 To -170.00001D

                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6900
                    retVal.SubAreaCode = 69001

                Case -170 To -125.00001D

                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6320
                    retVal.SubAreaCode = 63201

                Case -125 To -105.00001D

                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6840
                    retVal.SubAreaCode = 68401

                Case -105 To -83.00001D

                    retVal.SeismicRegion = 43
                    retVal.GeoAreaCode = 6920
                    retVal.SubAreaCode = 69201

                Case -83 To -76.00001D

                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1430
                    retVal.SubAreaCode = 14301


                Case -76 To -72.00001D

                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1440
                    retVal.SubAreaCode = 14401

                ' Region 9 here, where the short table gives 10. Lon = -71.5 returns region 9 with
                ' 1450 and 14501.
                Case -72 To -71.00001D

                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1450
                    retVal.SubAreaCode = 14501

                Case -71 To -68.00001D

                    retVal.SeismicRegion = 9
                    retVal.GeoAreaCode = 1460
                    retVal.SubAreaCode = 14601

                Case -68 To -65.00001D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4090
                    retVal.SubAreaCode = 40901

                Case -65 To -55.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1480
                    retVal.SubAreaCode = 14801

                Case -55 To -34.00001D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4090
                    retVal.SubAreaCode = 40901

                Case -34 To -26.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1520
                    retVal.SubAreaCode = 15201

                Case -26 To -10.00001D

                    retVal.SeismicRegion = 10
                    retVal.GeoAreaCode = 1560
                    retVal.SubAreaCode = 15601

                Case -10 To -2.00001D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4100
                    retVal.SubAreaCode = 41001

                Case -2 To 8.99999D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4120
                    retVal.SubAreaCode = 41201

                Case 9 To 19.99999D

                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4130
                    retVal.SubAreaCode = 41301

                Case 20 To 31.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4300
                    retVal.SubAreaCode = 43001

                Case 32 To 43.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4310
                    retVal.SubAreaCode = 43101

                Case 44 To 56.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4320
                    retVal.SubAreaCode = 43201

                Case 57 To 62.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501

                Case 63 To 75.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4330
                    retVal.SubAreaCode = 43301

                Case 76 To 79.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4360
                    retVal.SubAreaCode = 43601

                Case 80 To 95.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4250
                    retVal.SubAreaCode = 42501

                Case 96 To 113.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4350
                    retVal.SubAreaCode = 43501

                Case 114 To 141.99999D

                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 7420
                    retVal.SubAreaCode = 74201

                Case 142 To 149.99999D

                    retVal.SeismicRegion = 45
                    retVal.GeoAreaCode = 7000
                    retVal.SubAreaCode = 70001

                ' The boundaries shift here: these bands end at 160.99999 and 170.49999 instead of
                ' 161.99999 and 169.99999, and the final band starts at 170.5. A value such as
                ' 170.499995 sits between this band's end and 170.5, matches no Case, and returns
                ' the default object.
                Case 150 To 160.99999D

                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1650
                    retVal.SubAreaCode = 16501

                Case 161 To 170.49999D

                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1660
                    retVal.SubAreaCode = 16601

                ' Lon = 170.5 or any larger value gives region 11 with 1680 and 16801. Lon = 170.4
                ' still falls in the band above and gives 1660.
                Case Is >= 170.5D
                    retVal.SeismicRegion = 11
                    retVal.GeoAreaCode = 1680
                    retVal.SubAreaCode = 16801

            End Select
        End If
        ' Fields are only assigned inside a matched Case. A value that matches no Case returns
        ' a default RegionCodes, and callers cannot tell it from one that was filled in.
        Return retVal
    End Function

End Class
