Partial Public Class MireZa
	''' <summary>
	''' Returns the seismic region, area code and sub-area code for Lon. When GLRegions is True the
	''' extended code scheme is used instead of the short one.
	''' </summary>
	Private Function S255To250(Lon As Decimal, GLRegions As Boolean) As RegionCodes
		' Fields are set only by a matching Case, and the single Return below hands back this one
		' instance.
		Dim Answers As New RegionCodes
		' In the short scheme SubAreaCode always equals GeoAreaCode.
		If Not GLRegions Then
			' Lon is Decimal, so the five-place boundary literals compare exactly, with no binary
			' rounding.
			Select Case Lon
				' Select Case ranges are inclusive at both ends and are tested in order. Each
				' upper bound sits 0.00001 below the next band's whole-degree start, so a whole
				' degree belongs to the band it opens: -176 gives 175, not 171. Below -180 no Case
				' matches, and the new RegionCodes comes back with no field set.
				Case -180D To -176.00001D
					' The first row is hit by -180 itself and by values such as -179.5. Its triple
					' 12, 171, 171 is repeated for Is >= 175, so changing one row without the
					' other breaks the wrap across 180.
					Answers.SeismicRegion = 12
					Answers.GeoAreaCode = 171
					Answers.SubAreaCode = 171
				' Region 12 also covers this band, so it runs from 175 across 180 down to
				' -170.00001. Only the area code tells the two sides apart: -173.25 gives 175 and
				' -179 gives 171.
				Case -176D To -170.00001D
					Answers.SeismicRegion = 12
					Answers.GeoAreaCode = 175
					Answers.SubAreaCode = 175
				' Codes are not unique to one band. 632 also covers -133 to -124.00001, and 409,
				' 584 and 425 each recur further on, so a code can map back to several longitude
				' spans.
				Case -170D To -156.00001D
					' Region 39 is shared by the four bands from -170 up to -124.00001. The region
					' changes only at -124, even though the area code changes three times inside
					' that span.
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 632
					Answers.SubAreaCode = 632
				Case -156D To -145.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 629
					Answers.SubAreaCode = 629
				Case -145D To -133.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 631
					Answers.SubAreaCode = 631
				Case -133D To -124.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 632
					Answers.SubAreaCode = 632
				Case -124D To -115.00001D
					' Region 43 covers three bands from -124 to -77.00001. The widest of them,
					' -102 to -77.00001, is 25 degrees, so -90 and -78 both return 683.
					Answers.SeismicRegion = 43
					Answers.GeoAreaCode = 684
					Answers.SubAreaCode = 684
				Case -115D To -102.00001D
					Answers.SeismicRegion = 43
					Answers.GeoAreaCode = 685
					Answers.SubAreaCode = 685
				Case -102D To -77.00001D
					Answers.SeismicRegion = 43
					Answers.GeoAreaCode = 683
					Answers.SubAreaCode = 683
				Case -77D To -71.00001D
					' Region 8 spans nine bands from -77 to -54.00001. Five of them are one degree
					' wide, for example -70.5 gives 122 and -69.5 gives 123. Their codes do not
					' rise with longitude (127, 130, 129, then 132, 133, 126), so neither a code's
					' size nor its order locates a band.
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 121
					Answers.SubAreaCode = 121
				Case -71D To -70.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 122
					Answers.SubAreaCode = 122
				Case -70D To -69.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 123
					Answers.SubAreaCode = 123
				Case -69D To -68.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 127
					Answers.SubAreaCode = 127
				Case -68D To -67.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 130
					Answers.SubAreaCode = 130
				Case -67D To -63.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 129
					Answers.SubAreaCode = 129
				Case -63D To -62.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 132
					Answers.SubAreaCode = 132
				Case -62D To -58.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 133
					Answers.SubAreaCode = 133
				Case -58D To -54.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 126
					Answers.SubAreaCode = 126
				Case -54D To -47.00001D
					' Region 35 has this single band. Any value from -54 through -47.00001 gives
					' 528, and -47 moves on to region 32.
					Answers.SeismicRegion = 35
					Answers.GeoAreaCode = 528
					Answers.SubAreaCode = 528
				Case -47D To -18.00001D
					' Region 32 holds three bands, with 410 between two runs of 409: -20 gives
					' 409, -10 gives 410, and 0 gives 409 again.
					Answers.SeismicRegion = 32
					Answers.GeoAreaCode = 409
					Answers.SubAreaCode = 409
				Case -18D To -9.00001D
					Answers.SeismicRegion = 32
					Answers.GeoAreaCode = 410
					Answers.SubAreaCode = 410
				Case -9D To 13.99999D
					' This band crosses zero. 13.99999 still returns 409, while 14 opens region 37
					' with 578.
					Answers.SeismicRegion = 32
					Answers.GeoAreaCode = 409
					Answers.SubAreaCode = 409
				Case 14D To 19.99999D
					' Region 37 runs across nine bands from 14 to 47.99999. Between 20 and 32 the
					' code alternates 584, 579, 584, 579, 584: 20.5 gives 584, 22 gives 579, 23.5
					' gives 584, 25 gives 579 and 30 gives 584.
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 578
					Answers.SubAreaCode = 578
				Case 20D To 20.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 584
					Answers.SubAreaCode = 584
				Case 21D To 22.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 579
					Answers.SubAreaCode = 579
				Case 23D To 23.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 584
					Answers.SubAreaCode = 584
				Case 24D To 25.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 579
					Answers.SubAreaCode = 579
				Case 26D To 31.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 584
					Answers.SubAreaCode = 584
				Case 32D To 34.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 581
					Answers.SubAreaCode = 581
				Case 35D To 41.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 582
					Answers.SubAreaCode = 582
				Case 42D To 47.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 583
					Answers.SubAreaCode = 583
				Case 48D To 62.99999D
					' Region 33 covers five bands from 48 to 104.99999. Code 425 appears at both
					' ends, with 428, 741 and 429 between them, so 741 does not follow the
					' numbering of its neighbours.
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 425
					Answers.SubAreaCode = 425
				Case 63D To 66.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 428
					Answers.SubAreaCode = 428
				Case 67D To 69.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 741
					Answers.SubAreaCode = 741
				Case 70D To 75.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 429
					Answers.SubAreaCode = 429
				Case 76D To 104.99999D
					' At 29 degrees this is the widest band in the table; 76, 90 and 104.99999 all
					' give 425.
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 425
					Answers.SubAreaCode = 425
				Case 105D To 111.99999D
					' Region 38 takes the seven bands from 105 to 168.99999, and each band has its
					' own code.
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 589
					Answers.SubAreaCode = 589
				Case 112D To 128.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 590
					Answers.SubAreaCode = 590
				Case 129D To 137.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 591
					Answers.SubAreaCode = 591
				Case 138D To 150.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 594
					Answers.SubAreaCode = 594
				Case 151D To 154.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 604
					Answers.SubAreaCode = 604
				Case 155D To 161.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 605
					Answers.SubAreaCode = 605
				Case 162D To 168.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 597
					Answers.SubAreaCode = 597
				Case 169D To 174.99999D
					' Region 14 has only this band. A value with more than five decimal places
					' that falls between two bands, such as 174.999995, is below 175 and above
					' 174.99999, so no Case matches it and it gets no field set.
					Answers.SeismicRegion = 14
					Answers.GeoAreaCode = 189
					Answers.SubAreaCode = 189
				' This case has no upper bound, so 180 and any larger value land here. Its codes
				' match the -180 band, so 175 through -176.00001 forms one area that wraps across
				' the antimeridian.
				Case Is >= 175D
					Answers.SeismicRegion = 12
					Answers.GeoAreaCode = 171
					Answers.SubAreaCode = 171
			End Select
		Else
			' This table has the same bands and seismic regions as the short scheme; only the
			' codes differ, so a boundary change must be made in both tables. GeoAreaCode is the
			' short code times ten, and SubAreaCode is that times ten plus one: 171 becomes 1710
			' and 17101.
			Select Case Lon
				Case -180D To -176.00001D
					' The extended table is selected in the same way as the short one. For example
					' -178 gives region 12, 1710 and 17101, while -176 gives 1750 and 17501.
					Answers.SeismicRegion = 12
					Answers.GeoAreaCode = 1710
					Answers.SubAreaCode = 17101
				Case -176D To -170.00001D
					Answers.SeismicRegion = 12
					Answers.GeoAreaCode = 1750
					Answers.SubAreaCode = 17501
				Case -170D To -156.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 6320
					Answers.SubAreaCode = 63201
				Case -156D To -145.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 6290
					Answers.SubAreaCode = 62901
				Case -145D To -133.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 6310
					Answers.SubAreaCode = 63101
				Case -133D To -124.00001D
					Answers.SeismicRegion = 39
					Answers.GeoAreaCode = 6320
					Answers.SubAreaCode = 63201
				Case -124D To -115.00001D
					Answers.SeismicRegion = 43
					Answers.GeoAreaCode = 6840
					Answers.SubAreaCode = 68401
				Case -115D To -102.00001D
					Answers.SeismicRegion = 43
					Answers.GeoAreaCode = 6850
					Answers.SubAreaCode = 68501
				Case -102D To -77.00001D
					' Derived from short code 683, so -90 gives 6830 and 68301. The region number
					' stays 43 as in the short table.
					Answers.SeismicRegion = 43
					Answers.GeoAreaCode = 6830
					Answers.SubAreaCode = 68301
				Case -77D To -71.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1210
					Answers.SubAreaCode = 12101
				Case -71D To -70.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1220
					Answers.SubAreaCode = 12201
				Case -70D To -69.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1230
					Answers.SubAreaCode = 12301
				Case -69D To -68.00001D
					Answers.SeismicRegion = 8
					' These rows keep the short table's order 127, 130, 129, which becomes 1270,
					' 1300 and 1290. Sorting them by code would reassign longitudes.
					Answers.GeoAreaCode = 1270
					Answers.SubAreaCode = 12701
				Case -68D To -67.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1300
					Answers.SubAreaCode = 13001
				Case -67D To -63.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1290
					Answers.SubAreaCode = 12901
				Case -63D To -62.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1320
					Answers.SubAreaCode = 13201
				Case -62D To -58.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1330
					Answers.SubAreaCode = 13301
				Case -58D To -54.00001D
					Answers.SeismicRegion = 8
					Answers.GeoAreaCode = 1260
					Answers.SubAreaCode = 12601
				Case -54D To -47.00001D
					Answers.SeismicRegion = 35
					Answers.GeoAreaCode = 5280
					Answers.SubAreaCode = 52801
				Case -47D To -18.00001D
					Answers.SeismicRegion = 32
					Answers.GeoAreaCode = 4090
					Answers.SubAreaCode = 40901
				Case -18D To -9.00001D
					Answers.SeismicRegion = 32
					Answers.GeoAreaCode = 4100
					Answers.SubAreaCode = 41001
				Case -9D To 13.99999D
					' GeoAreaCode 4090 comes from both -47 to -18.00001 and this band, as in the
					' short table. An extended code therefore still does not identify a single
					' longitude range.
					Answers.SeismicRegion = 32
					Answers.GeoAreaCode = 4090
					Answers.SubAreaCode = 40901
				Case 14D To 19.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5780
					Answers.SubAreaCode = 57801
				Case 20D To 20.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5840
					Answers.SubAreaCode = 58401
				Case 21D To 22.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5790
					Answers.SubAreaCode = 57901
				Case 23D To 23.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5840
					Answers.SubAreaCode = 58401
				Case 24D To 25.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5790
					Answers.SubAreaCode = 57901
				Case 26D To 31.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5840
					Answers.SubAreaCode = 58401
				Case 32D To 34.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5810
					Answers.SubAreaCode = 58101
				Case 35D To 41.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5820
					Answers.SubAreaCode = 58201
				Case 42D To 47.99999D
					Answers.SeismicRegion = 37
					Answers.GeoAreaCode = 5830
					Answers.SubAreaCode = 58301
				Case 48D To 62.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 4250
					Answers.SubAreaCode = 42501
				Case 63D To 66.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 4280
					Answers.SubAreaCode = 42801
				Case 67D To 69.99999D
					Answers.SeismicRegion = 33
					' Short code 741 becomes 7410 and 74101, following the same rule even though
					' it stands apart from its neighbours 4280 and 4290.
					Answers.GeoAreaCode = 7410
					Answers.SubAreaCode = 74101
				Case 70D To 75.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 4290
					Answers.SubAreaCode = 42901
				Case 76D To 104.99999D
					Answers.SeismicRegion = 33
					Answers.GeoAreaCode = 4250
					Answers.SubAreaCode = 42501
				Case 105D To 111.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 5890
					Answers.SubAreaCode = 58901
				Case 112D To 128.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 5900
					Answers.SubAreaCode = 59001
				Case 129D To 137.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 5910
					Answers.SubAreaCode = 59101
				Case 138D To 150.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 5940
					Answers.SubAreaCode = 59401
				Case 151D To 154.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 6040
					Answers.SubAreaCode = 60401
				Case 155D To 161.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 6050
					Answers.SubAreaCode = 60501
				Case 162D To 168.99999D
					Answers.SeismicRegion = 38
					Answers.GeoAreaCode = 5970
					Answers.SubAreaCode = 59701
				Case 169D To 174.99999D
					Answers.SeismicRegion = 14
					' Short code 189 becomes 1890 and 18901, and region 14 is unchanged.
					Answers.GeoAreaCode = 1890
					Answers.SubAreaCode = 18901
				' As in the short scheme, this wraps to the codes of the -180 band.
				Case Is >= 175D
					Answers.SeismicRegion = 12
					' These values equal the -180 row's 1710 and 17101, so 179.9 and -179.9 return
					' identical extended codes.
					Answers.GeoAreaCode = 1710
					Answers.SubAreaCode = 17101
			End Select
		End If
		' Only one Case in one branch runs, so all three fields come from the same row. A caller
		' never receives a short GeoAreaCode paired with an extended SubAreaCode, or a region from
		' a different band than its codes.
		Return Answers
	End Function
End Class
