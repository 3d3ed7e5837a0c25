' Converts a longitude into three region codes by checking it against a west-to-east list of
' whole-degree longitude spans, written out as two parallel Select Case blocks. The Boolean
' argument only chooses which block runs. Both blocks use the same span bounds and seismic region
' numbers and differ only in the area codes they store. Each call builds its answer in a new
' RegionCodes object and returns it, so calls share no state. Spans start at -180, and the last,
' open-ended span takes everything from 177 upward.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees within this latitude band to a seismic region and area
    ''' codes. GLRegions False gives the standard codes; True gives the extended ones. Every span is a
    ''' whole number of degrees, and the two branches must keep identical bounds so both flag
    ''' values agree on the region.
    ''' </summary>
    Private Function S185To180(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each call makes a new object, so one call's result never overwrites another's. Every
        ' case below sets all three fields, so only the path where no case matches returns the
        ' values the RegionCodes constructor leaves.
        Dim result As New RegionCodes
        ' Any value other than False, meaning True, goes to the Else block, so there is no third
        ' path.
        If GLRegions = False Then
            ' Each "A To B" case includes both ends and is compared as Decimal, so no
            ' floating-point rounding occurs and -176.00001 matches exactly. The spans do not
            ' overlap, so case order does not change which case wins. The order is kept west to
            ' east so this block lines up case for case with the extended one.
            Select Case Lon
                ' Upper bounds stop at -N.00001 so that the whole degree -N starts the next span.
                ' For example, Lon = -176 skips this case and lands in the -176 To -173.00001
                ' case, giving region 12 and code 173. Only -180 itself and values up to
                ' -176.00001 are taken here.
                Case -180D To -176.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 181
                    result.SubAreaCode = 181
                Case -176D To -173.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 173
                    result.SubAreaCode = 173
                Case -173D To -166.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 174
                    result.SubAreaCode = 174
                Case -166D To -156.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 627
                    result.SubAreaCode = 627
                Case -156D To -147.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 628
                    result.SubAreaCode = 628
                Case -147D To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 631
                    result.SubAreaCode = 631
                Case -133D To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                Case -124D To -107.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                Case -107D To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                Case -77D To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 121
                    result.SubAreaCode = 121
                ' Three one-degree spans each get their own code before 120 takes over at -68. For
                ' example, Lon = -70.5 matches this case and gives 122, Lon = -70 gives 123, and
                ' Lon = -68 gives 120.
                Case -71D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 122
                    result.SubAreaCode = 122
                Case -70D To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 123
                    result.SubAreaCode = 123
                Case -69D To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 124
                    result.SubAreaCode = 124
                Case -68D To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 120
                    result.SubAreaCode = 120
                Case -58D To -39.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                ' Code 409 is used twice, here and for -10 To 10.99999, with 410 between them.
                ' Code alone therefore does not identify a single span.
                Case -39D To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case -18D To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                ' From this case on, upper bounds are written N.99999 instead of -N.00001, with
                ' the same effect: each whole degree still opens the span that begins at it. For
                ' example, Lon = 10.5 matches here (region 32, code 409), while Lon = 11 moves to
                ' the next case (region 37, code 578).
                Case -10D To 10.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                Case 11D To 20.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 578
                    result.SubAreaCode = 578
                Case 21D To 25.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 579
                    result.SubAreaCode = 579
                Case 26D To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 580
                    result.SubAreaCode = 580
                Case 33D To 37.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                Case 38D To 42.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 582
                    result.SubAreaCode = 582
                Case 43D To 49.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 583
                    result.SubAreaCode = 583
                ' Region 33 reuses code 425 for 50 To 52.99999 and again for 70 To 104.99999, with
                ' 427 and 429 in between. The later span is the widest in the table at 35 degrees.
                Case 50D To 52.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                Case 53D To 66.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 427
                    result.SubAreaCode = 427
                Case 67D To 69.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                Case 70D To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                ' Worked boundary: Lon = 119.5 gives region 38 and code 588, while Lon = 120 gives
                ' code 590 in the same region.
                Case 105D To 119.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 588
                    result.SubAreaCode = 588
                Case 120D To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                Case 129D To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 591
                    result.SubAreaCode = 591
                Case 138D To 148.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                Case 149D To 158.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 605
                    result.SubAreaCode = 605
                Case 159D To 161.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 597
                    result.SubAreaCode = 597
                Case 162D To 164.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 187
                    result.SubAreaCode = 187
                ' Region 14 uses code 185 for 165 To 166.99999 and again for 171 To 172.99999,
                ' with 186 between them.
                Case 165D To 166.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 185
                    result.SubAreaCode = 185
                Case 167D To 170.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 186
                    result.SubAreaCode = 186
                Case 171D To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 185
                    result.SubAreaCode = 185
                ' This span has the same region 13 and code 181 as the first case at -180. So Lon
                ' = 175 and Lon = -178 produce identical results, while 177 and above get 182.
                Case 173D To 176.99999D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 181
                    result.SubAreaCode = 181
                ' This is an open-ended test rather than a To range, so 177, 180 and anything
                ' larger, for example 185, all get region 13 and code 182. The western end has no
                ' matching open test, so values below -180 fall through every case.
                Case Is >= 177D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 182
                    result.SubAreaCode = 182
            End Select
        Else
            ' In every case of this block, the extended codes come from the standard ones by one
            ' rule. GeoAreaCode is the standard code times 10, and SubAreaCode is that times 10
            ' plus 1. For example, 181 becomes 1810 and 18101, and 627 becomes 6270 and 62701.
            Select Case Lon
                ' In the standard block GeoAreaCode and SubAreaCode are always equal, but here
                ' they differ in every case because SubAreaCode carries the extra trailing digit.
                Case -180D To -176.00001D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1810
                    result.SubAreaCode = 18101
                Case -176D To -173.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1730
                    result.SubAreaCode = 17301
                Case -173D To -166.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1740
                    result.SubAreaCode = 17401
                Case -166D To -156.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6270
                    result.SubAreaCode = 62701
                Case -156D To -147.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6280
                    result.SubAreaCode = 62801
                Case -147D To -133.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6310
                    result.SubAreaCode = 63101
                Case -133D To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                Case -124D To -107.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                Case -107D To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                Case -77D To -71.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1210
                    result.SubAreaCode = 12101
                Case -71D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1220
                    result.SubAreaCode = 12201
                Case -70D To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1230
                    result.SubAreaCode = 12301
                Case -69D To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1240
                    result.SubAreaCode = 12401
                Case -68D To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1200
                    result.SubAreaCode = 12001
                Case -58D To -39.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                Case -39D To -18.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case -18D To -10.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                ' As in the standard block, 4090 and 40901 repeat here after first appearing for
                ' -39 To -18.00001, with 4100 and 41001 between.
                Case -10D To 10.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                Case 11D To 20.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5780
                    result.SubAreaCode = 57801
                Case 21D To 25.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5790
                    result.SubAreaCode = 57901
                Case 26D To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5800
                    result.SubAreaCode = 58001
                Case 33D To 37.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                Case 38D To 42.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5820
                    result.SubAreaCode = 58201
                Case 43D To 49.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5830
                    result.SubAreaCode = 58301
                ' 4250 and 42501 come back for the 70 To 104.99999 span, matching the repeat of
                ' 425 in the standard block.
                Case 50D To 52.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 53D To 66.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4270
                    result.SubAreaCode = 42701
                Case 67D To 69.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                Case 70D To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                Case 105D To 119.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5880
                    result.SubAreaCode = 58801
                Case 120D To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5900
                    result.SubAreaCode = 59001
                Case 129D To 137.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5910
                    result.SubAreaCode = 59101
                Case 138D To 148.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                Case 149D To 158.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6050
                    result.SubAreaCode = 60501
                Case 159D To 161.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5970
                    result.SubAreaCode = 59701
                ' Region 14 runs from 162 to 172.99999 with three codes, and 1850 appears in two
                ' separate spans.
                Case 162D To 164.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1870
                    result.SubAreaCode = 18701
                Case 165D To 166.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1850
                    result.SubAreaCode = 18501
                Case 167D To 170.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1860
                    result.SubAreaCode = 18601
                Case 171D To 172.99999D
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 1850
                    result.SubAreaCode = 18501
                ' For example, Lon = 175.25 lands here with region 13, 1810 and 18101, the same
                ' result as Lon = -178 in the first case of this block.
                Case 173D To 176.99999D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1810
                    result.SubAreaCode = 18101
                ' As in the standard block, this has no upper limit. For example, Lon = 180 gives
                ' region 13, 1820 and 18201.
                Case Is >= 177D
                    result.SeismicRegion = 13
                    result.GeoAreaCode = 1820
                    result.SubAreaCode = 18201
            End Select
        End If

        ' When no case matched, such as a value in a gap between spans or below -180, result
        ' comes back exactly as New RegionCodes created it.
        Return result
    End Function
End Class
