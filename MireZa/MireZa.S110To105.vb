Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class MireZa

	''' <summary>
	''' Returns the region and area codes for the whole-degree longitude band that contains Lon.
	''' Each boundary degree belongs to the band that starts at it, so -176 gets region 12 and 22
	''' gets code 567. When GLRegions is False the two codes are always equal. When it is True they come
	''' from the extended set below.
	''' </summary>
	Private Function S110To105(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
		' Every matching Case sets all three fields, so a matched band never mixes its values with
		' defaults. Only the Case Else paths leave the fields as New RegionCodes made them.
		Dim output As New RegionCodes
        ' Both branches use the same band edges and the same SeismicRegion for each band, and only
        ' the codes differ. An edge or region changed in one table has to be changed in the other
        ' too, or the two schemes will disagree for the same longitude.
        If Not GLRegions Then
            ' Cases are tried from the top and the first match wins. The ranges do not overlap, so
            ' order only matters if an inserted band overlaps an existing one. Each upper end is
            ' written 0.00001 below the start of the next band, as in -176.00001 and 21.99999.
            Select Case Floor(Lon)
                ' The western edge -180 is included here, and anything further west matches no
                ' case.
                Case -180 To -176.00001D
                    ' Select Case compares Floor(Lon), which is a whole Decimal, so an upper end
                    ' of n minus 0.00001 acts like n minus 1. This case takes Floor values -180 to
                    ' -177. For example, -176.4 floors to -177 and lands here with region 13 and
                    ' code 180.
                    output.SeismicRegion = 13
                    output.GeoAreaCode = 180
                    output.SubAreaCode = 180
                Case -176 To -165.00001D
                    ' A Lon of exactly -176 floors to -176 and is caught here, not by the band
                    ' above. -165.5 floors to -166 and still lands here, so this eleven-degree
                    ' band gives region 12 and code 169.
                    output.SeismicRegion = 12
                    output.GeoAreaCode = 169
                    output.SubAreaCode = 169
                Case -165 To -157.00001D
                    ' Region 39 starts here and runs to -120 across five bands with codes 626,
                    ' 620, 632, 630 and 632, so the region value alone cannot tell these
                    ' longitudes apart. -160.2 floors to -161 and gets 626.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 626
                    output.SubAreaCode = 626
                Case -157 To -148.00001D
                    ' -150.3 floors to -151, which is inside -157 to -148.00001, so the result is
                    ' region 39 with code 620. A Lon of exactly -148.0 moves on to the next band.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 620
                    output.SubAreaCode = 620
                Case -148 To -144.00001D
                    ' This band covers Floor values -148 to -145. It shares code 632 with the -134
                    ' to -120 band, and the 630 band lies between them.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 632
                    output.SubAreaCode = 632
                Case -144 To -134.00001D
                    ' -140.7 floors to -141 and gets code 630. Any Lon at or above -134 leaves
                    ' this band and goes back to 632.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 630
                    output.SubAreaCode = 630
                Case -134 To -120.00001D
                    ' This is the last band of region 39. -120.5 floors to -121 and lands here,
                    ' while -120.0 floors to -120 and moves to region 44.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 632
                    output.SubAreaCode = 632
                Case -120 To -115.00001D
                    ' Region 44 covers -120 to -83 with four codes, 693, 694, 698 and 699, each
                    ' used once. -117.2 floors to -118 and gets 693.
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 693
                    output.SubAreaCode = 693
                Case -115 To -104.00001D
                    ' -105.0 floors to -105 and stays here with code 694, while -104.0 floors to
                    ' -104 and goes to code 698.
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 694
                    output.SubAreaCode = 694
                Case -104 To -92.00001D
                    ' This band covers Floor values -104 to -93, so -92.1 floors to -93 and still
                    ' gets 698.
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 698
                    output.SubAreaCode = 698
                Case -92 To -83.00001D
                    ' This is the last band of region 44. A Lon of exactly -83.0 goes to the next
                    ' case and region 8.
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 699
                    output.SubAreaCode = 699
                Case -83 To -79.00001D
                    ' Region 8 spans -83 to -62 in seven narrow bands, the narrowest two whole
                    ' degrees wide. -80.5 floors to -81 and gets 114.
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 114
                    output.SubAreaCode = 114
                Case -79 To -77.00001D
                    ' -78.9 floors to -79 and gets code 115. -77.0 moves on to 116.
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 115
                    output.SubAreaCode = 115
                Case -77 To -73.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 116
                    output.SubAreaCode = 116
                Case -73 To -70.00001D
                    ' Code 112 sits between 116 and 113, so codes in this region do not rise or
                    ' fall in step with longitude.
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 112
                    output.SubAreaCode = 112
                Case -70 To -68.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 113
                    output.SubAreaCode = 113
                Case -68 To -65.00001D
                    ' Code 119 lies between the two 113 bands. -66.5 floors to -67 and gets 119,
                    ' while -69.3 and -63.5 both get 113.
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 119
                    output.SubAreaCode = 119
                Case -65 To -62.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 113
                    output.SubAreaCode = 113
                Case -62 To -35.00001D
                    ' This is the widest band of the western half, Floor values -62 to -36, all
                    ' with region 35 and code 528.
                    output.SeismicRegion = 35
                    output.GeoAreaCode = 528
                    output.SubAreaCode = 528
                Case -35 To -18.00001D
                    ' Region 32 begins here and continues through 12.99999 with codes 409, 408 and
                    ' 409 in that order. -20.4 floors to -21 and gets 409.
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 409
                    output.SubAreaCode = 409
                Case -18 To -9.00001D
                    ' -9.5 floors to -10 and still gets 408. -9.0 floors to -9 and moves to the
                    ' next band, back on 409.
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 408
                    output.SubAreaCode = 408
                ' Code 409 is also used for the -35 to -18 band, so a code does not identify a
                ' single band. 632, 113, 425 and 183 also appear on two bands each, and 180
                ' appears at both ends of the range. This band spans zero, so a longitude of 0
                ' maps here.
                Case -9 To 12.99999D
                    ' Negative fractions floor away from zero, so -0.5 floors to -1. Both -0.5 and
                    ' 0.5 land here with region 32 and code 409.
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 409
                    output.SubAreaCode = 409
                Case 13 To 21.99999D
                    ' Region 37 covers 13 to 50 in six bands with codes 575, 567, 576, 577, 573
                    ' and 574. 13.0 lands here, while 12.99 floors to 12 and stays in the band
                    ' before.
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 575
                    output.SubAreaCode = 575
                Case 22 To 28.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 567
                    output.SubAreaCode = 567
                Case 29 To 32.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 576
                    output.SubAreaCode = 576
                Case 33 To 34.99999D
                    ' Only Floor values 33 and 34 match here. 34.99 floors to 34 and stays, while
                    ' 35.0 moves to 573.
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 577
                    output.SubAreaCode = 577
                Case 35 To 40.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 573
                    output.SubAreaCode = 573
                Case 41 To 50.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 574
                    output.SubAreaCode = 574
                Case 51 To 64.99999D
                    ' Region 33 has three bands with codes 425, 429 and 425, so the 429 band at 65
                    ' to 71 splits code 425 in two. 60.0 and 80.0 both return 425, and 68.0
                    ' returns 429.
                    output.SeismicRegion = 33
                    output.GeoAreaCode = 425
                    output.SubAreaCode = 425
                Case 65 To 71.99999D
                    output.SeismicRegion = 33
                    output.GeoAreaCode = 429
                    output.SubAreaCode = 429
                Case 72 To 97.99999D
                    output.SeismicRegion = 33
                    output.GeoAreaCode = 425
                    output.SubAreaCode = 425
                Case 98 To 104.99999D
                    ' Region 24 runs from 98 to 131 in eight bands, each with its own code. 100.5
                    ' floors to 100 and gets 273.
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 273
                    output.SubAreaCode = 273
                Case 105 To 113.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 282
                    output.SubAreaCode = 282
                Case 114 To 115.99999D
                    ' Lon 114.x and 115.x floor to the only two values this band accepts and get
                    ' code 284. 116.0 moves to 291.
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 284
                    output.SubAreaCode = 284
                Case 116 To 118.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 291
                    output.SubAreaCode = 291
                Case 119 To 120.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 287
                    output.SubAreaCode = 287
                Case 121 To 122.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 288
                    output.SubAreaCode = 288
                Case 123 To 124.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 289
                    output.SubAreaCode = 289
                Case 125 To 131.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 290
                    output.SubAreaCode = 290
                Case 132 To 140.99999D
                    ' Region 16 is split by region 38 at 141 to 146, so one region value covers
                    ' two separate ranges. 135.2 floors to 135 and gets 208.
                    output.SeismicRegion = 16
                    output.GeoAreaCode = 208
                    output.SubAreaCode = 208
                Case 141 To 143.99999D
                    ' 142.9 floors to 142 and gets region 38 with code 594. 144.0 moves to 595.
                    output.SeismicRegion = 38
                    output.GeoAreaCode = 594
                    output.SubAreaCode = 594
                Case 144 To 146.99999D
                    output.SeismicRegion = 38
                    output.GeoAreaCode = 595
                    output.SubAreaCode = 595
                Case 147 To 150.99999D
                    ' This returns to region 16 but with code 207 rather than 208, so the region
                    ' repeats while the code does not.
                    output.SeismicRegion = 16
                    output.GeoAreaCode = 207
                    output.SubAreaCode = 207
                Case 151 To 155.99999D
                    ' Region 15 covers 151 to 163 with codes 194, 195 and 193. 153.3 floors to 153
                    ' and gets 194.
                    output.SeismicRegion = 15
                    output.GeoAreaCode = 194
                    output.SubAreaCode = 194
                Case 156 To 157.99999D
                    output.SeismicRegion = 15
                    output.GeoAreaCode = 195
                    output.SubAreaCode = 195
                Case 158 To 163.99999D
                    output.SeismicRegion = 15
                    output.GeoAreaCode = 193
                    output.SubAreaCode = 193
                Case 164 To 164.99999D
                    ' Only a Floor value of exactly 164 matches here, so Lon from 164.0 up to just
                    ' under 165 gets region 14 and code 183.
                    output.SeismicRegion = 14
                    output.GeoAreaCode = 183
                    output.SubAreaCode = 183
                Case 165 To 167.99999D
                    output.SeismicRegion = 14
                    output.GeoAreaCode = 184
                    output.SubAreaCode = 184
                Case 168 To 172.99999D
                    ' 170.6 floors to 170 and gets 183, the same as 164.x. Floor values 165 to 167
                    ' between them get 184.
                    output.SeismicRegion = 14
                    output.GeoAreaCode = 183
                    output.SubAreaCode = 183
                ' This case is open-ended, so every value from 173 upward, including values past
                ' 180, gets the same region and code as the -180 to -176 band. This joins the two
                ' ends across the 180 meridian. There is no matching open case at the lower end.
                Case Is >= 173
                    ' 179.5 floors to 179 and lands here. -180.2 floors to -181 and reaches Case
                    ' Else, even though it lies just past the same meridian.
                    output.SeismicRegion = 13
                    output.GeoAreaCode = 180
                    output.SubAreaCode = 180
                ' Reached only for Lon below -180, and the output keeps the values it was
                ' constructed with.
                Case Else
                    ' no other
            End Select
        Else
            ' The extended codes follow a fixed pattern from the first table. GeoAreaCode is the
            ' base code times 10, and SubAreaCode is the base code times 100 plus 1. For base 626
            ' that gives 6260 and 62601. A new band added here should keep that pattern and match
            ' the base code used in the first table.
            Select Case Floor(Lon)
                Case -180 To -176.00001D
                    ' The extended table uses the same Floor values. -176.4 floors to -177 here
                    ' too and returns region 13 with 1800 and 18001, where the first table gave
                    ' 180 and 180.
                    output.SeismicRegion = 13
                    output.GeoAreaCode = 1800
                    output.SubAreaCode = 18001
                Case -176 To -165.00001D
                    ' Base code 169 becomes 1690 (169 times 10) and 16901 (169 times 100 plus 1).
                    ' SeismicRegion keeps its first-table value of 12.
                    output.SeismicRegion = 12
                    output.GeoAreaCode = 1690
                    output.SubAreaCode = 16901
                Case -165 To -157.00001D
                    ' -160.2 floors to -161 and gives 6260 and 62601. SeismicRegion stays 39,
                    ' because only the two codes are scaled.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 6260
                    output.SubAreaCode = 62601
                Case -157 To -148.00001D
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 6200
                    output.SubAreaCode = 62001
                Case -148 To -144.00001D
                    ' Both 632 bands of the first table become 6320 and 63201 here, so the
                    ' duplicate codes carry over into the extended form.
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 6320
                    output.SubAreaCode = 63201
                Case -144 To -134.00001D
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 6300
                    output.SubAreaCode = 63001
                Case -134 To -120.00001D
                    output.SeismicRegion = 39
                    output.GeoAreaCode = 6320
                    output.SubAreaCode = 63201
                Case -120 To -115.00001D
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 6930
                    output.SubAreaCode = 69301
                Case -115 To -104.00001D
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 6940
                    output.SubAreaCode = 69401
                Case -104 To -92.00001D
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 6980
                    output.SubAreaCode = 69801
                Case -92 To -83.00001D
                    output.SeismicRegion = 44
                    output.GeoAreaCode = 6990
                    output.SubAreaCode = 69901
                Case -83 To -79.00001D
                    ' For base 114, 114 times 10 gives 1140 and 114 times 100 plus 1 gives 11401,
                    ' which are the values set here.
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1140
                    output.SubAreaCode = 11401
                Case -79 To -77.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1150
                    output.SubAreaCode = 11501
                Case -77 To -73.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1160
                    output.SubAreaCode = 11601
                Case -73 To -70.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1120
                    output.SubAreaCode = 11201
                Case -70 To -68.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1130
                    output.SubAreaCode = 11301
                Case -68 To -65.00001D
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1190
                    output.SubAreaCode = 11901
                Case -65 To -62.00001D
                    ' -63.5 floors to -64 and gives 1130 and 11301. This is the same pair as the
                    ' -70 to -68 band, since both come from base 113.
                    output.SeismicRegion = 8
                    output.GeoAreaCode = 1130
                    output.SubAreaCode = 11301
                Case -62 To -35.00001D
                    output.SeismicRegion = 35
                    output.GeoAreaCode = 5280
                    output.SubAreaCode = 52801
                Case -35 To -18.00001D
                    ' -20.4 floors to -21 and gives 4090 and 40901. A Lon of 0, in the band
                    ' further down, gets the same pair.
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 4090
                    output.SubAreaCode = 40901
                Case -18 To -9.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 4080
                    output.SubAreaCode = 40801
                Case -9 To 12.99999D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 4090
                    output.SubAreaCode = 40901
                Case 13 To 21.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 5750
                    output.SubAreaCode = 57501
                Case 22 To 28.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 5670
                    output.SubAreaCode = 56701
                Case 29 To 32.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 5760
                    output.SubAreaCode = 57601
                Case 33 To 34.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 5770
                    output.SubAreaCode = 57701
                Case 35 To 40.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 5730
                    output.SubAreaCode = 57301
                Case 41 To 50.99999D
                    output.SeismicRegion = 37
                    output.GeoAreaCode = 5740
                    output.SubAreaCode = 57401
                Case 51 To 64.99999D
                    ' 60.0 and 80.0 both give 4250 and 42501, while 68.0 gives 4290 and 42901.
                    output.SeismicRegion = 33
                    output.GeoAreaCode = 4250
                    output.SubAreaCode = 42501
                Case 65 To 71.99999D
                    output.SeismicRegion = 33
                    output.GeoAreaCode = 4290
                    output.SubAreaCode = 42901
                Case 72 To 97.99999D
                    output.SeismicRegion = 33
                    output.GeoAreaCode = 4250
                    output.SubAreaCode = 42501
                Case 98 To 104.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2730
                    output.SubAreaCode = 27301
                Case 105 To 113.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2820
                    output.SubAreaCode = 28201
                Case 114 To 115.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2840
                    output.SubAreaCode = 28401
                Case 116 To 118.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2910
                    output.SubAreaCode = 29101
                Case 119 To 120.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2870
                    output.SubAreaCode = 28701
                Case 121 To 122.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2880
                    output.SubAreaCode = 28801
                Case 123 To 124.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2890
                    output.SubAreaCode = 28901
                Case 125 To 131.99999D
                    output.SeismicRegion = 24
                    output.GeoAreaCode = 2900
                    output.SubAreaCode = 29001
                Case 132 To 140.99999D
                    ' Region 16 here keeps extended code 2080 apart from 2070 at 147 to 150, the
                    ' same split as 208 and 207 in the first table.
                    output.SeismicRegion = 16
                    output.GeoAreaCode = 2080
                    output.SubAreaCode = 20801
                Case 141 To 143.99999D
                    output.SeismicRegion = 38
                    output.GeoAreaCode = 5940
                    output.SubAreaCode = 59401
                Case 144 To 146.99999D
                    output.SeismicRegion = 38
                    output.GeoAreaCode = 5950
                    output.SubAreaCode = 59501
                Case 147 To 150.99999D
                    output.SeismicRegion = 16
                    output.GeoAreaCode = 2070
                    output.SubAreaCode = 20701
                Case 151 To 155.99999D
                    output.SeismicRegion = 15
                    output.GeoAreaCode = 1940
                    output.SubAreaCode = 19401
                Case 156 To 157.99999D
                    output.SeismicRegion = 15
                    output.GeoAreaCode = 1950
                    output.SubAreaCode = 19501
                Case 158 To 163.99999D
                    output.SeismicRegion = 15
                    output.GeoAreaCode = 1930
                    output.SubAreaCode = 19301
                Case 164 To 164.99999D
                    ' The one-degree band at Floor 164 and the band from 168 to 172 both give 1830
                    ' and 18301.
                    output.SeismicRegion = 14
                    output.GeoAreaCode = 1830
                    output.SubAreaCode = 18301
                Case 165 To 167.99999D
                    output.SeismicRegion = 14
                    output.GeoAreaCode = 1840
                    output.SubAreaCode = 18401
                Case 168 To 172.99999D
                    output.SeismicRegion = 14
                    output.GeoAreaCode = 1830
                    output.SubAreaCode = 18301
                ' Same open-ended wrap across the 180 meridian as in the first table, giving the
                ' extended form of code 180.
                Case Is >= 173
                    ' 173.0 and 181.2 both return 1800 and 18001, the same as Floor values -180 to
                    ' -177.
                    output.SeismicRegion = 13
                    output.GeoAreaCode = 1800
                    output.SubAreaCode = 18001
                ' As in the first table, only Lon below -180 gets here.
                Case Else
                    ' no other
            End Select
        End If
		' Both branches return this same output object and raise no error. A caller gets filled
		' fields on any match, and for Lon below -180 gets the values New RegionCodes gave.
		Return output
	End Function
End Class
