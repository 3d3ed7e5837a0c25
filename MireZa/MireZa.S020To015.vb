' Classifies a longitude value by finding which of a fixed series of contiguous bands it falls in,
' and returns the three codes recorded for that band. S020To015 first rounds Lon down to five
' decimal places, so every value lands in exactly one band even though each upper bound is written
' one step below the next band's start. The GLRegions flag chooses between two tables with the
' same band boundaries and the same SeismicRegion values. They differ only in the form of the two
' area codes. The method reads and writes no class state, so it can be called in any order and
' repeated calls with equal arguments give equal results.
Partial Public Class MireZa

    ''' <summary>
    ''' Builds a fresh RegionCodes on each call and fills in SeismicRegion, GeoAreaCode and
    ''' SubAreaCode from the first Case whose range holds the rounded longitude. When GLRegions is
    ''' False, both area fields get the same three-digit code. When it is True, they get the four-
    ''' and five-digit forms of that code. An exception can only come from the rounding multiply,
    ''' because the rest is plain comparisons and assignments.
    ''' </summary>
    Private Function S020To015(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude below -180 matches no case, so the caller gets this object with whatever
        ' values New RegionCodes sets.
        Dim thisResult As New RegionCodes
        ' Short-code table: each band sets GeoAreaCode and SubAreaCode to the same three-digit
        ' number, so callers cannot tell the two fields apart in this mode.
        If Not GLRegions Then
            ' Multiplying by 100000, flooring and dividing back truncates toward negative infinity
            ' at the fifth decimal. For example, -176.000004 becomes -176.00001 and 8.999996
            ' becomes 8.99999, so no value falls between one band's upper bound and the next
            ' band's lower bound. Because Decimal multiplication is checked, a Lon whose magnitude
            ' is above about 7.9E23 throws OverflowException here.
            Select Case Decimal.Floor(Lon * 100000D) / 100000D
                ' The lower bound is inclusive, so exactly -180 matches here. Anything rounded to
                ' -180.00001 or lower matches no Case at all.
                Case (-180) To -176.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 632
                    thisResult.SubAreaCode = 632
                ' Code 624 covers only this eight-degree stretch. The bands on either side both
                ' return 632.
                Case (-176) To -168.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 624
                    thisResult.SubAreaCode = 624
                Case (-168) To -165.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 632
                    thisResult.SubAreaCode = 632
                Case (-165) To -153.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 620
                    thisResult.SubAreaCode = 620
                ' This is the widest band at 33 degrees. It shares code 632 with three other,
                ' separate bands. Those bands are not merged because different codes lie between
                ' them.
                Case (-153) To -120.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 632
                    thisResult.SubAreaCode = 632
                ' From here to -86 the SeismicRegion stays 44 while the area code changes every
                ' few degrees.
                Case (-120) To -107.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 693
                    thisResult.SubAreaCode = 693
                Case (-107) To -100.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 694
                    thisResult.SubAreaCode = 694
                Case (-100) To -96.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 695
                    thisResult.SubAreaCode = 695
                Case (-96) To -92.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 696
                    thisResult.SubAreaCode = 696
                ' The three-degree 697 band sits between two bands that both return 696. Moving
                ' its bounds changes the extent of both neighbours.
                Case (-92) To -89.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 697
                    thisResult.SubAreaCode = 697
                Case (-89) To -86.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 696
                    thisResult.SubAreaCode = 696
                ' Negative bands end at n.00001 below the next integer. For example, -81.000003
                ' rounds to -81.00001 and stays in this band, while exactly -81 moves to the next
                ' one.
                Case (-86) To -81.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 104
                    thisResult.SubAreaCode = 104
                ' One-degree band, so only rounded values from -81 through -80.00001 reach code
                ' 105.
                Case (-81) To -80.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 105
                    thisResult.SubAreaCode = 105
                Case (-80) To -76.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 107
                    thisResult.SubAreaCode = 107
                Case (-76) To -75.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 110
                    thisResult.SubAreaCode = 110
                Case (-75) To -73.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 111
                    thisResult.SubAreaCode = 111
                Case (-73) To -69.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 103
                    thisResult.SubAreaCode = 103
                Case (-69) To -62.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 113
                    thisResult.SubAreaCode = 113
                ' The single band with SeismicRegion 35.
                Case (-62) To -43.00001D
                    thisResult.SeismicRegion = 35
                    thisResult.GeoAreaCode = 528
                    thisResult.SubAreaCode = 528
                ' Code 409 is used here and again for the band that spans zero. Changing the code
                ' in one place does not change the other.
                Case (-43) To -27.00001D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 409
                    thisResult.SubAreaCode = 409
                Case (-27) To -18.00001D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 406
                    thisResult.SubAreaCode = 406
                Case (-18) To -9.00001D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 407
                    thisResult.SubAreaCode = 407
                ' This band crosses zero: it runs from -9 inclusive up to 8.99999. It is also
                ' where positive upper bounds switch to the n.99999 form. For example, 8.999996
                ' rounds to 8.99999 and matches here, while 9 starts the next band.
                Case (-9) To 8.99999D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 409
                    thisResult.SubAreaCode = 409
                ' Positive bands start at an integer and end at the preceding .99999. For example,
                ' 13.999999 rounds down to 13.99999 and stays here.
                Case 9 To 13.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 565
                    thisResult.SubAreaCode = 565
                Case 14 To 16.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 566
                    thisResult.SubAreaCode = 566
                Case 17 To 28.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 567
                    thisResult.SubAreaCode = 567
                Case 29 To 30.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 572
                    thisResult.SubAreaCode = 572
                Case 31 To 34.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 569
                    thisResult.SubAreaCode = 569
                Case 35 To 41.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 570
                    thisResult.SubAreaCode = 570
                ' Only rounded values from 42 through 42.99999 return 574.
                Case 42 To 42.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 574
                    thisResult.SubAreaCode = 574
                ' Code 425 appears here and again from 78 to 91.99999, with the 421 and 422 bands
                ' in between.
                Case 43 To 66.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 425
                    thisResult.SubAreaCode = 425
                Case 67 To 69.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 421
                    thisResult.SubAreaCode = 421
                Case 70 To 77.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 422
                    thisResult.SubAreaCode = 422
                Case 78 To 91.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 425
                    thisResult.SubAreaCode = 425
                Case 92 To 97.99999D
                    thisResult.SeismicRegion = 24
                    thisResult.GeoAreaCode = 273
                    thisResult.SubAreaCode = 273
                Case 98 To 106.99999D
                    thisResult.SeismicRegion = 24
                    thisResult.GeoAreaCode = 274
                    thisResult.SubAreaCode = 274
                Case 107 To 108.99999D
                    thisResult.SeismicRegion = 24
                    thisResult.GeoAreaCode = 275
                    thisResult.SubAreaCode = 275
                ' SeismicRegion changes from 24 to 23 at exactly 109.
                Case 109 To 117.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 261
                    thisResult.SubAreaCode = 261
                Case 118 To 123.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 268
                    thisResult.SubAreaCode = 268
                Case 124 To 126.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 269
                    thisResult.SubAreaCode = 269
                Case 127 To 129.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 267
                    thisResult.SubAreaCode = 267
                Case 130 To 136.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 196
                    thisResult.SubAreaCode = 196
                Case 137 To 139.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 197
                    thisResult.SubAreaCode = 197
                ' One-degree band that returns to code 196, already used for 130 through
                ' 136.99999. Code 197 therefore holds only 137 through 139.99999.
                Case 140 To 140.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 196
                    thisResult.SubAreaCode = 196
                Case 141 To 144.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 198
                    thisResult.SubAreaCode = 198
                Case 145 To 148.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 199
                    thisResult.SubAreaCode = 199
                Case 149 To 153.99999D
                    thisResult.SeismicRegion = 15
                    thisResult.GeoAreaCode = 190
                    thisResult.SubAreaCode = 190
                Case 154 To 163.99999D
                    thisResult.SeismicRegion = 15
                    thisResult.GeoAreaCode = 191
                    thisResult.SubAreaCode = 191
                ' The eastern end goes back to SeismicRegion 39 and code 632, the same values as
                ' the westernmost bands.
                Case 164 To 170.99999D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 632
                    thisResult.SubAreaCode = 632
                ' Open-ended: every rounded value from 171 upward matches, including values above
                ' 180. There is no upper cutoff to match the -180 lower one.
                Case Is >= 171
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 618
                    thisResult.SubAreaCode = 618
            End Select
        Else
            ' Expanded-code table with the same band boundaries and SeismicRegion values as the
            ' short table. Each GeoAreaCode is the short code times 10 and each SubAreaCode is the
            ' short code times 100 plus 1. For example, 632 becomes 6320 and 63201. Any boundary
            ' edit has to be made in both tables, or the flag would change the band as well as the
            ' code format.
            Select Case Decimal.Floor(Lon * 100000D) / 100000D
                ' Same inclusive -180 start as the short table. Anything rounded below it leaves
                ' the fields as New RegionCodes set them.
                Case (-180) To -176.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6320
                    thisResult.SubAreaCode = 63201
                Case (-176) To -168.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6240
                    thisResult.SubAreaCode = 62401
                Case (-168) To -165.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6320
                    thisResult.SubAreaCode = 63201
                Case (-165) To -153.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6200
                    thisResult.SubAreaCode = 62001
                ' Same widest band as the short table, returning the 632 pair 6320 and 63201.
                Case (-153) To -120.00001D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6320
                    thisResult.SubAreaCode = 63201
                Case (-120) To -107.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 6930
                    thisResult.SubAreaCode = 69301
                Case (-107) To -100.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 6940
                    thisResult.SubAreaCode = 69401
                Case (-100) To -96.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 6950
                    thisResult.SubAreaCode = 69501
                Case (-96) To -92.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 6960
                    thisResult.SubAreaCode = 69601
                ' Same three-degree 697-derived pair between two bands that return 6960 and 69601.
                Case (-92) To -89.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 6970
                    thisResult.SubAreaCode = 69701
                Case (-89) To -86.00001D
                    thisResult.SeismicRegion = 44
                    thisResult.GeoAreaCode = 6960
                    thisResult.SubAreaCode = 69601
                Case (-86) To -81.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1040
                    thisResult.SubAreaCode = 10401
                Case (-81) To -80.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1050
                    thisResult.SubAreaCode = 10501
                Case (-80) To -76.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1070
                    thisResult.SubAreaCode = 10701
                Case (-76) To -75.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1100
                    thisResult.SubAreaCode = 11001
                Case (-75) To -73.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1110
                    thisResult.SubAreaCode = 11101
                Case (-73) To -69.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1030
                    thisResult.SubAreaCode = 10301
                Case (-69) To -62.00001D
                    thisResult.SeismicRegion = 8
                    thisResult.GeoAreaCode = 1130
                    thisResult.SubAreaCode = 11301
                ' Expanded form of the lone SeismicRegion 35 band: 5280 and 52801.
                Case (-62) To -43.00001D
                    thisResult.SeismicRegion = 35
                    thisResult.GeoAreaCode = 5280
                    thisResult.SubAreaCode = 52801
                Case (-43) To -27.00001D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 4090
                    thisResult.SubAreaCode = 40901
                Case (-27) To -18.00001D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 4060
                    thisResult.SubAreaCode = 40601
                Case (-18) To -9.00001D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 4070
                    thisResult.SubAreaCode = 40701
                ' Zero-spanning band. It gives 4090 and 40901, the same pair as the -43 to
                ' -27.00001 band, because both come from short code 409.
                Case (-9) To 8.99999D
                    thisResult.SeismicRegion = 32
                    thisResult.GeoAreaCode = 4090
                    thisResult.SubAreaCode = 40901
                Case 9 To 13.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5650
                    thisResult.SubAreaCode = 56501
                Case 14 To 16.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5660
                    thisResult.SubAreaCode = 56601
                Case 17 To 28.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5670
                    thisResult.SubAreaCode = 56701
                Case 29 To 30.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5720
                    thisResult.SubAreaCode = 57201
                Case 31 To 34.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5690
                    thisResult.SubAreaCode = 56901
                Case 35 To 41.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5700
                    thisResult.SubAreaCode = 57001
                ' One-degree band: 5740 and 57401 only for rounded values 42 through 42.99999.
                Case 42 To 42.99999D
                    thisResult.SeismicRegion = 37
                    thisResult.GeoAreaCode = 5740
                    thisResult.SubAreaCode = 57401
                Case 43 To 66.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 4250
                    thisResult.SubAreaCode = 42501
                Case 67 To 69.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 4210
                    thisResult.SubAreaCode = 42101
                Case 70 To 77.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 4220
                    thisResult.SubAreaCode = 42201
                ' Same pair as the 43 to 66.99999 band, since both come from short code 425.
                Case 78 To 91.99999D
                    thisResult.SeismicRegion = 33
                    thisResult.GeoAreaCode = 4250
                    thisResult.SubAreaCode = 42501
                Case 92 To 97.99999D
                    thisResult.SeismicRegion = 24
                    thisResult.GeoAreaCode = 2730
                    thisResult.SubAreaCode = 27301
                Case 98 To 106.99999D
                    thisResult.SeismicRegion = 24
                    thisResult.GeoAreaCode = 2740
                    thisResult.SubAreaCode = 27401
                Case 107 To 108.99999D
                    thisResult.SeismicRegion = 24
                    thisResult.GeoAreaCode = 2750
                    thisResult.SubAreaCode = 27501
                Case 109 To 117.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 2610
                    thisResult.SubAreaCode = 26101
                Case 118 To 123.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 2680
                    thisResult.SubAreaCode = 26801
                Case 124 To 126.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 2690
                    thisResult.SubAreaCode = 26901
                Case 127 To 129.99999D
                    thisResult.SeismicRegion = 23
                    thisResult.GeoAreaCode = 2670
                    thisResult.SubAreaCode = 26701
                Case 130 To 136.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 1960
                    thisResult.SubAreaCode = 19601
                Case 137 To 139.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 1970
                    thisResult.SubAreaCode = 19701
                ' One-degree band returning 1960 and 19601, the pair also used from 130 to
                ' 136.99999.
                Case 140 To 140.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 1960
                    thisResult.SubAreaCode = 19601
                Case 141 To 144.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 1980
                    thisResult.SubAreaCode = 19801
                Case 145 To 148.99999D
                    thisResult.SeismicRegion = 16
                    thisResult.GeoAreaCode = 1990
                    thisResult.SubAreaCode = 19901
                Case 149 To 153.99999D
                    thisResult.SeismicRegion = 15
                    thisResult.GeoAreaCode = 1900
                    thisResult.SubAreaCode = 19001
                Case 154 To 163.99999D
                    thisResult.SeismicRegion = 15
                    thisResult.GeoAreaCode = 1910
                    thisResult.SubAreaCode = 19101
                ' Returns the 6320 and 63201 pair also used by the westernmost bands.
                Case 164 To 170.99999D
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6320
                    thisResult.SubAreaCode = 63201
                ' Open-ended catch-all for rounded values of 171 and above. Inputs beyond 180 also
                ' get 6180 and 61801 here.
                Case Is >= 171
                    thisResult.SeismicRegion = 39
                    thisResult.GeoAreaCode = 6180
                    thisResult.SubAreaCode = 61801
            End Select
        End If
        ' The same object is returned whether or not a Case matched. A caller that needs to detect
        ' an out-of-range longitude must compare the fields with the values New RegionCodes gives.
        Return thisResult
    End Function

End Class
