' Maps a Decimal Lon to a RegionCodes holding seismicRegion, geoAreaCode and subAreaCode through
' four private lookup functions, each built from a pair of Select Case tables of fixed Lon bands.
' Every function takes Lon and the GLRegions flag, creates a new RegionCodes, fills it from the
' matching band and returns it, so the functions share no state and can be called in any order.
' S660to655 and S655to650 use the same finer table, which includes the region 50 (code 729) bands.
' S650To645 and S645To640 use the same coarser table, which has no region 50 bands. GLRegions
' picks either the standard three-digit codes or an alternate four- and five-digit scheme derived
' from them.
Partial Public Class MireZa

#Region "ALBERTA Lookup"

    'Alberta uses a custom geoAreaCode and subAreaCode divided into "ranges"

    'Convert Section Starting and/or Legal Sub division number to Range
    Private Function S660to655(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Maps Lon to a seismic region, geoAreaCode and subAreaCode. The bands are inclusive at
        ' both ends and never overlap, so Case order does not change the result. Only the last
        ' band is open-ended. A Lon below -180 matches no Case, and the RegionCodes is returned as New
        ' left it.
        Dim result As New RegionCodes
        ' GLRegions False gives the standard three-digit codes. True gives the alternate scheme in the
        ' Else branch, which uses the same seismicRegion values.
        If GLRegions = False Then
            ' Every bound sits on a 0.00001 step. A Lon with finer digits that lands between two
            ' bands, such as -159.000005 (above -159.00001 but below -159.00000), matches no Case,
            ' and the result keeps its unset fields.
            Select Case Lon
                ' Worked example: Lon -170 falls in this first band and yields seismicRegion 43
                ' with geoAreaCode and subAreaCode both 691.
                Case -180.00000 To -159.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 691
                    result.subAreaCode = 691
                ' This is the widest band, spanning 92 degrees of Lon, and it keeps seismicRegion
                ' 43. For example, Lon -100 gives code 692.
                Case -159.00000 To -67.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 692
                    result.subAreaCode = 692
                ' Region 10 spans two adjacent bands, -67 through -5.00001, and the split at -59
                ' only changes the code from 155 to 156. For example, Lon -60 gives 155 and Lon
                ' -59 gives 156.
                Case -67.00000 To -59.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 155
                    result.subAreaCode = 155
                Case -59.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 156
                    result.subAreaCode = 156
                ' This band straddles zero, so Lon 0 and Lon -5 both give region 32 with code 414.
                ' Lon 2 moves on to the next band.
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 414
                    result.subAreaCode = 414
                ' Code 425 appears in four separate bands (2 to 5.09999, 5.6 to 7.09999, 8.6 to
                ' 9.49999, 10.5 to 11.09999). Region 50 and code 436 break them apart, so one code
                ' value does not stand for one unbroken Lon span.
                Case 2.00000 To 5.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                ' This is the first of three narrow region 50 bands cut out of the region 33 span.
                ' For example, Lon 5.3 gives 50/729, while Lon 5.6 returns to 33/425.
                Case 5.10000 To 5.59999
                    result.seismicRegion = 50
                    result.geoAreaCode = 729
                    result.subAreaCode = 729
                Case 5.60000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                ' This is the only band in this table that yields code 436. Its bounds, 7.1 to
                ' 8.59999, are the same in all four functions.
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 436
                    result.subAreaCode = 436
                Case 8.60000 To 9.49999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                ' This is the second region 50 island, one degree wide. Lon 10 lands here and
                ' gives 729, while Lon 10.5 gives 425 again.
                Case 9.50000 To 10.49999
                    result.seismicRegion = 50
                    result.geoAreaCode = 729
                    result.subAreaCode = 729
                Case 10.50000 To 11.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                ' This is the third and narrowest region 50 island, 0.3 wide. Lon 11.2 gives 729.
                Case 11.10000 To 11.39999
                    result.seismicRegion = 50
                    result.geoAreaCode = 729
                    result.subAreaCode = 729
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 437
                    result.subAreaCode = 437 'pending
                ' This is the only band with no upper limit. Lon 14.8 and any larger value, for
                ' example 200, all give seismicRegion 45 with code 702.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 702
                    result.subAreaCode = 702
            End Select
        Else
            'Converted to Alternate Scheme
            Select Case Lon
                ' In every band of all four functions, the alternate geoAreaCode is the standard
                ' code times 10, and the alternate subAreaCode is the standard code times 100 plus
                ' 1. For example, 691 becomes 6910 and 69101. The seismicRegion values and band
                ' bounds are the same as in the standard branch.
                Case -180.00000 To -159.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6910
                    result.subAreaCode = 69101
                Case -159.00000 To -67.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6920
                    result.subAreaCode = 69201
                Case -67.00000 To -59.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1550
                    result.subAreaCode = 15501
                Case -59.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1560
                    result.subAreaCode = 15601
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 4140
                    result.subAreaCode = 41401
                Case 2.00000 To 5.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                ' The region 50 islands keep their bounds in the alternate scheme. For example,
                ' Lon 5.3 gives geoAreaCode 7290 and subAreaCode 72901.
                Case 5.10000 To 5.59999
                    result.seismicRegion = 50
                    result.geoAreaCode = 7290
                    result.subAreaCode = 72901
                Case 5.60000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4360
                    result.subAreaCode = 43601
                Case 8.60000 To 9.49999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 9.50000 To 10.49999
                    result.seismicRegion = 50
                    result.geoAreaCode = 7290
                    result.subAreaCode = 72901
                Case 10.50000 To 11.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 11.10000 To 11.39999
                    result.seismicRegion = 50
                    result.geoAreaCode = 7290
                    result.subAreaCode = 72901
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4370
                    result.subAreaCode = 43701
                ' This band is open-ended here as well, so any Lon of 14.8 or more gives 7020 and
                ' 70201.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 7020
                    result.subAreaCode = 70201
            End Select
        End If
        ' The RegionCodes is created inside the call and only the Select Case writes to it, so
        ' results from separate calls never affect each other.
        Return result
    End Function

    'Convert Township Vertical Offset and/or Subtownship Number to Range
    Private Function S655to650(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is created on each call. When no band matches, it comes back with
        ' its fields as New left them.
        Dim result As New RegionCodes
        If GLRegions = False Then
            ' As in S660to655, the bounds are inclusive and do not overlap, so Case order decides
            ' nothing. A Lon below -180 leaves the RegionCodes as New set it.
            Select Case Lon
                ' The bounds and codes in both branches match S660to655 band for band, so the two
                ' functions return the same result for every Lon and flag. A change made to one
                ' table has to be repeated in the other to keep them equal.
                Case -180.00000 To -159.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 691
                    result.subAreaCode = 691
                Case -159.00000 To -67.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 692
                    result.subAreaCode = 692
                Case -67.00000 To -59.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 155
                    result.subAreaCode = 155
                Case -59.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 156
                    result.subAreaCode = 156
                ' The lower bound -5 is inclusive, so Lon -5 gives region 32. Lon -5.000005 lies
                ' in the gap after -5.00001 and matches no band.
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 414
                    result.subAreaCode = 414
                Case 2.00000 To 5.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 5.10000 To 5.59999
                    result.seismicRegion = 50
                    result.geoAreaCode = 729
                    result.subAreaCode = 729
                Case 5.60000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 436
                    result.subAreaCode = 436
                Case 8.60000 To 9.49999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 9.50000 To 10.49999
                    result.seismicRegion = 50
                    result.geoAreaCode = 729
                    result.subAreaCode = 729
                Case 10.50000 To 11.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 11.10000 To 11.39999
                    result.seismicRegion = 50
                    result.geoAreaCode = 729
                    result.subAreaCode = 729
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 437
                    result.subAreaCode = 437 'pending
                ' This band is open-ended, as in S660to655. Any Lon of 14.8 or more gives region
                ' 45 with code 702.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 702
                    result.subAreaCode = 702
            End Select
        Else
            'Converted to Alternate Scheme
            Select Case Lon
                ' The alternate codes follow the same rule as the standard ones: times 10 for
                ' geoAreaCode, and times 100 plus 1 for subAreaCode. For example, 692 becomes 6920
                ' and 69201.
                Case -180.00000 To -159.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6910
                    result.subAreaCode = 69101
                Case -159.00000 To -67.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6920
                    result.subAreaCode = 69201
                Case -67.00000 To -59.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1550
                    result.subAreaCode = 15501
                Case -59.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1560
                    result.subAreaCode = 15601
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 4140
                    result.subAreaCode = 41401
                Case 2.00000 To 5.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 5.10000 To 5.59999
                    result.seismicRegion = 50
                    result.geoAreaCode = 7290
                    result.subAreaCode = 72901
                Case 5.60000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4360
                    result.subAreaCode = 43601
                Case 8.60000 To 9.49999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 9.50000 To 10.49999
                    result.seismicRegion = 50
                    result.geoAreaCode = 7290
                    result.subAreaCode = 72901
                Case 10.50000 To 11.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 11.10000 To 11.39999
                    result.seismicRegion = 50
                    result.geoAreaCode = 7290
                    result.subAreaCode = 72901
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4370
                    result.subAreaCode = 43701
                ' Lon 14.8 and above gives 7020 and 70201 in the alternate scheme.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 7020
                    result.subAreaCode = 70201
            End Select
        End If
        ' This returns the result filled by whichever branch ran, or left as New set it when no
        ' band matched.
        Return result
    End Function

    'Convert Legal Townships to Range
    Private Function S650To645(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is created here too. A Lon below -180, or one in a gap between
        ' 0.00001-step bounds, leaves it unset.
        Dim result As New RegionCodes
        If GLRegions = False Then
            Select Case Lon
                ' This coarser table moves the first three cut points to -150, -65 and -56. For
                ' example, Lon -155 gives 691 here, but gives 692 in S660to655.
                Case -180.00000 To -150.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 691
                    result.subAreaCode = 691
                Case -150.00000 To -65.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 692
                    result.subAreaCode = 692
                ' Region 10 still splits into codes 155 and 156, now at -56. For example, Lon -57
                ' gives 155 here, but gives 156 in the finer table.
                Case -65.00000 To -56.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 155
                    result.subAreaCode = 155
                Case -56.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 156
                    result.subAreaCode = 156
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 414
                    result.subAreaCode = 414
                ' This single band replaces three bands of the finer table, and no region 50 band
                ' exists in this table. For example, Lon 5.3 gives 33/425 here, but gives 50/729
                ' in S660to655.
                Case 2.00000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                ' The 436 band keeps exactly the same bounds as in the finer table. Lon 8 gives
                ' 436 from either table.
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 436
                    result.subAreaCode = 436
                ' This band merges everything from 8.6 to 11.39999 into code 425. For example, Lon
                ' 10 gives 425 here, but gives 729 in S660to655.
                Case 8.60000 To 11.39999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 437
                    result.subAreaCode = 437
                ' This band is open-ended, so every Lon of 14.8 or more gives region 45 with code
                ' 702.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 702
                    result.subAreaCode = 702
            End Select
        Else
            'Convert  to Alternate Scheme
            Select Case Lon
                ' The alternate branch uses the same coarse bounds, with codes derived as before.
                ' For example, Lon -155 gives 6910 and 69101.
                Case -180.00000 To -150.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6910
                    result.subAreaCode = 69101
                Case -150.00000 To -65.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6920
                    result.subAreaCode = 69201
                Case -65.00000 To -56.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1550
                    result.subAreaCode = 15501
                Case -56.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1560
                    result.subAreaCode = 15601
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 4140
                    result.subAreaCode = 41401
                ' The merged 425 band becomes 4250 and 42501, so Lon 5.3 gets these codes rather
                ' than 7290.
                Case 2.00000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4360
                    result.subAreaCode = 43601
                Case 8.60000 To 11.39999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4370
                    result.subAreaCode = 43701
                ' This alternate band is open-ended as well, giving 7020 and 70201 for any Lon of
                ' 14.8 or more.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 7020
                    result.subAreaCode = 70201
            End Select
        End If
        ' This returns the filled result, or the unset one when Lon matched no band.
        Return result
    End Function

    'Convert Year to Range
    Private Function S645To640(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is created on each call. This function's tables match S650To645 in
        ' every band, so both return the same result for any Lon and flag.
        Dim result As New RegionCodes
        If GLRegions = False Then
            ' The standard branch uses the coarse cut points -150, -65 and -56 and has no region
            ' 50 bands. For example, Lon 10 gives 33/425.
            Select Case Lon
                Case -180.00000 To -150.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 691
                    result.subAreaCode = 691
                Case -150.00000 To -65.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 692
                    result.subAreaCode = 692
                Case -65.00000 To -56.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 155
                    result.subAreaCode = 155
                Case -56.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 156
                    result.subAreaCode = 156
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 414
                    result.subAreaCode = 414
                Case 2.00000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 436
                    result.subAreaCode = 436
                Case 8.60000 To 11.39999
                    result.seismicRegion = 33
                    result.geoAreaCode = 425
                    result.subAreaCode = 425
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 437
                    result.subAreaCode = 437
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 702
                    result.subAreaCode = 702
            End Select
        Else
            'converted to Alternate Scheme
            Select Case Lon
                ' The bound is written as -180 rather than -180.00000, but it has the same value,
                ' so this band starts exactly where the other tables start.
                Case -180 To -150.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6910
                    result.subAreaCode = 69101
                Case -150.00000 To -65.00001
                    result.seismicRegion = 43
                    result.geoAreaCode = 6920
                    result.subAreaCode = 69201
                Case -65.00000 To -56.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1550
                    result.subAreaCode = 15501
                Case -56.00000 To -5.00001
                    result.seismicRegion = 10
                    result.geoAreaCode = 1560
                    result.subAreaCode = 15601
                Case -5.00000 To 1.99999
                    result.seismicRegion = 32
                    result.geoAreaCode = 4140
                    result.subAreaCode = 41401
                Case 2.00000 To 7.09999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 7.10000 To 8.59999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4360
                    result.subAreaCode = 43601
                Case 8.60000 To 11.39999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4250
                    result.subAreaCode = 42501
                Case 11.40000 To 14.79999
                    result.seismicRegion = 33
                    result.geoAreaCode = 4370
                    result.subAreaCode = 43701
                ' Any Lon of 14.8 or more gives 7020 and 70201. Lon values below -180 still match
                ' nothing.
                Case Is >= 14.80000
                    result.seismicRegion = 45
                    result.geoAreaCode = 7020
                    result.subAreaCode = 70201
            End Select
        End If
        ' The result goes back as filled, or with its New values when no band matched.
        Return result
    End Function

#End Region

End Class
