' Classifies a Decimal longitude into a seismic region number and two area codes by checking it
' against an ordered list of longitude bands written as Select Case branches. The GLRegions flag
' picks one of two parallel tables that share the same band bounds and the same seismic regions;
' only the form of the area codes differs between them. Each band includes its lower integer bound
' and ends 0.00001 short of the next band's lower bound. The last band has no upper limit. The
' method touches no member of MireZa; it fills a fresh RegionCodes and returns it, so calls can
' come in any order.
Option Strict On
Option Explicit On


Partial Public Class MireZa

     ''' <summary>
     ''' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area
     ''' code. With GLRegions False, both codes are the same three-digit number. With GLRegions True, the Else
     ''' branch returns the extended form. A longitude below -180 matches no case, so the returned
     ''' RegionCodes keeps whatever values New RegionCodes gave it.
     ''' </summary>
     Private Function S050To045(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        
        ' Each call builds its own RegionCodes, so callers never share a result object.
        Dim rsrv As New RegionCodes

        ' The flag only selects which table is consulted. Both tables list identical bounds in
        ' identical order, so any band edited here needs the matching edit in the Else table, or
        ' the two outputs stop agreeing.
        If GLRegions = False Then
            ' Lon is Decimal, so the integer bounds and the D-suffixed bounds compare exactly,
            ' with no binary rounding. A value with more than five decimal places that lies
            ' strictly between one band's upper bound and the next band's lower bound, such as
            ' -176.000005, satisfies neither range and leaves the RegionCodes as it was
            ' constructed.
            Select Case Lon
                ' To ranges include both ends, so -180 itself falls in this first band. For
                ' example, Lon = -178 gives region 39 and code 632.
                Case -180 To -176.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -176 To -168.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 624
                    rsrv.SubAreaCode = 624
                ' Code 632 recurs in several bands that are not adjacent (this one, -153 to
                ' -120.00001 and 164 to 174.99999), so one code does not imply one contiguous
                ' longitude span.
                Case -168 To -165.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -165 To -153.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 620
                    rsrv.SubAreaCode = 620
                Case -153 To -120.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                ' From -120 the seismic region switches from 39 to 44 and stays there through
                ' -86.00001. Across those bands the area code steps 693, 694, 698, 699.
                Case -120 To -111.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 693
                    rsrv.SubAreaCode = 693
                Case -111 To -100.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 694
                    rsrv.SubAreaCode = 694
                Case -100 To -92.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 698
                    rsrv.SubAreaCode = 698
                Case -92 To -86.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 699
                    rsrv.SubAreaCode = 699
                ' Region 8 covers six bands from -86 to -62.00001. The band -82 To -81.00001 is
                ' only one degree wide, and Lon = -81.5 lands in it with code 109.
                Case -86 To -82.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 108
                    rsrv.SubAreaCode = 108
                Case -82 To -81.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 109
                    rsrv.SubAreaCode = 109
                Case -81 To -78.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 110
                    rsrv.SubAreaCode = 110
                Case -78 To -74.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 111
                    rsrv.SubAreaCode = 111
                Case -74 To -70.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 112
                    rsrv.SubAreaCode = 112
                Case -70 To -62.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 113
                    rsrv.SubAreaCode = 113
                ' This is the widest band after the -153 one, 27 degrees wide. Any Lon from -62
                ' through -35.00001, for example -50, gives region 35 and code 528.
                Case -62 To -35.00001D
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 528
                    rsrv.SubAreaCode = 528
                Case -35 To -18.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                Case -18 To -9.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 407
                    rsrv.SubAreaCode = 407
                ' This band spans zero, so Lon = 0 and small values on either side give region 32
                ' and code 409, the same code as the -35 band. From here on, upper bounds are
                ' written as .99999 because the next lower bound is zero or positive.
                Case -9 To 10.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                ' Worked example: Lon = 12.5 is at least 11 and at most 14.99999, so region 37 and
                ' code 566 are set.
                Case 11 To 14.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 566
                    rsrv.SubAreaCode = 566
                Case 15 To 27.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 567
                    rsrv.SubAreaCode = 567
                Case 28 To 30.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 572
                    rsrv.SubAreaCode = 572
                Case 31 To 38.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 573
                    rsrv.SubAreaCode = 573
                ' This band is one degree wide. Lon = 39.5 gives code 570, while 40 moves on to
                ' the next band with 574.
                Case 39 To 39.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 570
                    rsrv.SubAreaCode = 570
                Case 40 To 44.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 574
                    rsrv.SubAreaCode = 574
                ' Code 425 appears here and again at 78 to 93.99999, with 421 and 426 in the bands
                ' between, so codes are not ordered by longitude.
                Case 45 To 66.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                Case 67 To 67.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 421
                    rsrv.SubAreaCode = 421
                Case 68 To 77.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 426
                    rsrv.SubAreaCode = 426
                Case 78 To 93.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                Case 94 To 100.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 273
                    rsrv.SubAreaCode = 273
                Case 101 To 106.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 274
                    rsrv.SubAreaCode = 274
                Case 107 To 117.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 275
                    rsrv.SubAreaCode = 275
                ' Seismic region 23 appears only in this band. The next band returns to 24, so
                ' region numbers do not rise or fall steadily with longitude.
                Case 118 To 122.99999D
                    rsrv.SeismicRegion = 23
                    rsrv.GeoAreaCode = 268
                    rsrv.SubAreaCode = 268
                Case 123 To 131.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 280
                    rsrv.SubAreaCode = 280
                ' Region 16 spans six bands from 132 to 149.99999. Its codes run 196, 201, 202,
                ' 200, 207, 203, not in numeric order.
                Case 132 To 136.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 196
                    rsrv.SubAreaCode = 196
                Case 137 To 140.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 201
                    rsrv.SubAreaCode = 201
                Case 141 To 143.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 202
                    rsrv.SubAreaCode = 202
                Case 144 To 145.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 200
                    rsrv.SubAreaCode = 200
                Case 146 To 146.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 207
                    rsrv.SubAreaCode = 207
                Case 147 To 149.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 203
                    rsrv.SubAreaCode = 203
                ' Region 15 spans four bands from 150 to 163.99999, with codes 192, 190, 193, 191.
                Case 150 To 152.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 192
                    rsrv.SubAreaCode = 192
                Case 153 To 153.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 190
                    rsrv.SubAreaCode = 190
                Case 154 To 160.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 193
                    rsrv.SubAreaCode = 193
                Case 161 To 163.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 191
                    rsrv.SubAreaCode = 191
                ' This band returns to region 39 and code 632, the same values as the bands near
                ' -180, so both ends of the longitude scale map to the same region.
                Case 164 To 174.99999D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                ' Is >= 175 has no upper limit, so any Lon at or above 175, including values
                ' beyond 180 such as 190, gets region 39 and code 623.
                Case Is >= 175
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 623
                    rsrv.SubAreaCode = 623
            End Select
        Else
            ' Extended table: same bands and seismic regions as above. GeoAreaCode is the
            ' three-digit code times 10, and SubAreaCode is that value times 10 plus 1; for
            ' example, 632 becomes 6320 and 63201.
            Select Case Lon
                ' Lon = -180 gives region 39, GeoAreaCode 6320 and SubAreaCode 63201, matching the
                ' first band of the other table.
                Case -180 To -176.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -176 To -168.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6240
                    rsrv.SubAreaCode = 62401

                ' As in the first table, this band reuses 6320 and 63201 from the first band, with
                ' the 6240 band between them.
                Case -168 To -165.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -165 To -153.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6200
                    rsrv.SubAreaCode = 62001
                ' Lon = -130 lands here and gives 6320 and 63201, the same pair as the first band
                ' and the 164 band.
                Case -153 To -120.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -120 To -111.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6930
                    rsrv.SubAreaCode = 69301

                Case -111 To -100.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6940
                    rsrv.SubAreaCode = 69401

                Case -100 To -92.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6980
                    rsrv.SubAreaCode = 69801

                Case -92 To -86.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6990
                    rsrv.SubAreaCode = 69901
                ' The region 8 bands turn the three-digit codes 108 through 113 into 1080 through
                ' 1130. Each SubAreaCode appends 01 to its GeoAreaCode.
                Case -86 To -82.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1080
                    rsrv.SubAreaCode = 10801
                Case -82 To -81.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1090
                    rsrv.SubAreaCode = 10901
                Case -81 To -78.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1100
                    rsrv.SubAreaCode = 11001
                Case -78 To -74.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1110
                    rsrv.SubAreaCode = 11101
                Case -74 To -70.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1120
                    rsrv.SubAreaCode = 11201
                Case -70 To -62.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1130
                    rsrv.SubAreaCode = 11301
                Case -62 To -35.00001D
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 5280
                    rsrv.SubAreaCode = 52801
                Case -35 To -18.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case -18 To -9.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4070
                    rsrv.SubAreaCode = 40701
                ' Lon = 0 gives 4090 and 40901, the same pair as the -35 To -18.00001 band.
                Case -9 To 10.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case 11 To 14.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5660
                    rsrv.SubAreaCode = 56601
                Case 15 To 27.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5670
                    rsrv.SubAreaCode = 56701
                Case 28 To 30.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5720
                    rsrv.SubAreaCode = 57201
                Case 31 To 38.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5730
                    rsrv.SubAreaCode = 57301
                ' Lon = 39.5 gives region 37 with 5700 and 57001, while 40 falls into the next
                ' band with 5740 and 57401.
                Case 39 To 39.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5700
                    rsrv.SubAreaCode = 57001
                Case 40 To 44.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5740
                    rsrv.SubAreaCode = 57401
                Case 45 To 66.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 67 To 67.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4210
                    rsrv.SubAreaCode = 42101
                Case 68 To 77.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4260
                    rsrv.SubAreaCode = 42601
                ' This band repeats 4250 and 42501 from the 45 band, matching the repetition of
                ' 425 in the first table.
                Case 78 To 93.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 94 To 100.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2730
                    rsrv.SubAreaCode = 27301
                Case 101 To 106.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2740
                    rsrv.SubAreaCode = 27401
                Case 107 To 117.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2750
                    rsrv.SubAreaCode = 27501
                ' Region 23 stays limited to this single band in the extended table too, yielding
                ' 2680 and 26801.
                Case 118 To 122.99999D
                    rsrv.SeismicRegion = 23
                    rsrv.GeoAreaCode = 2680
                    rsrv.SubAreaCode = 26801
                Case 123 To 131.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2800
                    rsrv.SubAreaCode = 28001
                Case 132 To 136.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 1960
                    rsrv.SubAreaCode = 19601
                Case 137 To 140.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2010
                    rsrv.SubAreaCode = 20101
                Case 141 To 143.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2020
                    rsrv.SubAreaCode = 20201
                Case 144 To 145.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2000
                    rsrv.SubAreaCode = 20001
                Case 146 To 146.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2070
                    rsrv.SubAreaCode = 20701
                Case 147 To 149.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2030
                    rsrv.SubAreaCode = 20301
                Case 150 To 152.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1920
                    rsrv.SubAreaCode = 19201
                ' Lon = 153.5 gives 1900 and 19001, which sit between the 1920 and 1930 bands in
                ' longitude but not in numeric order.
                Case 153 To 153.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1900
                    rsrv.SubAreaCode = 19001
                Case 154 To 160.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1930
                    rsrv.SubAreaCode = 19301
                Case 161 To 163.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1910
                    rsrv.SubAreaCode = 19101
                ' As in the first table, the high end of the scale returns to region 39 with 6320
                ' and 63201.
                Case 164 To 174.99999D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                ' Open-ended like its counterpart, so Lon = 180 or larger gives region 39 with
                ' 6230 and 62301.
                Case Is >= 175
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6230
                    rsrv.SubAreaCode = 62301
            End Select
        End If
        ' The same object is returned on every path. Nothing here records whether a band matched,
        ' so an unmatched Lon still comes back with the values New RegionCodes set.
        Return rsrv
    End Function

End Class
