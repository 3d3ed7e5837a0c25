' Maps a longitude to a RegionCodes value by walking a fixed table of longitude bands from -180
' eastward and copying the SeismicRegion, GeoAreaCode and SubAreaCode of the first band that
' contains it. The GLRegions flag picks between two parallel tables that share the same band
' edges, the same order and the same SeismicRegion for each band, and differ only in the format of
' the two area codes. The function reads no class state and writes none. Each call builds and
' returns its own RegionCodes, so calls can be made in any order.
Partial Public Class MireZa
#Region "Private Functions"

#Region "Lookup Private Functions"

#Region "MTIP Lookup Private Functions"

        ''' <summary>
        ''' Gets the seismic region code based on the longitude
        ''' </summary>
        ''' <param name="Lon">The longitude of the aircraft</param>
        ''' <returns>A RegionCodes that contains the GeoArea and SubArea codes that were found based on the lon that was passed in</returns>
        Private Function S080To075(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
            ' A new RegionCodes is built on each call, and the caller owns what comes back. Every
            ' band that matches assigns all three fields, so a matched result never mixes values
            ' from two bands.
            Dim rsrv As New RegionCodes

            ' GLRegions only selects the table. With False, GeoAreaCode and SubAreaCode are one
            ' equal three-digit value. With True, the same band gives that value times ten as
            ' GeoAreaCode and GeoAreaCode times ten plus one as SubAreaCode, so 623 becomes 6230
            ' and 62301. An edit to one table must be mirrored in the other to keep this
            ' relationship.
            If Not GLRegions Then
                ' Select Case tries the bands from west to east and stops at the first match. Each
                ' To range includes both of its ends, and each upper bound sits just under the
                ' next band's start, so a whole-degree edge belongs to the band east of it. For
                ' example, Lon = -178 is above -178.00001, skips this first case and lands in -178
                ' To -175.00001, giving 632. Lon is Decimal, so these edge comparisons are exact
                ' with no binary rounding.
                Select Case Lon
                    ' Lon = -180 lands here and gives 623. The final Case Is >= 176 gives the same
                    ' 623 for 180, so both sides of the ±180 meridian return one area.
                    Case -180D To -178.00001D
                        rsrv.SeismicRegion = 39
                        rsrv.GeoAreaCode = 623
                        rsrv.SubAreaCode = 623
                    ' Code 632 appears in several bands that do not touch: -178 to -175, -168 to
                    ' -165, -148 to -144, -134 to -120 and 173 to 176. A code value alone
                    ' therefore does not identify one longitude span.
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
                    ' Lon = -150 falls between -157 and -148.00001. The result is SeismicRegion
                    ' 39, with GeoAreaCode and SubAreaCode both 620.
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
                    ' At -120 the SeismicRegion changes from 39 to 44. Every band from -180 up to
                    ' -120.00001 in this table carries 39.
                    Case -120D To -113.00001D
                        rsrv.SeismicRegion = 44
                        rsrv.GeoAreaCode = 693
                        rsrv.SubAreaCode = 693
                    Case -113D To -100.00001D
                        rsrv.SeismicRegion = 44
                        rsrv.GeoAreaCode = 694
                        rsrv.SubAreaCode = 694
                    Case -100D To -92.00001D
                        rsrv.SeismicRegion = 44
                        rsrv.GeoAreaCode = 698
                        rsrv.SubAreaCode = 698
                    Case -92D To -84.00001D
                        rsrv.SeismicRegion = 44
                        rsrv.GeoAreaCode = 699
                        rsrv.SubAreaCode = 699

                    ' The blank-line groups in this table follow SeismicRegion. The bands from -84
                    ' to -62.00001 give 8, and GeoAreaCode climbs from 108 to 113 going east,
                    ' skipping 110. The next group gives 35, and the group after it gives 32.
                    Case -84D To -80.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 108
                        rsrv.SubAreaCode = 108
                    Case -80D To -79.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 109
                        rsrv.SubAreaCode = 109
                    Case -79D To -75.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 111
                        rsrv.SubAreaCode = 111
                    Case -75D To -73.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 112
                        rsrv.SubAreaCode = 112
                    Case -73D To -62.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 113
                        rsrv.SubAreaCode = 113

                    ' One wide band gives 528 for all of -62 to -34.00001, so Lon = -60 and Lon =
                    ' -35 return identical codes.
                    Case -62D To -34.00001D
                        rsrv.SeismicRegion = 35
                        rsrv.GeoAreaCode = 528
                        rsrv.SubAreaCode = 528

                    ' Region 32 uses 409 on both sides of the -18 to -9.00001 band. Lon = -20 and
                    ' Lon = 0 return 409, while Lon = -10 returns 408.
                    Case -34D To -18.00001D
                        rsrv.SeismicRegion = 32
                        rsrv.GeoAreaCode = 409
                        rsrv.SubAreaCode = 409
                    Case -18D To -9.00001D
                        rsrv.SeismicRegion = 32
                        rsrv.GeoAreaCode = 408
                        rsrv.SubAreaCode = 408
                    ' This band crosses zero, so Lon = 0 and small values of either sign return
                    ' 409. From here the upper bounds are written as n.99999 instead of n.00001
                    ' below a negative edge. The effect is the same: the whole degree that starts
                    ' the next band belongs to that band.
                    Case -9D To 11.99999D
                        rsrv.SeismicRegion = 32
                        rsrv.GeoAreaCode = 409
                        rsrv.SubAreaCode = 409

                    ' Region 37 alternates between 575 and 567 from 12 to 28.99999. Lon = 18 gives
                    ' 567 and Lon = 20 gives 575, and the codes then run 572, 573, 574 up to
                    ' 48.99999.
                    Case 12D To 16.99999D
                        rsrv.SeismicRegion = 37
                        rsrv.GeoAreaCode = 575
                        rsrv.SubAreaCode = 575
                    Case 17D To 18.99999D
                        rsrv.SeismicRegion = 37
                        rsrv.GeoAreaCode = 567
                        rsrv.SubAreaCode = 567
                    Case 19D To 21.99999D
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
                    ' SeismicRegion becomes 33 at 49. Code 425 covers both 49 to 65.99999 and 78
                    ' to 95.99999, with 429 and 426 between them.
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

                    ' Region 24 covers 96 to 132.99999 in six bands. Their codes rise going east:
                    ' 273, then 277 through 281.
                    Case 96D To 104.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 273
                        rsrv.SubAreaCode = 273
                    Case 105D To 113.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 277
                        rsrv.SubAreaCode = 277
                    Case 114D To 117.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 278
                        rsrv.SubAreaCode = 278
                    Case 118D To 122.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 279
                        rsrv.SubAreaCode = 279
                    Case 123D To 129.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 280
                        rsrv.SubAreaCode = 280
                    Case 130D To 132.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 281
                        rsrv.SubAreaCode = 281

                    Case 133D To 135.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 204
                        rsrv.SubAreaCode = 204
                    ' This band and 140 To 140.99999 are each one degree wide. Lon = 136.5 gives
                    ' 208, while Lon = 137 already gives 205.
                    Case 136D To 136.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 208
                        rsrv.SubAreaCode = 208
                    Case 137D To 139.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 205
                        rsrv.SubAreaCode = 205
                    Case 140D To 140.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 201
                        rsrv.SubAreaCode = 201
                    Case 141D To 142.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 202
                        rsrv.SubAreaCode = 202
                    Case 143D To 145.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 206
                        rsrv.SubAreaCode = 206
                    Case 146D To 148.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 207
                        rsrv.SubAreaCode = 207

                    ' Region 15 has two bands, 192 up to 153.99999 and 193 up to 163.99999. Region
                    ' 14 then covers 164 to 172.99999 with one code, 183.
                    Case 149D To 153.99999D
                        rsrv.SeismicRegion = 15
                        rsrv.GeoAreaCode = 192
                        rsrv.SubAreaCode = 192
                    Case 154D To 163.99999D
                        rsrv.SeismicRegion = 15
                        rsrv.GeoAreaCode = 193
                        rsrv.SubAreaCode = 193

                    Case 164D To 172.99999D
                        rsrv.SeismicRegion = 14
                        rsrv.GeoAreaCode = 183
                        rsrv.SubAreaCode = 183

                    ' Past 173 the table returns to SeismicRegion 39 and reuses 632 and 623 from
                    ' its western end. This closes the sequence around the antimeridian.
                    Case 173D To 175.99999D
                        rsrv.SeismicRegion = 39
                        rsrv.GeoAreaCode = 632
                        rsrv.SubAreaCode = 632
                    ' Is >= 176 has no upper limit. Any Lon from 176 up, including 180 and values
                    ' beyond it such as 200, returns 623.
                    Case Is >= 176D
                        rsrv.SeismicRegion = 39
                        rsrv.GeoAreaCode = 623
                        rsrv.SubAreaCode = 623
                End Select
            Else
                ' This table has the same edges and SeismicRegion values as the first. For Lon =
                ' -150 it gives SeismicRegion 39, GeoAreaCode 6200 and SubAreaCode 62001, where
                ' the first table gives 620 and 620.
                Select Case Lon
                    ' As in the first table, -180 gives 6230 and 62301, the same pair the Is >=
                    ' 176 case returns at the eastern end.
                    Case -180D To -178.00001D
                        rsrv.SeismicRegion = 39
                        rsrv.GeoAreaCode = 6230
                        rsrv.SubAreaCode = 62301
                    ' Code 6320 with 63201 recurs in the same five separate bands as 632 in the
                    ' first table. Any change to one of those bands has to be made in both tables.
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
                    ' SeismicRegion switches to 44 at -120 here as well. The codes 6930, 6940,
                    ' 6980 and 6990 are the first table's 693, 694, 698 and 699 times ten.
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

                    ' Within this table each SubAreaCode equals its GeoAreaCode times ten plus
                    ' one. For example, 1080 becomes 10801, and 1130 becomes 11301 for Lon = -70.
                    Case -84D To -80.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 1080
                        rsrv.SubAreaCode = 10801
                    Case -80D To -79.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 1090
                        rsrv.SubAreaCode = 10901
                    Case -79D To -75.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 1110
                        rsrv.SubAreaCode = 11101
                    Case -75D To -73.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 1120
                        rsrv.SubAreaCode = 11201
                    Case -73D To -62.00001D
                        rsrv.SeismicRegion = 8
                        rsrv.GeoAreaCode = 1130
                        rsrv.SubAreaCode = 11301

                    ' Lon = -40 gives SeismicRegion 35 with 5280 and 52801.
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
                    ' Lon = 0 gives 4090 and 40901, the same pair as the band from -34 to
                    ' -18.00001.
                    Case -9D To 11.99999D
                        rsrv.SeismicRegion = 32
                        rsrv.GeoAreaCode = 4090
                        rsrv.SubAreaCode = 40901

                    ' Lon = 18 gives 5670 and 56701, and Lon = 20 gives 5750 and 57501, mirroring
                    ' 567 and 575 in the first table.
                    Case 12D To 16.99999D
                        rsrv.SeismicRegion = 37
                        rsrv.GeoAreaCode = 5750
                        rsrv.SubAreaCode = 57501
                    Case 17D To 18.99999D
                        rsrv.SeismicRegion = 37
                        rsrv.GeoAreaCode = 5670
                        rsrv.SubAreaCode = 56701
                    Case 19D To 21.99999D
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
                    ' SeismicRegion 33 starts at 49 here too. The pair 4250 and 42501 covers both
                    ' the 49 and the 78 bands.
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

                    ' Lon = 100 gives SeismicRegion 24, 2730 and 27301. The first table gives 273
                    ' for the same longitude.
                    Case 96D To 104.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 2730
                        rsrv.SubAreaCode = 27301
                    Case 105D To 113.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 2770
                        rsrv.SubAreaCode = 27701
                    Case 114D To 117.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 2780
                        rsrv.SubAreaCode = 27801
                    Case 118D To 122.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 2790
                        rsrv.SubAreaCode = 27901
                    Case 123D To 129.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 2800
                        rsrv.SubAreaCode = 28001
                    Case 130D To 132.99999D
                        rsrv.SeismicRegion = 24
                        rsrv.GeoAreaCode = 2810
                        rsrv.SubAreaCode = 28101

                    ' Region 16 runs from 133 to 148.99999 in seven bands. The two one-degree
                    ' bands at 136 and 140 give 2080 and 2010.
                    Case 133D To 135.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2040
                        rsrv.SubAreaCode = 20401
                    Case 136D To 136.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2080
                        rsrv.SubAreaCode = 20801
                    Case 137D To 139.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2050
                        rsrv.SubAreaCode = 20501
                    Case 140D To 140.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2010
                        rsrv.SubAreaCode = 20101
                    Case 141D To 142.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2020
                        rsrv.SubAreaCode = 20201
                    Case 143D To 145.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2060
                        rsrv.SubAreaCode = 20601
                    Case 146D To 148.99999D
                        rsrv.SeismicRegion = 16
                        rsrv.GeoAreaCode = 2070
                        rsrv.SubAreaCode = 20701

                    ' Lon = 160 gives SeismicRegion 15 with 1930 and 19301. Lon = 170 falls in the
                    ' next band and gives SeismicRegion 14 with 1830 and 18301.
                    Case 149D To 153.99999D
                        rsrv.SeismicRegion = 15
                        rsrv.GeoAreaCode = 1920
                        rsrv.SubAreaCode = 19201
                    Case 154D To 163.99999D
                        rsrv.SeismicRegion = 15
                        rsrv.GeoAreaCode = 1930
                        rsrv.SubAreaCode = 19301

                    Case 164D To 172.99999D
                        rsrv.SeismicRegion = 14
                        rsrv.GeoAreaCode = 1830
                        rsrv.SubAreaCode = 18301

                    ' From 173 the four-digit codes return to the western-end pairs 6320/63201 and
                    ' then 6230/62301.
                    Case 173D To 175.99999D
                        rsrv.SeismicRegion = 39
                        rsrv.GeoAreaCode = 6320
                        rsrv.SubAreaCode = 63201
                    ' This case is open-ended like the first table's, so any Lon from 176 up,
                    ' including 180, returns 6230 and 62301.
                    Case Is >= 176D
                        rsrv.SeismicRegion = 39
                        rsrv.GeoAreaCode = 6230
                        rsrv.SubAreaCode = 62301
                End Select
            End If

            ' A Lon below -180 matches no case in either branch, so the RegionCodes comes back exactly as
            ' constructed, with SeismicRegion, GeoAreaCode and SubAreaCode never assigned here.
            Return rsrv
        End Function

#End Region

#End Region

#End Region
    End Class
