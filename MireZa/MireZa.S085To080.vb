' Turns a longitude into a seismic region, a geographic area code and a sub-area code by matching
' it against a fixed table of longitude ranges. The Boolean argument chooses between two numbering
' schemes over the same ranges. Both tables share identical boundaries and seismic regions, so a
' boundary moved in one must be moved in the other or the two schemes will disagree for the same
' input. No state is kept between calls, and nothing else in the partial class is read or written.
Imports MireZa.Model
Imports MireZa.Response


Partial Public Class MireZa

#Region "S085T080"
    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, geographic area code and sub-area code
    ''' for the one latitude band this function covers. Only longitude is examined. A new RegionCodes
    ''' is built on every call, so callers never share a result.
    ''' </summary>
    Private Function S085To080(Lon As Decimal, GLRegions As Boolean) As RegionCodes

        'Variables
        Dim rsrv As New RegionCodes
        ' When this is False, the three-digit scheme is used and SubAreaCode is always set equal
        ' to GeoAreaCode. When it is True, the Else branch is used, with four-digit area codes and
        ' five-digit sub-area codes.
        If GLRegions = False Then
            '------------------------------------------------------------------------------------------------------------
            Select Case Lon
                ' Each case includes both of its ends. A case starts at a whole degree and stops
                ' 0.00001 below the next case's start, so a value sitting exactly on a boundary,
                ' such as -178, belongs to the following case. Decimal comparison is exact, with
                ' no rounding. A longitude below -180 matches no case, and the fields keep
                ' whatever New RegionCodes gave them.
                Case -180D To -178.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 623
                    rsrv.SubAreaCode = 623
                ' Code 632 is reused by five separate ranges: -178 to -175, -168 to -165, -148 to
                ' -144, -134 to -120, and 173 to 176. A shared area code therefore does not mean a
                ' continuous span of longitude.
                Case -178D To -175.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -175D To -168.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 625
                    rsrv.SubAreaCode = 625
                Case -168D To -165.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -165D To -157.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 626
                    rsrv.SubAreaCode = 626
                Case -157D To -148.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 620
                    rsrv.SubAreaCode = 620
                Case -148D To -144.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -144D To -134.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 630
                    rsrv.SubAreaCode = 630
                Case -134D To -120.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                ' The seismic region switches from 39 to 44 here. Throughout the table, runs of
                ' neighbouring ranges share one seismic region while each range carries its own
                ' area code.
                Case -120D To -113.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 693
                    rsrv.SubAreaCode = 693
                Case -113D To -100.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 694
                    rsrv.SubAreaCode = 694
                ' Worked example: Lon = -100 is greater than -100.00001, so it misses the previous
                ' case and lands here. The result is region 44 with codes 698 and 698. The other
                ' branch returns 6980 and 69801 for the same input.
                Case -100D To -92.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 698
                    rsrv.SubAreaCode = 698
                Case -92D To -84.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 699
                    rsrv.SubAreaCode = 699
                ' Region 8 starts at -84 and runs through five consecutive cases, up to just below
                ' -62.
                Case -84D To -80.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 108
                    rsrv.SubAreaCode = 108
                Case -80D To -78.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 109
                    rsrv.SubAreaCode = 109
                Case -78D To -75.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 116
                    rsrv.SubAreaCode = 116
                Case -75D To -72.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 112
                    rsrv.SubAreaCode = 112
                Case -72D To -62.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 113
                    rsrv.SubAreaCode = 113
                ' From -62 up to just below -34, a 28-degree span maps to a single region and
                ' area.
                Case -62D To -34.00001D
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 528
                    rsrv.SubAreaCode = 528
                ' Code 409 appears twice, here and again from -9, with 408 in between. The two
                ' entries are independent, so editing one leaves the other unchanged.
                Case -34D To -18.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                Case -18D To -9.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 408
                    rsrv.SubAreaCode = 408
                ' This range crosses zero. Lon = 0 lands here, and so does 5.5, because -9 ≤ 5.5 ≤
                ' 11.99999. Both give region 32 and area 409. Lon = 12 moves on to region 37.
                Case -9D To 11.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409
                ' Region 37 covers five cases, from 12 up to just below 49.
                Case 12D To 21.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 575
                    rsrv.SubAreaCode = 575
                Case 22D To 28.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 567
                    rsrv.SubAreaCode = 567
                Case 29D To 31.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 572
                    rsrv.SubAreaCode = 572
                Case 32D To 39.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 573
                    rsrv.SubAreaCode = 573
                Case 40D To 48.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 574
                    rsrv.SubAreaCode = 574
                ' Code 425 also appears twice, from 49 to just below 66 and from 78 to just below
                ' 96, with 429 and 426 between them.
                Case 49D To 65.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                Case 66D To 67.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 429
                    rsrv.SubAreaCode = 429
                Case 68D To 77.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 426
                    rsrv.SubAreaCode = 426
                Case 78D To 95.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425
                ' From 96 up to just below 133, nine cases all stay in seismic region 24, and each
                ' has a distinct area code.
                Case 96D To 104.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 273
                    rsrv.SubAreaCode = 273
                Case 105D To 106.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 282
                    rsrv.SubAreaCode = 282
                Case 107D To 113.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 277
                    rsrv.SubAreaCode = 277
                Case 114D To 115.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 283
                    rsrv.SubAreaCode = 283
                Case 116D To 118.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 285
                    rsrv.SubAreaCode = 285
                Case 119D To 123.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 286
                    rsrv.SubAreaCode = 286
                Case 124D To 127.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 289
                    rsrv.SubAreaCode = 289
                Case 128D To 129.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 290
                    rsrv.SubAreaCode = 290
                Case 130D To 132.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 281
                    rsrv.SubAreaCode = 281
                ' Regions 16, 15 and 14 follow in close succession. A longitude of exactly 151
                ' already belongs to region 15, and exactly 164 belongs to region 14.
                Case 133D To 136.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 208
                    rsrv.SubAreaCode = 208
                Case 137D To 140.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 205
                    rsrv.SubAreaCode = 205
                Case 141D To 145.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 206
                    rsrv.SubAreaCode = 206
                Case 146D To 150.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 207
                    rsrv.SubAreaCode = 207
                Case 151D To 154.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 194
                    rsrv.SubAreaCode = 194
                Case 155D To 163.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 193
                    rsrv.SubAreaCode = 193
                Case 164D To 172.99999D
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 183
                    rsrv.SubAreaCode = 183
                ' From 173 the table returns to region 39 and code 632, the same pair used in the
                ' western ranges near the start of the table.
                Case 173D To 175.99999D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                ' This case has no upper bound, so every value from 176 upward lands here,
                ' including 180 and anything beyond it. It reuses code 623 from the first case, so
                ' longitudes on both sides of the ±180 meridian resolve to the same area.
                Case Is >= 176D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 623
                    rsrv.SubAreaCode = 623
            End Select
            '----------------------------------------- END LEGACY ----------------------------------------------------------------------------
        Else
            ' The ranges and seismic regions here match the branch above case for case. Each area
            ' code is the three-digit code times ten, and each sub-area code is that result times
            ' ten plus one. For example, 623 becomes 6230 and 62301, and 632 becomes 6320 and
            ' 63201.
            Select Case Lon
                ' The same lower limit applies as in the other table: a longitude below -180 falls
                ' through every case, and the fields keep their initial values.
                Case -180D To -178.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6230
                    rsrv.SubAreaCode = 62301
                Case -178D To -175.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -175D To -168.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6250
                    rsrv.SubAreaCode = 62501
                Case -168D To -165.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -165D To -157.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6260
                    rsrv.SubAreaCode = 62601
                Case -157D To -148.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6200
                    rsrv.SubAreaCode = 62001
                Case -148D To -144.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -144D To -134.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6300
                    rsrv.SubAreaCode = 63001
                Case -134D To -120.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                ' Worked example: Lon = -115 satisfies -120 ≤ -115 ≤ -113.00001, so the result is
                ' region 44, area 6930 and sub-area 69301.
                Case -120D To -113.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6930
                    rsrv.SubAreaCode = 69301
                Case -113D To -100.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6940
                    rsrv.SubAreaCode = 69401
                Case -100D To -92.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6980
                    rsrv.SubAreaCode = 69801
                Case -92D To -84.00001D
                    rsrv.SeismicRegion = 44
                    rsrv.GeoAreaCode = 6990
                    rsrv.SubAreaCode = 69901
                Case -84D To -80.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1080
                    rsrv.SubAreaCode = 10801
                Case -80D To -78.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1090
                    rsrv.SubAreaCode = 10901
                Case -78D To -75.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1160
                    rsrv.SubAreaCode = 11601
                Case -75D To -72.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1120
                    rsrv.SubAreaCode = 11201
                Case -72D To -62.00001D
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1130
                    rsrv.SubAreaCode = 11301
                ' This case keeps the single wide span from -62 to just below -34, matching the
                ' 528 entry of the other scheme.
                Case -62D To -34.00001D
                    rsrv.SeismicRegion = 35
                    rsrv.GeoAreaCode = 5280
                    rsrv.SubAreaCode = 52801
                Case -34D To -18.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case -18D To -9.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4080
                    rsrv.SubAreaCode = 40801
                ' This range also crosses zero. Lon = 0 gives region 32, area 4090 and sub-area
                ' 40901, which is the same pair as the -34 to -18 case because both come from code
                ' 409.
                Case -9D To 11.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case 12D To 21.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5750
                    rsrv.SubAreaCode = 57501
                Case 22D To 28.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5670
                    rsrv.SubAreaCode = 56701
                Case 29D To 31.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5720
                    rsrv.SubAreaCode = 57201
                Case 32D To 39.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5730
                    rsrv.SubAreaCode = 57301
                Case 40D To 48.99999D
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5740
                    rsrv.SubAreaCode = 57401
                ' Codes 4250 and 42501 repeat in the 78 case below, mirroring the repeated 425 of
                ' the other table.
                Case 49D To 65.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 66D To 67.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4290
                    rsrv.SubAreaCode = 42901
                Case 68D To 77.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4260
                    rsrv.SubAreaCode = 42601
                Case 78D To 95.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                ' Worked example: Lon = 100 satisfies 96 ≤ 100 ≤ 104.99999, giving region 24, area
                ' 2730 and sub-area 27301.
                Case 96D To 104.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2730
                    rsrv.SubAreaCode = 27301
                Case 105D To 106.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2820
                    rsrv.SubAreaCode = 28201
                Case 107D To 113.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2770
                    rsrv.SubAreaCode = 27701
                Case 114D To 115.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2830
                    rsrv.SubAreaCode = 28301
                Case 116D To 118.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2850
                    rsrv.SubAreaCode = 28501
                Case 119D To 123.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2860
                    rsrv.SubAreaCode = 28601
                Case 124D To 127.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2890
                    rsrv.SubAreaCode = 28901
                Case 128D To 129.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2900
                    rsrv.SubAreaCode = 29001
                Case 130D To 132.99999D
                    rsrv.SeismicRegion = 24
                    rsrv.GeoAreaCode = 2810
                    rsrv.SubAreaCode = 28101
                Case 133D To 136.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2080
                    rsrv.SubAreaCode = 20801
                Case 137D To 140.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2050
                    rsrv.SubAreaCode = 20501
                Case 141D To 145.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2060
                    rsrv.SubAreaCode = 20601
                Case 146D To 150.99999D
                    rsrv.SeismicRegion = 16
                    rsrv.GeoAreaCode = 2070
                    rsrv.SubAreaCode = 20701
                ' Boundary check: Lon = 150.999995 is above 150.99999 and below 151, so it matches
                ' neither this case nor the previous one.
                Case 151D To 154.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1940
                    rsrv.SubAreaCode = 19401
                Case 155D To 163.99999D
                    rsrv.SeismicRegion = 15
                    rsrv.GeoAreaCode = 1930
                    rsrv.SubAreaCode = 19301
                Case 164D To 172.99999D
                    rsrv.SeismicRegion = 14
                    rsrv.GeoAreaCode = 1830
                    rsrv.SubAreaCode = 18301
                Case 173D To 175.99999D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                ' This case is open-ended like its counterpart in the other table. Lon = 179.5
                ' yields region 39, area 6230 and sub-area 62301, the same result as Lon = -179.5
                ' in the first case.
                Case Is >= 176D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6230
                    rsrv.SubAreaCode = 62301
            End Select
            '------------------------------------------------------------------------------------------
        End If
        '------------------------------------------------------------------------------------------
        Return (rsrv)
    End Function

#End Region

End Class
