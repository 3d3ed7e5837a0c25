' Seven private MireZa functions each turn a longitude in decimal degrees into a new RegionCodes
' holding a seismic region, a geographic area code and a sub-area code. Each floors the longitude
' to five decimal places, then tests an ordered Select Case of ranges that each end 0.00001 below
' the next range's lower bound. GLRegions only picks between two parallel tables with the same
' ranges and SeismicRegion values. The extended table writes each three-digit area code times ten
' as GeoAreaCode and times one hundred plus one as SubAreaCode, so 634 becomes 6340 and 63401. The
' functions share no state and can be called in any order.
Option Strict Off
Imports System.Math

Partial Public Class MireZa

	''' <summary>
	''' Maps a longitude in decimal degrees to seismic and geographic area codes, with GLRegions choosing
	''' the extended form. Each call builds and returns its own new RegionCodes.
	''' </summary>
	Private Function N830To835(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		' A longitude below -180 matches no case below, so this object comes back with whatever
		' values New RegionCodes gives its fields.
		Dim RSRV As New RegionCodes
		' Flooring to five decimal places keeps a value from landing between an upper bound and
		' the next lower bound.
		Lon = Floor(Lon * 100000D) / 100000D

		' The short form sets GeoAreaCode and SubAreaCode to the same three-digit value in every
		' case.
		If Not GLRegions Then
			Select Case Lon
				' Floor rounds toward negative infinity, so -80.000005 becomes -8000000.5, then
				' -8000001, then -80.00001, and lands in this case. Exactly -80 goes to the next
				' case.
				Case -180D To -80.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				' This band and the matching one in N835To840 are the only places that set
				' SeismicRegion to 42. Every other case in these functions uses 40.
				Case -80D To -60.00001D
					RSRV.SeismicRegion = 42
					RSRV.GeoAreaCode = 678
					RSRV.SubAreaCode = 678
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 635
					RSRV.SubAreaCode = 635
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				' Worked example: 134.999996 floors to 134.99999 and gets 651, while 135 gets 633.
				Case 70D To 134.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 135D To 154.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				' Is >= 155 has no upper limit, so longitudes past 180 also return 634. Together
				' with the first case, this gives code 634 on both sides of the 180 line.
				Case Is >= 155D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			' This table must keep the same bounds as the short table above. If only one table is
			' edited, the two forms will disagree for the same longitude.
			Select Case Lon
				Case -180D To -80.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -80D To -60.00001D
					RSRV.SeismicRegion = 42
					RSRV.GeoAreaCode = 6780
					RSRV.SubAreaCode = 67801
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6350
					RSRV.SubAreaCode = 63501
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 134.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 135D To 154.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 155D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		' No branch throws. A longitude that matched no case still reaches this return.
		Return RSRV
	End Function
  
	''' <summary>
	''' Same inputs as N830To835. As written, its ranges and values match that function case for
	''' case, so both return equal codes for every longitude.
	''' </summary>
	Private Function N835To840(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		Dim RSRV As New RegionCodes
		' The multiply happens before flooring. A longitude beyond about 7.9e23 in magnitude
		' therefore overflows Decimal and throws OverflowException before any case is tested.
		Lon = Floor(Lon * 100000D) / 100000D

		If Not GLRegions Then
			Select Case Lon
				Case -180D To -80.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				Case -80D To -60.00001D
					RSRV.SeismicRegion = 42
					RSRV.GeoAreaCode = 678
					RSRV.SubAreaCode = 678
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 635
					RSRV.SubAreaCode = 635
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				Case 70D To 134.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 135D To 154.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				Case Is >= 155D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			Select Case Lon
				Case -180D To -80.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -80D To -60.00001D
					RSRV.SeismicRegion = 42
					RSRV.GeoAreaCode = 6780
					RSRV.SubAreaCode = 67801
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6350
					RSRV.SubAreaCode = 63501
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 134.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 135D To 154.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 155D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		Return RSRV
	End Function
  
	''' <summary>
	''' This table differs from the two above in three places. One 634 band runs from -180 up to
	''' -60.00001, the 651 band ends at 129.99999, and the 633 band covers 130 to 159.99999, leaving
	''' 634 from 160 up.
	''' </summary>
	Private Function N840To845(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		Dim RSRV As New RegionCodes
		Lon = Floor(Lon * 100000D) / 100000D

		If Not GLRegions Then
			Select Case Lon
				' Example: Lon = -70 gives 634 here (6340 and 63401 with GLRegions), where
				' N830To835 gives 678 with SeismicRegion 42.
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 635
					RSRV.SubAreaCode = 635
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				Case 70D To 129.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 130D To 159.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				' The open-ended last case returns the same 634 code as the first case, so both
				' ends of the longitude range share it.
				Case Is >= 160D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			' The ranges match the short table above. Only the two area codes take their extended
			' form.
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6350
					RSRV.SubAreaCode = 63501
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 129.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 130D To 159.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 160D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		Return RSRV
	End Function
  
	''' <summary>
	''' Its table matches N840To845 case for case, so both return equal codes for any longitude.
	''' </summary>
	Private Function N845To850(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		Dim RSRV As New RegionCodes
		Lon = Floor(Lon * 100000D) / 100000D

		If Not GLRegions Then
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 635
					RSRV.SubAreaCode = 635
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				Case 70D To 129.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 130D To 159.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				' Everything at or above 160, including values past 180, falls here.
				Case Is >= 160D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6350
					RSRV.SubAreaCode = 63501
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 129.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 130D To 159.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 160D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		Return RSRV
	End Function
  
	''' <summary>
	''' Compared with N840To845, the -60 to -10.00001 band gives 633 instead of 635. The 651 band
	''' shrinks to 70 through 119.99999, the 633 band widens to 120 through 169.99999, and 634
	''' starts at 170.
	''' </summary>
	Private Function N850To855(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		Dim RSRV As New RegionCodes
		Lon = Floor(Lon * 100000D) / 100000D

		If Not GLRegions Then
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				' Code 633 comes from two separate ranges here, this one and 120 to 169.99999. The
				' returned codes alone do not show which range matched.
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				' Example: Lon = 125 gives 651 in N840To845 but 633 here, because this band now
				' ends at 119.99999.
				Case 70D To 119.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 120D To 169.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				Case Is >= 170D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			' The extended table repeats the short table's bounds, including the two separate
			' 6330/63301 ranges.
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 119.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 120D To 169.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 170D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		Return RSRV
	End Function
  
	''' <summary>
	''' Its table matches N850To855 case for case, so both return equal codes for any longitude.
	''' </summary>
	Private Function N855To860(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		Dim RSRV As New RegionCodes
		Lon = Floor(Lon * 100000D) / 100000D

		If Not GLRegions Then
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				Case 70D To 119.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 120D To 169.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				' Like the other functions, this case has no upper bound, and longitudes below
				' -180 still match nothing.
				Case Is >= 170D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			Select Case Lon
				Case -180D To -60.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -60D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 119.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 120D To 169.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 170D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		Return RSRV
	End Function
  
	''' <summary>
	''' Same table as N850To855, except the boundary between the western 634 band and the 633 band
	''' is at -75 instead of -60.
	''' </summary>
	Private Function N860To865(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		Dim RSRV As New RegionCodes
		Lon = Floor(Lon * 100000D) / 100000D

		If Not GLRegions Then
			Select Case Lon
				Case -180D To -75.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
				' Example: Lon = -70 gives 633 here but 634 in N850To855, since -70 now falls
				' inside -75 to -10.00001.
				Case -75D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 641
					RSRV.SubAreaCode = 641
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 644
					RSRV.SubAreaCode = 644
				Case 70D To 119.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 651
					RSRV.SubAreaCode = 651
				Case 120D To 169.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 633
					RSRV.SubAreaCode = 633
				Case Is >= 170D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 634
					RSRV.SubAreaCode = 634
			End Select
		Else
			Select Case Lon
				' The -75 boundary must match the short table above, or GLRegions would change
				' which band a longitude such as -70 falls into.
				Case -180D To -75.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
				Case -75D To -10.00001D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case -10D To 34.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6410
					RSRV.SubAreaCode = 64101
				Case 35D To 69.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6440
					RSRV.SubAreaCode = 64401
				Case 70D To 119.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6510
					RSRV.SubAreaCode = 65101
				Case 120D To 169.99999D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6330
					RSRV.SubAreaCode = 63301
				Case Is >= 170D
					RSRV.SeismicRegion = 40
					RSRV.GeoAreaCode = 6340
					RSRV.SubAreaCode = 63401
			End Select
		End If

		' The caller receives a fresh RegionCodes from each call. Changing it does not affect
		' later calls.
		Return RSRV
	End Function
  
End Class
