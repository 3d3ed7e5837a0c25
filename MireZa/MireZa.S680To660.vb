' Looks up a longitude in fixed bands and returns a RegionCodes holding SeismicRegion, GeoAreaCode
' and SubAreaCode. Each of the four private functions floors Lon to five decimals, then uses
' GLRegions to pick one of two Select Case tables. The GLRegions table uses the same bands and
' SeismicRegion values, with codes scaled from the standard ones. The first two functions share
' one band layout; the last two share another that moves several edges and adds bands. The
' functions touch only their parameters and a local RegionCodes, so they can be called in any
' order.
Imports System.Math
Partial Public Class MireZa
#Region "Private Methods"
    ''' <summary>
    ''' Returns the codes for the band that contains Lon. Bands run upward from -180 with no gaps at
    ''' five-decimal precision, and the last band has no upper end. If GLRegions is True, the scaled
    ''' codes are returned instead of the standard ones.
    ''' </summary>
    Private Function S680to675(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Only the matching Case sets fields, so a longitude below -180 returns r exactly as New
        ' RegionCodes left it.
        Dim r As RegionCodes = New RegionCodes
        ' Lon is passed ByVal, so flooring it here does not change the caller's value. Math.Floor
        ' rounds toward negative infinity, which puts every value on the five-decimal grid the
        ' Case bounds use. For example, 19.999995 becomes 1999999.5, floors to 1999999 and divides
        ' back to 19.99999, so it lands in the -5 To 19.99999 band. Unfloored, it would sit
        ' between 19.99999 and 20 and match no Case.
        Lon = Floor(Lon * 100000D) / 100000D
        ' When GLRegions is False the standard codes are returned, with GeoAreaCode and SubAreaCode
        ' always equal.
        If GLRegions = False Then
            ' Code 729 appears in two separate bands, 44 To 70.99999 and 79 To 147.99999, with 71
            ' To 78.99999 between them. Changing one of those bands does not change the other.
            Select Case Lon
                ' Upper bounds stop at five decimals below the next band's start. Lon is floored to
                ' five decimals first, so a value such as -162.000005 falls in the band below
                ' -162.
                Case -180 To -162.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 691
                    r.SubAreaCode = 691

                Case -162 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 692
                    r.SubAreaCode = 692

                Case -70 To -60.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 155
                    r.SubAreaCode = 155

                Case -60 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 156
                    r.SubAreaCode = 156

                ' This band covers zero, so Lon = 0 gives SeismicRegion 32 with GeoAreaCode and
                ' SubAreaCode 414.
                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 414
                    r.SubAreaCode = 414

                Case 20 To 43.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 44 To 70.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case 71 To 78.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 436
                    r.SubAreaCode = 436

                Case 79 To 147.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                ' This Case has no upper limit, so 148, 180 and any larger value such as 250 all
                ' get SeismicRegion 45 and code 702.
                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 702
                    r.SubAreaCode = 702

            End Select

        Else
            ' Same bands and SeismicRegion values as the standard table. GeoAreaCode is the
            ' standard code times 10 and SubAreaCode is the standard code times 100 plus 1. For
            ' example, 691 becomes 6910 and 69101, and 729 becomes 7290 and 72901.
            Select Case Lon
                Case -180 To -162.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6910
                    r.SubAreaCode = 69101

                Case -162 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6920
                    r.SubAreaCode = 69201

                Case -70 To -60.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1550
                    r.SubAreaCode = 15501

                Case -60 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1560
                    r.SubAreaCode = 15601

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4140
                    r.SubAreaCode = 41401

                Case 20 To 43.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 44 To 70.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case 71 To 78.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4360
                    r.SubAreaCode = 43601

                Case 79 To 147.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 7020
                    r.SubAreaCode = 70201

            End Select
        End If
        ' Callers get a new RegionCodes on every call, so changing it does not affect later lookups.
        Return r
    End Function
    ''' <summary>
    ''' Holds exactly the same bands and values as S680to675, but as a separate copy. Editing one
    ''' table leaves the other unchanged.
    ''' </summary>
    Private Function S675to670(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim r As RegionCodes = New RegionCodes
        ' A negative example: -5.000005 times 100000 is -500000.5, which floors to -500001. Lon
        ' becomes -5.00001 and falls in the -60 To -5.00001 band, giving SeismicRegion 10 with
        ' code 156 rather than 32 with code 414.
        Lon = Floor(Lon * 100000D) / 100000D
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -162.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 691
                    r.SubAreaCode = 691

                Case -162 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 692
                    r.SubAreaCode = 692

                Case -70 To -60.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 155
                    r.SubAreaCode = 155

                Case -60 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 156
                    r.SubAreaCode = 156

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 414
                    r.SubAreaCode = 414

                Case 20 To 43.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 44 To 70.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case 71 To 78.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 436
                    r.SubAreaCode = 436

                Case 79 To 147.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 702
                    r.SubAreaCode = 702

            End Select

        Else
            ' Scaled codes as in S680to675: each GeoAreaCode ends in 0 and each SubAreaCode ends
            ' in 01, both built from the standard code of the same band.
            Select Case Lon
                Case -180 To -162.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6910
                    r.SubAreaCode = 69101

                Case -162 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6920
                    r.SubAreaCode = 69201

                Case -70 To -60.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1550
                    r.SubAreaCode = 15501

                Case -60 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1560
                    r.SubAreaCode = 15601

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4140
                    r.SubAreaCode = 41401

                Case 20 To 43.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 44 To 70.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case 71 To 78.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4360
                    r.SubAreaCode = 43601

                Case 79 To 147.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 7020
                    r.SubAreaCode = 70201

            End Select
        End If
        Return r
    End Function
    ''' <summary>
    ''' Uses the second band layout, which S665to660 shares. Compared with the first two functions,
    ''' the low edges move to -159 and -59. The span from 20 up to 71 is split into three bands. The
    ''' 436 band ends at 80.99999 instead of 78.99999. A new 437 band sits at 145 To 147.99999.
    ''' </summary>
    Private Function S670to665(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim r As RegionCodes = New RegionCodes
        Lon = Floor(Lon * 100000D) / 100000D
        If GLRegions = False Then
            Select Case Lon
                ' As above, Lon is floored to five decimals first, so a value just below -159 or
                ' any other band start falls in the band below it.
                Case -180 To -159.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 691
                    r.SubAreaCode = 691

                Case -159 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 692
                    r.SubAreaCode = 692

                Case -70 To -59.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 155
                    r.SubAreaCode = 155

                Case -59 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 156
                    r.SubAreaCode = 156

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 414
                    r.SubAreaCode = 414

                ' The span from 20 to 70.99999 gives 425, then 729, then 425 again, so code 425
                ' has two separate bands. For example, Lon = 50 gives SeismicRegion 50 with code
                ' 729, while Lon = 65 gives SeismicRegion 33 with code 425.
                Case 20 To 47.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 48 To 58.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case 59 To 70.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 71 To 80.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 436
                    r.SubAreaCode = 436

                ' The 729 band ends at 144.99999 here, because 145 To 147.99999 now gives code
                ' 437. For example, Lon = 146 gives SeismicRegion 33 with code 437.
                Case 81 To 144.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case 145 To 147.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 437
                    r.SubAreaCode = 437

                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 702
                    r.SubAreaCode = 702

            End Select

        Else
            ' Scaled codes for the second layout. Code 437 becomes 4370 and 43701, and both 425
            ' bands become 4250 and 42501.
            Select Case Lon
                Case -180 To -159.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6910
                    r.SubAreaCode = 69101

                Case -159 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6920
                    r.SubAreaCode = 69201

                Case -70 To -59.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1550
                    r.SubAreaCode = 15501

                Case -59 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1560
                    r.SubAreaCode = 15601

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4140
                    r.SubAreaCode = 41401

                Case 20 To 47.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 48 To 58.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case 59 To 70.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 71 To 80.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4360
                    r.SubAreaCode = 43601

                Case 81 To 144.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case 145 To 147.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4370
                    r.SubAreaCode = 43701

                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 7020
                    r.SubAreaCode = 70201

            End Select
        End If
        Return r
    End Function
    ''' <summary>
    ''' Holds exactly the same bands and values as S670to665, again as a separate copy that must be
    ''' edited on its own.
    ''' </summary>
    Private Function S665to660(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim r As RegionCodes = New RegionCodes
        ' Decimal multiplication raises OverflowException only when the absolute value of Lon goes
        ' above about 7.9e23. Any real longitude is far inside that range.
        Lon = Floor(Lon * 100000D) / 100000D
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -159.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 691
                    r.SubAreaCode = 691

                Case -159 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 692
                    r.SubAreaCode = 692

                Case -70 To -59.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 155
                    r.SubAreaCode = 155

                Case -59 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 156
                    r.SubAreaCode = 156

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 414
                    r.SubAreaCode = 414

                Case 20 To 47.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 48 To 58.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case 59 To 70.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 71 To 80.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 436
                    r.SubAreaCode = 436

                Case 81 To 144.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 729
                    r.SubAreaCode = 729

                Case 145 To 147.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 437
                    r.SubAreaCode = 437

                ' Catches 148 and every larger value, including values above 180, the same way as
                ' in the other three functions.
                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 702
                    r.SubAreaCode = 702

            End Select

        Else
            ' Same scaled-code rule as the other GLRegions tables, applied to the second layout's
            ' bands.
            Select Case Lon
                Case -180 To -159.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6910
                    r.SubAreaCode = 69101

                Case -159 To -70.00001
                    r.SeismicRegion = 43
                    r.GeoAreaCode = 6920
                    r.SubAreaCode = 69201

                Case -70 To -59.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1550
                    r.SubAreaCode = 15501

                Case -59 To -5.00001
                    r.SeismicRegion = 10
                    r.GeoAreaCode = 1560
                    r.SubAreaCode = 15601

                Case -5 To 19.99999
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4140
                    r.SubAreaCode = 41401

                Case 20 To 47.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 48 To 58.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case 59 To 70.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 71 To 80.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4360
                    r.SubAreaCode = 43601

                Case 81 To 144.99999
                    r.SeismicRegion = 50
                    r.GeoAreaCode = 7290
                    r.SubAreaCode = 72901

                Case 145 To 147.99999
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4370
                    r.SubAreaCode = 43701

                ' Last scaled band: 702 becomes 7020 and 70201 for any floored Lon of 148 or more.
                Case Is >= 148
                    r.SeismicRegion = 45
                    r.GeoAreaCode = 7020
                    r.SubAreaCode = 70201

            End Select
        End If
        ' Fields of r not set by a matching Case keep whatever New RegionCodes gave them.
        Return r
    End Function
#End Region


End Class
