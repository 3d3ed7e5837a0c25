' Classifies a decimal Lon value into a RegionCodes result by cutting it to five decimal places
' and matching it against a fixed list of longitude bands from -180 upward. The GLRegions flag
' picks one of two Select Case tables that share the same band edges and SeismicRegion numbers but
' write the area codes in different forms. N515To520 reads no fields of MireZa and keeps no state,
' so its result depends only on its two arguments and calls may come in any order.
Partial Public Class MireZa

#Region "Methods"

    ''' <summary>
    ''' Returns a fresh RegionCodes for one Lon value. The GLRegions = True table always stores ten
    ''' times the standard code in GeoAreaCode and the standard code times one hundred plus one in
    ''' SubAreaCode. For example, standard 438 becomes 4380 and 43801. Any band edge or code changed
    ''' in one table must be changed the same way in the other, or the two modes will disagree for
    ''' the same Lon.
    ''' </summary>
    Private Function N515To520(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Every branch sets all three fields together. A Lon below -180 reaches no branch, so the
        ' caller gets the values a newly constructed RegionCodes holds.
        Dim rsv As New RegionCodes
        ' When GLRegions is False, GeoAreaCode and SubAreaCode both carry the same standard code.
        If GLRegions = False Then
            ' Math.Floor on the scaled value rounds toward negative infinity before scaling back,
            ' which snaps Lon onto a 0.00001 grid. That grid is what lets each upper bound end at
            ' 0.00001 below the next lower bound without leaving gaps. For example, -172.000004
            ' becomes -17200000.4, is floored to -17200001, and comes back as -172.00001, so it
            ' lands in the -180 band. Without the floor it would sit between -172.00001 and -172
            ' and match no case. A positive value such as 1.999996 is likewise cut to 1.99999 and
            ' stays in the -6 band.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Each To range includes both ends, and the first matching Case wins. A Lon of
                ' exactly -180 is taken here, and an exact whole number such as -172 always falls
                ' into the band that starts at it. Decimal literals keep bounds like -172.00001
                ' exact, with no binary rounding.
                Case -180 To -172.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 7
                    rsv.SubAreaCode = 7
                Case -172 To -167.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 9
                    rsv.SubAreaCode = 9
                Case -167 To -165.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 16
                    rsv.SubAreaCode = 16
                Case -165 To -142.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 17
                    rsv.SubAreaCode = 17
                Case -142 To -135.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 21
                    rsv.SubAreaCode = 21
                Case -135 To -129.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 22
                    rsv.SubAreaCode = 22
                Case -129 To -127.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 25
                    rsv.SubAreaCode = 25
                Case -127 To -117.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 23
                    rsv.SubAreaCode = 23
                Case -117 To -110.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 24
                    rsv.SubAreaCode = 24
                ' SeismicRegion no longer rises with the table order from this band on. Codes such
                ' as 34, 32 and 36 are plain values and must not be treated as sorted.
                Case -110 To -102.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 438
                    rsv.SubAreaCode = 438
                Case -102 To -95.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 439
                    rsv.SubAreaCode = 439
                Case -95 To -80.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 441
                    rsv.SubAreaCode = 441
                Case -80 To -67.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 443
                    rsv.SubAreaCode = 443
                Case -67 To -57.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 449
                    rsv.SubAreaCode = 449
                Case -57 To -55.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 455
                    rsv.SubAreaCode = 455
                Case -55 To -52.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 446
                    rsv.SubAreaCode = 446
                ' The same codes recur in bands that do not touch. 402 covers -52 to -33 and again
                ' -24 to -11, with 403 in between. A code therefore does not identify a single
                ' range, and anything that maps codes back to longitudes must allow for several
                ' bands.
                Case -52 To -33.00001D
                    rsv.SeismicRegion = 32
                    rsv.GeoAreaCode = 402
                    rsv.SubAreaCode = 402
                Case -33 To -24.00001D
                    rsv.SeismicRegion = 32
                    rsv.GeoAreaCode = 403
                    rsv.SubAreaCode = 403
                Case -24 To -11.00001D
                    rsv.SeismicRegion = 32
                    rsv.GeoAreaCode = 402
                    rsv.SubAreaCode = 402
                Case -11 To -6.00001D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 532
                    rsv.SubAreaCode = 532
                ' This band runs across zero, from -6 up to 1.99999. The bands up to here end in
                ' .00001 and the ones after it end in .99999 because the bounds are written
                ' relative to the whole number where the next band starts.
                Case -6 To 1.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 533
                    rsv.SubAreaCode = 533
                Case 2 To 2.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 534
                    rsv.SubAreaCode = 534
                Case 3 To 5.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 540
                    rsv.SubAreaCode = 540
                Case 6 To 14.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 543
                    rsv.SubAreaCode = 543
                Case 15 To 23.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 548
                    rsv.SubAreaCode = 548
                ' SeismicRegion 49 with code 724 covers 24 to 49.99999 and again 53 to 54.99999.
                ' Band 50 to 52.99999 has code 336 under 29, the same code used later for 61 to
                ' 64.99999.
                Case 24 To 49.99999D
                    rsv.SeismicRegion = 49
                    rsv.GeoAreaCode = 724
                    rsv.SubAreaCode = 724
                Case 50 To 52.99999D
                    rsv.SeismicRegion = 29
                    rsv.GeoAreaCode = 336
                    rsv.SubAreaCode = 336
                Case 53 To 54.99999D
                    rsv.SeismicRegion = 49
                    rsv.GeoAreaCode = 724
                    rsv.SubAreaCode = 724
                Case 55 To 60.99999D
                    rsv.SeismicRegion = 29
                    rsv.GeoAreaCode = 335
                    rsv.SubAreaCode = 335
                Case 61 To 64.99999D
                    rsv.SeismicRegion = 29
                    rsv.GeoAreaCode = 336
                    rsv.SubAreaCode = 336
                Case 65 To 74.99999D
                    rsv.SeismicRegion = 48
                    rsv.GeoAreaCode = 713
                    rsv.SubAreaCode = 713
                Case 75 To 79.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 329
                    rsv.SubAreaCode = 329
                Case 80 To 96.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 326
                    rsv.SubAreaCode = 326
                Case 97 To 102.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 333
                    rsv.SubAreaCode = 333
                Case 103 To 112.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 327
                    rsv.SubAreaCode = 327
                Case 113 To 118.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 328
                    rsv.SubAreaCode = 328
                ' Code 657 appears twice, for 119 to 120.99999 and 126 to 127.99999, with 658
                ' between them. The band starting at 156 is only one degree wide.
                Case 119 To 120.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 657
                    rsv.SubAreaCode = 657
                Case 121 To 125.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 658
                    rsv.SubAreaCode = 658
                Case 126 To 127.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 657
                    rsv.SubAreaCode = 657
                Case 128 To 136.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 656
                    rsv.SubAreaCode = 656
                Case 137 To 140.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 661
                    rsv.SubAreaCode = 661
                Case 141 To 143.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 662
                    rsv.SubAreaCode = 662
                Case 144 To 151.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 663
                    rsv.SubAreaCode = 663
                Case 152 To 155.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 220
                    rsv.SubAreaCode = 220
                Case 156 To 156.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 217
                    rsv.SubAreaCode = 217
                Case 157 To 158.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 218
                    rsv.SubAreaCode = 218
                Case 159 To 163.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 219
                    rsv.SubAreaCode = 219
                ' SeismicRegion 1 and code 16 return here at the east end. They repeat the -167 to
                ' -165.00001 band, so both ends of the table share these values.
                Case 164 To 169.99999D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 16
                    rsv.SubAreaCode = 16
                Case 170 To 174.99999D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 5
                    rsv.SubAreaCode = 5
                ' This last band has no upper bound, so any Lon of 175 or more, including 180 and
                ' values past it, gets SeismicRegion 1 and code 6. Only the low end can fall
                ' through with no match.
                Case Is >= 175
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 6
                    rsv.SubAreaCode = 6
            End Select
        Else
            ' The floor and band edges are the same as in the first table, so a given Lon always
            ' selects a band at the same position in both. Only the form of the area codes differs
            ' here.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' GeoAreaCode here is the standard code times ten and SubAreaCode is that value
                ' times ten plus one. For example, standard 7 gives 70 and 701.
                Case -180 To -172.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 70
                    rsv.SubAreaCode = 701
                Case -172 To -167.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 90
                    rsv.SubAreaCode = 901
                Case -167 To -165.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 160
                    rsv.SubAreaCode = 1601
                Case -165 To -142.00001D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 170
                    rsv.SubAreaCode = 1701
                Case -142 To -135.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 210
                    rsv.SubAreaCode = 2101
                Case -135 To -129.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 220
                    rsv.SubAreaCode = 2201
                Case -129 To -127.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 250
                    rsv.SubAreaCode = 2501
                Case -127 To -117.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 230
                    rsv.SubAreaCode = 2301
                Case -117 To -110.00001D
                    rsv.SeismicRegion = 2
                    rsv.GeoAreaCode = 240
                    rsv.SubAreaCode = 2401
                ' From here the codes grow to four and five digits, for example 4380 and 43801.
                ' The fields of RegionCodes must be wide enough to hold them.
                Case -110 To -102.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4380
                    rsv.SubAreaCode = 43801
                Case -102 To -95.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4390
                    rsv.SubAreaCode = 43901
                Case -95 To -80.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4410
                    rsv.SubAreaCode = 44101
                Case -80 To -67.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4430
                    rsv.SubAreaCode = 44301
                Case -67 To -57.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4490
                    rsv.SubAreaCode = 44901
                Case -57 To -55.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4550
                    rsv.SubAreaCode = 45501
                Case -55 To -52.00001D
                    rsv.SeismicRegion = 34
                    rsv.GeoAreaCode = 4460
                    rsv.SubAreaCode = 44601
                Case -52 To -33.00001D
                    rsv.SeismicRegion = 32
                    rsv.GeoAreaCode = 4020
                    rsv.SubAreaCode = 40201
                Case -33 To -24.00001D
                    rsv.SeismicRegion = 32
                    rsv.GeoAreaCode = 4030
                    rsv.SubAreaCode = 40301
                Case -24 To -11.00001D
                    rsv.SeismicRegion = 32
                    ' This repeats the 4020 and 40201 pair used for -52 to -33, in line with the
                    ' repeated 402 in the first table.
                    rsv.GeoAreaCode = 4020
                    rsv.SubAreaCode = 40201
                Case -11 To -6.00001D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 5320
                    rsv.SubAreaCode = 53201
                Case -6 To 1.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 5330
                    rsv.SubAreaCode = 53301
                Case 2 To 2.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 5340
                    rsv.SubAreaCode = 53401
                Case 3 To 5.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 5400
                    rsv.SubAreaCode = 54001
                Case 6 To 14.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 5430
                    rsv.SubAreaCode = 54301
                Case 15 To 23.99999D
                    rsv.SeismicRegion = 36
                    rsv.GeoAreaCode = 5480
                    rsv.SubAreaCode = 54801
                Case 24 To 49.99999D
                    rsv.SeismicRegion = 49
                    rsv.GeoAreaCode = 7240
                    rsv.SubAreaCode = 72401
                Case 50 To 52.99999D
                    rsv.SeismicRegion = 29
                    rsv.GeoAreaCode = 3360
                    rsv.SubAreaCode = 33601
                ' This repeats 7240 and 72401 from the 24 band. Code 3360 for 50 to 52.99999 comes
                ' back again at 61.
                Case 53 To 54.99999D
                    rsv.SeismicRegion = 49
                    rsv.GeoAreaCode = 7240
                    rsv.SubAreaCode = 72401
                Case 55 To 60.99999D
                    rsv.SeismicRegion = 29
                    rsv.GeoAreaCode = 3350
                    rsv.SubAreaCode = 33501
                Case 61 To 64.99999D
                    rsv.SeismicRegion = 29
                    rsv.GeoAreaCode = 3360
                    rsv.SubAreaCode = 33601
                Case 65 To 74.99999D
                    rsv.SeismicRegion = 48
                    rsv.GeoAreaCode = 7130
                    rsv.SubAreaCode = 71301
                Case 75 To 79.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 3290
                    rsv.SubAreaCode = 32901
                Case 80 To 96.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 3260
                    rsv.SubAreaCode = 32601
                Case 97 To 102.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 3330
                    rsv.SubAreaCode = 33301
                Case 103 To 112.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 3270
                    rsv.SubAreaCode = 32701
                Case 113 To 118.99999D
                    rsv.SeismicRegion = 28
                    rsv.GeoAreaCode = 3280
                    rsv.SubAreaCode = 32801
                Case 119 To 120.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6570
                    rsv.SubAreaCode = 65701
                Case 121 To 125.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6580
                    rsv.SubAreaCode = 65801
                Case 126 To 127.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6570
                    rsv.SubAreaCode = 65701
                Case 128 To 136.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6560
                    rsv.SubAreaCode = 65601
                Case 137 To 140.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6610
                    rsv.SubAreaCode = 66101
                Case 141 To 143.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6620
                    rsv.SubAreaCode = 66201
                Case 144 To 151.99999D
                    rsv.SeismicRegion = 41
                    rsv.GeoAreaCode = 6630
                    rsv.SubAreaCode = 66301
                Case 152 To 155.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 2200
                    rsv.SubAreaCode = 22001
                Case 156 To 156.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 2170
                    rsv.SubAreaCode = 21701
                Case 157 To 158.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 2180
                    rsv.SubAreaCode = 21801
                Case 159 To 163.99999D
                    rsv.SeismicRegion = 19
                    rsv.GeoAreaCode = 2190
                    rsv.SubAreaCode = 21901
                Case 164 To 169.99999D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 160
                    rsv.SubAreaCode = 1601
                Case 170 To 174.99999D
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 50
                    rsv.SubAreaCode = 501
                ' As in the first table, this band has no upper bound. Any Lon of 175 or more gets
                ' 60 and 601, derived from standard code 6.
                Case Is >= 175
                    rsv.SeismicRegion = 1
                    rsv.GeoAreaCode = 60
                    rsv.SubAreaCode = 601
            End Select
        End If
        ' The result is always a new RegionCodes. No input causes an exception here. An input that
        ' matches no case returns the object as constructed.
        Return rsv
    End Function

#End Region

End Class
