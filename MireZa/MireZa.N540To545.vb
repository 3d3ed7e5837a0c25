' Looks up a longitude in a fixed table of contiguous bands and returns the seismic region,
' geographic area and sub-area codes of the band it falls in, packed in a RegionCodes value. The
' longitude is first cut to five decimal places by rounding toward negative infinity, then run
' through a Select Case where the first matching range wins. One flag picks between two parallel
' tables. In the extended table each GeoAreaCode is the standard code times ten and each
' SubAreaCode is the standard code times one hundred plus one, while SeismicRegion is the same in
' both. The method keeps no state between calls and needs no order of calls.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to region, area and sub-area codes for this one band. GLRegions False
    ''' gives the standard numbering and True gives the extended one. Both branches use the same
    ''' longitude boundaries and the same seismic regions, so a boundary moved in one branch has to
    ''' be moved in the other as well.
    ''' </summary>
    Private Function N540To545(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes


        ' Only the matching Case writes to temp. A longitude below -180 matches no Case and comes
        ' back as the RegionCodes the constructor made.
        Dim temp As New RegionCodes()
        ' In the standard table GeoAreaCode and SubAreaCode are equal on every Case, so a change
        ' to one on a Case must be made to the other as well.
        If (Not GLRegions) Then
            ' Scaling by 100000 and applying Math.Floor drops everything past the fifth decimal
            ' toward negative infinity. That is what lets each range end .00001 below, or at
            ' .99999 before, the next boundary with no gap. For example 7.999995 becomes 799999.5,
            ' floors to 799999 and divides back to 7.99999, so it matches 0 To 7.99999. Without
            ' the floor it would sit between 7.99999 and 8 and match no Case. A Decimal above
            ' about 7.9E+23 in magnitude overflows the Decimal range when multiplied here and
            ' throws OverflowException.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' A Case range is inclusive at both ends, so each upper bound sits .00001 below
                ' the next boundary and -172 itself goes to the next Case. Because of the floor,
                ' -172.000004 becomes -172.00001 and still lands here.
                Case -180 To -172.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 3
                    temp.SubAreaCode = 3
                Case -172 To -165.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 9
                    temp.SubAreaCode = 9
                Case -165 To -163.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 10
                    temp.SubAreaCode = 10
                Case -163 To -160.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 12
                    temp.SubAreaCode = 12
                Case -160 To -142.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 17
                    temp.SubAreaCode = 17
                Case -142 To -135.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 21
                    temp.SubAreaCode = 21
                Case -135 To -131.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 22
                    temp.SubAreaCode = 22
                ' This band is one degree wide, and its code 19 lies between neighbours 22 and 23.
                ' The codes do not follow longitude order, so they cannot be computed from a
                ' band's position and must stay listed Case by Case.
                Case -131 To -130.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 19
                    temp.SubAreaCode = 19
                Case -130 To -120.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 23
                    temp.SubAreaCode = 23
                Case -120 To -110.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 24
                    temp.SubAreaCode = 24
                Case -110 To -102.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 438
                    temp.SubAreaCode = 438
                Case -102 To -93.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 439
                    temp.SubAreaCode = 439
                Case -93 To -81.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 441
                    temp.SubAreaCode = 441
                Case -81 To -68.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 443
                    temp.SubAreaCode = 443
                Case -68 To -57.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 445
                    temp.SubAreaCode = 445
                Case -57 To -52.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 446
                    temp.SubAreaCode = 446
                Case -52 To -37.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402
                Case -37 To -32.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 738
                    temp.SubAreaCode = 738
                ' Gives the same codes as -52 To -37. The band -37 To -32.00001 between them
                ' carries a different area, so area 402 covers two separate stretches of
                ' longitude.
                Case -32 To -11.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 402
                    temp.SubAreaCode = 402
                Case -11 To -8.00001D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 532
                    temp.SubAreaCode = 532
                ' Negative values just below zero floor away from zero: -0.000004 times 100000 is
                ' -0.4, which floors to -1 and becomes -0.00001. It therefore lands here and not
                ' in 0 To 7.99999.
                Case -8 To -0.00001D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 533
                    temp.SubAreaCode = 533
                ' From zero upward the ranges end at .99999 rather than .00001 below a boundary,
                ' because the floor moves positive values down. Zero itself and anything up to
                ' 7.999999 land here.
                Case 0 To 7.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 534
                    temp.SubAreaCode = 534
                Case 8 To 13.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 543
                    temp.SubAreaCode = 543
                Case 14 To 15.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 537
                    temp.SubAreaCode = 537
                Case 16 To 19.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 548
                    temp.SubAreaCode = 548
                ' This one Case spans 35 degrees. Splitting it means adding Cases with the same
                ' bounds in both branches.
                Case 20 To 54.99999D
                    temp.SeismicRegion = 49
                    temp.GeoAreaCode = 724
                    temp.SubAreaCode = 724
                Case 55 To 62.99999D
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 335
                    temp.SubAreaCode = 335
                Case 63 To 64.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 326
                    temp.SubAreaCode = 326
                Case 65 To 70.99999D
                    temp.SeismicRegion = 48
                    temp.GeoAreaCode = 713
                    temp.SubAreaCode = 713
                ' Repeats the codes of 63 To 64.99999, with the region 48 band from 65 To 70.99999
                ' lying between them.
                Case 71 To 101.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 326
                    temp.SubAreaCode = 326
                Case 102 To 112.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 327
                    temp.SubAreaCode = 327
                Case 113 To 119.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 328
                    temp.SubAreaCode = 328
                Case 120 To 136.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 656
                    temp.SubAreaCode = 656
                Case 137 To 140.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 661
                    temp.SubAreaCode = 661
                Case 141 To 143.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 662
                    temp.SubAreaCode = 662
                Case 144 To 154.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 663
                    temp.SubAreaCode = 663
                Case 155 To 158.99999D
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 217
                    temp.SubAreaCode = 217
                Case 159 To 162.99999D
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 218
                    temp.SubAreaCode = 218
                ' At one degree this is among the narrowest bands. Only values that floor to
                ' between 163 and 163.99999 reach it.
                Case 163 To 163.99999D
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 219
                    temp.SubAreaCode = 219
                ' Region 1 returns at the east end of the table, the same region as the first
                ' Cases at the west end.
                Case 164 To 169.99999D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 4
                    temp.SubAreaCode = 4
                Case 170 To 174.99999D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 5
                    temp.SubAreaCode = 5
                ' This Case is open ended, so any value from 175 upward, including values above
                ' 180, gets these codes. They equal the first Case's codes, so 175 to 180 and -180
                ' to -172.00001 together act as one band across the 180 meridian.
                Case Is >= 175
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 3
                    temp.SubAreaCode = 3
            End Select
        Else
            ' Same expression and bounds as the standard branch. On every Case GeoAreaCode is the
            ' standard code times 10 and SubAreaCode is the standard code times 100 plus 1; for
            ' example 438 becomes 4380 and 43801.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Keep each code here derived from its standard counterpart at the same bounds,
                ' here 3 giving 30 and 301.
                Case -180 To -172.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 30
                    temp.SubAreaCode = 301
                Case -172 To -165.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 90
                    temp.SubAreaCode = 901
                Case -165 To -163.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 100
                    temp.SubAreaCode = 1001
                Case -163 To -160.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 120
                    temp.SubAreaCode = 1201
                Case -160 To -142.00001D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 170
                    temp.SubAreaCode = 1701
                Case -142 To -135.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 210
                    temp.SubAreaCode = 2101
                Case -135 To -131.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 220
                    temp.SubAreaCode = 2201
                Case -131 To -130.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 190
                    temp.SubAreaCode = 1901
                Case -130 To -120.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 230
                    temp.SubAreaCode = 2301
                Case -120 To -110.00001D
                    temp.SeismicRegion = 2
                    temp.GeoAreaCode = 240
                    temp.SubAreaCode = 2401
                Case -110 To -102.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4380
                    temp.SubAreaCode = 43801
                Case -102 To -93.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4390
                    temp.SubAreaCode = 43901
                Case -93 To -81.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4410
                    temp.SubAreaCode = 44101
                Case -81 To -68.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4430
                    temp.SubAreaCode = 44301
                Case -68 To -57.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4450
                    temp.SubAreaCode = 44501
                Case -57 To -52.00001D
                    temp.SeismicRegion = 34
                    temp.GeoAreaCode = 4460
                    temp.SubAreaCode = 44601
                Case -52 To -37.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201
                Case -37 To -32.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 7380
                    temp.SubAreaCode = 73801
                ' The repeat of 4020 and 40201 mirrors the repeated 402 in the standard branch.
                Case -32 To -11.00001D
                    temp.SeismicRegion = 32
                    temp.GeoAreaCode = 4020
                    temp.SubAreaCode = 40201
                Case -11 To -8.00001D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5320
                    temp.SubAreaCode = 53201
                Case -8 To -0.00001D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5330
                    temp.SubAreaCode = 53301
                Case 0 To 7.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5340
                    temp.SubAreaCode = 53401
                Case 8 To 13.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5430
                    temp.SubAreaCode = 54301
                Case 14 To 15.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5370
                    temp.SubAreaCode = 53701
                Case 16 To 19.99999D
                    temp.SeismicRegion = 36
                    temp.GeoAreaCode = 5480
                    temp.SubAreaCode = 54801
                Case 20 To 54.99999D
                    temp.SeismicRegion = 49
                    temp.GeoAreaCode = 7240
                    temp.SubAreaCode = 72401
                Case 55 To 62.99999D
                    temp.SeismicRegion = 29
                    temp.GeoAreaCode = 3350
                    temp.SubAreaCode = 33501
                Case 63 To 64.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3260
                    temp.SubAreaCode = 32601
                Case 65 To 70.99999D
                    temp.SeismicRegion = 48
                    temp.GeoAreaCode = 7130
                    temp.SubAreaCode = 71301
                ' 3260 and 32601 repeat from 63 To 64.99999, as 326 does in the standard branch.
                Case 71 To 101.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3260
                    temp.SubAreaCode = 32601
                Case 102 To 112.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3270
                    temp.SubAreaCode = 32701
                Case 113 To 119.99999D
                    temp.SeismicRegion = 28
                    temp.GeoAreaCode = 3280
                    temp.SubAreaCode = 32801
                Case 120 To 136.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6560
                    temp.SubAreaCode = 65601
                Case 137 To 140.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6610
                    temp.SubAreaCode = 66101
                Case 141 To 143.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6620
                    temp.SubAreaCode = 66201
                Case 144 To 154.99999D
                    temp.SeismicRegion = 41
                    temp.GeoAreaCode = 6630
                    temp.SubAreaCode = 66301
                Case 155 To 158.99999D
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2170
                    temp.SubAreaCode = 21701
                Case 159 To 162.99999D
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2180
                    temp.SubAreaCode = 21801
                Case 163 To 163.99999D
                    temp.SeismicRegion = 19
                    temp.GeoAreaCode = 2190
                    temp.SubAreaCode = 21901
                Case 164 To 169.99999D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 40
                    temp.SubAreaCode = 401
                Case 170 To 174.99999D
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 50
                    temp.SubAreaCode = 501
                ' As in the standard branch, this open-ended Case gives the first Case's codes, 30
                ' and 301, to every value from 175 upward.
                Case Is >= 175
                    temp.SeismicRegion = 1
                    temp.GeoAreaCode = 30
                    temp.SubAreaCode = 301

            End Select
        End If

        ' One Case has filled temp, or none has for a value below -180. The scaling in the Select
        ' Case expression is the only step shown that can throw.
        Return temp


    End Function
End Class
