' Classifies a longitude into one of a fixed list of bands and returns the seismic region,
' geographic area code and sub-area code for that band in a new RegionCodes object. The longitude
' is first cut to five decimal places. GLRegions then picks one of two Select Case tables, and the
' first Case whose range holds the value sets all three fields. No class state is read or written,
' so each call depends only on its two arguments. Option Explicit On makes the compiler reject any
' variable that is used without a Dim.
Option Explicit On
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code. It assigns
    ''' all three fields per band. When GLRegions is False it gives the standard codes, and when True it
    ''' gives the extended codes. Both branches use the same band limits and the same seismic
    ''' regions, and only the code values differ.
    ''' </summary>
    Private Function N525To530(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is made on every call, so callers never share a result object. If no
        ' Case matches, eR is returned with whatever values the RegionCodes constructor left in
        ' it. That happens only for a Lon below -180, because the last Case in each table has no
        ' upper limit. Multiplying a Decimal whose size is beyond about 7.9E23 by 100000 overflows
        ' Decimal and throws before any band is tested.
        Dim eR As New RegionCodes

        ' Lon is rounded down to five decimal places, the precision of the band limits below.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        ' Lon Seismic
        '---------------------------------------
        '180W to 172E 1 06 1 06 (07,07)
        '172E to 166E 1 07 1 07 (09,09)
        '166E to 165E 1 12 1 12 (16,16)
        '165E to 142E 1 13 1 13 (17,17)
        '142E to 135E 2 14 2 14 (21,21)
        '135E to 129E 2 16 2 16 (22,22)
        '129E to 118E 2 17 2 17 (23,23)
        '118E to 110E 2 18 2 18 (24,24)
        '110E to 102E 34 08 43 08 (131,14) and (16,13)
        '102E to 95E 34 08 43 08 (13,14) and (16,13)
        '95E to 80E 34 08 43 08 (13,14) and (16,13)
        '80E to 66E 34 08 46 08 (22,19)
        '66E to 55E 34 08 43 08 (13,14) and (16,13)
        '55E to 52E 34 08 46 08 (22,19)
        '52E to 37E 32 07 40 08 (02,02)
        '37E to 32E 32 07 73 08 (12,12)
        '32E to 25E 32 07 40 08 (02,02)
        '25E to 11E 32 07 40 08 (02,02)
        '11E to 6E 36 03 53 03 (32,32)
        '6W to 2E 36 03 53 03 (32,32)
        '2E to 4E 36 03 53 03 (32,32)
        '4E to 7E 36 03 54 0 (00,00)
        '7E to 14E 36 03 54 03 (33,33)
        '14E to 24E 36 03 54 08 (39,39)
        '24E to 55E 49 07 72 04 (24,24)
        '55E to 61E 29 03 33 05 (31,31)
        '61E to 65E 29 03 33 06 (32,32)
        '65E to 75E 48 03 71 03 (13,13)
        '75E to 79E 28 03 32 09 (09,09)
        '79E to 97E 28 03 32 06 (06,06)
        '97E to 101E 28 03 33 03 (03,03)
        '101E to 102E 28 03 32 06 (06,06)
        '102E to 113E 28 03 32 07 (07,07)
        '113E to 119E 28 03 32 08 (08,08)
        '119E to 121E 41 06 65 07 (27,7)
        '121E to 125E 41 06 65 08 (28,8)
        '125E to 127E 41 06 65 07 (27,7)
        '127E to 137E 41 06 65 06 (26,6)
        '137E to 141E 41 06 66 01 (52,1)
        '141E to 144E 41 06 66 02 (53,2)
        '144E to 152E 41 06 66 03 (54,3)
        '152E to 156E 19 02 20 (00,00)
        '156E to 158E 19 02 17 (18,18)
        '158E to 159E 19 02 18 0 (00,00)
        '159E to 164E 19 02 19 0 (00,00)
        '164E to 170W 01 06 16 
        '170E to 175W  01 05 05 (43,43)
        '176W to 180W 01 06 06 

        If Not GLRegions Then
            ' Bands run from west to east. Each one stops 0.00001 below the next band's lower
            ' limit, and the floored Lon cannot fall in that gap. Decimal.Floor rounds toward
            ' negative infinity, so -172.000005 becomes -17200000.5, then -17200001, then
            ' -172.00001, which lands in the first band. On the positive side, 1.999995 becomes
            ' 1.99999 and lands in the -6 band rather than the 2 band. In this standard table,
            ' GeoAreaCode and SubAreaCode always get the same value.
            Select Case Lon
                ' The table starts at exactly -180. A longitude written as, say, -180.5 or 190
                ' (west) is not wrapped into range: it either matches nothing or falls into the
                ' open-ended last band.
                Case -180 To -172.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 7
                    eR.SubAreaCode = 7
                Case -172 To -166.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 9
                    eR.SubAreaCode = 9
                Case -166 To -165.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 16
                    eR.SubAreaCode = 16
                Case -165 To -142.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 17
                    eR.SubAreaCode = 17
                Case -142 To -135.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 21
                    eR.SubAreaCode = 21
                Case -135 To -129.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 22
                    eR.SubAreaCode = 22
                Case -129 To -118.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 23
                    eR.SubAreaCode = 23
                Case -118 To -110.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 24
                    eR.SubAreaCode = 24
                ' From here westward limits give way to region 34, and the area codes jump from
                ' two digits to three. The lookup is only a listing, with no arithmetic link
                ' between adjacent bands.
                Case -110 To -102.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 438
                    eR.SubAreaCode = 438
                Case -102 To -95.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 439
                    eR.SubAreaCode = 439
                Case -95 To -80.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 441
                    eR.SubAreaCode = 441
                Case -80 To -66.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 443
                    eR.SubAreaCode = 443
                Case -66 To -55.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 445
                    eR.SubAreaCode = 445
                Case -55 To -52.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 446
                    eR.SubAreaCode = 446
                Case -52 To -37.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 402
                    eR.SubAreaCode = 402
                Case -37 To -32.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 738
                    eR.SubAreaCode = 738
                Case -32 To -25.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 403
                    eR.SubAreaCode = 403
                ' This band repeats code 402 from the -52 to -37.00001 band, with the 738 and 403
                ' bands in between. A single code value can therefore stand for two stretches that
                ' do not touch, and it cannot be turned back into one longitude range.
                Case -25 To -11.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 402
                    eR.SubAreaCode = 402
                Case -11 To -6.00001
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 532
                    eR.SubAreaCode = 532
                ' This band crosses the prime meridian. Lon 0 and Lon -5.5 both give region 36 and
                ' code 533, while Lon -6.00001 falls into the 532 band.
                Case -6 To 1.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 533
                    eR.SubAreaCode = 533
                Case 2 To 3.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 534
                    eR.SubAreaCode = 534
                Case 4 To 6.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 540
                    eR.SubAreaCode = 540
                Case 7 To 13.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 543
                    eR.SubAreaCode = 543
                Case 14 To 23.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 548
                    eR.SubAreaCode = 548
                ' This is the widest eastern band, 31 degrees. Any Lon from 24 up to 54.99999, for
                ' example 40.25, gives region 49 and code 724.
                Case 24 To 54.99999
                    eR.SeismicRegion = 49
                    eR.GeoAreaCode = 724
                    eR.SubAreaCode = 724
                Case 55 To 60.99999
                    eR.SeismicRegion = 29
                    eR.GeoAreaCode = 335
                    eR.SubAreaCode = 335
                Case 61 To 64.99999
                    eR.SeismicRegion = 29
                    eR.GeoAreaCode = 336
                    eR.SubAreaCode = 336
                Case 65 To 74.99999
                    eR.SeismicRegion = 48
                    eR.GeoAreaCode = 713
                    eR.SubAreaCode = 713
                Case 75 To 78.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 329
                    eR.SubAreaCode = 329
                Case 79 To 96.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 326
                    eR.SubAreaCode = 326
                Case 97 To 100.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 333
                    eR.SubAreaCode = 333
                ' This one-degree band gives the same 326 as the 79 to 96.99999 band. Only the 97
                ' to 100.99999 band, with code 333, sits between them. Merging or splitting these
                ' bands needs all three Cases kept in step.
                Case 101 To 101.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 326
                    eR.SubAreaCode = 326
                Case 102 To 112.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 327
                    eR.SubAreaCode = 327
                Case 113 To 118.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 328
                    eR.SubAreaCode = 328
                Case 119 To 120.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 657
                    eR.SubAreaCode = 657
                Case 121 To 124.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 658
                    eR.SubAreaCode = 658
                ' Code 657 appears again here, as in the 119 to 120.99999 band, with 658 between
                ' them. Lon 126.5 and Lon 120 therefore give identical results.
                Case 125 To 126.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 657
                    eR.SubAreaCode = 657
                Case 127 To 136.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 656
                    eR.SubAreaCode = 656
                Case 137 To 140.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 661
                    eR.SubAreaCode = 661
                Case 141 To 143.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 662
                    eR.SubAreaCode = 662
                Case 144 To 151.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 663
                    eR.SubAreaCode = 663
                Case 152 To 155.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 220
                    eR.SubAreaCode = 220
                Case 156 To 157.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 217
                    eR.SubAreaCode = 217
                Case 158 To 158.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 218
                    eR.SubAreaCode = 218
                Case 159 To 163.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 219
                    eR.SubAreaCode = 219
                ' This eastern band reuses region 1 and code 16 from the -166 to -165.00001 band
                ' on the other side of the table. Lon 167 and Lon -165.5 therefore return the same
                ' codes.
                Case 164 To 169.99999
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 16
                    eR.SubAreaCode = 16
                Case 170 To 174.99999
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 5
                    eR.SubAreaCode = 5
                ' Is >= 175 has no upper limit, so 180 and any larger value, for example 200, all
                ' give region 1 and code 6.
                Case Is >= 175
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 6
                    eR.SubAreaCode = 6
            End Select
        Else
            ' The GLRegions table uses the same limits and seismic regions. In every band its
            ' GeoAreaCode is ten times the standard code and its SubAreaCode is one hundred times
            ' the standard code plus 1. For example, 438 becomes 4380 and 43801, and 5 becomes 50
            ' and 501. An edit to a limit or code in one table has to be made in the other as
            ' well, or the two results drift apart for the same longitude.
            Select Case Lon
                Case -180 To -172.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 70
                    eR.SubAreaCode = 701
                Case -172 To -166.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 90
                    eR.SubAreaCode = 901
                Case -166 To -165.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 160
                    eR.SubAreaCode = 1601
                Case -165 To -142.00001
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 170
                    eR.SubAreaCode = 1701
                Case -142 To -135.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 210
                    eR.SubAreaCode = 2101
                Case -135 To -129.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 220
                    eR.SubAreaCode = 2201
                Case -129 To -118.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 230
                    eR.SubAreaCode = 2301
                Case -118 To -110.00001
                    eR.SeismicRegion = 2
                    eR.GeoAreaCode = 240
                    eR.SubAreaCode = 2401
                ' Here the standard 438 gives 4380 and 43801. The five-digit sub-area codes start
                ' in this band and carry on through the rest of the table.
                Case -110 To -102.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 4380
                    eR.SubAreaCode = 43801
                Case -102 To -95.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 4390
                    eR.SubAreaCode = 43901
                Case -95 To -80.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 4410
                    eR.SubAreaCode = 44101
                Case -80 To -66.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 4430
                    eR.SubAreaCode = 44301
                Case -66 To -55.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 4450
                    eR.SubAreaCode = 44501
                Case -55 To -52.00001
                    eR.SeismicRegion = 34
                    eR.GeoAreaCode = 4460
                    eR.SubAreaCode = 44601
                Case -52 To -37.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 4020
                    eR.SubAreaCode = 40201
                Case -37 To -32.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 7380
                    eR.SubAreaCode = 73801
                Case -32 To -25.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 4030
                    eR.SubAreaCode = 40301
                Case -25 To -11.00001
                    eR.SeismicRegion = 32
                    eR.GeoAreaCode = 4020
                    eR.SubAreaCode = 40201
                Case -11 To -6.00001
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 5320
                    eR.SubAreaCode = 53201
                ' Lon 0 again falls here and gives 5330 and 53301, the GLRegions form of the
                ' standard 533.
                Case -6 To 1.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 5330
                    eR.SubAreaCode = 53301
                Case 2 To 3.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 5340
                    eR.SubAreaCode = 53401
                Case 4 To 6.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 5400
                    eR.SubAreaCode = 54001
                Case 7 To 13.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 5430
                    eR.SubAreaCode = 54301
                Case 14 To 23.99999
                    eR.SeismicRegion = 36
                    eR.GeoAreaCode = 5480
                    eR.SubAreaCode = 54801
                ' Within this 24 to 54.99999 band, any Lon, for example 40.25, gives region 49
                ' with 7240 and 72401, matching the standard 724 under the same rule.
                Case 24 To 54.99999
                    eR.SeismicRegion = 49
                    eR.GeoAreaCode = 7240
                    eR.SubAreaCode = 72401
                Case 55 To 60.99999
                    eR.SeismicRegion = 29
                    eR.GeoAreaCode = 3350
                    eR.SubAreaCode = 33501
                Case 61 To 64.99999
                    eR.SeismicRegion = 29
                    eR.GeoAreaCode = 3360
                    eR.SubAreaCode = 33601
                Case 65 To 74.99999
                    eR.SeismicRegion = 48
                    eR.GeoAreaCode = 7130
                    eR.SubAreaCode = 71301
                Case 75 To 78.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 3290
                    eR.SubAreaCode = 32901
                Case 79 To 96.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 3260
                    eR.SubAreaCode = 32601
                Case 97 To 100.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 3330
                    eR.SubAreaCode = 33301
                Case 101 To 101.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 3260
                    eR.SubAreaCode = 32601
                Case 102 To 112.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 3270
                    eR.SubAreaCode = 32701
                Case 113 To 118.99999
                    eR.SeismicRegion = 28
                    eR.GeoAreaCode = 3280
                    eR.SubAreaCode = 32801
                Case 119 To 120.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6570
                    eR.SubAreaCode = 65701
                Case 121 To 124.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6580
                    eR.SubAreaCode = 65801
                Case 125 To 126.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6570
                    eR.SubAreaCode = 65701
                Case 127 To 136.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6560
                    eR.SubAreaCode = 65601
                Case 137 To 140.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6610
                    eR.SubAreaCode = 66101
                Case 141 To 143.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6620
                    eR.SubAreaCode = 66201
                Case 144 To 151.99999
                    eR.SeismicRegion = 41
                    eR.GeoAreaCode = 6630
                    eR.SubAreaCode = 66301
                Case 152 To 155.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 2200
                    eR.SubAreaCode = 22001
                Case 156 To 157.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 2170
                    eR.SubAreaCode = 21701
                Case 158 To 158.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 2180
                    eR.SubAreaCode = 21801
                Case 159 To 163.99999
                    eR.SeismicRegion = 19
                    eR.GeoAreaCode = 2190
                    eR.SubAreaCode = 21901
                ' As in the standard table, this band repeats the codes of the -166 to -165.00001
                ' band, here as 160 and 1601.
                Case 164 To 169.99999
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 160
                    eR.SubAreaCode = 1601
                Case 170 To 174.99999
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 50
                    eR.SubAreaCode = 501
                ' As in the standard table, this Case has no upper limit and also takes any value
                ' above 180. Lon 180 gives 60 and 601.
                Case Is >= 175
                    eR.SeismicRegion = 1
                    eR.GeoAreaCode = 60
                    eR.SubAreaCode = 601
            End Select
        End If

        ' Only one of the two tables ran, so the fields hold either standard or GLRegions codes,
        ' never a mix. A Lon below -180 comes back with the constructor's values in both cases.
        Return eR
    End Function


End Class
