' Assigns a seismic region number, a geographic area code and a sub-area code to a longitude,
' using two functions that each cover one band. Each function takes a Decimal longitude and a
' flag, and walks a Select Case of contiguous longitude ranges in order. It fills a new
' RegionCodes object and returns it. The flag picks one of two parallel tables that share every
' bound and SeismicRegion value and differ only in how the area codes are written. N655To660
' floors the longitude to five decimals before matching, while N660To665 matches it as given, and
' neither function reads or writes shared state.
Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to a region and codes for this band. Lon is compared with Decimal
    ''' literals, so boundary tests are exact and have no floating-point rounding. GLRegions picks the
    ''' code form: False gives three-digit codes and True gives the longer ones.
    ''' </summary>
    Private Function N655To660(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Each call builds its own RegionCodes. If Lon matches no Case, for example a value below
        ' -180, the object is returned with whatever values its constructor left in it.
        Dim toReturn As New RegionCodes()
        ' Flooring puts Lon on the same 0.00001 grid as the Case bounds. For example, 9.999995
        ' times 100000 is 999999.5, which floors to 999999 and divides back to 9.99999, so it
        ' lands in the -10 to 9.99999 band. Decimal.Floor rounds toward negative infinity, so a
        ' negative value moves away from zero. A Lon large enough that Lon times 100000 passes
        ' Decimal.MaxValue makes the multiplication throw OverflowException.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' The flag only picks which of the two tables runs. Bounds and SeismicRegion values are
        ' the same in both, so the flag never changes which band a longitude falls in.
        If GLRegions = False Then
            ' Select Case tests the Cases from top to bottom and stops at the first match. The
            ' ranges are disjoint, so their order does not change the result, but they must stay
            ' contiguous on the 0.00001 grid or a value between them gets no codes.
            Select Case Lon
                ' Each upper bound sits 0.00001 below the next whole degree, so bands never
                ' overlap and a whole-degree value belongs to the band it starts. A longitude
                ' with more than five decimals, such as one between -169.00001 and -169, has
                ' been floored to five decimals above and so falls in the band below.
                Case -180 To -169.00001D
                    ' A To range includes both of its ends, so -180 itself lands here and
                    ' -169.00001 is the last value before the next band starts.
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 671
                    toReturn.SubAreaCode = 671
                Case -169 To -168.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 673
                    toReturn.SubAreaCode = 673
                Case -168 To -141.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 676
                    toReturn.SubAreaCode = 676
                Case -141 To -132.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 677
                    toReturn.SubAreaCode = 677
                Case -132 To -79.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 679
                    toReturn.SubAreaCode = 679
                Case -79 To -62.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 682
                    toReturn.SubAreaCode = 682
                Case -62 To -54.00001D
                    ' This is the only band in the table with SeismicRegion 34 and code 444. The
                    ' bands on both sides of it give region 42.
                    toReturn.SeismicRegion = 34
                    toReturn.GeoAreaCode = 444
                    toReturn.SubAreaCode = 444
                Case -54 To -40.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 680
                    toReturn.SubAreaCode = 680
                Case -40 To -35.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 636
                    toReturn.SubAreaCode = 636
                Case -35 To -30.00001D
                    toReturn.SeismicRegion = 32
                    toReturn.GeoAreaCode = 402
                    toReturn.SubAreaCode = 402
                Case -30 To -23.00001D
                    ' Code 637 covers two separate ranges, -30 to -23.00001 here and -14 to
                    ' -10.00001 below, with the 638 band between them. A code therefore does not
                    ' point back to a single longitude range.
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 637
                    toReturn.SubAreaCode = 637
                Case -23 To -14.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 638
                    toReturn.SubAreaCode = 638
                Case -14 To -10.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 637
                    toReturn.SubAreaCode = 637
                Case -10 To 9.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 642
                    toReturn.SubAreaCode = 642
                Case 10 To 13.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 646
                    toReturn.SubAreaCode = 646
                Case 14 To 23.99999D
                    toReturn.SeismicRegion = 36
                    toReturn.GeoAreaCode = 536
                    toReturn.SubAreaCode = 536
                Case 24 To 28.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 721
                    toReturn.SubAreaCode = 721
                Case 29 To 30.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 723
                    toReturn.SubAreaCode = 723
                Case 31 To 54.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 724
                    toReturn.SubAreaCode = 724
                Case 55 To 67.99999D
                    toReturn.SeismicRegion = 29
                    toReturn.GeoAreaCode = 335
                    toReturn.SubAreaCode = 335
                Case 68 To 84.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 725
                    toReturn.SubAreaCode = 725
                Case 85 To 129.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 726
                    toReturn.SubAreaCode = 726
                Case Is >= 130
                    ' Is >= 130 has no upper limit, so every Lon from 130 upward takes this band,
                    ' including values above 180. Its codes are the same as the -180 band's, so
                    ' the same codes cover both ends of the longitude range.
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 671
                    toReturn.SubAreaCode = 671
            End Select
        Else
            ' These are the same bands as the GLRegions = False branch with longer codes.
            ' GeoAreaCode is the three-digit code times ten, and SubAreaCode is that times a
            ' hundred plus one, so 671 becomes 6710 and 67101. SeismicRegion does not change.
            ' A bound moved in one branch must be moved in the other.
            Select Case Lon
                Case -180 To -169.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6710
                    toReturn.SubAreaCode = 67101
                Case -169 To -168.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6730
                    toReturn.SubAreaCode = 67301
                Case -168 To -141.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6760
                    toReturn.SubAreaCode = 67601
                Case -141 To -132.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6770
                    toReturn.SubAreaCode = 67701
                Case -132 To -79.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6790
                    toReturn.SubAreaCode = 67901
                Case -79 To -62.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6820
                    toReturn.SubAreaCode = 68201
                Case -62 To -54.00001D
                    toReturn.SeismicRegion = 34
                    ' Applied to 444, the long-form rule gives 4440 and 44401. SeismicRegion 34
                    ' stays the only region that differs from the 42 used by its neighbours.
                    toReturn.GeoAreaCode = 4440
                    toReturn.SubAreaCode = 44401
                Case -54 To -40.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6800
                    toReturn.SubAreaCode = 68001
                Case -40 To -35.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6360
                    toReturn.SubAreaCode = 63601
                Case -35 To -30.00001D
                    toReturn.SeismicRegion = 32
                    toReturn.GeoAreaCode = 4020
                    toReturn.SubAreaCode = 40201
                Case -30 To -23.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6370
                    toReturn.SubAreaCode = 63701
                Case -23 To -14.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6380
                    toReturn.SubAreaCode = 63801
                Case -14 To -10.00001D
                    toReturn.SeismicRegion = 40
                    ' As in the short table, the long code for the -14 to -10.00001 band repeats
                    ' the -30 to -23.00001 band's codes, 6370 and 63701.
                    toReturn.GeoAreaCode = 6370
                    toReturn.SubAreaCode = 63701
                Case -10 To 9.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6420
                    toReturn.SubAreaCode = 64201
                Case 10 To 13.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6460
                    toReturn.SubAreaCode = 64601
                Case 14 To 23.99999D
                    toReturn.SeismicRegion = 36
                    toReturn.GeoAreaCode = 5360
                    toReturn.SubAreaCode = 53601
                Case 24 To 28.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7210
                    toReturn.SubAreaCode = 72101
                Case 29 To 30.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7230
                    toReturn.SubAreaCode = 72301
                Case 31 To 54.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7240
                    toReturn.SubAreaCode = 72401
                Case 55 To 67.99999D
                    toReturn.SeismicRegion = 29
                    toReturn.GeoAreaCode = 3350
                    toReturn.SubAreaCode = 33501
                Case 68 To 84.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7250
                    toReturn.SubAreaCode = 72501
                Case 85 To 129.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7260
                    toReturn.SubAreaCode = 72601
                Case Is >= 130
                    ' Like the short table, this band is open above 130, and its codes 6710 and
                    ' 67101 are the same as those of the first band at -180.
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6710
                    toReturn.SubAreaCode = 67101
            End Select
        End If
        ' Every Case in both branches sets all three fields. So a longitude that matches a band
        ' never leaves a field at its constructed value, whichever branch ran.
        Return toReturn
    End Function

    ''' <summary>
    ''' Uses the same two-table scheme as N655To660 but with several bounds moved and without
    ''' flooring Lon first. Some examples of the moved bounds: -167 instead of -168, -134 instead of
    ''' -132, -75 instead of -79, -61 instead of -62, -33 instead of -35, and 10.99999 instead of
    ''' 9.99999. Lon -20 gives 638 from N655To660 but 637 here, because this function has no 638
    ''' band.
    ''' </summary>
    Private Function N660To665(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in N655To660, a new RegionCodes is made on each call. A Lon below -180 matches no
        ' Case and is returned unfilled.
        Dim toReturn As New RegionCodes()
        ' The flag only switches between short and long codes. Both branches below use identical
        ' bounds and SeismicRegion values, so a bound moved in one branch has to be moved in the
        ' other.
        If GLRegions = False Then
            ' Lon is compared here exactly as passed, with no rounding step before the Select
            ' Case.
            Select Case Lon
                Case -180 To -169.00001D
                    toReturn.SeismicRegion = 42
                    ' This band gives 670, while N655To660 gives 671 for the same starting range.
                    ' The Is >= 130 band at the end of this table gives 671.
                    toReturn.GeoAreaCode = 670
                    toReturn.SubAreaCode = 670
                Case -169 To -167.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 673
                    toReturn.SubAreaCode = 673
                Case -167 To -141.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 676
                    toReturn.SubAreaCode = 676
                Case -141 To -134.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 677
                    toReturn.SubAreaCode = 677
                Case -134 To -75.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 679
                    toReturn.SubAreaCode = 679
                Case -75 To -61.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 682
                    toReturn.SubAreaCode = 682
                Case -61 To -54.00001D
                    toReturn.SeismicRegion = 34
                    toReturn.GeoAreaCode = 444
                    toReturn.SubAreaCode = 444
                Case -54 To -40.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 680
                    toReturn.SubAreaCode = 680
                Case -40 To -33.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 636
                    toReturn.SubAreaCode = 636
                Case -33 To -30.00001D
                    toReturn.SeismicRegion = 32
                    toReturn.GeoAreaCode = 402
                    toReturn.SubAreaCode = 402
                ' One band runs from -30 to -10.00001 with code 637. For example, Lon -20 and Lon
                ' -12 both get 637 and SeismicRegion 40.
                Case -30 To -10.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 637
                    toReturn.SubAreaCode = 637
                ' The band around zero runs up to 10.99999 here, so Lon 10.5 gets 642 in this
                ' function but 646 in N655To660, where 10 already starts the 646 band.
                Case -10 To 10.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 642
                    toReturn.SubAreaCode = 642
                Case 11 To 15.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 646
                    toReturn.SubAreaCode = 646
                Case 16 To 23.99999D
                    toReturn.SeismicRegion = 36
                    toReturn.GeoAreaCode = 536
                    toReturn.SubAreaCode = 536
                Case 24 To 28.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 721
                    toReturn.SubAreaCode = 721
                ' This band is one degree wide. A Lon from 29 to 29.99999 gets 723, and 30 already
                ' moves on to 724.
                Case 29 To 29.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 723
                    toReturn.SubAreaCode = 723
                Case 30 To 54.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 724
                    toReturn.SubAreaCode = 724
                Case 55 To 67.99999D
                    toReturn.SeismicRegion = 29
                    toReturn.GeoAreaCode = 335
                    toReturn.SubAreaCode = 335
                Case 68 To 84.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 725
                    toReturn.SubAreaCode = 725
                Case 85 To 129.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 726
                    toReturn.SubAreaCode = 726
                Case Is >= 130
                    ' As in N655To660, every Lon from 130 upward lands here with no upper limit,
                    ' region 42 and code 671.
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 671
                    toReturn.SubAreaCode = 671
            End Select
        Else
            Select Case Lon
                Case -180 To -169.00001D
                    toReturn.SeismicRegion = 42
                    ' The long form follows the same rule as in N655To660, so 670 becomes 6700 and
                    ' 67001. SeismicRegion stays 42, as in the short branch.
                    toReturn.GeoAreaCode = 6700
                    toReturn.SubAreaCode = 67001
                Case -169 To -167.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6730
                    toReturn.SubAreaCode = 67301
                Case -167 To -141.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6760
                    toReturn.SubAreaCode = 67601
                Case -141 To -134.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6770
                    toReturn.SubAreaCode = 67701
                Case -134 To -75.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6790
                    toReturn.SubAreaCode = 67901
                Case -75 To -61.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6820
                    toReturn.SubAreaCode = 68201
                Case -61 To -54.00001D
                    toReturn.SeismicRegion = 34
                    toReturn.GeoAreaCode = 4440
                    toReturn.SubAreaCode = 44401
                Case -54 To -40.00001D
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6800
                    toReturn.SubAreaCode = 68001
                Case -40 To -33.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6360
                    toReturn.SubAreaCode = 63601
                Case -33 To -30.00001D
                    toReturn.SeismicRegion = 32
                    toReturn.GeoAreaCode = 4020
                    ' The SeismicRegion 32 band is narrower here, from -33 to -30.00001. Lon -34
                    ' falls in the 6360 band in this function but gets 4020 from N655To660.
                    toReturn.SubAreaCode = 40201
                Case -30 To -10.00001D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6370
                    toReturn.SubAreaCode = 63701
                Case -10 To 10.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6420
                    toReturn.SubAreaCode = 64201
                Case 11 To 15.99999D
                    toReturn.SeismicRegion = 40
                    toReturn.GeoAreaCode = 6460
                    toReturn.SubAreaCode = 64601
                Case 16 To 23.99999D
                    toReturn.SeismicRegion = 36
                    toReturn.GeoAreaCode = 5360
                    toReturn.SubAreaCode = 53601
                Case 24 To 28.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7210
                    toReturn.SubAreaCode = 72101
                Case 29 To 29.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7230
                    toReturn.SubAreaCode = 72301
                Case 30 To 54.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7240
                    toReturn.SubAreaCode = 72401
                Case 55 To 67.99999D
                    toReturn.SeismicRegion = 29
                    toReturn.GeoAreaCode = 3350
                    toReturn.SubAreaCode = 33501
                Case 68 To 84.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7250
                    toReturn.SubAreaCode = 72501
                Case 85 To 129.99999D
                    toReturn.SeismicRegion = 49
                    toReturn.GeoAreaCode = 7260
                    toReturn.SubAreaCode = 72601
                Case Is >= 130
                    toReturn.SeismicRegion = 42
                    toReturn.GeoAreaCode = 6710
                    ' The last band's codes are 6710 and 67101, which do not match the 6700 and
                    ' 67001 given at -180 in this function.
                    toReturn.SubAreaCode = 67101
            End Select
        End If
        ' Both branches fill the same object, which is returned as the only result. The function
        ' keeps no state between calls.
        Return toReturn
    End Function
End Class
