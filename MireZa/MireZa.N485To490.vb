Option Strict Off
Option Explicit On

Partial Public Class MireZa

	''' <summary>
	''' Maps a longitude in this latitude band to region, area and sub-area codes; GLRegions picks the
	''' extended scheme. Cases are tried top to bottom with inclusive bounds. Each upper bound stops
	''' 0.00001 below the next lower bound, so a value with up to five decimal places matches
	''' exactly one case.
	''' </summary>
	Private Function N485To490(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

		' Returned unchanged when Lon is below -180 or falls between two case bounds.
		Dim rsrv As New RegionCodes

		' In the standard scheme, the area code and the sub-area code are always equal.
		If Not GLRegions Then
			' Bounds such as -165.00001 carry no D suffix, so they are Double literals, and
			' testing Lon against them converts Lon to Double. The whole-number lower bounds are
			' Integers, so Lon is compared with those as a Decimal.
			Select Case Lon
				' Example: Lon = -170 gives region 1 and area 16. Lon = -165 fails this case
				' because it is above -165.00001, so it lands in the next case with area 17.
				Case -180 To -165.00001 : rsrv.SeismicRegion = 1 : rsrv.GeoAreaCode = 16 : rsrv.SubAreaCode = 16
				Case -165 To -142.00001 : rsrv.SeismicRegion = 1 : rsrv.GeoAreaCode = 17 : rsrv.SubAreaCode = 17
				Case -142 To -132.00001 : rsrv.SeismicRegion = 2 : rsrv.GeoAreaCode = 21 : rsrv.SubAreaCode = 21
				Case -132 To -123.00001 : rsrv.SeismicRegion = 2 : rsrv.GeoAreaCode = 25 : rsrv.SubAreaCode = 25
				Case -123 To -117.00001 : rsrv.SeismicRegion = 2 : rsrv.GeoAreaCode = 29 : rsrv.SubAreaCode = 29
				Case -117 To -116.00001 : rsrv.SeismicRegion = 3 : rsrv.GeoAreaCode = 33 : rsrv.SubAreaCode = 33
				' The region jumps here from 3 to 34. Within region 34 the area codes are not in
				' numeric order (456, 461, 464, then 441), so the size of a code says nothing
				' about where its band lies.
				Case -116 To -104.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 456 : rsrv.SubAreaCode = 456
				Case -104 To -97.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 461 : rsrv.SubAreaCode = 461
				Case -97 To -94.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 464 : rsrv.SubAreaCode = 464
				' This is the widest band in region 34. It covers 15 degrees, from -94 to just
				' under -79, and all of it maps to area 441.
				Case -94 To -79.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 441 : rsrv.SubAreaCode = 441
				Case -79 To -70.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 447 : rsrv.SubAreaCode = 447
				Case -70 To -64.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 448 : rsrv.SubAreaCode = 448
				Case -64 To -59.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 454 : rsrv.SubAreaCode = 454
				Case -59 To -53.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 455 : rsrv.SubAreaCode = 455
				' This one-degree band sits between area 455 and the region 32 cases. For example,
				' -52.5 maps to region 34, area 446.
				Case -53 To -52.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 446 : rsrv.SubAreaCode = 446
				' Region 32 starts here and runs through three cases up to -5.00001. Lon = -5
				' moves on to region 36.
				Case -52 To -34.00001 : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 402 : rsrv.SubAreaCode = 402
				Case -34 To -24.00001 : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 403 : rsrv.SubAreaCode = 403
				' This reuses the codes from the -52 to -34 case. The -34 to -24 case between them
				' maps to 403 instead.
				Case -24 To -5.00001 : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 402 : rsrv.SubAreaCode = 402
				' This band crosses zero, so Lon = 0 gives region 36, area 538. From here on the
				' upper bounds end in .99999 instead of .00001, but they still stop 0.00001 below
				' the next start.
				Case -5 To 7.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 538 : rsrv.SubAreaCode = 538
				Case 8 To 12.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 543 : rsrv.SubAreaCode = 543
				Case 13 To 16.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 546 : rsrv.SubAreaCode = 546
				Case 17 To 20.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 547 : rsrv.SubAreaCode = 547
				' This band is only one degree wide. Lon = 21.5 gives area 549, while 22 already
				' begins region 30.
				Case 21 To 21.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 549 : rsrv.SubAreaCode = 549
				Case 22 To 46.99999 : rsrv.SeismicRegion = 30 : rsrv.GeoAreaCode = 357 : rsrv.SubAreaCode = 357
				Case 47 To 64.99999 : rsrv.SeismicRegion = 29 : rsrv.GeoAreaCode = 336 : rsrv.SubAreaCode = 336
				' Region numbers do not rise from west to east. Here they run 29, then 48, then
				' back to 28 in the next case.
				Case 65 To 74.99999 : rsrv.SeismicRegion = 48 : rsrv.GeoAreaCode = 713 : rsrv.SubAreaCode = 713
				Case 75 To 84.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 329 : rsrv.SubAreaCode = 329
				Case 85 To 86.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 331 : rsrv.SubAreaCode = 331
				Case 87 To 87.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 332 : rsrv.SubAreaCode = 332
				' This is the widest band in the table, 28 degrees from 88 to 115.99999, and all
				' of it maps to one code, 334.
				Case 88 To 115.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 334 : rsrv.SubAreaCode = 334
				Case 116 To 128.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 658 : rsrv.SubAreaCode = 658
				' The area codes fall here, 658 and then 657, while longitude rises.
				Case 129 To 134.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 657 : rsrv.SubAreaCode = 657
				Case 135 To 140.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 661 : rsrv.SubAreaCode = 661
				Case 141 To 143.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 662 : rsrv.SubAreaCode = 662
				Case 144 To 147.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 663 : rsrv.SubAreaCode = 663
				Case 148 To 150.99999 : rsrv.SeismicRegion = 19 : rsrv.GeoAreaCode = 220 : rsrv.SubAreaCode = 220
				Case 151 To 155.99999 : rsrv.SeismicRegion = 19 : rsrv.GeoAreaCode = 221 : rsrv.SubAreaCode = 221
				' This is the last bounded case. A value with six decimals, such as 163.999995,
				' falls between this case and the next, so it matches nothing and rsrv comes back
				' unassigned.
				Case 156 To 163.99999 : rsrv.SeismicRegion = 19 : rsrv.GeoAreaCode = 222 : rsrv.SubAreaCode = 222
				' Everything from 164 upward, including values past 180, gets the same codes as
				' the -180 case. This joins the region across the antimeridian.
				Case Is >= 164 : rsrv.SeismicRegion = 1 : rsrv.GeoAreaCode = 16 : rsrv.SubAreaCode = 16
			End Select
		Else
			' This table has the same longitude ranges and regions as the standard one. The area
			' code is the standard code times 10, and the sub-area code is the standard code times
			' 100 plus 1; for example, 456 becomes 4560 and 45601. A change to a range in one
			' table must be made in both.
			Select Case Lon
				' Example: Lon = -170 gives region 1, area 160 and sub-area 1601. Those are the
				' standard code 16 times 10, and 16 times 100 plus 1.
				Case -180 To -165.00001 : rsrv.SeismicRegion = 1 : rsrv.GeoAreaCode = 160 : rsrv.SubAreaCode = 1601
				Case -165 To -142.00001 : rsrv.SeismicRegion = 1 : rsrv.GeoAreaCode = 170 : rsrv.SubAreaCode = 1701
				Case -142 To -132.00001 : rsrv.SeismicRegion = 2 : rsrv.GeoAreaCode = 210 : rsrv.SubAreaCode = 2101
				Case -132 To -123.00001 : rsrv.SeismicRegion = 2 : rsrv.GeoAreaCode = 250 : rsrv.SubAreaCode = 2501
				Case -123 To -117.00001 : rsrv.SeismicRegion = 2 : rsrv.GeoAreaCode = 290 : rsrv.SubAreaCode = 2901
				Case -117 To -116.00001 : rsrv.SeismicRegion = 3 : rsrv.GeoAreaCode = 330 : rsrv.SubAreaCode = 3301
				Case -116 To -104.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4560 : rsrv.SubAreaCode = 45601
				Case -104 To -97.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4610 : rsrv.SubAreaCode = 46101
				Case -97 To -94.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4640 : rsrv.SubAreaCode = 46401
				Case -94 To -79.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4410 : rsrv.SubAreaCode = 44101
				Case -79 To -70.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4470 : rsrv.SubAreaCode = 44701
				Case -70 To -64.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4480 : rsrv.SubAreaCode = 44801
				Case -64 To -59.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4540 : rsrv.SubAreaCode = 45401
				Case -59 To -53.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4550 : rsrv.SubAreaCode = 45501
				Case -53 To -52.00001 : rsrv.SeismicRegion = 34 : rsrv.GeoAreaCode = 4460 : rsrv.SubAreaCode = 44601
				' As in the standard table, the -24 case further down repeats this pair, 4020 and
				' 40201. The 4030 case lies between them, so one code pair covers two separate
				' longitude spans.
				Case -52 To -34.00001 : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 4020 : rsrv.SubAreaCode = 40201
				Case -34 To -24.00001 : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 4030 : rsrv.SubAreaCode = 40301
				Case -24 To -5.00001 : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 4020 : rsrv.SubAreaCode = 40201
				Case -5 To 7.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 5380 : rsrv.SubAreaCode = 53801
				Case 8 To 12.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 5430 : rsrv.SubAreaCode = 54301
				Case 13 To 16.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 5460 : rsrv.SubAreaCode = 54601
				Case 17 To 20.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 5470 : rsrv.SubAreaCode = 54701
				Case 21 To 21.99999 : rsrv.SeismicRegion = 36 : rsrv.GeoAreaCode = 5490 : rsrv.SubAreaCode = 54901
				Case 22 To 46.99999 : rsrv.SeismicRegion = 30 : rsrv.GeoAreaCode = 3570 : rsrv.SubAreaCode = 35701
				Case 47 To 64.99999 : rsrv.SeismicRegion = 29 : rsrv.GeoAreaCode = 3360 : rsrv.SubAreaCode = 33601
				' This row comes from standard area 713: 7130 and 71301. Region 48 stays the same
				' in both tables.
				Case 65 To 74.99999 : rsrv.SeismicRegion = 48 : rsrv.GeoAreaCode = 7130 : rsrv.SubAreaCode = 71301
				Case 75 To 84.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 3290 : rsrv.SubAreaCode = 32901
				Case 85 To 86.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 3310 : rsrv.SubAreaCode = 33101
				Case 87 To 87.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 3320 : rsrv.SubAreaCode = 33201
				' This row spans 88 to 115.99999 as in the standard table. Standard 334 becomes
				' 3340 and 33401.
				Case 88 To 115.99999 : rsrv.SeismicRegion = 28 : rsrv.GeoAreaCode = 3340 : rsrv.SubAreaCode = 33401
				Case 116 To 128.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 6580 : rsrv.SubAreaCode = 65801
				Case 129 To 134.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 6570 : rsrv.SubAreaCode = 65701
				Case 135 To 140.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 6610 : rsrv.SubAreaCode = 66101
				Case 141 To 143.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 6620 : rsrv.SubAreaCode = 66201
				Case 144 To 147.99999 : rsrv.SeismicRegion = 41 : rsrv.GeoAreaCode = 6630 : rsrv.SubAreaCode = 66301
				Case 148 To 150.99999 : rsrv.SeismicRegion = 19 : rsrv.GeoAreaCode = 2200 : rsrv.SubAreaCode = 22001
				Case 151 To 155.99999 : rsrv.SeismicRegion = 19 : rsrv.GeoAreaCode = 2210 : rsrv.SubAreaCode = 22101
				' The last bounded row is built from standard 222. A value just under 164 with
				' more than five decimals misses every case here as well.
				Case 156 To 163.99999 : rsrv.SeismicRegion = 19 : rsrv.GeoAreaCode = 2220 : rsrv.SubAreaCode = 22201
				' Wraps to the -180 codes, as in the standard table.
				Case Is >= 164 : rsrv.SeismicRegion = 1 : rsrv.GeoAreaCode = 160 : rsrv.SubAreaCode = 1601
			End Select
		End If

		' A new RegionCodes is built on each call, so no result is shared between calls. A hit and
		' a miss both return this same local object; a miss leaves it as New made it.
		Return rsrv

	End Function

End Class
