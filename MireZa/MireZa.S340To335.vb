' Maps a longitude in degrees to a RegionCodes value holding a seismic region number, a geographic
' area code and a sub-area code. It uses one of two hard-coded Select Case tables of longitude
' bands running from -180 eastward, and the first matching band fills all three fields. The newer
' table rounds Lon down to five decimal places before matching and gives three-digit area codes.
' The older table matches Lon unchanged and gives four-digit area codes with five-digit sub-area
' codes. Each call builds and returns a fresh result, and no state is kept between calls.
Option Strict Off
Option Explicit On

Partial Public Class MireZa
	
	''' <summary>
	''' Returns the seismic region and area codes for a longitude in degrees. GLRegions selects the older
	''' coding scheme. SeismicRegion is the same in both schemes for a given range, but some range
	''' boundaries differ between the two tables, so each table must be edited separately.
	''' </summary>
	Private Function S340To335(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
		Dim rsrv As New RegionCodes
		' False selects the newer table, where every band sets GeoAreaCode and SubAreaCode to the
		' same three-digit value.
		If Not GLRegions Then

			' Each range runs from a whole degree up to just below the next one, so a whole-degree
			' boundary always belongs to the range on its east side. For example, -170 maps to
			' region 39 and 15 maps to code 587. Bounds carry five decimal places, so Lon is
			' rounded down to five decimal places before matching; for example, 14.999995 is
			' matched as 14.99999.
			Select Case Math.Floor(Lon * 100000D) / 100000D
				' For negative input the flooring moves away from zero: -170.000005 becomes
				' -170.00001 and lands here in region 12, not region 39.
				Case -180D To -170.00001D
					rsrv.SeismicRegion = 12
					rsrv.GeoAreaCode = 179
					rsrv.SubAreaCode = 179
				Case -170D To -118.00001D
					rsrv.SeismicRegion = 39
					rsrv.GeoAreaCode = 632
					rsrv.SubAreaCode = 632
				Case -118D To -105.00001D
					rsrv.SeismicRegion = 43 '6840 
					rsrv.GeoAreaCode = 684
					rsrv.SubAreaCode = 684
				Case -105D To -94.00001D
					rsrv.SeismicRegion = 43 '6860
					rsrv.GeoAreaCode = 686
					rsrv.SubAreaCode = 686
				Case -94D To -85.00001D
					rsrv.SeismicRegion = 43 '6830 
					rsrv.GeoAreaCode = 683
					rsrv.SubAreaCode = 683
				Case -85D To -77.00001D
					rsrv.SeismicRegion = 43 '6870 
					rsrv.GeoAreaCode = 687
					rsrv.SubAreaCode = 687
				' This band and the next split at -72, while the older table splits the same span
				' at -73. So -72.5 gives 134 here but 1350 there.
				Case -77D To -72.00001D
					rsrv.SeismicRegion = 8 '1340  
					rsrv.GeoAreaCode = 134
					rsrv.SubAreaCode = 134
				Case -72D To -71.00001D
					rsrv.SeismicRegion = 8 '1350  
					rsrv.GeoAreaCode = 135
					rsrv.SubAreaCode = 135
				Case -71D To -69.00001D
					rsrv.SeismicRegion = 8 '1270  
					rsrv.GeoAreaCode = 127
					rsrv.SubAreaCode = 127
				Case -69D To -67.00001D
					rsrv.SeismicRegion = 8 '1390  
					rsrv.GeoAreaCode = 139
					rsrv.SubAreaCode = 139
				Case -67D To -65.00001D
					rsrv.SeismicRegion = 8 '1400  
					rsrv.GeoAreaCode = 140
					rsrv.SubAreaCode = 140
				Case -65D To -62.00001D
					rsrv.SeismicRegion = 8 '1410  
					rsrv.GeoAreaCode = 141
					rsrv.SubAreaCode = 141
				Case -62D To -58.00001D
					rsrv.SeismicRegion = 8 '1330  
					rsrv.GeoAreaCode = 133
					rsrv.SubAreaCode = 133
				Case -58D To -53.00001D
					rsrv.SeismicRegion = 8 '1420  
					rsrv.GeoAreaCode = 142
					rsrv.SubAreaCode = 142
				Case -53D To -52.00001D
					rsrv.SeismicRegion = 35 '5280  
					rsrv.GeoAreaCode = 528
					rsrv.SubAreaCode = 528
				Case -52D To -26.00001D
					rsrv.SeismicRegion = 32 '4090 
					rsrv.GeoAreaCode = 409
					rsrv.SubAreaCode = 409
				Case -26D To -10.00001D
					rsrv.SeismicRegion = 32 '4100  
					rsrv.GeoAreaCode = 410
					rsrv.SubAreaCode = 410
				' Code 409 covers two separate bands, -52 to -26 and -10 to 15, with the 410 band
				' between them.
				Case -10D To 14.99999D
					rsrv.SeismicRegion = 32 '4090 
					rsrv.GeoAreaCode = 409
					rsrv.SubAreaCode = 409
				Case 15D To 16.99999D
					rsrv.SeismicRegion = 37 '5870 
					rsrv.GeoAreaCode = 587
					rsrv.SubAreaCode = 587
				' The bands here break at 17 and 29, while the older table breaks at 17 and 27. So
				' Lon 28 gives 584 here and 5870 there.
				Case 17D To 28.99999D
					rsrv.SeismicRegion = 37 '5840  
					rsrv.GeoAreaCode = 584
					rsrv.SubAreaCode = 584
				Case 29D To 34.99999D
					rsrv.SeismicRegion = 37 '5870  
					rsrv.GeoAreaCode = 587
					rsrv.SubAreaCode = 587
				' Code 428 sits between two 425 bands, from 52 to 58. The older table places it
				' from 49 to 56, so Lon 50 gives 425 here but 4280 there.
				Case 35D To 51.99999D
					rsrv.SeismicRegion = 33 '4250  
					rsrv.GeoAreaCode = 425
					rsrv.SubAreaCode = 425
				Case 52D To 57.99999D
					rsrv.SeismicRegion = 33 '4280  
					rsrv.GeoAreaCode = 428
					rsrv.SubAreaCode = 428
				Case 58D To 73.99999D
					rsrv.SeismicRegion = 33 '4250  
					rsrv.GeoAreaCode = 425
					rsrv.SubAreaCode = 425
				Case 74D To 78.99999D
					rsrv.SeismicRegion = 33 '4290 
					rsrv.GeoAreaCode = 429
					rsrv.SubAreaCode = 429
				Case 79D To 86.99999D
					rsrv.SeismicRegion = 33 '4340 
					rsrv.GeoAreaCode = 434
					rsrv.SubAreaCode = 434
				Case 87D To 104.99999D
					rsrv.SeismicRegion = 33 '4250 
					rsrv.GeoAreaCode = 425
					rsrv.SubAreaCode = 425
				Case 105D To 113.99999D
					rsrv.SeismicRegion = 38 '5890 
					rsrv.GeoAreaCode = 589
					rsrv.SubAreaCode = 589
				Case 114D To 125.99999D
					rsrv.SeismicRegion = 38 '5900 
					rsrv.GeoAreaCode = 590
					rsrv.SubAreaCode = 590
				Case 126D To 132.99999D
					rsrv.SeismicRegion = 38 '5990 
					rsrv.GeoAreaCode = 599
					rsrv.SubAreaCode = 599
				Case 133D To 139.99999D
					rsrv.SeismicRegion = 38 '6000 
					rsrv.GeoAreaCode = 600
					rsrv.SubAreaCode = 600
				Case 140D To 140.99999D
					rsrv.SeismicRegion = 38 '5920 
					rsrv.GeoAreaCode = 592
					rsrv.SubAreaCode = 592
				Case 141D To 149.99999D
					rsrv.SeismicRegion = 38 '6010 
					rsrv.GeoAreaCode = 601
					rsrv.SubAreaCode = 601
				Case 150D To 152.99999D
					rsrv.SeismicRegion = 38 '6030 
					rsrv.GeoAreaCode = 603
					rsrv.SubAreaCode = 603
				Case 153D To 164.99999D
					rsrv.SeismicRegion = 38 '6050 
					rsrv.GeoAreaCode = 605
					rsrv.SubAreaCode = 605
				Case 165D To 172.99999D
					rsrv.SeismicRegion = 38 '6070 
					rsrv.GeoAreaCode = 607
					rsrv.SubAreaCode = 607
				' Region 12 appears near the date line on both sides: 173 to 178 here, and -180 to
				' -170 in the first band.
				Case 173D To 177.99999D
					rsrv.SeismicRegion = 12 '1760  
					rsrv.GeoAreaCode = 176
					rsrv.SubAreaCode = 176
				' This case has no upper bound, so 178 and anything larger, including values past
				' 180, gets code 179, the same code as the band that starts at -180.
				Case Is >= 178D
					rsrv.SeismicRegion = 12
					rsrv.GeoAreaCode = 179
					rsrv.SubAreaCode = 179
			End Select
		Else 'old 335 GLRegions


			' Lon is matched as given, with no rounding. A value with more than five decimal
			' places that lies between one band's upper bound and the next whole degree, such as
			' 14.999995, therefore matches no case here.
			Select Case Lon
				' The older table splits the -180 to -170 span into two areas, 1791 below -174 and
				' 1792 from -174 on, where the newer table has the single code 179.
				Case -180D To -174.00001D
					rsrv.SeismicRegion = 12
					rsrv.GeoAreaCode = 1791
					rsrv.SubAreaCode = 17911
				Case -174D To -170.00001D
					rsrv.SeismicRegion = 12
					rsrv.GeoAreaCode = 1792
					rsrv.SubAreaCode = 17921
				Case -170D To -118.00001D
					rsrv.SeismicRegion = 39
					rsrv.GeoAreaCode = 6320
					rsrv.SubAreaCode = 63201
				' In this table GeoAreaCode equals the four-digit value in the trailing comment,
				' and SubAreaCode is that value with a 1 appended, for example 6840 and 68401.
				Case -118D To -105.00001D
					rsrv.SeismicRegion = 43 '6840 
					rsrv.GeoAreaCode = 6840
					rsrv.SubAreaCode = 68401
				Case -105D To -94.00001D
					rsrv.SeismicRegion = 43 '6860
					rsrv.GeoAreaCode = 6860
					rsrv.SubAreaCode = 68601
				Case -94D To -85.00001D
					rsrv.SeismicRegion = 43 '6830 
					rsrv.GeoAreaCode = 6830
					rsrv.SubAreaCode = 68301
				Case -85D To -77.00001D
					rsrv.SeismicRegion = 43 '6870 
					rsrv.GeoAreaCode = 6870
					rsrv.SubAreaCode = 68701
				Case -77D To -73.00001D
					rsrv.SeismicRegion = 8 '1340  
					rsrv.GeoAreaCode = 1340
					rsrv.SubAreaCode = 13401
				' This band starts at -73, where the newer table's 135 band starts at -72, so
				' -72.5 lands here.
				Case -73D To -71.00001D
					rsrv.SeismicRegion = 8 '1350  
					rsrv.GeoAreaCode = 1350
					rsrv.SubAreaCode = 13501
				Case -71D To -69.00001D
					rsrv.SeismicRegion = 8 '1270  
					rsrv.GeoAreaCode = 1270
					rsrv.SubAreaCode = 12701
				Case -69D To -67.00001D
					rsrv.SeismicRegion = 8 '1390  
					rsrv.GeoAreaCode = 1390
					rsrv.SubAreaCode = 13901
				Case -67D To -65.00001D
					rsrv.SeismicRegion = 8 '1400  
					rsrv.GeoAreaCode = 1400
					rsrv.SubAreaCode = 14001
				Case -65D To -62.00001D
					rsrv.SeismicRegion = 8 '1410  
					rsrv.GeoAreaCode = 1410
					rsrv.SubAreaCode = 14101
				Case -62D To -58.00001D
					rsrv.SeismicRegion = 8 '1330  
					rsrv.GeoAreaCode = 1330
					rsrv.SubAreaCode = 13301
				Case -58D To -53.00001D
					rsrv.SeismicRegion = 8 '1420  
					rsrv.GeoAreaCode = 1420
					rsrv.SubAreaCode = 14201
				Case -53D To -52.00001D
					rsrv.SeismicRegion = 35 '5280  
					rsrv.GeoAreaCode = 5280
					rsrv.SubAreaCode = 52801
				Case -52D To -26.00001D
					rsrv.SeismicRegion = 32 '4090 
					rsrv.GeoAreaCode = 4090
					rsrv.SubAreaCode = 40901
				Case -26D To -10.00001D
					rsrv.SeismicRegion = 32 '4100  
					rsrv.GeoAreaCode = 4100
					rsrv.SubAreaCode = 41001
				Case -10D To 14.99999D
					rsrv.SeismicRegion = 32 '4090 
					rsrv.GeoAreaCode = 4090
					rsrv.SubAreaCode = 40901
				Case 15D To 16.99999D
					rsrv.SeismicRegion = 37 '5870 
					rsrv.GeoAreaCode = 5870
					rsrv.SubAreaCode = 58701
				' This band ends at 27 rather than at the newer table's 29, so values from 27 to
				' 29 get 5870 here.
				Case 17D To 26.99999D
					rsrv.SeismicRegion = 37 '5840  
					rsrv.GeoAreaCode = 5840
					rsrv.SubAreaCode = 58401
				Case 27D To 34.99999D
					rsrv.SeismicRegion = 37 '5870  
					rsrv.GeoAreaCode = 5870
					rsrv.SubAreaCode = 58701
				' Code 4250 appears in three bands, 35 to 49, 56 to 74 and 87 to 105, with other
				' codes in between.
				Case 35D To 48.99999D
					rsrv.SeismicRegion = 33 '4250  
					rsrv.GeoAreaCode = 4250
					rsrv.SubAreaCode = 42501
				' Code 4280 covers 49 to 56 here, against 52 to 58 in the newer table.
				Case 49D To 55.99999D
					rsrv.SeismicRegion = 33 '4280  
					rsrv.GeoAreaCode = 4280
					rsrv.SubAreaCode = 42801
				Case 56D To 73.99999D
					rsrv.SeismicRegion = 33 '4250  
					rsrv.GeoAreaCode = 4250
					rsrv.SubAreaCode = 42501
				Case 74D To 78.99999D
					rsrv.SeismicRegion = 33 '4290 
					rsrv.GeoAreaCode = 4290
					rsrv.SubAreaCode = 42901
				Case 79D To 86.99999D
					rsrv.SeismicRegion = 33 '4340 
					rsrv.GeoAreaCode = 4340
					rsrv.SubAreaCode = 43401
				Case 87D To 104.99999D
					rsrv.SeismicRegion = 33 '4250 
					rsrv.GeoAreaCode = 4250
					rsrv.SubAreaCode = 42501
				Case 105D To 113.99999D
					rsrv.SeismicRegion = 38 '5890 
					rsrv.GeoAreaCode = 5890
					rsrv.SubAreaCode = 58901
				Case 114D To 125.99999D
					rsrv.SeismicRegion = 38 '5900 
					rsrv.GeoAreaCode = 5900
					rsrv.SubAreaCode = 59001
				Case 126D To 132.99999D
					rsrv.SeismicRegion = 38 '5990 
					rsrv.GeoAreaCode = 5990
					rsrv.SubAreaCode = 59901
				Case 133D To 139.99999D
					rsrv.SeismicRegion = 38 '6000 
					rsrv.GeoAreaCode = 6000
					rsrv.SubAreaCode = 60001
				Case 140D To 140.99999D
					rsrv.SeismicRegion = 38 '5920 
					rsrv.GeoAreaCode = 5920
					rsrv.SubAreaCode = 59201
				Case 141D To 149.99999D
					rsrv.SeismicRegion = 38 '6010 
					rsrv.GeoAreaCode = 6010
					rsrv.SubAreaCode = 60101
				Case 150D To 152.99999D
					rsrv.SeismicRegion = 38 '6030 
					rsrv.GeoAreaCode = 6030
					rsrv.SubAreaCode = 60301
				Case 153D To 164.99999D
					rsrv.SeismicRegion = 38 '6050 
					rsrv.GeoAreaCode = 6050
					rsrv.SubAreaCode = 60501
				Case 165D To 172.99999D
					rsrv.SeismicRegion = 38 '6070 
					rsrv.GeoAreaCode = 6070
					rsrv.SubAreaCode = 60701
				Case 173D To 177.99999D
					rsrv.SeismicRegion = 12 '1760  
					rsrv.GeoAreaCode = 1760
					rsrv.SubAreaCode = 17601
				' Like the newer table, this open-ended case wraps back to the codes of the band
				' starting at -180, 1791 and 17911, not to 1792.
				Case Is >= 178D
					rsrv.SeismicRegion = 12
					rsrv.GeoAreaCode = 1791
					rsrv.SubAreaCode = 17911
			End Select
		End If

		' If Lon is below -180 or falls in a gap between ranges, no case matches and rsrv is
		' returned as New RegionCodes created it.
		Return rsrv
	End Function
	
End Class
