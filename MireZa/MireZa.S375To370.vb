' Turns a longitude into a seismic region number, a geographic area code and a sub-area code,
' using one of two fixed tables of longitude bands. The longitude is first floored to five
' decimals. It then runs through a Select Case, where the first inclusive range that matches wins,
' so the band order and the upper ends 0.00001 below the next start cover the axis from -180
' upward with no gaps. The Boolean flag picks the standard table or the extended one. The two
' tables share most band edges but differ near 44 to 45 degrees, 90 to 92 degrees and on both
' sides of 180 degrees. No class state is read or written, so calls need no set order.
Partial Public Class MireZa

#Region "                                                         Seismic Lockup Functions"


    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, an area code and a sub-area code. When GLRegions
    ''' is False the standard codes are returned, and when it is True the extended codes are
    ''' returned. Lon is Decimal, so band edges such as -174.00001 compare exactly, with no binary
    ''' rounding.
    ''' </summary>
    Private Function S375To370(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes


        ' Any field the Select does not set keeps the value New RegionCodes gives it, which is the result
        ' for a Lon below -180, since no case covers that.
        Dim val As New RegionCodes

        ' Lon is cut down to five decimals toward the lower value, so a value between a band end
        ' and the next whole-degree start falls into the lower band.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        'Standard GL Format
        If GLRegions = False Then
            ' In this table every case sets SubAreaCode equal to GeoAreaCode. The flooring above
            ' is what closes the 0.00001 gap before each band start: -174.000005 times 100000 is
            ' -17400000.5, which floors to -17400001, giving -174.00001, so it matches the first
            ' case. Unfloored, it would sit between -174.00001 and -174 and match nothing. The
            ' multiply throws OverflowException once the magnitude passes about 7.9e23, since
            ' Decimal tops out near 7.9e28.
            Select Case Lon
                ' The whole stretch from -180 to just under -174 is one band of region 43 here,
                ' while the extended table splits it at -178, so -179 gives region 43 here but
                ' region 11 there.
                Case -180 To -174.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 688
                    val.SubAreaCode = 688
                Case -174 To -117.00001D
                    val.SeismicRegion = 39
                    val.GeoAreaCode = 632
                    val.SubAreaCode = 632
                Case -117 To -105.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 684
                    val.SubAreaCode = 684
                Case -105 To -100.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 692
                    val.SubAreaCode = 692
                Case -100 To -95.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 756
                    val.SubAreaCode = 756
                Case -95 To -88.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 686
                    val.SubAreaCode = 686
                Case -88 To -80.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 683
                    val.SubAreaCode = 683
                Case -80 To -74.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 134
                    val.SubAreaCode = 134
                Case -74 To -73.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 135
                    val.SubAreaCode = 135
                Case -73 To -72.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 136
                    val.SubAreaCode = 136
                Case -72 To -71.00001D
                    val.SeismicRegion = 9
                    val.GeoAreaCode = 145
                    val.SubAreaCode = 145
                Case -71 To -62.00001D
                    val.SeismicRegion = 9
                    val.GeoAreaCode = 146
                    val.SubAreaCode = 146
                Case -62 To -56.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 133
                    val.SubAreaCode = 133
                ' Code 409 comes back again for -6 to 15, so one area code can cover bands that
                ' are not next to each other.
                Case -56 To -21.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 409
                    val.SubAreaCode = 409
                Case -21 To -16.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 410
                    val.SubAreaCode = 410
                Case -16 To -6.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 411
                    val.SubAreaCode = 411
                ' 15D - 0.00001D is a Decimal constant that evaluates to 14.99999, the same kind
                ' of upper end that the negative bands write as a literal.
                Case -6 To 15D - 0.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 409
                    val.SubAreaCode = 409
                Case 15 To 35D - 0.00001D
                    val.SeismicRegion = 37
                    val.GeoAreaCode = 587
                    val.SubAreaCode = 587
                Case 35 To 45D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 425
                    val.SubAreaCode = 425
                Case 45 To 51D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 428
                    val.SubAreaCode = 428
                ' Code 425 covers three separate stretches (35 to 45, 51 to 73 and 90 to 105),
                ' broken by 428, 429 and 435.
                Case 51 To 73D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 425
                    val.SubAreaCode = 425
                Case 73 To 84D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 429
                    val.SubAreaCode = 429
                Case 84 To 90D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 435
                    val.SubAreaCode = 435
                Case 90 To 105D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 425
                    val.SubAreaCode = 425
                Case 105 To 114D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 598
                    val.SubAreaCode = 598
                Case 114 To 139D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 599
                    val.SubAreaCode = 599
                Case 139 To 141D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 600
                    val.SubAreaCode = 600
                Case 141 To 151D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 603
                    val.SubAreaCode = 603
                Case 151 To 165D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 605
                    val.SubAreaCode = 605
                Case 165 To 172D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 607
                    val.SubAreaCode = 607
                ' Region 11 starts at 172 and runs through the last case with no upper limit.
                Case 172 To 174D - 0.00001D
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 158
                    val.SubAreaCode = 158
                Case 174 To 177D - 0.00001D
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 159
                    val.SubAreaCode = 159
                ' Is >= 177 has no upper bound, so 180 and any larger value, such as 200 or 540,
                ' all get region 11 and code 160. The input is never wrapped into the -180 to 180
                ' range.
                Case Is >= 177
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 160
                    val.SubAreaCode = 160
            End Select
        Else


            'GLR Format
            Select Case Lon
                ' Throughout this table SubAreaCode is GeoAreaCode times ten plus one (6880 gives
                ' 68801, 1603 gives 16031). Most GeoAreaCodes are the standard code times ten,
                ' except near 174 to 180, where the last digit changes (1591, 1602, 1603).
                Case -180 To -178.00001D
                    ' This band returns exactly what the final >= 179 case returns, so longitudes
                    ' just west and just east of 180 degrees get the same codes.
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 1603
                    val.SubAreaCode = 16031
                Case -178 To -174.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 6880
                    val.SubAreaCode = 68801
                Case -174 To -117.00001D
                    val.SeismicRegion = 39
                    val.GeoAreaCode = 6320
                    val.SubAreaCode = 63201
                Case -117 To -105.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 6840
                    val.SubAreaCode = 68401
                Case -105 To -100.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 6920
                    val.SubAreaCode = 69201
                Case -100 To -95.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 7560
                    val.SubAreaCode = 75601
                Case -95 To -88.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 6860
                    val.SubAreaCode = 68601
                Case -88 To -80.00001D
                    val.SeismicRegion = 43
                    val.GeoAreaCode = 6830
                    val.SubAreaCode = 68301
                Case -80 To -74.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 1340
                    val.SubAreaCode = 13401
                Case -74 To -73.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 1350
                    val.SubAreaCode = 13501
                Case -73 To -72.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 1360
                    val.SubAreaCode = 13601
                Case -72 To -71.00001D
                    val.SeismicRegion = 9
                    val.GeoAreaCode = 1450
                    val.SubAreaCode = 14501
                Case -71 To -62.00001D
                    val.SeismicRegion = 9
                    val.GeoAreaCode = 1460
                    val.SubAreaCode = 14601
                Case -62 To -56.00001D
                    val.SeismicRegion = 8
                    val.GeoAreaCode = 1330
                    val.SubAreaCode = 13301
                Case -56 To -21.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 4090
                    val.SubAreaCode = 40901
                Case -21 To -16.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 4100
                    val.SubAreaCode = 41001
                Case -16 To -6.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 4110
                    val.SubAreaCode = 41101
                ' Like the standard table, this band repeats the 4090 and 40901 of -56 to -21.
                Case -6 To 15D - 0.00001D
                    val.SeismicRegion = 32
                    val.GeoAreaCode = 4090
                    val.SubAreaCode = 40901
                Case 15 To 35D - 0.00001D
                    val.SeismicRegion = 37
                    val.GeoAreaCode = 5870
                    val.SubAreaCode = 58701
                ' The split between 4250 and 4280 moves from 45 to 44 here. For 44.5 the standard
                ' table gives 425, but this table gives 4280.
                Case 35 To 44D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 4250
                    val.SubAreaCode = 42501
                Case 44 To 51D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 4280
                    val.SubAreaCode = 42801
                Case 51 To 73D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 4250
                    val.SubAreaCode = 42501
                Case 73 To 84D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 4290
                    val.SubAreaCode = 42901
                ' This band runs to 92 instead of 90. For 91 the standard table gives 425, but
                ' this table gives 4350.
                Case 84 To 92D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 4350
                    val.SubAreaCode = 43501
                Case 92 To 105D - 0.00001D
                    val.SeismicRegion = 33
                    val.GeoAreaCode = 4250
                    val.SubAreaCode = 42501
                Case 105 To 114D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 5980
                    val.SubAreaCode = 59801
                Case 114 To 139D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 5990
                    val.SubAreaCode = 59901
                Case 139 To 141D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 6000
                    val.SubAreaCode = 60001
                Case 141 To 151D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 6030
                    val.SubAreaCode = 60301
                Case 151 To 165D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 6050
                    val.SubAreaCode = 60501
                Case 165 To 172D - 0.00001D
                    val.SeismicRegion = 38
                    val.GeoAreaCode = 6070
                    val.SubAreaCode = 60701
                Case 172 To 174D - 0.00001D
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 1580
                    val.SubAreaCode = 15801
                ' This band ends at 178 where the standard one ends at 177, and it uses 1591
                ' rather than 1590. For 177.5 the standard table gives 160, but this table gives
                ' 1591.
                Case 174 To 178D - 0.00001D
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 1591
                    val.SubAreaCode = 15911
                ' This band, with code 1602, has no matching standard band. It sits between 1591
                ' and the 1603 that wraps around to -180.
                Case 178 To 179D - 0.00001D
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 1602
                    val.SubAreaCode = 16021
                ' As in the standard table there is no upper limit, so any value of 179 or more,
                ' such as 181 or 400, gets 1603 and 16031.
                Case Is >= 179
                    val.SeismicRegion = 11
                    val.GeoAreaCode = 1603
                    val.SubAreaCode = 16031
            End Select
        End If

        ' A Lon below -180 reaches this line with no field set by either table.
        Return val

    End Function

#End Region

End Class
