Partial Public Class MireZa
    ''' <summary>
    ''' Latitude is not an argument, so nothing here checks that the point lies in this band. When
    ''' GLRegions is False, the result uses three-digit codes with GeoAreaCode equal to SubAreaCode. When
    ''' GLRegions is True, it uses the longer form.
    ''' </summary>
    Private Function N000To005(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no case matches, for example when Lon is below -180, this is returned as constructed.
        ' Its fields then hold whatever the RegionCodes constructor sets.
        Dim i As New RegionCodes

        ' Both branches must keep the same ranges and the same SeismicRegion for each range; only
        ' the codes differ. If a range is changed in one branch and not the other, the short and
        ' long forms disagree for the same longitude.
        If GLRegions = False Then
            Select Case Lon
                ' Ranges run in ascending order, and each one ends 0.00001 below where the next
                ' one starts. This covers Lon given to five decimal places: -165.00001 is the last
                ' value mapped to 611, and -165 is the first mapped to 620. Decimal compares these
                ' bounds exactly, with no binary rounding.
                Case -180D To -165.00001D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 611
                    i.SubAreaCode = 611
                Case -165D To -153.00001D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 620
                    i.SubAreaCode = 620
                ' These are the same codes as the -180 range. The 620 range between them splits
                ' area 611 into two separate stretches of longitude.
                Case -153D To -120.00001D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 611
                    i.SubAreaCode = 611
                Case -120D To -106.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 693
                    i.SubAreaCode = 693
                Case -106D To -100.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 757
                    i.SubAreaCode = 757
                Case -100D To -96.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 695
                    i.SubAreaCode = 695
                Case -96D To -92.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 696
                    i.SubAreaCode = 696
                Case -92D To -89.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 697
                    i.SubAreaCode = 697
                ' Area 696 appears again here, on the other side of the 697 range.
                Case -89D To -86.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 696
                    i.SubAreaCode = 696
                Case -86D To -81.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 104
                    i.SubAreaCode = 104
                Case -81D To -79.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 105
                    i.SubAreaCode = 105
                Case -79D To -75.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 106
                    i.SubAreaCode = 106
                Case -75D To -70.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 103
                    i.SubAreaCode = 103
                Case -70D To -62.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 113
                    i.SubAreaCode = 113
                Case -62D To -49.00001D
                    i.SeismicRegion = 35
                    i.GeoAreaCode = 528
                    i.SubAreaCode = 528
                Case -49D To -32.00001D
                    i.SeismicRegion = 32
                    i.GeoAreaCode = 402
                    i.SubAreaCode = 402
                Case -32D To -18.00001D
                    i.SeismicRegion = 32
                    i.GeoAreaCode = 406
                    i.SubAreaCode = 406
                Case -18D To -9.00001D
                    i.SeismicRegion = 32
                    i.GeoAreaCode = 407
                    i.SubAreaCode = 407
                ' From here on, ranges start at whole degrees and end at .99999. For example,
                ' 8.99999 maps to 561 and 9 maps to 565.
                Case -9D To 8.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 561
                    i.SubAreaCode = 561
                Case 9D To 13.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 565
                    i.SubAreaCode = 565
                Case 14D To 17.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 566
                    i.SubAreaCode = 566
                Case 18D To 29.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 567
                    i.SubAreaCode = 567
                ' This range spans a single degree, so only Lon from 30 up to 30.99999 maps to
                ' 568.
                Case 30D To 30.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 568
                    i.SubAreaCode = 568
                Case 31D To 34.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 569
                    i.SubAreaCode = 569
                Case 35D To 40.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 570
                    i.SubAreaCode = 570
                Case 41D To 43.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 571
                    i.SubAreaCode = 571
                Case 44D To 64.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 420
                    i.SubAreaCode = 420
                Case 65D To 69.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 421
                    i.SubAreaCode = 421
                Case 70D To 77.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 422
                    i.SubAreaCode = 422
                ' Area 420 appears again here, with the 421 and 422 ranges lying between its two
                ' parts.
                Case 78D To 91.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 420
                    i.SubAreaCode = 420
                Case 92D To 96.99999D
                    i.SeismicRegion = 46
                    i.GeoAreaCode = 705
                    i.SubAreaCode = 705
                Case 97D To 103.99999D
                    i.SeismicRegion = 46
                    i.GeoAreaCode = 706
                    i.SubAreaCode = 706
                Case 104D To 104.99999D
                    i.SeismicRegion = 46
                    i.GeoAreaCode = 707
                    i.SubAreaCode = 707
                Case 105D To 107.99999D
                    i.SeismicRegion = 25
                    i.GeoAreaCode = 301
                    i.SubAreaCode = 301
                Case 108D To 118.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 261
                    i.SubAreaCode = 261
                Case 119D To 124.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 265
                    i.SubAreaCode = 265
                Case 125D To 126.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 266
                    i.SubAreaCode = 266
                Case 127D To 129.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 267
                    i.SubAreaCode = 267
                Case 130D To 140.99999D
                    i.SeismicRegion = 16
                    i.GeoAreaCode = 196
                    i.SubAreaCode = 196
                Case 141D To 144.99999D
                    i.SeismicRegion = 16
                    i.GeoAreaCode = 198
                    i.SubAreaCode = 198
                Case 145D To 164.99999D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 614
                    i.SubAreaCode = 614
                ' This case has no upper bound, so 180 and any larger Lon also map to 618.
                Case Is >= 165D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 618
                    i.SubAreaCode = 618
            End Select
        Else
            ' In the long form, GeoAreaCode is the short code times 10 and SubAreaCode is the
            ' short code times 100 plus 1. For example, 611 becomes 6110 and 61101, and 705
            ' becomes 7050 and 70501. Every case in this branch follows that pattern.
            Select Case Lon
                Case -180D To -165.00001D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 6110
                    i.SubAreaCode = 61101
                Case -165D To -153.00001D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 6200
                    i.SubAreaCode = 62001
                Case -153D To -120.00001D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 6110
                    i.SubAreaCode = 61101
                Case -120D To -106.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 6930
                    i.SubAreaCode = 69301
                Case -106D To -100.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 7570
                    i.SubAreaCode = 75701
                Case -100D To -96.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 6950
                    i.SubAreaCode = 69501
                Case -96D To -92.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 6960
                    i.SubAreaCode = 69601
                Case -92D To -89.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 6970
                    i.SubAreaCode = 69701
                Case -89D To -86.00001D
                    i.SeismicRegion = 44
                    i.GeoAreaCode = 6960
                    i.SubAreaCode = 69601
                Case -86D To -81.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 1040
                    i.SubAreaCode = 10401
                Case -81D To -79.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 1050
                    i.SubAreaCode = 10501
                Case -79D To -75.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 1060
                    i.SubAreaCode = 10601
                Case -75D To -70.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 1030
                    i.SubAreaCode = 10301
                Case -70D To -62.00001D
                    i.SeismicRegion = 8
                    i.GeoAreaCode = 1130
                    i.SubAreaCode = 11301
                Case -62D To -49.00001D
                    i.SeismicRegion = 35
                    i.GeoAreaCode = 5280
                    i.SubAreaCode = 52801
                Case -49D To -32.00001D
                    i.SeismicRegion = 32
                    i.GeoAreaCode = 4020
                    i.SubAreaCode = 40201
                Case -32D To -18.00001D
                    i.SeismicRegion = 32
                    i.GeoAreaCode = 4060
                    i.SubAreaCode = 40601
                Case -18D To -9.00001D
                    i.SeismicRegion = 32
                    i.GeoAreaCode = 4070
                    i.SubAreaCode = 40701
                Case -9D To 8.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5610
                    i.SubAreaCode = 56101
                Case 9D To 13.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5650
                    i.SubAreaCode = 56501
                Case 14D To 17.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5660
                    i.SubAreaCode = 56601
                Case 18D To 29.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5670
                    i.SubAreaCode = 56701
                Case 30D To 30.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5680
                    i.SubAreaCode = 56801
                Case 31D To 34.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5690
                    i.SubAreaCode = 56901
                Case 35D To 40.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5700
                    i.SubAreaCode = 57001
                Case 41D To 43.99999D
                    i.SeismicRegion = 37
                    i.GeoAreaCode = 5710
                    i.SubAreaCode = 57101
                Case 44D To 64.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 4200
                    i.SubAreaCode = 42001
                Case 65D To 69.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 4210
                    i.SubAreaCode = 42101
                Case 70D To 77.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 4220
                    i.SubAreaCode = 42201
                Case 78D To 91.99999D
                    i.SeismicRegion = 33
                    i.GeoAreaCode = 4200
                    i.SubAreaCode = 42001
                Case 92D To 96.99999D
                    i.SeismicRegion = 46
                    i.GeoAreaCode = 7050
                    i.SubAreaCode = 70501
                Case 97D To 103.99999D
                    i.SeismicRegion = 46
                    i.GeoAreaCode = 7060
                    i.SubAreaCode = 70601
                Case 104D To 104.99999D
                    i.SeismicRegion = 46
                    i.GeoAreaCode = 7070
                    i.SubAreaCode = 70701
                Case 105D To 107.99999D
                    i.SeismicRegion = 25
                    i.GeoAreaCode = 3010
                    i.SubAreaCode = 30101
                Case 108D To 118.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 2610
                    i.SubAreaCode = 26101
                Case 119D To 124.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 2650
                    i.SubAreaCode = 26501
                Case 125D To 126.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 2660
                    i.SubAreaCode = 26601
                Case 127D To 129.99999D
                    i.SeismicRegion = 23
                    i.GeoAreaCode = 2670
                    i.SubAreaCode = 26701
                Case 130D To 140.99999D
                    i.SeismicRegion = 16
                    i.GeoAreaCode = 1960
                    i.SubAreaCode = 19601
                Case 141D To 144.99999D
                    i.SeismicRegion = 16
                    i.GeoAreaCode = 1980
                    i.SubAreaCode = 19801
                Case 145D To 164.99999D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 6140
                    i.SubAreaCode = 61401
                ' This case is open-ended like the short form, so Lon of 180 or more gets 6180 and
                ' 61801.
                Case Is >= 165D
                    i.SeismicRegion = 39
                    i.GeoAreaCode = 6180
                    i.SubAreaCode = 61801
            End Select
        End If

        ' A new instance is built on every call, so results from separate calls never share an
        ' object.
        Return i

    End Function

End Class
