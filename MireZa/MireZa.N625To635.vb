' Converts a longitude into a seismic region number, a geographic area code and a sub-area code,
' using a hard-coded table of contiguous Decimal ranges for each of two bands. Each function
' creates a new RegionCodes and branches on GLRegions into one of two parallel Select Case tables.
' It writes SeismicRegion, GeoAreaCode and SubAreaCode from the first range that contains Lon and
' returns that object. The two tables inside one function share every bound and every
' SeismicRegion value and differ only in the form of the codes. The functions keep no shared
' state, so they can be called in any order and any number of times.
Partial Public Class MireZa

    ''' <summary>
    ''' Looks up the region codes for a longitude within this function's latitude band. The ranges
    ''' run west to east from -180. With GLRegions False, GeoAreaCode and SubAreaCode always carry the
    ''' same value. With GLRegions True they carry finer codes derived from that value.
    ''' </summary>
    Private Function N625To630(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Any Lon below -180 matches no Case, so the caller gets this object exactly as New RegionCodes()
        ' left it.
        Dim retVal As RegionCodes = New RegionCodes()
        ' False selects the plain codes and True takes the Else table, which repeats every range
        ' below. A bound moved here must be moved in the matching Else Case too, or the two code
        ' forms would disagree about which area a longitude falls in.
        If GLRegions = False Then
            ' Select Case tests the Cases from top to bottom and runs only the first one whose
            ' range contains Lon, so each integer bound belongs to the range that starts with it:
            ' Lon = -170 gives code 674, while -170.00001 still gives code 3.
            Select Case Lon
                ' The D suffix makes the upper bounds Decimal literals, so Lon is compared exactly
                ' as Decimal, and the integer lower bounds widen to Decimal for the comparison.
                Case -180 To -170.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 3
                    retVal.SubAreaCode = 3
                ' A one-degree slice interrupts code 3 on both sides: Lon -169.5 gives
                ' SeismicRegion 42 and code 674, and Lon -168 is back to SeismicRegion 1 and code
                ' 3.
                Case -170 To -169.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 674
                    retVal.SubAreaCode = 674
                Case -169 To -166.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 3
                    retVal.SubAreaCode = 3
                Case -166 To -161.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 676
                    retVal.SubAreaCode = 676
                Case -161 To -141.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 1
                    retVal.SubAreaCode = 1
                Case -141 To -129.00001D
                    retVal.SeismicRegion = 2
                    retVal.GeoAreaCode = 18
                    retVal.SubAreaCode = 18
                Case -129 To -91.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 679
                    retVal.SubAreaCode = 679
                Case -91 To -80.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 440
                    retVal.SubAreaCode = 440
                ' Codes 442 and 443 alternate within SeismicRegion 34: Lon -79 gives 442, -75
                ' gives 443 and -71 gives 442 again, so one code does not mark a single contiguous
                ' longitude span.
                Case -80 To -78.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 442
                    retVal.SubAreaCode = 442
                Case -78 To -72.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 443
                    retVal.SubAreaCode = 443
                Case -72 To -70.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 442
                    retVal.SubAreaCode = 442
                ' Neighbouring ranges can differ in SeismicRegion as well as code: this span gives
                ' 42 and 682, with SeismicRegion 34 on both sides of it.
                Case -70 To -64.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 682
                    retVal.SubAreaCode = 682
                Case -64 To -51.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 444
                    retVal.SubAreaCode = 444
                Case -51 To -40.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 680
                    retVal.SubAreaCode = 680
                Case -40 To -30.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 402
                    retVal.SubAreaCode = 402
                Case -30 To -10.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 637
                    retVal.SubAreaCode = 637
                ' This span crosses zero, so Lon -10, 0 and 4.99999 all give SeismicRegion 40 and
                ' code 642. From here on the upper bounds are written as the next start minus
                ' 0.00001 on the positive side, such as 4.99999 before 5.
                Case -10 To 4.99999D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 642
                    retVal.SubAreaCode = 642
                Case 5 To 11.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 535
                    retVal.SubAreaCode = 535
                Case 12 To 19.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 536
                    retVal.SubAreaCode = 536
                Case 20 To 29.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 721
                    retVal.SubAreaCode = 721
                Case 30 To 31.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 723
                    retVal.SubAreaCode = 723
                Case 32 To 54.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 724
                    retVal.SubAreaCode = 724
                ' Code 335 with SeismicRegion 29 sits between two SeismicRegion 49 spans: Lon 60
                ' gives 29 and 335, while Lon 70 gives 49 and 725.
                Case 55 To 62.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 335
                    retVal.SubAreaCode = 335
                Case 63 To 84.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 725
                    retVal.SubAreaCode = 725
                Case 85 To 129.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 726
                    retVal.SubAreaCode = 726
                ' This Case has no upper bound, so any Lon of 130 or more, including values beyond
                ' 180, gets SeismicRegion 42 and code 671.
                Case Is >= 130
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 671
                    retVal.SubAreaCode = 671
            End Select
        Else
            ' The bounds and SeismicRegion values here match the plain table above. Only the code
            ' form changes: GeoAreaCode is the plain code times 10 and SubAreaCode is the plain
            ' code times 100 plus 1, so plain 1 becomes 10 and 101, and plain 18 becomes 180 and
            ' 1801.
            Select Case Lon
                ' Lon -175 yields SeismicRegion 1 with GeoAreaCode 30 and SubAreaCode 301, the
                ' counterparts of 3 and 3 in the plain table.
                Case -180 To -170.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 30
                    retVal.SubAreaCode = 301
                Case -170 To -169.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6740
                    retVal.SubAreaCode = 67401
                Case -169 To -166.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 30
                    retVal.SubAreaCode = 301
                Case -166 To -161.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6760
                    retVal.SubAreaCode = 67601
                Case -161 To -141.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 10
                    retVal.SubAreaCode = 101
                Case -141 To -129.00001D
                    retVal.SeismicRegion = 2
                    retVal.GeoAreaCode = 180
                    retVal.SubAreaCode = 1801
                Case -129 To -91.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6790
                    retVal.SubAreaCode = 67901
                Case -91 To -80.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4400
                    retVal.SubAreaCode = 44001
                Case -80 To -78.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4420
                    retVal.SubAreaCode = 44201
                Case -78 To -72.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4430
                    retVal.SubAreaCode = 44301
                ' The 4420 and 44201 pair appears twice, around the 4430 pocket, mirroring the
                ' repeated 442 in the plain table.
                Case -72 To -70.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4420
                    retVal.SubAreaCode = 44201
                Case -70 To -64.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6820
                    retVal.SubAreaCode = 68201
                Case -64 To -51.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4440
                    retVal.SubAreaCode = 44401
                Case -51 To -40.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6800
                    retVal.SubAreaCode = 68001
                Case -40 To -30.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4020
                    retVal.SubAreaCode = 40201
                Case -30 To -10.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 6370
                    retVal.SubAreaCode = 63701
                Case -10 To 4.99999D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 6420
                    retVal.SubAreaCode = 64201
                Case 5 To 11.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 5350
                    retVal.SubAreaCode = 53501
                Case 12 To 19.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 5360
                    retVal.SubAreaCode = 53601
                Case 20 To 29.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7210
                    retVal.SubAreaCode = 72101
                Case 30 To 31.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7230
                    retVal.SubAreaCode = 72301
                Case 32 To 54.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7240
                    retVal.SubAreaCode = 72401
                Case 55 To 62.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3350
                    retVal.SubAreaCode = 33501
                Case 63 To 84.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7250
                    retVal.SubAreaCode = 72501
                Case 85 To 129.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7260
                    retVal.SubAreaCode = 72601
                ' This Case is open-ended like its plain counterpart: Lon 200 returns 42, 6710 and
                ' 67101.
                Case Is >= 130
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6710
                    retVal.SubAreaCode = 67101
            End Select
        End If

        ' Each call returns its own newly created RegionCodes, whichever branch ran.
        Return retVal

    End Function

    ''' <summary>
    ''' Follows the same contract as N625To630 for the next band: the same parameters, the same two
    ''' code forms, and a RegionCodes left untouched for Lon below -180. Several bounds differ, so
    ''' the same longitude can map differently: Lon -167 gives SeismicRegion 1 and code 3 in
    ''' N625To630, but SeismicRegion 42 and code 673 here.
    ''' </summary>
    Private Function N630To635(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim retVal As RegionCodes = New RegionCodes()
        ' As in N625To630, the Else table repeats every range of this one, so a bound or
        ' SeismicRegion changed here has to be changed there as well.
        If GLRegions = False Then
            ' The first matching Case wins, and each integer bound starts the eastern range: Lon
            ' -172 gives 674, while Lon -172.00001 gives 3.
            Select Case Lon
                Case -180 To -172.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 3
                    retVal.SubAreaCode = 3
                Case -172 To -168.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 674
                    retVal.SubAreaCode = 674
                ' Code 673 appears only in this band's tables. In N625To630, longitudes from -168
                ' up to just below -166 map to SeismicRegion 1 and code 3 instead.
                Case -168 To -165.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 673
                    retVal.SubAreaCode = 673
                Case -165 To -161.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 676
                    retVal.SubAreaCode = 676
                Case -161 To -141.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 1
                    retVal.SubAreaCode = 1
                Case -141 To -130.00001D
                    retVal.SeismicRegion = 2
                    retVal.GeoAreaCode = 18
                    retVal.SubAreaCode = 18
                ' This span runs from -130 to -80.00001 and absorbs the -91 to -80 span that
                ' N625To630 assigns to SeismicRegion 34 and code 440. So Lon -85 gives
                ' SeismicRegion 42 and code 679 here, and code 440 does not occur in this
                ' function.
                Case -130 To -80.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 679
                    retVal.SubAreaCode = 679
                ' One range covers -80 through -71.00001 with code 442. The 443 pocket that
                ' N625To630 places between two 442 spans does not exist in this band.
                Case -80 To -71.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 442
                    retVal.SubAreaCode = 442
                Case -71 To -64.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 682
                    retVal.SubAreaCode = 682
                Case -64 To -52.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 444
                    retVal.SubAreaCode = 444
                Case -52 To -40.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 680
                    retVal.SubAreaCode = 680
                Case -40 To -30.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 402
                    retVal.SubAreaCode = 402
                ' Code 637 is split by the 638 slice below: Lon -25 and Lon -15 both give 637,
                ' while Lon -20 gives 638, all in SeismicRegion 40.
                Case -30 To -21.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 637
                    retVal.SubAreaCode = 637
                Case -21 To -18.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 638
                    retVal.SubAreaCode = 638
                Case -18 To -10.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 637
                    retVal.SubAreaCode = 637
                ' The boundary with code 535 sits at 7 here rather than 5, so Lon 6 gives 642 in
                ' this band but 535 in N625To630.
                Case -10 To 6.99999D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 642
                    retVal.SubAreaCode = 642
                Case 7 To 11.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 535
                    retVal.SubAreaCode = 535
                Case 12 To 20.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 536
                    retVal.SubAreaCode = 536
                Case 21 To 29.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 721
                    retVal.SubAreaCode = 721
                Case 30 To 31.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 723
                    retVal.SubAreaCode = 723
                Case 32 To 54.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 724
                    retVal.SubAreaCode = 724
                ' This span reaches 64.99999 instead of 62.99999, so Lon 64 gives SeismicRegion 29
                ' and code 335 here but SeismicRegion 49 and code 725 in N625To630.
                Case 55 To 64.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 335
                    retVal.SubAreaCode = 335
                Case 65 To 84.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 725
                    retVal.SubAreaCode = 725
                Case 85 To 129.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 726
                    retVal.SubAreaCode = 726
                ' This Case has no upper bound: every Lon of 130 or more, including values past
                ' 180, gets SeismicRegion 42 and code 671.
                Case Is >= 130
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 671
                    retVal.SubAreaCode = 671
            End Select
        Else
            ' These cases mirror the GLRegions False cases one to one. GeoAreaCode is the plain code
            ' times 10 and SubAreaCode is the plain code times 100 plus 1, so 638 gives 6380 and
            ' 63801. Bounds and seismic regions must stay identical to the branch above.
            Select Case Lon
                ' Lon -180 exactly is the smallest value any Case accepts, and it yields
                ' SeismicRegion 1 with GeoAreaCode 30 and SubAreaCode 301.
                Case -180 To -172.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 30
                    retVal.SubAreaCode = 301
                Case -172 To -168.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6740
                    retVal.SubAreaCode = 67401
                Case -168 To -165.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6730
                    retVal.SubAreaCode = 67301
                Case -165 To -161.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6760
                    retVal.SubAreaCode = 67601
                Case -161 To -141.00001D
                    retVal.SeismicRegion = 1
                    retVal.GeoAreaCode = 10
                    retVal.SubAreaCode = 101
                Case -141 To -130.00001D
                    retVal.SeismicRegion = 2
                    retVal.GeoAreaCode = 180
                    retVal.SubAreaCode = 1801
                Case -130 To -80.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6790
                    retVal.SubAreaCode = 67901
                Case -80 To -71.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4420
                    retVal.SubAreaCode = 44201
                Case -71 To -64.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6820
                    retVal.SubAreaCode = 68201
                Case -64 To -52.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 4440
                    retVal.SubAreaCode = 44401
                Case -52 To -40.00001D
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6800
                    retVal.SubAreaCode = 68001
                Case -40 To -30.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4020
                    retVal.SubAreaCode = 40201
                Case -30 To -21.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 6370
                    retVal.SubAreaCode = 63701
                Case -21 To -18.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 6380
                    retVal.SubAreaCode = 63801
                Case -18 To -10.00001D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 6370
                    retVal.SubAreaCode = 63701
                Case -10 To 6.99999D
                    retVal.SeismicRegion = 40
                    retVal.GeoAreaCode = 6420
                    retVal.SubAreaCode = 64201
                Case 7 To 11.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 5350
                    retVal.SubAreaCode = 53501
                Case 12 To 20.99999D
                    retVal.SeismicRegion = 36
                    retVal.GeoAreaCode = 5360
                    retVal.SubAreaCode = 53601
                Case 21 To 29.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7210
                    retVal.SubAreaCode = 72101
                Case 30 To 31.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7230
                    retVal.SubAreaCode = 72301
                Case 32 To 54.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7240
                    retVal.SubAreaCode = 72401
                Case 55 To 64.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3350
                    retVal.SubAreaCode = 33501
                Case 65 To 84.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7250
                    retVal.SubAreaCode = 72501
                Case 85 To 129.99999D
                    retVal.SeismicRegion = 49
                    retVal.GeoAreaCode = 7260
                    retVal.SubAreaCode = 72601
                ' Lon 130 exactly starts this open-ended Case and gives 6710 and 67101, while
                ' 129.99999 still falls in the Case above and gives 7260 and 72601.
                Case Is >= 130
                    retVal.SeismicRegion = 42
                    retVal.GeoAreaCode = 6710
                    retVal.SubAreaCode = 67101
            End Select
        End If

        ' Lon below -180 falls through both Selects here as well, returning the unmodified New
        ' RegionCodes().
        Return retVal

    End Function


End Class
