' Converts a longitude in degrees into a RegionCodes value holding a seismic region number, an
' area code and a sub-area code, using a fixed table of longitude bands. The value is first
' floored to five decimals and then matched against consecutive bands, each closed at both ends,
' whose upper edge sits 0.00001 below the next band's start. Because of this, every floored value
' from -180 upward meets exactly one case. The format flag chooses one of two parallel Select
' blocks, which share band edges and seismic regions and differ only in how the area codes are
' written. Nothing is kept between calls, and only fields of the object created inside the call
' are written.
Option Strict Off
Option Explicit On

Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region plus area and sub-area codes. The GLRegions flag
    ''' only picks the code format; both branches use the same longitude bands and the same seismic
    ''' regions. Any band edit must be made in both Select blocks, or the two formats will disagree
    ''' for the same location.
    ''' </summary>
    Private Function S025To020(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new object is made on each call, so a lookup never carries values over from an earlier
        ' one, and a caller can keep or change the result without affecting later calls.
        Dim defaultRSRV As New RegionCodes
        ' Round down to five decimals so every value lands in the band that contains it.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' With False, the area code and the sub-area code are the same short number. With True,
        ' the longer form of that same number is written instead.
        If GLRegions = False Then
            ' Bands run from west to east and none overlaps, so the order of cases changes nothing
            ' for a floored value. A value above 180 is not rejected and is caught by the final
            ' open-ended case.
            Select Case Lon
                ' Lower edges are inclusive whole degrees and upper edges stop one step short of
                ' the next band. So -180 is the lowest value accepted, and exactly -176 falls into
                ' the next band, not this one.
                Case -180 To -176.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 632
                    defaultRSRV.SubAreaCode = 632
                Case -176 To -168.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 624
                    defaultRSRV.SubAreaCode = 624
                ' Area 632 is given to four bands that are not adjacent: this one, the first band,
                ' -153 to -120.00001 and 164 to 170.99999. An area code therefore does not mark
                ' one unbroken span of longitude.
                Case -168 To -165.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 632
                    defaultRSRV.SubAreaCode = 632
                Case -165 To -153.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 620
                    defaultRSRV.SubAreaCode = 620
                Case -153 To -120.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 632
                    defaultRSRV.SubAreaCode = 632
                ' Region 39 gives way to 44 at exactly -120. For example, -120.000004 floors to
                ' -120.00001, so it still matches the previous band and gets region 39.
                Case -120 To -109.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 693
                    defaultRSRV.SubAreaCode = 693
                Case -109 To -100.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 694
                    defaultRSRV.SubAreaCode = 694
                Case -100 To -96.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 698
                    defaultRSRV.SubAreaCode = 698
                Case -96 To -86.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 696
                    defaultRSRV.SubAreaCode = 696
                ' Region 8 covers seven narrow bands from -86 up to -62.00001, and each of them
                ' has its own area code.
                Case -86 To -82.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 104
                    defaultRSRV.SubAreaCode = 104
                Case -82 To -79.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 105
                    defaultRSRV.SubAreaCode = 105
                Case -79 To -78.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 107
                    defaultRSRV.SubAreaCode = 107
                Case -78 To -75.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 110
                    defaultRSRV.SubAreaCode = 110
                Case -75 To -71.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 111
                    defaultRSRV.SubAreaCode = 111
                ' This band is only one degree wide, from -71 through -70.00001; a value such as
                ' -70.5 lands here and gets area 103.
                Case -71 To -70.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 103
                    defaultRSRV.SubAreaCode = 103
                Case -70 To -62.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 113
                    defaultRSRV.SubAreaCode = 113
                Case -62 To -38.00001D
                    defaultRSRV.SeismicRegion = 35
                    defaultRSRV.GeoAreaCode = 528
                    defaultRSRV.SubAreaCode = 528
                ' Area 409 is also given to the band from -9 to 8.99999. The 406 and 407 bands sit
                ' between the two.
                Case -38 To -20.00001D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 409
                    defaultRSRV.SubAreaCode = 409
                Case -20 To -18.00001D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 406
                    defaultRSRV.SubAreaCode = 406
                Case -18 To -9.00001D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 407
                    defaultRSRV.SubAreaCode = 407
                ' This is the only band that spans zero. Zero itself and tiny negatives land here:
                ' -0.000004 floors to -0.00001, which is still above -9.
                Case -9 To 8.99999D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 409
                    defaultRSRV.SubAreaCode = 409
                ' From here on the upper edges end in .99999 instead of .00001 because the values
                ' are positive. The rule is the same: each band stops one step below the next
                ' band's start.
                Case 9 To 11.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 565
                    defaultRSRV.SubAreaCode = 565
                Case 12 To 15.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 566
                    defaultRSRV.SubAreaCode = 566
                Case 16 To 27.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 567
                    defaultRSRV.SubAreaCode = 567
                Case 28 To 30.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 572
                    defaultRSRV.SubAreaCode = 572
                Case 31 To 34.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 569
                    defaultRSRV.SubAreaCode = 569
                Case 35 To 36.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 573
                    defaultRSRV.SubAreaCode = 573
                Case 37 To 40.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 570
                    defaultRSRV.SubAreaCode = 570
                Case 41 To 42.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 574
                    defaultRSRV.SubAreaCode = 574
                ' Area 425 covers 43 to 66.99999 and again 78 to 91.99999, with areas 421 and 422
                ' in between.
                Case 43 To 66.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 425
                    defaultRSRV.SubAreaCode = 425
                Case 67 To 69.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 421
                    defaultRSRV.SubAreaCode = 421
                Case 70 To 77.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 422
                    defaultRSRV.SubAreaCode = 422
                Case 78 To 91.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 425
                    defaultRSRV.SubAreaCode = 425
                Case 92 To 98.99999D
                    defaultRSRV.SeismicRegion = 24
                    defaultRSRV.GeoAreaCode = 273
                    defaultRSRV.SubAreaCode = 273
                Case 99 To 106.99999D
                    defaultRSRV.SeismicRegion = 24
                    defaultRSRV.GeoAreaCode = 274
                    defaultRSRV.SubAreaCode = 274
                Case 107 To 108.99999D
                    defaultRSRV.SeismicRegion = 24
                    defaultRSRV.GeoAreaCode = 275
                    defaultRSRV.SubAreaCode = 275
                Case 109 To 117.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 261
                    defaultRSRV.SubAreaCode = 261
                Case 118 To 123.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 268
                    defaultRSRV.SubAreaCode = 268
                Case 124 To 128.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 270
                    defaultRSRV.SubAreaCode = 270
                Case 129 To 130.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 272
                    defaultRSRV.SubAreaCode = 272
                ' Region 16 runs from 131 to 148.99999 across six bands. Their area codes do not
                ' rise with longitude, so a code cannot be found from a band's position.
                Case 131 To 136.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 196
                    defaultRSRV.SubAreaCode = 196
                Case 137 To 138.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 201
                    defaultRSRV.SubAreaCode = 201
                Case 139 To 140.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 197
                    defaultRSRV.SubAreaCode = 197
                Case 141 To 142.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 200
                    defaultRSRV.SubAreaCode = 200
                Case 143 To 144.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 198
                    defaultRSRV.SubAreaCode = 198
                Case 145 To 148.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 199
                    defaultRSRV.SubAreaCode = 199
                Case 149 To 153.99999D
                    defaultRSRV.SeismicRegion = 15
                    defaultRSRV.GeoAreaCode = 190
                    defaultRSRV.SubAreaCode = 190
                Case 154 To 163.99999D
                    defaultRSRV.SeismicRegion = 15
                    defaultRSRV.GeoAreaCode = 191
                    defaultRSRV.SubAreaCode = 191
                ' Past 164 the table returns to region 39 and area 632, the same pair used for the
                ' western band starting at -180.
                Case 164 To 170.99999D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 632
                    defaultRSRV.SubAreaCode = 632
                ' This case has no upper edge. Every floored value of 171 or more gets area 618,
                ' including values beyond 180, which are not wrapped first.
                Case Is >= 171
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 618
                    defaultRSRV.SubAreaCode = 618
            End Select
        Else
            ' The bands here are the same as above. For each one, the long area code is the short
            ' code times ten, and the sub-area code is the short code times one hundred plus one:
            ' short 632 gives 6320 and 63201.
            Select Case Lon
                ' Exactly -180 matches here, giving 39, 6320 and 63201; a longitude of 180 instead
                ' falls to the last case and gets 6180.
                Case -180 To -176.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6320
                    defaultRSRV.SubAreaCode = 63201
                Case -176 To -168.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6240
                    defaultRSRV.SubAreaCode = 62401
                Case -168 To -165.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6320
                    defaultRSRV.SubAreaCode = 63201
                Case -165 To -153.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6200
                    defaultRSRV.SubAreaCode = 62001
                Case -153 To -120.00001D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6320
                    defaultRSRV.SubAreaCode = 63201
                ' As in the short format, region 44 begins at exactly -120, and values just below
                ' it floor into the region 39 band above.
                Case -120 To -109.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 6930
                    defaultRSRV.SubAreaCode = 69301
                Case -109 To -100.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 6940
                    defaultRSRV.SubAreaCode = 69401
                Case -100 To -96.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 6980
                    defaultRSRV.SubAreaCode = 69801
                Case -96 To -86.00001D
                    defaultRSRV.SeismicRegion = 44
                    defaultRSRV.GeoAreaCode = 6960
                    defaultRSRV.SubAreaCode = 69601
                Case -86 To -82.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1040
                    defaultRSRV.SubAreaCode = 10401
                Case -82 To -79.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1050
                    defaultRSRV.SubAreaCode = 10501
                Case -79 To -78.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1070
                    defaultRSRV.SubAreaCode = 10701
                Case -78 To -75.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1100
                    defaultRSRV.SubAreaCode = 11001
                Case -75 To -71.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1110
                    defaultRSRV.SubAreaCode = 11101
                Case -71 To -70.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1030
                    defaultRSRV.SubAreaCode = 10301
                Case -70 To -62.00001D
                    defaultRSRV.SeismicRegion = 8
                    defaultRSRV.GeoAreaCode = 1130
                    defaultRSRV.SubAreaCode = 11301
                ' This is the only band with region 35; a longitude of -50 gives 35, 5280 and
                ' 52801.
                Case -62 To -38.00001D
                    defaultRSRV.SeismicRegion = 35
                    defaultRSRV.GeoAreaCode = 5280
                    defaultRSRV.SubAreaCode = 52801
                Case -38 To -20.00001D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 4090
                    defaultRSRV.SubAreaCode = 40901
                Case -20 To -18.00001D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 4060
                    defaultRSRV.SubAreaCode = 40601
                Case -18 To -9.00001D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 4070
                    defaultRSRV.SubAreaCode = 40701
                ' Codes 4090 and 40901 also appear in the band from -38 to -20.00001, matching the
                ' repeated 409 in the short format.
                Case -9 To 8.99999D
                    defaultRSRV.SeismicRegion = 32
                    defaultRSRV.GeoAreaCode = 4090
                    defaultRSRV.SubAreaCode = 40901
                Case 9 To 11.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5650
                    defaultRSRV.SubAreaCode = 56501
                Case 12 To 15.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5660
                    defaultRSRV.SubAreaCode = 56601
                Case 16 To 27.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5670
                    defaultRSRV.SubAreaCode = 56701
                Case 28 To 30.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5720
                    defaultRSRV.SubAreaCode = 57201
                Case 31 To 34.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5690
                    defaultRSRV.SubAreaCode = 56901
                Case 35 To 36.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5730
                    defaultRSRV.SubAreaCode = 57301
                Case 37 To 40.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5700
                    defaultRSRV.SubAreaCode = 57001
                Case 41 To 42.99999D
                    defaultRSRV.SeismicRegion = 37
                    defaultRSRV.GeoAreaCode = 5740
                    defaultRSRV.SubAreaCode = 57401
                Case 43 To 66.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 4250
                    defaultRSRV.SubAreaCode = 42501
                Case 67 To 69.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 4210
                    defaultRSRV.SubAreaCode = 42101
                Case 70 To 77.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 4220
                    defaultRSRV.SubAreaCode = 42201
                Case 78 To 91.99999D
                    defaultRSRV.SeismicRegion = 33
                    defaultRSRV.GeoAreaCode = 4250
                    defaultRSRV.SubAreaCode = 42501
                Case 92 To 98.99999D
                    defaultRSRV.SeismicRegion = 24
                    defaultRSRV.GeoAreaCode = 2730
                    defaultRSRV.SubAreaCode = 27301
                Case 99 To 106.99999D
                    defaultRSRV.SeismicRegion = 24
                    defaultRSRV.GeoAreaCode = 2740
                    defaultRSRV.SubAreaCode = 27401
                Case 107 To 108.99999D
                    defaultRSRV.SeismicRegion = 24
                    defaultRSRV.GeoAreaCode = 2750
                    defaultRSRV.SubAreaCode = 27501
                Case 109 To 117.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 2610
                    defaultRSRV.SubAreaCode = 26101
                Case 118 To 123.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 2680
                    defaultRSRV.SubAreaCode = 26801
                Case 124 To 128.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 2700
                    defaultRSRV.SubAreaCode = 27001
                Case 129 To 130.99999D
                    defaultRSRV.SeismicRegion = 23
                    defaultRSRV.GeoAreaCode = 2720
                    defaultRSRV.SubAreaCode = 27201
                Case 131 To 136.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 1960
                    defaultRSRV.SubAreaCode = 19601
                Case 137 To 138.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 2010
                    defaultRSRV.SubAreaCode = 20101
                ' For example, Lon 140.5 floors to itself, falls outside every earlier band and
                ' matches here, giving region 16, 1970 and 19701.
                Case 139 To 140.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 1970
                    defaultRSRV.SubAreaCode = 19701
                Case 141 To 142.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 2000
                    defaultRSRV.SubAreaCode = 20001
                Case 143 To 144.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 1980
                    defaultRSRV.SubAreaCode = 19801
                Case 145 To 148.99999D
                    defaultRSRV.SeismicRegion = 16
                    defaultRSRV.GeoAreaCode = 1990
                    defaultRSRV.SubAreaCode = 19901
                Case 149 To 153.99999D
                    defaultRSRV.SeismicRegion = 15
                    defaultRSRV.GeoAreaCode = 1900
                    defaultRSRV.SubAreaCode = 19001
                Case 154 To 163.99999D
                    defaultRSRV.SeismicRegion = 15
                    defaultRSRV.GeoAreaCode = 1910
                    defaultRSRV.SubAreaCode = 19101
                Case 164 To 170.99999D
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6320
                    defaultRSRV.SubAreaCode = 63201
                ' In this format every sub-area code ends in 01, so the sub-area never adds detail
                ' beyond its area code; values of 171 and above get 6180 and 61801.
                Case Is >= 171
                    defaultRSRV.SeismicRegion = 39
                    defaultRSRV.GeoAreaCode = 6180
                    defaultRSRV.SubAreaCode = 61801
            End Select
        End If
        ' If no case matched, the object is returned as created by New RegionCodes, and none of its three
        ' fields is assigned here. This happens for a longitude below -180 in either format.
        Return defaultRSRV
    End Function
End Class
