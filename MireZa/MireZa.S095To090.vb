' Maps a longitude alone to a RegionCodes record holding a seismic region, a geographic area code
' and a sub-area code, by finding the band the value falls in. Two parallel tables cover the same
' longitude bands with the same SeismicRegion values, and the GLRegions flag picks which code
' scheme fills the two area fields. The method reads and writes no shared state, so calls need no
' particular order, and latitude plays no part in the result. Bands are tested in ascending order
' and the first match wins, so a whole-degree boundary value belongs to the band that starts
' there.
Partial Public Class MireZa

	' returns geo info from lat / lon given
	' GLRegions is true for 4xxx data
	Private Function S095To090(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		' Holds the result for one longitude. If Lon matches no Case below, it is returned exactly
		' as New built it, with none of the three fields set here. Both Select blocks cover the
		' same bands, so Lon below -180 gets no codes whichever table GLRegions picks.
		Dim ret As New RegionCodes

		' In the table used when GLRegions is False, GeoAreaCode and SubAreaCode always get the
		' same three-digit number. The other table stores that number times ten as GeoAreaCode and
		' that times ten plus one as SubAreaCode, so 623 becomes 6230 and 62301. Any change to one
		' table needs the derived change in the other to keep them aligned.
		If Not GLRegions Then
			' Each band runs from a whole-degree lower bound to the next band's lower bound minus
			' 0.00001, and Lon is compared as a Decimal. So Lon = -178 fails the first Case and
			' matches the second, giving code 632.
			Select Case Lon
				' This band and the final Is >= 176 case give the same result, so one code spans
				' both sides of the 180 degree meridian. Lon = 179 and Lon = -179 both give
				' SeismicRegion 39 and code 623.
				Case -180 To -178.00001D '0 - early western hemisphere, south of Aleutians
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 623
					ret.SubAreaCode = 623
				' Code 632 is not one contiguous band: it is assigned here and again from -168,
				' -148, -134 and 173. Changing what 632 covers means editing each of those Cases,
				' in both tables.
				Case -178 To -175.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 632
					ret.SubAreaCode = 632
				Case -175 To -168.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 625
					ret.SubAreaCode = 625
				Case -168 To -165.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 632
					ret.SubAreaCode = 632
				Case -165 To -157.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 626
					ret.SubAreaCode = 626
				Case -157 To -148.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 620
					ret.SubAreaCode = 620
				Case -148 To -144.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 632
					ret.SubAreaCode = 632
				Case -144 To -134.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 630
					ret.SubAreaCode = 630
				Case -134 To -120.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 632
					ret.SubAreaCode = 632
				' SeismicRegion changes only between groups of bands: 39 up to -120, then 44, 8,
				' 35, 32, 37, 33, 24, 16 (broken once by 38), 15, 14 and 39 again. Within each
				' group, the area code changes more often.
				Case -120 To -115.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 693
					ret.SubAreaCode = 693
				Case -115 To -104.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 694
					ret.SubAreaCode = 694
				Case -104 To -92.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 698
					ret.SubAreaCode = 698
				Case -92 To -83.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 699
					ret.SubAreaCode = 699
				Case -83 To -79.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 108
					ret.SubAreaCode = 108
				Case -79 To -78.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 109
					ret.SubAreaCode = 109
				Case -78 To -74.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 116
					ret.SubAreaCode = 116
				Case -74 To -70.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 112
					ret.SubAreaCode = 112
				Case -70 To -62.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 113
					ret.SubAreaCode = 113
				' -62 to -34 is one wide band under a single code. Splitting it needs a matching
				' split in the GLRegions table.
				Case -62 To -34.00001D '30W
					ret.SeismicRegion = 35
					ret.GeoAreaCode = 528
					ret.SubAreaCode = 528
				' Code 409 covers both -34 to -18 and -9 to 12, with 408 between them. So Lon =
				' -10 gives 408, while Lon = -20 and Lon = 0 both give 409.
				Case -34 To -18.00001D '00 - SPO
					ret.SeismicRegion = 32
					ret.GeoAreaCode = 409
					ret.SubAreaCode = 409
				Case -18 To -9.00001D '00 - EUR
					ret.SeismicRegion = 32
					ret.GeoAreaCode = 408
					ret.SubAreaCode = 408
				Case -9 To 11.99999D '00 - EUR, AFR
					ret.SeismicRegion = 32
					ret.GeoAreaCode = 409
					ret.SubAreaCode = 409
				Case 12 To 21.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 575
					ret.SubAreaCode = 575
				Case 22 To 28.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 567
					ret.SubAreaCode = 567
				Case 29 To 31.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 572
					ret.SubAreaCode = 572
				Case 32 To 32.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 576
					ret.SubAreaCode = 576
				Case 33 To 39.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 573
					ret.SubAreaCode = 573
				Case 40 To 50.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 574
					ret.SubAreaCode = 574
				' Code 425 appears here and again for 78 to 96, with 429 and 426 in between. Lon =
				' 66 gives 429, but Lon = 90 gives 425.
				Case 51 To 64.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 425
					ret.SubAreaCode = 425
				Case 65 To 67.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 429
					ret.SubAreaCode = 429
				Case 68 To 77.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 426
					ret.SubAreaCode = 426
				Case 78 To 95.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 425
					ret.SubAreaCode = 425
				Case 96 To 104.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 273
					ret.SubAreaCode = 273
				Case 105 To 113.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 282
					ret.SubAreaCode = 282
				Case 114 To 115.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 284
					ret.SubAreaCode = 284
				Case 116 To 118.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 285
					ret.SubAreaCode = 285
				Case 119 To 120.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 287
					ret.SubAreaCode = 287
				Case 121 To 122.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 288
					ret.SubAreaCode = 288
				Case 123 To 126.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 289
					ret.SubAreaCode = 289
				Case 127 To 131.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 290
					ret.SubAreaCode = 290
				Case 132 To 139.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 208
					ret.SubAreaCode = 208
				Case 140 To 140.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 205
					ret.SubAreaCode = 205
				Case 141 To 143.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 206
					ret.SubAreaCode = 206
				' This band alone takes SeismicRegion 38, though the bands on either side carry
				' 16. Lon = 144.5 yields 38 and 595, while Lon = 146 yields 16 and 207.
				Case 144 To 145.99999D '150E
					ret.SeismicRegion = 38
					ret.GeoAreaCode = 595
					ret.SubAreaCode = 595
				Case 146 To 150.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 207
					ret.SubAreaCode = 207
				Case 151 To 155.99999D '180E
					ret.SeismicRegion = 15
					ret.GeoAreaCode = 194
					ret.SubAreaCode = 194
				Case 156 To 163.99999D '180E
					ret.SeismicRegion = 15
					ret.GeoAreaCode = 193
					ret.SubAreaCode = 193
				' Code 183 covers 164 to 165 and again 168 to 173, split by 184 for 165 to 168.
				' Lon = 166 gives 184, but Lon = 170 gives 183.
				Case 164 To 164.99999D '180E
					ret.SeismicRegion = 14
					ret.GeoAreaCode = 183
					ret.SubAreaCode = 183
				Case 165 To 167.99999D '180E
					ret.SeismicRegion = 14
					ret.GeoAreaCode = 184
					ret.SubAreaCode = 184
				Case 168 To 172.99999D '180E
					ret.SeismicRegion = 14
					ret.GeoAreaCode = 183
					ret.SubAreaCode = 183
				Case 173 To 175.99999D '180E
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 632
					ret.SubAreaCode = 632
				' Is >= 176 has no upper limit, so any larger value lands here and gets 623,
				' including one past 180 such as 200. Values below -180 are not treated the same
				' way, because they match nothing.
				Case Is >= 176 '180E
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 623
					ret.SubAreaCode = 623
			End Select
		Else
			' Same bands, same order and same SeismicRegion values as the first table; only the
			' area fields use the longer scheme. For example, Lon = 144.5 gives SeismicRegion 38,
			' GeoAreaCode 5950 and SubAreaCode 59501.
			Select Case Lon
				' Pairs with the final Is >= 176 case, both giving 6230 and 62301, so the wrap
				' across the 180 degree meridian holds in this table too.
				Case -180 To -178.00001D '0 - early western hemisphere, south of Aleutians
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6230
					ret.SubAreaCode = 62301
				Case -178 To -175.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6320
					ret.SubAreaCode = 63201
				Case -175 To -168.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6250
					ret.SubAreaCode = 62501
				Case -168 To -165.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6320
					ret.SubAreaCode = 63201
				Case -165 To -157.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6260
					ret.SubAreaCode = 62601
				Case -157 To -148.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6200
					ret.SubAreaCode = 62001
				Case -148 To -144.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6320
					ret.SubAreaCode = 63201
				Case -144 To -134.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6300
					ret.SubAreaCode = 63001
				Case -134 To -120.00001D '180C
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6320
					ret.SubAreaCode = 63201
				Case -120 To -115.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 6930
					ret.SubAreaCode = 69301
				Case -115 To -104.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 6940
					ret.SubAreaCode = 69401
				Case -104 To -92.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 6980
					ret.SubAreaCode = 69801
				Case -92 To -83.00001D '120W
					ret.SeismicRegion = 44
					ret.GeoAreaCode = 6990
					ret.SubAreaCode = 69901
				Case -83 To -79.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 1080
					ret.SubAreaCode = 10801
				Case -79 To -78.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 1090
					ret.SubAreaCode = 10901
				Case -78 To -74.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 1160
					ret.SubAreaCode = 11601
				Case -74 To -70.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 1120
					ret.SubAreaCode = 11201
				Case -70 To -62.00001D '60W
					ret.SeismicRegion = 8
					ret.GeoAreaCode = 1130
					ret.SubAreaCode = 11301
				' Lon = -40 falls in this band and gives SeismicRegion 35, GeoAreaCode 5280 and
				' SubAreaCode 52801, the times-ten forms of the 528 used by the first table.
				Case -62 To -34.00001D '30W
					ret.SeismicRegion = 35
					ret.GeoAreaCode = 5280
					ret.SubAreaCode = 52801
				Case -34 To -18.00001D '00 - SPO
					ret.SeismicRegion = 32
					ret.GeoAreaCode = 4090
					ret.SubAreaCode = 40901
				Case -18 To -9.00001D '00 - EUR
					ret.SeismicRegion = 32
					ret.GeoAreaCode = 4080
					ret.SubAreaCode = 40801
				Case -9 To 11.99999D '00 - EUR, AFR
					ret.SeismicRegion = 32
					ret.GeoAreaCode = 4090
					ret.SubAreaCode = 40901
				Case 12 To 21.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 5750
					ret.SubAreaCode = 57501
				Case 22 To 28.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 5670
					ret.SubAreaCode = 56701
				Case 29 To 31.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 5720
					ret.SubAreaCode = 57201
				Case 32 To 32.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 5760
					ret.SubAreaCode = 57601
				Case 33 To 39.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 5730
					ret.SubAreaCode = 57301
				Case 40 To 50.99999D '30E
					ret.SeismicRegion = 37
					ret.GeoAreaCode = 5740
					ret.SubAreaCode = 57401
				Case 51 To 64.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 4250
					ret.SubAreaCode = 42501
				Case 65 To 67.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 4290
					ret.SubAreaCode = 42901
				Case 68 To 77.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 4260
					ret.SubAreaCode = 42601
				Case 78 To 95.99999D '60E
					ret.SeismicRegion = 33
					ret.GeoAreaCode = 4250
					ret.SubAreaCode = 42501
				Case 96 To 104.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2730
					ret.SubAreaCode = 27301
				Case 105 To 113.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2820
					ret.SubAreaCode = 28201
				Case 114 To 115.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2840
					ret.SubAreaCode = 28401
				Case 116 To 118.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2850
					ret.SubAreaCode = 28501
				Case 119 To 120.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2870
					ret.SubAreaCode = 28701
				Case 121 To 122.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2880
					ret.SubAreaCode = 28801
				Case 123 To 126.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2890
					ret.SubAreaCode = 28901
				Case 127 To 131.99999D '120E
					ret.SeismicRegion = 24
					ret.GeoAreaCode = 2900
					ret.SubAreaCode = 29001
				Case 132 To 139.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 2080
					ret.SubAreaCode = 20801
				Case 140 To 140.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 2050
					ret.SubAreaCode = 20501
				Case 141 To 143.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 2060
					ret.SubAreaCode = 20601
				Case 144 To 145.99999D '150E
					ret.SeismicRegion = 38
					ret.GeoAreaCode = 5950
					ret.SubAreaCode = 59501
				Case 146 To 150.99999D '150E
					ret.SeismicRegion = 16
					ret.GeoAreaCode = 2070
					ret.SubAreaCode = 20701
				Case 151 To 155.99999D '180E
					ret.SeismicRegion = 15
					ret.GeoAreaCode = 1940
					ret.SubAreaCode = 19401
				Case 156 To 163.99999D '180E
					ret.SeismicRegion = 15
					ret.GeoAreaCode = 1930
					ret.SubAreaCode = 19301
				Case 164 To 164.99999D '180E
					ret.SeismicRegion = 14
					ret.GeoAreaCode = 1830
					ret.SubAreaCode = 18301
				Case 165 To 167.99999D '180E
					ret.SeismicRegion = 14
					ret.GeoAreaCode = 1840
					ret.SubAreaCode = 18401
				Case 168 To 172.99999D '180E
					ret.SeismicRegion = 14
					ret.GeoAreaCode = 1830
					ret.SubAreaCode = 18301
				Case 173 To 175.99999D '180E
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6320
					ret.SubAreaCode = 63201
				' Open-ended like its twin in the first table: Lon = 190 gives SeismicRegion 39,
				' 6230 and 62301.
				Case Is >= 176 '180E
					ret.SeismicRegion = 39
					ret.GeoAreaCode = 6230
					ret.SubAreaCode = 62301
			End Select
		End If

		' Select Case runs only the first matching branch, so at most one Case fills the record,
		' and no field can carry values from two different bands.
		Return ret

	End Function

End Class
