Partial Public Class MireZa

#Region "Seismic Regions"
    ''' <summary>
    ''' Maps a longitude to the seismic region, geographic area code and sub-area code for this
    ''' band. Both branches use the same longitude bounds and the same seismic regions and differ
    ''' only in the codes, so a bound changed in one Select must be changed in the other. A new RegionCodes
    ''' is always returned, even when no case matches.
    ''' </summary>
    Private Function S165To160(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Built once before the branch, so both Select blocks fill the same object and share the
        ' single Return below. Every case sets all three fields together, so a result from a
        ' matched case never mixes a default value with an assigned one.
        Dim theResult As RegionCodes = New RegionCodes
        ' In the standard set the area code and the sub-area code are always equal.
        If Not GLRegions Then
            ' Cases are tested from top to bottom and the first match wins, with Lon compared as
            ' an exact Decimal. For example, Lon = -150.5 fails the first four ranges, falls
            ' within -157 To -149.00001 and yields region 39 with codes 628 and 628.
            Select Case Lon
                ' Each range includes its integer lower bound and stops 0.00001 short of the next
                ' one, so -176 itself goes to the next case. A Decimal strictly between the two,
                ' such as -176.000005, matches no case, and neither does anything below -180; the
                ' fields then keep whatever New RegionCodes gave them.
                Case -180 To -176.00001D
                    ' Region 13 is not limited to this western end. It is also returned from 173
                    ' upward, and from 177 the code switches to 182. A region number, like an area
                    ' code, can therefore come from both ends of the longitude scale.
                    theResult.SeismicRegion = 13
                    theResult.GeoAreaCode = 181
                    theResult.SubAreaCode = 181
                Case -176 To -173.00001D
                    theResult.SeismicRegion = 12
                    theResult.GeoAreaCode = 173
                    theResult.SubAreaCode = 173
                ' Region 12 covers this case and the one above, from -176 to -165.00001. The
                ' region alone cannot separate them; only the codes 173 and 169 do.
                Case -173 To -165.00001D
                    theResult.SeismicRegion = 12
                    theResult.GeoAreaCode = 169
                    theResult.SubAreaCode = 169
                ' Region 39 begins here and holds through four consecutive cases up to -120.00001,
                ' with codes 627, 628, 631 and 632. Moving a bound inside that run changes only
                ' the codes returned, not the region.
                Case -165 To -157.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 627
                    theResult.SubAreaCode = 627
                Case -157 To -149.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 628
                    theResult.SubAreaCode = 628
                Case -149 To -133.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 631
                    theResult.SubAreaCode = 631
                Case -133 To -120.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 632
                    theResult.SubAreaCode = 632
                ' Region 43 spans this case and the next, up to -79.00001. Its codes fall as
                ' longitude rises, 684 here and 683 next, so code order does not follow longitude
                ' order.
                Case -120 To -107.00001D
                    theResult.SeismicRegion = 43
                    theResult.GeoAreaCode = 684
                    theResult.SubAreaCode = 684
                ' At 28 degrees this is the widest range lying wholly below zero. Lon = -90 lands
                ' here and gives region 43 with code 683.
                Case -107 To -79.00001D
                    theResult.SeismicRegion = 43
                    theResult.GeoAreaCode = 683
                    theResult.SubAreaCode = 683
                ' Region 8 starts here and runs through five cases to -58.00001, two of them only
                ' two degrees wide. Their codes are 114, 115, 117, 118 and 120, not a consecutive
                ' series, so a code cannot be worked out from its neighbours.
                Case -79 To -75.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 114
                    theResult.SubAreaCode = 114
                Case -75 To -72.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 115
                    theResult.SubAreaCode = 115
                Case -72 To -70.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 117
                    theResult.SubAreaCode = 117
                Case -70 To -68.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 118
                    theResult.SubAreaCode = 118
                Case -68 To -58.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 120
                    theResult.SubAreaCode = 120
                ' Region 35 is the only region in this table confined to a single case. It is
                ' therefore the only one whose region value alone identifies the longitude range.
                Case -58 To -38.00001D
                    theResult.SeismicRegion = 35
                    theResult.GeoAreaCode = 528
                    theResult.SubAreaCode = 528
                ' Region 32 starts here and continues through the case that spans zero. Every Lon
                ' from -38 up to 10.99999 that matches a case therefore reports region 32,
                ' whichever code it gets.
                Case -38 To -18.00001D
                    theResult.SeismicRegion = 32
                    theResult.GeoAreaCode = 409
                    theResult.SubAreaCode = 409
                Case -18 To -10.00001D
                    theResult.SeismicRegion = 32
                    theResult.GeoAreaCode = 410
                    theResult.SubAreaCode = 410
                ' This range spans zero and carries the same code as -38 to -18.00001, so 409
                ' covers two stretches split by 410. Codes also repeat for 581, 425, 185 and 181,
                ' so a code alone does not identify one contiguous longitude span.
                Case -10 To 10.99999D
                    ' Lon = 0 matches this case and gives region 32 with 409, while Lon = -12
                    ' stops one case earlier and gives 410.
                    theResult.SeismicRegion = 32
                    theResult.GeoAreaCode = 409
                    theResult.SubAreaCode = 409
                ' On the positive side the upper bounds end in .99999, so a value such as
                ' 10.999995 falls between this case and the one above and matches neither.
                Case 11 To 21.99999D
                    ' Region 37 begins at 11 and covers eight cases up to 50.99999, the longest
                    ' run of one region in this table. Only the codes, which range from 575 to
                    ' 583, tell those cases apart.
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 575
                    theResult.SubAreaCode = 575
                Case 22 To 28.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 576
                    theResult.SubAreaCode = 576
                Case 29 To 32.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 580
                    theResult.SubAreaCode = 580
                Case 33 To 34.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 581
                    theResult.SubAreaCode = 581
                ' The only one-degree range here; it splits 581 into 33 to 34.99999 and 36 to
                ' 40.99999.
                Case 35 To 35.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 577
                    theResult.SubAreaCode = 577
                Case 36 To 40.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 581
                    theResult.SubAreaCode = 581
                Case 41 To 43.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 582
                    theResult.SubAreaCode = 582
                Case 44 To 50.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 583
                    theResult.SubAreaCode = 583
                Case 51 To 63.99999D
                    ' Region 33 spans three cases from 51 to 104.99999. Its first and third cases
                    ' share code 425, with 429 between them, so Lon = 66 gives 429 while 60 and 80
                    ' both give 425.
                    theResult.SeismicRegion = 33
                    theResult.GeoAreaCode = 425
                    theResult.SubAreaCode = 425
                Case 64 To 69.99999D
                    theResult.SeismicRegion = 33
                    theResult.GeoAreaCode = 429
                    theResult.SubAreaCode = 429
                ' At 35 degrees this is the widest range in the table. Lon = 100 lands here and
                ' gets 425, the same code as 51 to 63.99999.
                Case 70 To 104.99999D
                    theResult.SeismicRegion = 33
                    theResult.GeoAreaCode = 425
                    theResult.SubAreaCode = 425
                Case 105 To 120.99999D
                    ' Region 38 covers six cases from 105 to 161.99999, with codes 588, 590, 591,
                    ' 594, 595 and 596. Lon = 130.5 lands in the case starting at 129 and gets
                    ' 591.
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 588
                    theResult.SubAreaCode = 588
                Case 121 To 128.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 590
                    theResult.SubAreaCode = 590
                Case 129 To 137.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 591
                    theResult.SubAreaCode = 591
                Case 138 To 146.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 594
                    theResult.SubAreaCode = 594
                Case 147 To 155.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 595
                    theResult.SubAreaCode = 595
                Case 156 To 161.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 596
                    theResult.SubAreaCode = 596
                Case 162 To 164.99999D
                    ' Region 14 spans 162 to 172.99999 in three cases. Code 185 appears in the
                    ' first and third, with 186 from 165 to 169.99999, so Lon = 171 gives 185 and
                    ' Lon = 166 gives 186.
                    theResult.SeismicRegion = 14
                    theResult.GeoAreaCode = 185
                    theResult.SubAreaCode = 185
                Case 165 To 169.99999D
                    theResult.SeismicRegion = 14
                    theResult.GeoAreaCode = 186
                    theResult.SubAreaCode = 186
                Case 170 To 172.99999D
                    theResult.SeismicRegion = 14
                    theResult.GeoAreaCode = 185
                    theResult.SubAreaCode = 185
                ' Code 181 also covers -180 to -176.00001, so this area runs across the 180 degree
                ' meridian.
                Case 173 To 176.99999D
                    theResult.SeismicRegion = 13
                    theResult.GeoAreaCode = 181
                    theResult.SubAreaCode = 181
                ' There is no upper limit, so 180 and any larger value, even one outside valid
                ' longitudes, land here.
                Case Is >= 177
                    ' Lon = 179.5 and Lon = 180 both reach this case and get 182, while 176.5 is
                    ' caught by the case above and gets 181.
                    theResult.SeismicRegion = 13
                    theResult.GeoAreaCode = 182
                    theResult.SubAreaCode = 182
            End Select
        Else
            ' The finer set follows the standard one with each area code multiplied by ten and
            ' each sub-area code multiplied by one hundred plus one. For example, 181 becomes 1810
            ' and 18101, and 409 becomes 4090 and 40901. A new row should keep this pattern and
            ' the same bounds as its twin above.
            Select Case Lon
                ' With GLRegions True the same Lon passes through identical bounds. Lon = -178
                ' gives region 13 here with 1810 and 18101, against 181 and 181 from the standard
                ' set.
                Case -180 To -176.00001D
                    theResult.SeismicRegion = 13
                    theResult.GeoAreaCode = 1810
                    theResult.SubAreaCode = 18101
                Case -176 To -173.00001D
                    theResult.SeismicRegion = 12
                    theResult.GeoAreaCode = 1730
                    theResult.SubAreaCode = 17301
                Case -173 To -165.00001D
                    theResult.SeismicRegion = 12
                    theResult.GeoAreaCode = 1690
                    theResult.SubAreaCode = 16901
                Case -165 To -157.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 6270
                    theResult.SubAreaCode = 62701
                ' Lon = -150 fails the first four ranges and matches this one. It returns region
                ' 39 with 6280, which is 628 × 10, and 62801, which is 628 × 100 + 1.
                Case -157 To -149.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 6280
                    theResult.SubAreaCode = 62801
                Case -149 To -133.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 6310
                    theResult.SubAreaCode = 63101
                Case -133 To -120.00001D
                    theResult.SeismicRegion = 39
                    theResult.GeoAreaCode = 6320
                    theResult.SubAreaCode = 63201
                Case -120 To -107.00001D
                    theResult.SeismicRegion = 43
                    ' The falling order of region 43 carries over: 6840 comes before 6830 just as
                    ' 684 comes before 683.
                    theResult.GeoAreaCode = 6840
                    theResult.SubAreaCode = 68401
                Case -107 To -79.00001D
                    theResult.SeismicRegion = 43
                    theResult.GeoAreaCode = 6830
                    theResult.SubAreaCode = 68301
                Case -79 To -75.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 1140
                    theResult.SubAreaCode = 11401
                Case -75 To -72.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 1150
                    theResult.SubAreaCode = 11501
                Case -72 To -70.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 1170
                    theResult.SubAreaCode = 11701
                Case -70 To -68.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 1180
                    theResult.SubAreaCode = 11801
                Case -68 To -58.00001D
                    theResult.SeismicRegion = 8
                    theResult.GeoAreaCode = 1200
                    theResult.SubAreaCode = 12001
                Case -58 To -38.00001D
                    theResult.SeismicRegion = 35
                    theResult.GeoAreaCode = 5280
                    theResult.SubAreaCode = 52801
                Case -38 To -18.00001D
                    theResult.SeismicRegion = 32
                    theResult.GeoAreaCode = 4090
                    theResult.SubAreaCode = 40901
                Case -18 To -10.00001D
                    theResult.SeismicRegion = 32
                    theResult.GeoAreaCode = 4100
                    theResult.SubAreaCode = 41001
                ' 4090 and 40901 come from two cases, the one starting at -38 and this one up to
                ' 10.99999. A search for one finer code must therefore find both ranges.
                Case -10 To 10.99999D
                    theResult.SeismicRegion = 32
                    theResult.GeoAreaCode = 4090
                    theResult.SubAreaCode = 40901
                Case 11 To 21.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5750
                    theResult.SubAreaCode = 57501
                Case 22 To 28.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5760
                    theResult.SubAreaCode = 57601
                Case 29 To 32.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5800
                    theResult.SubAreaCode = 58001
                Case 33 To 34.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5810
                    theResult.SubAreaCode = 58101
                ' As in the standard set, 5770 and 57701 in this one-degree case split the 5810
                ' run into two cases. Lon = 35.5 gives 5770, while 34 and 37 give 5810.
                Case 35 To 35.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5770
                    theResult.SubAreaCode = 57701
                Case 36 To 40.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5810
                    theResult.SubAreaCode = 58101
                Case 41 To 43.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5820
                    theResult.SubAreaCode = 58201
                Case 44 To 50.99999D
                    theResult.SeismicRegion = 37
                    theResult.GeoAreaCode = 5830
                    theResult.SubAreaCode = 58301
                Case 51 To 63.99999D
                    theResult.SeismicRegion = 33
                    theResult.GeoAreaCode = 4250
                    theResult.SubAreaCode = 42501
                Case 64 To 69.99999D
                    theResult.SeismicRegion = 33
                    theResult.GeoAreaCode = 4290
                    theResult.SubAreaCode = 42901
                ' 4250 and 42501 return here after the 4290 case, matching the standard split of
                ' 425 at 64 and 70.
                Case 70 To 104.99999D
                    theResult.SeismicRegion = 33
                    theResult.GeoAreaCode = 4250
                    theResult.SubAreaCode = 42501
                Case 105 To 120.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 5880
                    theResult.SubAreaCode = 58801
                Case 121 To 128.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 5900
                    theResult.SubAreaCode = 59001
                Case 129 To 137.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 5910
                    theResult.SubAreaCode = 59101
                Case 138 To 146.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 5940
                    theResult.SubAreaCode = 59401
                Case 147 To 155.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 5950
                    theResult.SubAreaCode = 59501
                Case 156 To 161.99999D
                    theResult.SeismicRegion = 38
                    theResult.GeoAreaCode = 5960
                    theResult.SubAreaCode = 59601
                Case 162 To 164.99999D
                    theResult.SeismicRegion = 14
                    theResult.GeoAreaCode = 1850
                    theResult.SubAreaCode = 18501
                Case 165 To 169.99999D
                    theResult.SeismicRegion = 14
                    theResult.GeoAreaCode = 1860
                    theResult.SubAreaCode = 18601
                Case 170 To 172.99999D
                    theResult.SeismicRegion = 14
                    theResult.GeoAreaCode = 1850
                    theResult.SubAreaCode = 18501
                ' 1810 and 18101 also come from the first case of this branch, so the finer codes
                ' repeat at both ends of the range just as 181 does.
                Case 173 To 176.99999D
                    theResult.SeismicRegion = 13
                    theResult.GeoAreaCode = 1810
                    theResult.SubAreaCode = 18101
                ' Every finer sub-area code in this branch ends in 01, so its last two digits
                ' never vary. 1820 and 18201 here follow 182 in the same way.
                Case Is >= 177
                    theResult.SeismicRegion = 13
                    theResult.GeoAreaCode = 1820
                    theResult.SubAreaCode = 18201
            End Select
        End If
        ' A longitude that matches no case still returns this object rather than Nothing, with
        ' only its default field values.
        Return theResult
    End Function
#End Region

End Class
