' Maps a longitude to three codes by finding which fixed longitude span it falls in and returning
' the codes set for that span. N335To340 holds two parallel tables inside one If, one for plain
' numbering and one for extended numbering. Both tables use the same cut points and the same
' seismic regions and differ only in how the area codes are numbered. Each call builds and returns
' its own RegionCodes, so no state carries between calls and the order of calls does not matter.
Partial Public Class MireZa

	''' <summary>
	''' Returns the seismic region, geographic-area code and sub-area code for longitude Lon
	''' within this latitude band. GLRegions selects the numbering: False gives the plain codes, True
	''' the extended ones. The seismic region is the same either way.
	''' </summary>
	Private Function N335To340(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		' A new RegionCodes is made on every call. If no case below matches, it is returned with its
		' fields left as constructed.
		Dim rsrv As New RegionCodes

		' The flag picks one of two Select Case tables. Their cut points are identical, which is
		' what keeps SeismicRegion the same in both modes, so a span that is added or moved must
		' be edited in both branches.
		If GLRegions = False Then
			' Select Case tries cases from top to bottom and stops at the first match. Each span
			' is written as "start To next start minus 0.00001", so spans do not overlap and a
			' whole-degree value such as -127 belongs to the span it starts. A Decimal with more
			' than five decimal places that lies between one span's end and the next start, such
			' as -127.000005, matches no case and leaves rsrv unchanged.
			Select Case Lon
				' Values below -180 match no case here or later, so rsrv comes back as
				' constructed.
				Case -180 To -127.00001D
					' In every case of this plain table, SubAreaCode is set to the same value as
					' GeoAreaCode.
					rsrv.SeismicRegion = 39
					rsrv.GeoAreaCode = 611
					rsrv.SubAreaCode = 611
				Case -127 To -120.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 38
					rsrv.SubAreaCode = 38
				Case -120 To -115.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 43
					rsrv.SubAreaCode = 43
				Case -115 To -114.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 44
					rsrv.SubAreaCode = 44
				Case -114 To -112.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 42
					rsrv.SubAreaCode = 42
				' At -112 the seismic region switches from 3 to 34. Region changes happen only at
				' these cut points and never inside a span.
				Case -112 To -109.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 495
					rsrv.SubAreaCode = 495
				Case -109 To -103.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 496
					rsrv.SubAreaCode = 496
				Case -103 To -100.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 498
					rsrv.SubAreaCode = 498
				Case -100 To -95.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 500
					rsrv.SubAreaCode = 500
				Case -95 To -94.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 501
					rsrv.SubAreaCode = 501
				Case -94 To -91.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 502
					rsrv.SubAreaCode = 502
				Case -91 To -88.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 505
					rsrv.SubAreaCode = 505
				Case -88 To -85.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 507
					rsrv.SubAreaCode = 507
				Case -85 To -82.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 509
					rsrv.SubAreaCode = 509
				Case -82 To -78.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 511
					rsrv.SubAreaCode = 511
				Case -78 To -69.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 513
					rsrv.SubAreaCode = 513
				Case -69 To -42.00001D
					rsrv.SeismicRegion = 32
					rsrv.GeoAreaCode = 402
					rsrv.SubAreaCode = 402
				Case -42 To -30.00001D
					rsrv.SeismicRegion = 32
					rsrv.GeoAreaCode = 403
					rsrv.SubAreaCode = 403
				' Code 402 is used for two separate spans, -69 to -42 and -30 to -22, with 403
				' between them, so one area code can cover longitudes that are not adjacent.
				Case -30 To -22.00001D
					rsrv.SeismicRegion = 32
					rsrv.GeoAreaCode = 402
					rsrv.SubAreaCode = 402
				Case -22 To -10.00001D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 393
					rsrv.SubAreaCode = 393
				Case -10 To -9.00001D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 384
					rsrv.SubAreaCode = 384
				Case -9 To -2.00001D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 395
					rsrv.SubAreaCode = 395
				' This span crosses zero, so Lon = 0 gives region 31 with code 396.
				Case -2 To 7.99999D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 396
					rsrv.SubAreaCode = 396
				Case 8 To 11.99999D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 397
					rsrv.SubAreaCode = 397
				Case 12 To 24.99999D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 400
					rsrv.SubAreaCode = 400
				Case 25 To 34.99999D
					rsrv.SeismicRegion = 30
					rsrv.GeoAreaCode = 371
					rsrv.SubAreaCode = 371
				Case 35 To 38.99999D
					rsrv.SeismicRegion = 30
					rsrv.GeoAreaCode = 374
					rsrv.SubAreaCode = 374
				Case 39 To 44.99999D
					rsrv.SeismicRegion = 30
					rsrv.GeoAreaCode = 375
					rsrv.SubAreaCode = 375
				Case 45 To 46.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 346
					rsrv.SubAreaCode = 346
				Case 47 To 49.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 347
					rsrv.SubAreaCode = 347
				Case 50 To 60.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 348
					rsrv.SubAreaCode = 348
				Case 61 To 64.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 349
					rsrv.SubAreaCode = 349
				Case 65 To 69.99999D
					rsrv.SeismicRegion = 47
					rsrv.GeoAreaCode = 709
					rsrv.SubAreaCode = 709
				Case 70 To 73.99999D
					rsrv.SeismicRegion = 47
					rsrv.GeoAreaCode = 710
					rsrv.SubAreaCode = 710
				Case 74 To 74.99999D
					rsrv.SeismicRegion = 47
					rsrv.GeoAreaCode = 711
					rsrv.SubAreaCode = 711
				Case 75 To 75.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 302
					rsrv.SubAreaCode = 302
				Case 76 To 76.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 303
					rsrv.SubAreaCode = 303
				' The span from 77 to 78 repeats 302 after 303 at 76, so one code is split by
				' another.
				Case 77 To 77.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 302
					rsrv.SubAreaCode = 302
				Case 78 To 79.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 304
					rsrv.SubAreaCode = 304
				Case 80 To 89.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 306
					rsrv.SubAreaCode = 306
				' Example: Lon = 100.5 falls in 90 To 101.99999, which gives SeismicRegion 27 and
				' sets both GeoAreaCode and SubAreaCode to 325. The extended branch gives 27, 3250
				' and 32501 for the same input.
				Case 90 To 101.99999D
					rsrv.SeismicRegion = 27
					rsrv.GeoAreaCode = 325
					rsrv.SubAreaCode = 325
				' Region 26 returns for this single degree, which sits between two region 27
				' spans.
				Case 102 To 102.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 307
					rsrv.SubAreaCode = 307
				Case 103 To 105.99999D
					rsrv.SeismicRegion = 27
					rsrv.GeoAreaCode = 322
					rsrv.SubAreaCode = 322
				Case 106 To 120.99999D
					rsrv.SeismicRegion = 41
					rsrv.GeoAreaCode = 664
					rsrv.SubAreaCode = 664
				Case 121 To 124.99999D
					rsrv.SeismicRegion = 41
					rsrv.GeoAreaCode = 665
					rsrv.SubAreaCode = 665
				Case 125 To 128.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 231
					rsrv.SubAreaCode = 231
				Case 129 To 131.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 235
					rsrv.SubAreaCode = 235
				Case 132 To 134.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 236
					rsrv.SubAreaCode = 236
				Case 135 To 136.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 233
					rsrv.SubAreaCode = 233
				Case 137 To 137.99999D
					rsrv.SeismicRegion = 19
					rsrv.GeoAreaCode = 230
					rsrv.SubAreaCode = 230
				' Region 18 covers 138 up to 141 and sits between two region 19 spans, 137 and 141
				' to 148.
				Case 138 To 140.99999D
					rsrv.SeismicRegion = 18
					rsrv.GeoAreaCode = 211
					rsrv.SubAreaCode = 211
				Case 141 To 147.99999D
					rsrv.SeismicRegion = 19
					rsrv.GeoAreaCode = 229
					rsrv.SubAreaCode = 229
				' This case has no upper bound, so any value from 148 up, including values above
				' 180, gets the same codes as the span that starts at -180. That area therefore
				' wraps across the ±180 meridian.
				Case Is >= 148
					rsrv.SeismicRegion = 39
					rsrv.GeoAreaCode = 611
					rsrv.SubAreaCode = 611
			End Select
		Else
			' In every case of the extended table, GeoAreaCode is the plain code times 10 and
			' SubAreaCode is the plain code times 100 plus 1. For example, 611 becomes 6110 and
			' 61101, and 38 becomes 380 and 3801.
			Select Case Lon
				' These cut points repeat the plain table's case for case, so a value that falls
				' in a gap there also falls in a gap here and returns unmodified in either mode.
				Case -180 To -127.00001D
					rsrv.SeismicRegion = 39
					rsrv.GeoAreaCode = 6110
					rsrv.SubAreaCode = 61101
				Case -127 To -120.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 380
					rsrv.SubAreaCode = 3801
				Case -120 To -115.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 430
					rsrv.SubAreaCode = 4301
				Case -115 To -114.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 440
					rsrv.SubAreaCode = 4401
				Case -114 To -112.00001D
					rsrv.SeismicRegion = 3
					rsrv.GeoAreaCode = 420
					rsrv.SubAreaCode = 4201
				Case -112 To -109.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 4950
					rsrv.SubAreaCode = 49501
				Case -109 To -103.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 4960
					rsrv.SubAreaCode = 49601
				Case -103 To -100.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 4980
					rsrv.SubAreaCode = 49801
				Case -100 To -95.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5000
					rsrv.SubAreaCode = 50001
				Case -95 To -94.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5010
					rsrv.SubAreaCode = 50101
				Case -94 To -91.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5020
					rsrv.SubAreaCode = 50201
				Case -91 To -88.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5050
					rsrv.SubAreaCode = 50501
				Case -88 To -85.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5070
					rsrv.SubAreaCode = 50701
				Case -85 To -82.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5090
					rsrv.SubAreaCode = 50901
				Case -82 To -78.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5110
					rsrv.SubAreaCode = 51101
				Case -78 To -69.00001D
					rsrv.SeismicRegion = 34
					rsrv.GeoAreaCode = 5130
					rsrv.SubAreaCode = 51301
				Case -69 To -42.00001D
					rsrv.SeismicRegion = 32
					rsrv.GeoAreaCode = 4020
					rsrv.SubAreaCode = 40201
				Case -42 To -30.00001D
					rsrv.SeismicRegion = 32
					rsrv.GeoAreaCode = 4030
					rsrv.SubAreaCode = 40301
				Case -30 To -22.00001D
					rsrv.SeismicRegion = 32
					rsrv.GeoAreaCode = 4020
					rsrv.SubAreaCode = 40201
				Case -22 To -10.00001D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 3930
					rsrv.SubAreaCode = 39301
				Case -10 To -9.00001D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 3840
					rsrv.SubAreaCode = 38401
				Case -9 To -2.00001D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 3950
					rsrv.SubAreaCode = 39501
				Case -2 To 7.99999D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 3960
					rsrv.SubAreaCode = 39601
				Case 8 To 11.99999D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 3970
					rsrv.SubAreaCode = 39701
				Case 12 To 24.99999D
					rsrv.SeismicRegion = 31
					rsrv.GeoAreaCode = 4000
					rsrv.SubAreaCode = 40001
				Case 25 To 34.99999D
					rsrv.SeismicRegion = 30
					rsrv.GeoAreaCode = 3710
					rsrv.SubAreaCode = 37101
				Case 35 To 38.99999D
					rsrv.SeismicRegion = 30
					rsrv.GeoAreaCode = 3740
					rsrv.SubAreaCode = 37401
				Case 39 To 44.99999D
					rsrv.SeismicRegion = 30
					rsrv.GeoAreaCode = 3750
					rsrv.SubAreaCode = 37501
				Case 45 To 46.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 3460
					rsrv.SubAreaCode = 34601
				Case 47 To 49.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 3470
					rsrv.SubAreaCode = 34701
				Case 50 To 60.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 3480
					rsrv.SubAreaCode = 34801
				Case 61 To 64.99999D
					rsrv.SeismicRegion = 29
					rsrv.GeoAreaCode = 3490
					rsrv.SubAreaCode = 34901
				Case 65 To 69.99999D
					rsrv.SeismicRegion = 47
					rsrv.GeoAreaCode = 7090
					rsrv.SubAreaCode = 70901
				Case 70 To 73.99999D
					rsrv.SeismicRegion = 47
					rsrv.GeoAreaCode = 7100
					rsrv.SubAreaCode = 71001
				Case 74 To 74.99999D
					rsrv.SeismicRegion = 47
					rsrv.GeoAreaCode = 7110
					rsrv.SubAreaCode = 71101
				Case 75 To 75.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 3020
					rsrv.SubAreaCode = 30201
				Case 76 To 76.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 3030
					rsrv.SubAreaCode = 30301
				Case 77 To 77.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 3020
					rsrv.SubAreaCode = 30201
				Case 78 To 79.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 3040
					rsrv.SubAreaCode = 30401
				Case 80 To 89.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 3060
					rsrv.SubAreaCode = 30601
				Case 90 To 101.99999D
					rsrv.SeismicRegion = 27
					rsrv.GeoAreaCode = 3250
					rsrv.SubAreaCode = 32501
				Case 102 To 102.99999D
					rsrv.SeismicRegion = 26
					rsrv.GeoAreaCode = 3070
					rsrv.SubAreaCode = 30701
				Case 103 To 105.99999D
					rsrv.SeismicRegion = 27
					rsrv.GeoAreaCode = 3220
					rsrv.SubAreaCode = 32201
				Case 106 To 120.99999D
					rsrv.SeismicRegion = 41
					rsrv.GeoAreaCode = 6640
					rsrv.SubAreaCode = 66401
				Case 121 To 124.99999D
					rsrv.SeismicRegion = 41
					rsrv.GeoAreaCode = 6650
					rsrv.SubAreaCode = 66501
				Case 125 To 128.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 2310
					rsrv.SubAreaCode = 23101
				Case 129 To 131.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 2350
					rsrv.SubAreaCode = 23501
				Case 132 To 134.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 2360
					rsrv.SubAreaCode = 23601
				Case 135 To 136.99999D
					rsrv.SeismicRegion = 20
					rsrv.GeoAreaCode = 2330
					rsrv.SubAreaCode = 23301
				Case 137 To 137.99999D
					rsrv.SeismicRegion = 19
					rsrv.GeoAreaCode = 2300
					rsrv.SubAreaCode = 23001
				Case 138 To 140.99999D
					rsrv.SeismicRegion = 18
					rsrv.GeoAreaCode = 2110
					rsrv.SubAreaCode = 21101
				Case 141 To 147.99999D
					rsrv.SeismicRegion = 19
					rsrv.GeoAreaCode = 2290
					rsrv.SubAreaCode = 22901
				' This is the same open-ended catch-all as in the plain table, and it again wraps
				' to the codes of the span starting at -180.
				Case Is >= 148
					rsrv.SeismicRegion = 39
					rsrv.GeoAreaCode = 6110
					rsrv.SubAreaCode = 61101
			End Select
		End If
		' Because rsrv is created inside this call, a caller can change the returned codes without
		' affecting later lookups.
		Return rsrv

	End Function
End Class
