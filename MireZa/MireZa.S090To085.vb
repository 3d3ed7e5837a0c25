' Turns a Decimal longitude into a seismic region number, a geographic area code and a sub-area
' code for one latitude band, through a private lookup in this part of the partial class MireZa. A
' Boolean flag chooses between two Select Case tables that use identical band edges and identical
' seismic region numbers. In the detailed table each geographic area code equals the short code
' times ten, and each sub-area code equals the short code times one hundred plus one. The lookup
' reads only its two arguments, so calls need no particular order. Bands are closed Decimal ranges
' whose upper ends sit 0.00001 below the start of the next band.
Partial Public Class MireZa


#Region " Local Functions "

    ''' <summary>
    ''' Maps a Decimal longitude in degrees to a seismic region, a geographic area code and a
    ''' sub-area code for one latitude band. Each call returns a new RegionCodes. GLRegions picks between the
    ''' short codes and the detailed codes, and both modes use the same band edges. For example, Lon
    ''' 100.5 with GLRegions False gives region 24 and code 273. With GLRegions True it gives 2730 and 27301.
    ''' </summary>
    Private Function S090To085(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' R is created once, before the flag is tested, so both tables and the no-match path all
        ' return this same object; each matching Case assigns all three of its fields together,
        ' and nothing else in the function writes to them.
        Dim R As New RegionCodes
        ' When GLRegions is False, the three-digit codes are returned, and GeoAreaCode always equals
        ' SubAreaCode. When GLRegions is True, the detailed four- and five-digit codes in the Else
        ' branch are returned.
        If GLRegions = False Then



            ' Select Case tests each Case from the top and stops at the first one that holds;
            ' since no two ranges overlap, the order of the Cases does not change any result.
            ' Decimal comparison is exact, so the 0.00001 step between bands is a real gap:
            ' -178.000005 is above -178.00001 and below -178.0, so it matches neither the first
            ' nor the second Case.
            Select Case Lon

                ' The table starts at -180 inclusive. This band and the final open-ended Case give
                ' the same code, 623, so longitudes just east of -180 and just west of 180 fall
                ' into one area.
                Case -180.0D To -178.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 623
                    R.SubAreaCode = 623

                ' Code 632 with region 39 is returned by five separate bands: this one and the
                ' bands starting at -168, -148, -134 and 173. They are independent Cases, so
                ' changing the codes of one band leaves the other four unchanged; each must be
                ' edited where a shared change is meant.
                Case -178.0D To -175.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632

                Case -175.0D To -168.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 625
                    R.SubAreaCode = 625

                Case -168.0D To -165.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632

                Case -165.0D To -157.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 626
                    R.SubAreaCode = 626

                Case -157.0D To -148.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 620
                    R.SubAreaCode = 620

                Case -148.0D To -144.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632

                Case -144.0D To -134.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 630
                    R.SubAreaCode = 630

                Case -134.0D To -120.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632

                ' Region changes from 39 to 44 here. A Lon of exactly -120.0 lands in this band,
                ' while -120.00001 still falls in the band above, with code 632.
                Case -120.0D To -113.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 693
                    R.SubAreaCode = 693

                Case -113.0D To -100.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 694
                    R.SubAreaCode = 694

                Case -100.0D To -92.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 698
                    R.SubAreaCode = 698

                Case -92.0D To -84.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 699
                    R.SubAreaCode = 699

                ' Region 8 covers five consecutive bands, from -84 up to -62.00001, each with its
                ' own code.
                Case -84.0D To -80.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 108
                    R.SubAreaCode = 108

                Case -80.0D To -78.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 109
                    R.SubAreaCode = 109

                Case -78.0D To -75.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 116
                    R.SubAreaCode = 116

                Case -75.0D To -72.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 112
                    R.SubAreaCode = 112

                Case -72.0D To -62.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 113
                    R.SubAreaCode = 113

                ' The widest band in the table, 28 degrees from -62 to -34.00001, maps to a single
                ' code.
                Case -62.0D To -34.00001D
                    R.SeismicRegion = 35
                    R.GeoAreaCode = 528
                    R.SubAreaCode = 528

                ' Code 409 is split by the 408 band: Lon -20 gives 409, -10 gives 408 and 0 gives
                ' 409 again.
                Case -34.0D To -18.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 409
                    R.SubAreaCode = 409

                Case -18.0D To -9.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 408
                    R.SubAreaCode = 408

                ' This band crosses zero, and from here on the upper ends read as .99999 instead
                ' of .00001, still 0.00001 below the next whole number; the gap is unchanged, so
                ' 11.999995 matches no Case.
                Case -9.0D To 11.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 409
                    R.SubAreaCode = 409

                Case 12.0D To 21.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 575
                    R.SubAreaCode = 575

                Case 22.0D To 28.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 567
                    R.SubAreaCode = 567

                Case 29.0D To 31.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 572
                    R.SubAreaCode = 572

                Case 32.0D To 39.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 573
                    R.SubAreaCode = 573

                Case 40.0D To 48.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 574
                    R.SubAreaCode = 574

                ' As with 409, code 425 appears on both sides of other bands: Lon 60 gives 425, 67
                ' gives 429, 70 gives 426 and 80 gives 425 again.
                Case 49.0D To 65.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425

                Case 66.0D To 67.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 429
                    R.SubAreaCode = 429

                Case 68.0D To 77.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 426
                    R.SubAreaCode = 426

                Case 78.0D To 95.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 425
                    R.SubAreaCode = 425

                ' Region 24 spans nine consecutive bands from 96 to 132.99999, each with a
                ' different area code.
                Case 96.0D To 104.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 273
                    R.SubAreaCode = 273

                Case 105.0D To 106.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 282
                    R.SubAreaCode = 282

                Case 107.0D To 113.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 277
                    R.SubAreaCode = 277

                Case 114.0D To 115.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 283
                    R.SubAreaCode = 283

                Case 116.0D To 118.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 285
                    R.SubAreaCode = 285

                Case 119.0D To 123.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 286
                    R.SubAreaCode = 286

                Case 124.0D To 127.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 289
                    R.SubAreaCode = 289

                Case 128.0D To 129.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 290
                    R.SubAreaCode = 290

                Case 130.0D To 132.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 281
                    R.SubAreaCode = 281

                ' Region 16 follows for four bands up to 150.99999, then region 15 for two bands
                ' and region 14 for one.
                Case 133.0D To 136.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 208
                    R.SubAreaCode = 208

                Case 137.0D To 140.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 205
                    R.SubAreaCode = 205

                Case 141.0D To 145.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 206
                    R.SubAreaCode = 206

                Case 146.0D To 150.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 207
                    R.SubAreaCode = 207

                Case 151.0D To 154.99999D
                    R.SeismicRegion = 15
                    R.GeoAreaCode = 194
                    R.SubAreaCode = 194

                Case 155.0D To 163.99999D
                    R.SeismicRegion = 15
                    R.GeoAreaCode = 193
                    R.SubAreaCode = 193

                Case 164.0D To 172.99999D
                    R.SeismicRegion = 14
                    R.GeoAreaCode = 183
                    R.SubAreaCode = 183

                ' From 173 the table returns to region 39 and code 632, the same codes used in
                ' several bands at the western end.
                Case 173.0D To 175.99999D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 632
                    R.SubAreaCode = 632

                ' This Case has no upper limit, so 180.0 and any larger value, such as 250, all
                ' return 623; the input is not wrapped, while at the other end anything below -180
                ' matches nothing.
                Case Is >= 176.0D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 623
                    R.SubAreaCode = 623

            End Select
        Else

            ' The detailed table repeats every Case of the short table with the same edges and the
            ' same seismic regions, so any change to a band must be made in both tables. Here
            ' GeoAreaCode is the short code times ten and SubAreaCode is that value times ten plus
            ' one: short code 632 becomes 6320 and 63201.
            Select Case Lon

                ' Lon -179.5 gives 6230 and 62301, the same pair as the last Case, so both ends of
                ' the range agree in this table too.
                Case -180.0D To -178.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6230
                    R.SubAreaCode = 62301

                Case -178.0D To -175.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201

                Case -175.0D To -168.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6250
                    R.SubAreaCode = 62501

                Case -168.0D To -165.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201

                Case -165.0D To -157.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6260
                    R.SubAreaCode = 62601

                Case -157.0D To -148.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6200
                    R.SubAreaCode = 62001

                Case -148.0D To -144.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201

                Case -144.0D To -134.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6300
                    R.SubAreaCode = 63001

                Case -134.0D To -120.00001D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201

                Case -120.0D To -113.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 6930
                    R.SubAreaCode = 69301

                Case -113.0D To -100.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 6940
                    R.SubAreaCode = 69401

                Case -100.0D To -92.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 6980
                    R.SubAreaCode = 69801

                Case -92.0D To -84.00001D
                    R.SeismicRegion = 44
                    R.GeoAreaCode = 6990
                    R.SubAreaCode = 69901

                Case -84.0D To -80.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 1080
                    R.SubAreaCode = 10801

                Case -80.0D To -78.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 1090
                    R.SubAreaCode = 10901

                Case -78.0D To -75.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 1160
                    R.SubAreaCode = 11601

                Case -75.0D To -72.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 1120
                    R.SubAreaCode = 11201

                Case -72.0D To -62.00001D
                    R.SeismicRegion = 8
                    R.GeoAreaCode = 1130
                    R.SubAreaCode = 11301

                ' Lon -50 gives region 35 with 5280 and 52801; in the short table the same Lon
                ' gives 528 for both codes.
                Case -62.0D To -34.00001D
                    R.SeismicRegion = 35
                    R.GeoAreaCode = 5280
                    R.SubAreaCode = 52801

                Case -34.0D To -18.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4090
                    R.SubAreaCode = 40901

                Case -18.0D To -9.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4080
                    R.SubAreaCode = 40801

                ' The detailed codes keep the split of the short table: Lon -20 and 0 both give
                ' 4090 and 40901, while -10 gives 4080 and 40801.
                Case -9.0D To 11.99999D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4090
                    R.SubAreaCode = 40901

                Case 12.0D To 21.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5750
                    R.SubAreaCode = 57501

                Case 22.0D To 28.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5670
                    R.SubAreaCode = 56701

                Case 29.0D To 31.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5720
                    R.SubAreaCode = 57201

                Case 32.0D To 39.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5730
                    R.SubAreaCode = 57301

                Case 40.0D To 48.99999D
                    R.SeismicRegion = 37
                    R.GeoAreaCode = 5740
                    R.SubAreaCode = 57401

                Case 49.0D To 65.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501

                Case 66.0D To 67.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4290
                    R.SubAreaCode = 42901

                Case 68.0D To 77.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4260
                    R.SubAreaCode = 42601

                ' Lon 80 returns 4250 and 42501, the same pair as the band from 49 to 65.99999.
                Case 78.0D To 95.99999D
                    R.SeismicRegion = 33
                    R.GeoAreaCode = 4250
                    R.SubAreaCode = 42501

                Case 96.0D To 104.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2730
                    R.SubAreaCode = 27301

                Case 105.0D To 106.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2820
                    R.SubAreaCode = 28201

                Case 107.0D To 113.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2770
                    R.SubAreaCode = 27701

                Case 114.0D To 115.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2830
                    R.SubAreaCode = 28301

                Case 116.0D To 118.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2850
                    R.SubAreaCode = 28501

                Case 119.0D To 123.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2860
                    R.SubAreaCode = 28601

                Case 124.0D To 127.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2890
                    R.SubAreaCode = 28901

                Case 128.0D To 129.99999D
                    R.SeismicRegion = 24
                    ' Short code 290 yields 2900 and 29001; the times-ten rule holds even where
                    ' the short code already ends in zero.
                    R.GeoAreaCode = 2900
                    R.SubAreaCode = 29001

                Case 130.0D To 132.99999D
                    R.SeismicRegion = 24
                    R.GeoAreaCode = 2810
                    R.SubAreaCode = 28101

                Case 133.0D To 136.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 2080
                    R.SubAreaCode = 20801

                Case 137.0D To 140.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 2050
                    R.SubAreaCode = 20501

                Case 141.0D To 145.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 2060
                    R.SubAreaCode = 20601

                Case 146.0D To 150.99999D
                    R.SeismicRegion = 16
                    R.GeoAreaCode = 2070
                    R.SubAreaCode = 20701

                Case 151.0D To 154.99999D
                    R.SeismicRegion = 15
                    R.GeoAreaCode = 1940
                    R.SubAreaCode = 19401

                Case 155.0D To 163.99999D
                    R.SeismicRegion = 15
                    R.GeoAreaCode = 1930
                    R.SubAreaCode = 19301

                ' Lon 170 gives region 14 with 1830 and 18301; this is the only band in either
                ' table that returns region 14.
                Case 164.0D To 172.99999D
                    R.SeismicRegion = 14
                    R.GeoAreaCode = 1830
                    R.SubAreaCode = 18301

                ' Lon 174 gives region 39 with 6320 and 63201, the same codes as the four other
                ' 6320 bands at the western end.
                Case 173.0D To 175.99999D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6320
                    R.SubAreaCode = 63201

                ' Like the short table, this open-ended Case catches 180 and above, returning 6230
                ' and 62301.
                Case Is >= 176.0D
                    R.SeismicRegion = 39
                    R.GeoAreaCode = 6230
                    R.SubAreaCode = 62301

            End Select
        End If

        ' When no Case matched, R is returned as New RegionCodes built it and none of the three fields is
        ' assigned here. That happens for any Lon below -180 and for any value that falls between
        ' two bands.
        Return R
    End Function

#End Region
    
End Class
