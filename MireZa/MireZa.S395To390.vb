Partial Public Class MireZa

    ''' <summary>
    ''' Maps one longitude in this latitude band to a seismic region and two area codes. Each Case
    ''' sets all three fields together. GLRegions False selects the standard codes, and any other value
    ''' selects the extended set.
    ''' </summary>
    Private Function S395To390(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The single RegionCodes instance is filled in by at most one Case and then returned as
        ' is. No field is written outside the Select blocks, so a caller gets either all three
        ' fields from one Case or none of them set by this method.
        Dim oRSRV As New RegionCodes
        ' Only the False branch gives three-digit codes with GeoAreaCode equal to SubAreaCode.
        ' Codes produced under one flag must be read under the same flag, because 688 and 6880
        ' come from the same longitude range in the two tables.
        If GLRegions = False Then
            ' Lon is matched as a Decimal with no rounding first, so a value with more than five
            ' decimal places can fall between two Cases. For example, -174.000005 is above
            ' -174.00001 and below -174, so it matches nothing and comes back unset.
            Select Case Lon
                ' Each range is closed at both ends, and its upper bound sits 0.00001 below the
                ' next lower bound, so a longitude with at most five decimal places matches
                ' exactly one Case. A Lon below -180 matches no Case, and the new RegionCodes is returned
                ' with only what its constructor set.
                Case -180 To -174.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 688
                    oRSRV.SubAreaCode = 688
                Case -174 To -117.00001D
                    oRSRV.SeismicRegion = 39
                    oRSRV.GeoAreaCode = 632
                    oRSRV.SubAreaCode = 632
                Case -117 To -105.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 684
                    oRSRV.SubAreaCode = 684
                ' This range is wider than in S390To385, which splits at -100 into 692 and 756.
                ' Here -97 gives region 43 and code 692, and 756 only starts at -95.
                Case -105 To -95.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 692
                    oRSRV.SubAreaCode = 692
                ' Codes 756, 686 and 683 keep the same order as in S390To385, but their edges
                ' shift three degrees east, to -92 and -85. A Lon of -87 therefore gives 686 here
                ' but 683 in S390To385.
                Case -95 To -92.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 756
                    oRSRV.SubAreaCode = 756
                Case -92 To -85.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 686
                    oRSRV.SubAreaCode = 686
                Case -85 To -80.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 683
                    oRSRV.SubAreaCode = 683
                Case -80 To -74.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 134
                    oRSRV.SubAreaCode = 134
                Case -74 To -73.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 135
                    oRSRV.SubAreaCode = 135
                Case -73 To -72.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 136
                    oRSRV.SubAreaCode = 136
                Case -72 To -71.00001D
                    oRSRV.SeismicRegion = 9
                    oRSRV.GeoAreaCode = 145
                    oRSRV.SubAreaCode = 145
                Case -71 To -62.00001D
                    oRSRV.SeismicRegion = 9
                    oRSRV.GeoAreaCode = 146
                    oRSRV.SubAreaCode = 146
                ' Code 133 ends at -60 here rather than -56. So -58 maps to region 32 and code 409
                ' in this band, but to region 8 and code 133 in S390To385.
                Case -62 To -60.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 133
                    oRSRV.SubAreaCode = 133
                ' Lon -60 itself falls here, not in the 133 range above, because that range stops
                ' at -60.00001.
                Case -60 To -21.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 409
                    oRSRV.SubAreaCode = 409
                Case -21 To -16.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 410
                    oRSRV.SubAreaCode = 410
                Case -16 To -6.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 411
                    oRSRV.SubAreaCode = 411
                ' Code 409 also covers -60 to -21, so one code can span separate ranges. Code 425
                ' does the same at 35, 50 and 97.
                Case -6 To 14.99999D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 409
                    oRSRV.SubAreaCode = 409
                Case 15 To 34.99999D
                    oRSRV.SeismicRegion = 37
                    oRSRV.GeoAreaCode = 587
                    oRSRV.SubAreaCode = 587
                Case 35 To 43.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 425
                    oRSRV.SubAreaCode = 425
                ' Code 428 ends at 49.99999 here, so 50.5 gets 425 in this band. The 425 range
                ' that follows starts at 50 instead of 51.
                Case 44 To 49.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 428
                    oRSRV.SubAreaCode = 428
                Case 50 To 72.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 425
                    oRSRV.SubAreaCode = 425
                Case 73 To 83.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 429
                    oRSRV.SubAreaCode = 429
                ' Code 435 reaches 96.99999 here, so Lon 95 gives 435. S390To385 splits at 92 and
                ' gives 425 for the same value.
                Case 84 To 96.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 435
                    oRSRV.SubAreaCode = 435
                Case 97 To 104.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 425
                    oRSRV.SubAreaCode = 425
                Case 105 To 113.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 598
                    oRSRV.SubAreaCode = 598
                ' Code 599 runs to 141.99999, taking in longitudes that S390To385 assigns to 600
                ' and 603. The codes 608 and 610 in the next two Cases do not occur in S390To385.
                Case 114 To 141.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 599
                    oRSRV.SubAreaCode = 599
                ' A Lon of 145 gets 608 here but 603 in S390To385, where 141 to 150.99999 is a
                ' single range.
                Case 142 To 148.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 608
                    oRSRV.SubAreaCode = 608
                Case 149 To 164.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 610
                    oRSRV.SubAreaCode = 610
                Case 165 To 171.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 607
                    oRSRV.SubAreaCode = 607
                Case 172 To 173.99999D
                    oRSRV.SeismicRegion = 11
                    oRSRV.GeoAreaCode = 158
                    oRSRV.SubAreaCode = 158
                ' The standard 159 range ends at 176.99999 here, a degree earlier than 177.99999
                ' in S390To385, so 177.5 gets 160 in this band.
                Case 174 To 176.99999D
                    oRSRV.SeismicRegion = 11
                    oRSRV.GeoAreaCode = 159
                    oRSRV.SubAreaCode = 159
                ' This Case has no upper bound, so every value from 177 up, including values above
                ' 180, takes code 160.
                Case Is >= 177
                    oRSRV.SeismicRegion = 11
                    oRSRV.GeoAreaCode = 160
                    oRSRV.SubAreaCode = 160
            End Select
        Else
            ' In the extended set, GeoAreaCode is the standard code times ten and SubAreaCode
            ' appends 01. For example, 688 becomes 6880 and 68801. The ranges from 172 upward do
            ' not match the standard table, so boundaries cannot be copied between the two tables
            ' there.
            Select Case Lon
                ' Up to 171.99999, each Case here repeats the edges of the matching standard Case.
                ' An edge changed in one branch must be changed in the other, or the two flags
                ' will give different regions for the same Lon.
                Case -180 To -174.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 6880
                    oRSRV.SubAreaCode = 68801
                Case -174 To -117.00001D
                    oRSRV.SeismicRegion = 39
                    oRSRV.GeoAreaCode = 6320
                    oRSRV.SubAreaCode = 63201
                Case -117 To -105.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 6840
                    oRSRV.SubAreaCode = 68401
                Case -105 To -95.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 6920
                    oRSRV.SubAreaCode = 69201
                Case -95 To -92.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 7560
                    oRSRV.SubAreaCode = 75601
                Case -92 To -85.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 6860
                    oRSRV.SubAreaCode = 68601
                Case -85 To -80.00001D
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 6830
                    oRSRV.SubAreaCode = 68301
                Case -80 To -74.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 1340
                    oRSRV.SubAreaCode = 13401
                Case -74 To -73.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 1350
                    oRSRV.SubAreaCode = 13501
                Case -73 To -72.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 1360
                    oRSRV.SubAreaCode = 13601
                Case -72 To -71.00001D
                    oRSRV.SeismicRegion = 9
                    oRSRV.GeoAreaCode = 1450
                    oRSRV.SubAreaCode = 14501
                Case -71 To -62.00001D
                    oRSRV.SeismicRegion = 9
                    oRSRV.GeoAreaCode = 1460
                    oRSRV.SubAreaCode = 14601
                Case -62 To -60.00001D
                    oRSRV.SeismicRegion = 8
                    oRSRV.GeoAreaCode = 1330
                    oRSRV.SubAreaCode = 13301
                Case -60 To -21.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4090
                    oRSRV.SubAreaCode = 40901
                Case -21 To -16.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4100
                    oRSRV.SubAreaCode = 41001
                Case -16 To -6.00001D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4110
                    oRSRV.SubAreaCode = 41101
                ' Both -6 to 14.99999 and -60 to -21.00001 give 4090/40901, so a SubAreaCode
                ' cannot be turned back into one longitude range.
                Case -6 To 14.99999D
                    oRSRV.SeismicRegion = 32
                    oRSRV.GeoAreaCode = 4090
                    oRSRV.SubAreaCode = 40901
                Case 15 To 34.99999D
                    oRSRV.SeismicRegion = 37
                    oRSRV.GeoAreaCode = 5870
                    oRSRV.SubAreaCode = 58701
                Case 35 To 43.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 4250
                    oRSRV.SubAreaCode = 42501
                Case 44 To 49.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 4280
                    oRSRV.SubAreaCode = 42801
                Case 50 To 72.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 4250
                    oRSRV.SubAreaCode = 42501
                Case 73 To 83.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 4290
                    oRSRV.SubAreaCode = 42901
                Case 84 To 96.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 4350
                    oRSRV.SubAreaCode = 43501
                Case 97 To 104.99999D
                    oRSRV.SeismicRegion = 33
                    oRSRV.GeoAreaCode = 4250
                    oRSRV.SubAreaCode = 42501
                Case 105 To 113.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 5980
                    oRSRV.SubAreaCode = 59801
                Case 114 To 141.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 5990
                    oRSRV.SubAreaCode = 59901
                ' 6080 and 6100 follow the times-ten rule from 608 and 610 in the standard branch.
                ' For example, 610 gives 6100 and 61001.
                Case 142 To 148.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 6080
                    oRSRV.SubAreaCode = 60801
                Case 149 To 164.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 6100
                    oRSRV.SubAreaCode = 61001
                Case 165 To 171.99999D
                    oRSRV.SeismicRegion = 38
                    oRSRV.GeoAreaCode = 6070
                    oRSRV.SubAreaCode = 60701
                ' This range is one degree narrower than the standard 172 to 173.99999. From 173
                ' the longitudes are split at 175.8 into two sub-areas, 1592/15922 and 1593/15931,
                ' which do not follow the times-ten rule.
                Case 172 To 172.99999D
                    oRSRV.SeismicRegion = 11
                    oRSRV.GeoAreaCode = 1580
                    oRSRV.SubAreaCode = 15801
                ' Lon 175 lands here and gives 1592/15922, while the standard branch gives 159 for
                ' the same value. S390To385 pairs 1592 with 15921, so the sub-area digit for 1592
                ' differs between the two bands.
                Case 173 To 175.79999D
                    oRSRV.SeismicRegion = 11
                    oRSRV.GeoAreaCode = 1592
                    oRSRV.SubAreaCode = 15922
                ' With its upper edge at 178.99999, this range keeps 177 to 178.99999 in region 11
                ' with code 1593. The standard branch already gives 160 from 177.
                Case 175.8D To 178.99999D
                    oRSRV.SeismicRegion = 11
                    oRSRV.GeoAreaCode = 1593
                    oRSRV.SubAreaCode = 15931
                ' From 179 up, the extended set wraps round to the same codes as the -180 range.
                ' The standard table instead gives 160 from 177.
                Case Is >= 179
                    ' For Lon 179.5 this branch returns region 43, while the standard branch
                    ' returns region 11. So SeismicRegion, and not only the codes, depends on
                    ' GLRegions.
                    oRSRV.SeismicRegion = 43
                    oRSRV.GeoAreaCode = 6880
                    oRSRV.SubAreaCode = 68801
            End Select
        End If
        ' A fresh object is always returned, never Nothing, even when no Case matched.
        Return oRSRV
    End Function
End Class
