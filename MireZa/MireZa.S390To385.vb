
' Maps a Decimal longitude to a seismic region number and two area codes by walking west-to-east
' bands in one of two parallel Select Case tables inside S390To385. The Boolean argument picks the
' table before any band is tested. Both tables fill the same three fields of one RegionCodes value
' created at the start of the call. Only locals are used, so the result depends on nothing but the
' two arguments.
Partial Public Class MireZa
	
	''' <summary>
	''' Maps a longitude to a seismic region plus area codes. GLRegions picks the table: False gives
	''' the basic codes and True gives the detailed codes. A longitude that matches no case
	''' comes back as a fresh RegionCodes with no field set.
	''' </summary>
	Private Function S390To385(Lon As Decimal, GLRegions As Boolean) As RegionCodes
		' Created before the branch, so a longitude that no band catches, such as anything below
		' -180, is returned exactly as constructed.
		Dim results As New RegionCodes

		If GLRegions = False Then
			' Cases are tried top to bottom and each range is inclusive at both ends, so each
			' upper bound sits 0.00001 below the next band's start: -174.5 lands in the first case
			' and -174 exactly in the second. A value with more decimals lying between one bound
			' and the next, such as -174.000005, matches no case.
			Select Case Lon
				' In this table GeoAreaCode and SubAreaCode always receive the same number, and
				' region 43 recurs in several western bands split by region 39.
				Case -180 To -174.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 688
					results.SubAreaCode = 688
				Case -174 To -117.00001D
					results.SeismicRegion = 39
					results.GeoAreaCode = 632
					results.SubAreaCode = 632
				Case -117 To -105.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 684
					results.SubAreaCode = 684
				Case -105 To -100.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 692
					results.SubAreaCode = 692
				Case -100 To -95.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 756
					results.SubAreaCode = 756
				Case -95 To -88.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 686
					results.SubAreaCode = 686
				Case -88 To -80.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 683
					results.SubAreaCode = 683
				Case -80 To -74.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 134
					results.SubAreaCode = 134
				Case -74 To -73.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 135
					results.SubAreaCode = 135
				Case -73 To -72.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 136
					results.SubAreaCode = 136

				Case -72 To -71.00001D
					results.SeismicRegion = 9
					results.GeoAreaCode = 145
					results.SubAreaCode = 145

				Case -71 To -62.00001D
					results.SeismicRegion = 9
					results.GeoAreaCode = 146
					results.SubAreaCode = 146

				Case -62 To -56.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 133
					results.SubAreaCode = 133

				' Code 409 is returned for two separate bands, -56 up to -21 and -6 up to 15, with
				' 410 and 411 between them.
				Case -56 To -21.00001D
					results.SeismicRegion = 32
					results.GeoAreaCode = 409
					results.SubAreaCode = 409

				Case -21 To -16.00001D
					results.SeismicRegion = 32
					results.GeoAreaCode = 410
					results.SubAreaCode = 410

				Case -16 To -6.00001D
					results.SeismicRegion = 32
					results.GeoAreaCode = 411
					results.SubAreaCode = 411

				Case -6 To 14.99999D
					results.SeismicRegion = 32
					results.GeoAreaCode = 409
					results.SubAreaCode = 409

				Case 15 To 34.99999D
					results.SeismicRegion = 37
					results.GeoAreaCode = 587
					results.SubAreaCode = 587

				Case 35 To 43.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 425
					results.SubAreaCode = 425

				Case 44 To 50.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 428
					results.SubAreaCode = 428

				' Code 425 covers three non-adjacent bands (35 to 44, 51 to 73, 92 to 105), with
				' 428 and then 429 and 435 filling the gaps.
				Case 51 To 72.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 425
					results.SubAreaCode = 425

				Case 73 To 83.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 429
					results.SubAreaCode = 429

				Case 84 To 91.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 435
					results.SubAreaCode = 435

				Case 92 To 104.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 425
					results.SubAreaCode = 425

				Case 105 To 113.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 598
					results.SubAreaCode = 598

				Case 114 To 138.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 599
					results.SubAreaCode = 599

				Case 139 To 140.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 600
					results.SubAreaCode = 600

				Case 141 To 150.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 603
					results.SubAreaCode = 603

				Case 151 To 164.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 605
					results.SubAreaCode = 605

				Case 165 To 171.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 607
					results.SubAreaCode = 607

				Case 172 To 173.99999D
					results.SeismicRegion = 11
					results.GeoAreaCode = 158
					results.SubAreaCode = 158

				Case 174 To 177.99999D
					results.SeismicRegion = 11
					results.GeoAreaCode = 159
					results.SubAreaCode = 159

				' Open-ended, so any value from 178 up, including one past 180, ends here: 180
				' gives region 11 and code 160.
				Case Is >= 178
					results.SeismicRegion = 11
					results.GeoAreaCode = 160
					results.SubAreaCode = 160
			End Select
		Else
			' Most detailed GeoAreaCodes are the basic code times ten (688 becomes 6880), and
			' SubAreaCode appends one more digit (6880 becomes 68801). The exceptions are the
			' bands from 173 to 178.99999, whose GeoAreaCode ends in 2, and the 176.6 band, whose
			' SubAreaCode ends in 4.
			Select Case Lon
				Case -180 To -174.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 6880
					results.SubAreaCode = 68801
				Case -174 To -117.00001D
					results.SeismicRegion = 39
					results.GeoAreaCode = 6320
					results.SubAreaCode = 63201
				Case -117 To -105.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 6840
					results.SubAreaCode = 68401
				Case -105 To -100.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 6920
					results.SubAreaCode = 69201
				Case -100 To -95.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 7560
					results.SubAreaCode = 75601
				Case -95 To -88.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 6860
					results.SubAreaCode = 68601
				Case -88 To -80.00001D
					results.SeismicRegion = 43
					results.GeoAreaCode = 6830
					results.SubAreaCode = 68301
				Case -80 To -74.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 1340
					results.SubAreaCode = 13401
				Case -74 To -73.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 1350
					results.SubAreaCode = 13501
				Case -73 To -72.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 1360
					results.SubAreaCode = 13601

				Case -72 To -71.00001D
					results.SeismicRegion = 9
					results.GeoAreaCode = 1450
					results.SubAreaCode = 14501

				Case -71 To -62.00001D
					results.SeismicRegion = 9
					results.GeoAreaCode = 1460
					results.SubAreaCode = 14601

				Case -62 To -56.00001D
					results.SeismicRegion = 8
					results.GeoAreaCode = 1330
					results.SubAreaCode = 13301

				Case -56 To -21.00001D
					results.SeismicRegion = 32
					results.GeoAreaCode = 4090
					results.SubAreaCode = 40901

				Case -21 To -16.00001D
					results.SeismicRegion = 32
					results.GeoAreaCode = 4100
					results.SubAreaCode = 41001

				Case -16 To -6.00001D
					results.SeismicRegion = 32
					results.GeoAreaCode = 4110
					results.SubAreaCode = 41101

				Case -6 To 14.99999D
					results.SeismicRegion = 32
					results.GeoAreaCode = 4090
					results.SubAreaCode = 40901

				Case 15 To 34.99999D
					results.SeismicRegion = 37
					results.GeoAreaCode = 5870
					results.SubAreaCode = 58701

				Case 35 To 43.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 4250
					results.SubAreaCode = 42501

				Case 44 To 50.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 4280
					results.SubAreaCode = 42801

				Case 51 To 72.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 4250
					results.SubAreaCode = 42501

				Case 73 To 83.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 4290
					results.SubAreaCode = 42901

				Case 84 To 91.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 4350
					results.SubAreaCode = 43501

				Case 92 To 104.99999D
					results.SeismicRegion = 33
					results.GeoAreaCode = 4250
					results.SubAreaCode = 42501

				Case 105 To 113.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 5980
					results.SubAreaCode = 59801

				Case 114 To 138.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 5990
					results.SubAreaCode = 59901

				Case 139 To 140.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 6000
					results.SubAreaCode = 60001

				Case 141 To 150.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 6030
					results.SubAreaCode = 60301

				Case 151 To 164.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 6050
					results.SubAreaCode = 60501

				Case 165 To 171.99999D
					results.SeismicRegion = 38
					results.GeoAreaCode = 6070
					results.SubAreaCode = 60701

				' From 172 eastward the bands differ from the basic table: this one stops at
				' 172.99999, and the next break falls at 176.6 rather than 174.
				Case 172 To 172.99999D
					results.SeismicRegion = 11
					results.GeoAreaCode = 1580
					results.SubAreaCode = 15801

				Case 173 To 176.59999D
					results.SeismicRegion = 11
					results.GeoAreaCode = 1592
					results.SubAreaCode = 15921

				' 176.6D is one 0.00001 step above 176.59999D, so the two bands touch. For Lon
				' 176.7 this table gives region 11, 1602 and 16024, while the basic table gives
				' region 11, 159 and 159.
				Case 176.6D To 178.99999D
					results.SeismicRegion = 11
					results.GeoAreaCode = 1602
					results.SubAreaCode = 16024

				' From 179 up this table repeats its -180 band (region 43, 6880, 68801) instead of
				' region 11, so 180 and -180 give the same result here.
				Case Is >= 179
					results.SeismicRegion = 43
					results.GeoAreaCode = 6880
					results.SubAreaCode = 68801
			End Select
		End If

		' Only the first matching case has written to it.
		Return results
	End Function
End Class
