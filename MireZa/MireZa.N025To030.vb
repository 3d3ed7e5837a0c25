Partial Public Class MireZa

    ''' <summary>
    ''' Looks up the seismic region and the area codes for a longitude in degrees, with negative
    ''' values to the west, within the latitude band this function covers. When GLRegions is False the
    ''' standard codes are returned; otherwise the extended ones are. Both branches use the same
    ''' band edges and the same SeismicRegion for each band, so a change to an edge or a region has
    ''' to be made in both.
    ''' </summary>
    Private Function N025To030(Lon As Decimal, GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is built on every call. If no Case matches, for example a longitude below
        ' -180, it is returned with none of its three fields assigned.
        Dim rsrvReturn As New RegionCodes
        ' In the standard set, SubAreaCode always equals GeoAreaCode.
        If GLRegions = False Then
            ' Cases are tested top to bottom and the first match wins. Bands run west to east.
            ' Each starts on a whole degree and ends five decimal places short of the next start,
            ' so a whole-degree longitude falls in the band that begins there: -165 gives 620, not
            ' 611.
            Select Case Lon
                ' The D suffix keeps the fractional bounds as Decimal, so they compare exactly
                ' against the Decimal Lon instead of being taken as Double.
                Case -180 To -165.00001D
                    ' Lon from -180 up to and including -165.00001 lands here, since both ends of
                    ' a To range are inclusive. For example, -170.5 gives region 39 with code 611.
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 611
                    rsrvReturn.SubAreaCode = 611
                ' -165 is the first value past the previous band. A Lon of -163 matches here and
                ' returns 620. The same 620 comes back for -156 to -153.00001 further down, with
                ' 622 in between.
                Case -165 To -161.00001D
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 620
                    rsrvReturn.SubAreaCode = 620
                ' A Lon of -161 is the smallest value that reaches 622, and -160.99 also lands
                ' here. SeismicRegion stays 39 across the first five bands, so only the area code
                ' tells them apart.
                Case -161 To -156.00001D
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 622
                    rsrvReturn.SubAreaCode = 622
                ' This is the second stretch of 620. If its edges move, the 622 band before it and
                ' the 611 band after it must move with them. Otherwise the earlier Case would take
                ' any overlap, or a gap would leave the result unassigned.
                Case -156 To -153.00001D
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 620
                    rsrvReturn.SubAreaCode = 620
                ' Area 611 also covers the first band. One code can belong to several bands that
                ' are not next to each other, as with 528, 402 and 420 further east, so a code
                ' does not identify a single longitude range.
                Case -153 To -120.00001D
                    ' This is the widest band before region 44 starts, running from -153 through
                    ' -120.00001, about 33 degrees, all in region 39. A Lon of -130 returns 611
                    ' here, the same code that -170 gets.
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 611
                    rsrvReturn.SubAreaCode = 611
                Case -120 To -106.00001D
                    ' SeismicRegion changes from 39 to 44 at exactly -120. So -120.00001 still
                    ' reports region 39, and -120 reports region 44 with code 693.
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 693
                    rsrvReturn.SubAreaCode = 693
                Case -106 To -100.00001D
                    ' Code 757 sits between 693 and 695, so the area codes do not rise steadily
                    ' from west to east.
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 757
                    rsrvReturn.SubAreaCode = 757
                Case -100 To -96.00001D
                    ' A Lon of -100 matches here and not the 757 band, because -100 is above that
                    ' band's upper bound of -100.00001. It returns region 44 with 695.
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 695
                    rsrvReturn.SubAreaCode = 695
                Case -96 To -86.00001D
                    ' This is the last of the four region 44 bands. Its upper bound of -86.00001
                    ' hands over to region 6 at -86.
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 696
                    rsrvReturn.SubAreaCode = 696
                Case -86 To -83.00001D
                    ' Region 6 has two bands, 76 and 83, whose codes have only two digits. The
                    ' value is stored as 76, and nothing here pads it to three digits.
                    rsrvReturn.SeismicRegion = 6
                    rsrvReturn.GeoAreaCode = 76
                    rsrvReturn.SubAreaCode = 76
                Case -83 To -79.00001D
                    rsrvReturn.SeismicRegion = 6
                    rsrvReturn.GeoAreaCode = 83
                    rsrvReturn.SubAreaCode = 83
                Case -79 To -77.00001D
                    ' Regions 8 and 7 interleave here. Region 8 covers -79 to -67.00001, then
                    ' region 7 covers -67 to -64.00001, then region 8 again covers -64 to
                    ' -62.00001. A Lon of -65 therefore gives region 7 and code 101.
                    rsrvReturn.SeismicRegion = 8
                    rsrvReturn.GeoAreaCode = 102
                    rsrvReturn.SubAreaCode = 102
                Case -77 To -67.00001D
                    rsrvReturn.SeismicRegion = 8
                    rsrvReturn.GeoAreaCode = 103
                    rsrvReturn.SubAreaCode = 103
                Case -67 To -64.00001D
                    ' This is the only region 7 band in this function, three degrees wide, from
                    ' -67 to just below -64.
                    rsrvReturn.SeismicRegion = 7
                    rsrvReturn.GeoAreaCode = 101
                    rsrvReturn.SubAreaCode = 101
                Case -64 To -62.00001D
                    ' Region 8 comes back here with code 113, so one SeismicRegion value can also
                    ' cover bands that are not next to each other.
                    rsrvReturn.SeismicRegion = 8
                    rsrvReturn.GeoAreaCode = 113
                    rsrvReturn.SubAreaCode = 113
                Case -62 To -60.00001D
                    ' Region 35 starts at -62 and runs to -49.00001, split into seven bands of one
                    ' to four degrees that reuse codes 528 and 530. A Lon of -55.5 gives 528,
                    ' while -54.5 gives 530.
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 528
                    rsrvReturn.SubAreaCode = 528
                Case -60 To -57.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 529
                    rsrvReturn.SubAreaCode = 529
                Case -57 To -56.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 530
                    rsrvReturn.SubAreaCode = 530
                Case -56 To -55.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 528
                    rsrvReturn.SubAreaCode = 528
                Case -55 To -54.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 530
                    rsrvReturn.SubAreaCode = 530
                Case -54 To -53.00001D
                    ' 531 appears only in this one-degree band, from -54 to -53.00001.
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 531
                    rsrvReturn.SubAreaCode = 531
                Case -53 To -49.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 528
                    rsrvReturn.SubAreaCode = 528
                Case -49 To -34.00001D
                    ' Region 32 covers -49 to -18.00001, with 402 on both sides of 406. A Lon of
                    ' -25 gives 406, and -19 gives 402.
                    rsrvReturn.SeismicRegion = 32
                    rsrvReturn.GeoAreaCode = 402
                    rsrvReturn.SubAreaCode = 402
                Case -34 To -20.00001D
                    rsrvReturn.SeismicRegion = 32
                    rsrvReturn.GeoAreaCode = 406
                    rsrvReturn.SubAreaCode = 406
                Case -20 To -18.00001D
                    rsrvReturn.SeismicRegion = 32
                    rsrvReturn.GeoAreaCode = 402
                    rsrvReturn.SubAreaCode = 402
                ' This band crosses the prime meridian, so 0 and a small negative longitude such
                ' as -5 both give 561.
                Case -18 To 8.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 561
                    rsrvReturn.SubAreaCode = 561
                Case 9 To 15.99999D
                    ' Region 37 runs from -18 up to 46.99999 across seven codes, from 561 to 571.
                    ' Codes 563 to 565 and 569 do not appear in this function.
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 562
                    rsrvReturn.SubAreaCode = 562
                Case 16 To 17.99999D
                    ' At two degrees this is one of the narrowest region 37 bands. A Lon of 16.5
                    ' gives 566, and 18 already moves on to 567.
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 566
                    rsrvReturn.SubAreaCode = 566
                Case 18 To 30.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 567
                    rsrvReturn.SubAreaCode = 567
                Case 31 To 34.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 568
                    rsrvReturn.SubAreaCode = 568
                Case 35 To 40.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 570
                    rsrvReturn.SubAreaCode = 570
                Case 41 To 46.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 571
                    rsrvReturn.SubAreaCode = 571
                ' Area 420 is split into three stretches, 47 to 61, 68 to 69 and 80 to 89, with
                ' 421, 422 and 423 between them. The order of these Cases must be kept when any of
                ' them is edited.
                Case 47 To 61.99999D
                    ' A Lon of 50 lands here, and 85 lands in the third 420 band. Both return
                    ' region 33 with 420, so the result alone does not show which stretch matched.
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 420
                    rsrvReturn.SubAreaCode = 420
                Case 62 To 67.99999D
                    ' Lon 62 to 67.99999 gives 421, and a Lon of 68 returns to 420.
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 421
                    rsrvReturn.SubAreaCode = 421
                Case 68 To 69.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 420
                    rsrvReturn.SubAreaCode = 420
                Case 70 To 74.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 422
                    rsrvReturn.SubAreaCode = 422
                Case 75 To 79.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 423
                    rsrvReturn.SubAreaCode = 423
                Case 80 To 89.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 420
                    rsrvReturn.SubAreaCode = 420
                Case 90 To 95.99999D
                    ' Region 46 starts at 90 and has three bands, with codes 705, 706 and 707 in
                    ' rising order. A Lon of 100 gives 706, while 101 gives 707.
                    rsrvReturn.SeismicRegion = 46
                    rsrvReturn.GeoAreaCode = 705
                    rsrvReturn.SubAreaCode = 705
                Case 96 To 100.99999D
                    rsrvReturn.SeismicRegion = 46
                    rsrvReturn.GeoAreaCode = 706
                    rsrvReturn.SubAreaCode = 706
                Case 101 To 104.99999D
                    rsrvReturn.SeismicRegion = 46
                    rsrvReturn.GeoAreaCode = 707
                    rsrvReturn.SubAreaCode = 707
                Case 105 To 110.99999D
                    ' Region 25 has only this one band, 105 to 110.99999, so every Lon in it
                    ' returns 301.
                    rsrvReturn.SeismicRegion = 25
                    rsrvReturn.GeoAreaCode = 301
                    rsrvReturn.SubAreaCode = 301
                Case 111 To 117.99999D
                    ' Region 23 spans 111 to 129.99999 with five codes. Codes 264 and 265 do not
                    ' appear, so 263 is followed directly by 266 at Lon 126.
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 261
                    rsrvReturn.SubAreaCode = 261
                Case 118 To 124.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 262
                    rsrvReturn.SubAreaCode = 262
                Case 125 To 125.99999D
                    ' This band is a single degree, 125 to 125.99999. A Lon of 125.5 gives 263,
                    ' and 126 moves on to 266.
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 263
                    rsrvReturn.SubAreaCode = 263
                Case 126 To 127.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 266
                    rsrvReturn.SubAreaCode = 266
                Case 128 To 129.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 267
                    rsrvReturn.SubAreaCode = 267
                Case 130 To 140.99999D
                    ' Region 16 covers 130 to 144.99999 with 196 and then 198. A Lon of 140.99999
                    ' still gives 196, and 141 gives 198.
                    rsrvReturn.SeismicRegion = 16
                    rsrvReturn.GeoAreaCode = 196
                    rsrvReturn.SubAreaCode = 196
                Case 141 To 144.99999D
                    rsrvReturn.SeismicRegion = 16
                    rsrvReturn.GeoAreaCode = 198
                    rsrvReturn.SubAreaCode = 198
                Case 145 To 164.99999D
                    ' SeismicRegion goes back to 39 for the last two bands, the same region as the
                    ' westernmost bands. A Lon of 150 gives 614.
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 614
                    rsrvReturn.SubAreaCode = 614
                ' This band is open-ended. Any longitude from 165 upward gets 618, including
                ' values past 180, because nothing wraps a longitude back into range.
                Case Is >= 165
                    ' Together with the first Case, which starts at -180, these two Cases put
                    ' region 39 at both ends of the longitude range.
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 618
                    rsrvReturn.SubAreaCode = 618
            End Select
        Else
            ' Every extended code is derived from the standard one for the same band: GeoAreaCode
            ' is the standard code times ten, and SubAreaCode is that result times ten plus one.
            ' For example, 611 becomes 6110 and 61101, and 528 becomes 5280 and 52801.
            Select Case Lon
                ' The band edges and regions here match the standard branch line for line; only
                ' the codes differ.
                Case -180 To -165.00001D
                    ' Here Lon -170 gives region 39, GeoAreaCode 6110 and SubAreaCode 61101, where
                    ' the standard branch gives 611. Integer division of SubAreaCode by 100 gives
                    ' back the standard code: 61101 \ 100 = 611.
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 6110
                    rsrvReturn.SubAreaCode = 61101
                Case -165 To -161.00001D
                    rsrvReturn.SeismicRegion = 39
                    ' The two 620 bands give the same pair, 6200 and 62001, just as they share 620
                    ' in the standard branch.
                    rsrvReturn.GeoAreaCode = 6200
                    rsrvReturn.SubAreaCode = 62001
                Case -161 To -156.00001D
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 6220
                    rsrvReturn.SubAreaCode = 62201
                Case -156 To -153.00001D
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 6200
                    rsrvReturn.SubAreaCode = 62001
                Case -153 To -120.00001D
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 6110
                    rsrvReturn.SubAreaCode = 61101
                Case -120 To -106.00001D
                    ' The four region 44 bands keep the same non-ascending order as their standard
                    ' codes: 6930, 7570, 6950, 6960.
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 6930
                    rsrvReturn.SubAreaCode = 69301
                Case -106 To -100.00001D
                    ' Lon -106 through -100.00001 gives 7570 and 75701, from standard code 757.
                    ' Lon -100 itself moves on to 6950.
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 7570
                    rsrvReturn.SubAreaCode = 75701
                Case -100 To -96.00001D
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 6950
                    rsrvReturn.SubAreaCode = 69501
                Case -96 To -86.00001D
                    rsrvReturn.SeismicRegion = 44
                    rsrvReturn.GeoAreaCode = 6960
                    rsrvReturn.SubAreaCode = 69601
                ' The region 6 codes are shorter than their neighbours only because the standard
                ' codes 76 and 83 have two digits. The same rule gives 760 and 7601, and 830 and
                ' 8301, so extended codes do not have a fixed number of digits.
                Case -86 To -83.00001D
                    rsrvReturn.SeismicRegion = 6
                    rsrvReturn.GeoAreaCode = 760
                    rsrvReturn.SubAreaCode = 7601
                Case -83 To -79.00001D
                    rsrvReturn.SeismicRegion = 6
                    rsrvReturn.GeoAreaCode = 830
                    rsrvReturn.SubAreaCode = 8301
                Case -79 To -77.00001D
                    ' The region 8 bands give 1020, 1030 and later 1130. Each comes from a
                    ' three-digit code, so they have four and five digits like most bands.
                    rsrvReturn.SeismicRegion = 8
                    rsrvReturn.GeoAreaCode = 1020
                    rsrvReturn.SubAreaCode = 10201
                Case -77 To -67.00001D
                    rsrvReturn.SeismicRegion = 8
                    rsrvReturn.GeoAreaCode = 1030
                    rsrvReturn.SubAreaCode = 10301
                Case -67 To -64.00001D
                    ' The region 7 band gives 1010 and 10101. Its GeoAreaCode is lower than the
                    ' neighbouring 1020 and 1030 because the standard code 101 is lower than
                    ' theirs.
                    rsrvReturn.SeismicRegion = 7
                    rsrvReturn.GeoAreaCode = 1010
                    rsrvReturn.SubAreaCode = 10101
                Case -64 To -62.00001D
                    rsrvReturn.SeismicRegion = 8
                    rsrvReturn.GeoAreaCode = 1130
                    rsrvReturn.SubAreaCode = 11301
                Case -62 To -60.00001D
                    ' All three 528 bands give 5280 and 52801, and both 530 bands give 5300 and
                    ' 53001, so the repeated codes carry over into this branch.
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5280
                    rsrvReturn.SubAreaCode = 52801
                Case -60 To -57.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5290
                    rsrvReturn.SubAreaCode = 52901
                Case -57 To -56.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5300
                    rsrvReturn.SubAreaCode = 53001
                Case -56 To -55.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5280
                    rsrvReturn.SubAreaCode = 52801
                Case -55 To -54.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5300
                    rsrvReturn.SubAreaCode = 53001
                Case -54 To -53.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5310
                    rsrvReturn.SubAreaCode = 53101
                Case -53 To -49.00001D
                    rsrvReturn.SeismicRegion = 35
                    rsrvReturn.GeoAreaCode = 5280
                    rsrvReturn.SubAreaCode = 52801
                Case -49 To -34.00001D
                    ' In region 32, 402 becomes 4020 and 40201, used on both sides of 4060.
                    rsrvReturn.SeismicRegion = 32
                    rsrvReturn.GeoAreaCode = 4020
                    rsrvReturn.SubAreaCode = 40201
                Case -34 To -20.00001D
                    rsrvReturn.SeismicRegion = 32
                    rsrvReturn.GeoAreaCode = 4060
                    rsrvReturn.SubAreaCode = 40601
                Case -20 To -18.00001D
                    rsrvReturn.SeismicRegion = 32
                    rsrvReturn.GeoAreaCode = 4020
                    rsrvReturn.SubAreaCode = 40201
                Case -18 To 8.99999D
                    ' A Lon of 0 gives 5610 and 56101, the extended pair for 561 in the standard
                    ' branch.
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5610
                    rsrvReturn.SubAreaCode = 56101
                Case 9 To 15.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5620
                    rsrvReturn.SubAreaCode = 56201
                Case 16 To 17.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5660
                    rsrvReturn.SubAreaCode = 56601
                Case 18 To 30.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5670
                    rsrvReturn.SubAreaCode = 56701
                Case 31 To 34.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5680
                    rsrvReturn.SubAreaCode = 56801
                Case 35 To 40.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5700
                    rsrvReturn.SubAreaCode = 57001
                Case 41 To 46.99999D
                    rsrvReturn.SeismicRegion = 37
                    rsrvReturn.GeoAreaCode = 5710
                    rsrvReturn.SubAreaCode = 57101
                Case 47 To 61.99999D
                    ' All three 420 stretches give 4200 and 42001. As in the standard branch,
                    ' 4210, 4220 and 4230 fill the gaps between them.
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 4200
                    rsrvReturn.SubAreaCode = 42001
                Case 62 To 67.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 4210
                    rsrvReturn.SubAreaCode = 42101
                Case 68 To 69.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 4200
                    rsrvReturn.SubAreaCode = 42001
                Case 70 To 74.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 4220
                    rsrvReturn.SubAreaCode = 42201
                Case 75 To 79.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 4230
                    rsrvReturn.SubAreaCode = 42301
                Case 80 To 89.99999D
                    rsrvReturn.SeismicRegion = 33
                    rsrvReturn.GeoAreaCode = 4200
                    rsrvReturn.SubAreaCode = 42001
                Case 90 To 95.99999D
                    ' A Lon of 100 gives 7060 and 70601 here, where the standard branch gives 706.
                    rsrvReturn.SeismicRegion = 46
                    rsrvReturn.GeoAreaCode = 7050
                    rsrvReturn.SubAreaCode = 70501
                Case 96 To 100.99999D
                    rsrvReturn.SeismicRegion = 46
                    rsrvReturn.GeoAreaCode = 7060
                    rsrvReturn.SubAreaCode = 70601
                Case 101 To 104.99999D
                    rsrvReturn.SeismicRegion = 46
                    rsrvReturn.GeoAreaCode = 7070
                    rsrvReturn.SubAreaCode = 70701
                Case 105 To 110.99999D
                    ' The single region 25 band gives 3010 and 30101.
                    rsrvReturn.SeismicRegion = 25
                    rsrvReturn.GeoAreaCode = 3010
                    rsrvReturn.SubAreaCode = 30101
                Case 111 To 117.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 2610
                    rsrvReturn.SubAreaCode = 26101
                Case 118 To 124.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 2620
                    rsrvReturn.SubAreaCode = 26201
                Case 125 To 125.99999D
                    ' A Lon of 125.5 gives 2630 and 26301.
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 2630
                    rsrvReturn.SubAreaCode = 26301
                Case 126 To 127.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 2660
                    rsrvReturn.SubAreaCode = 26601
                Case 128 To 129.99999D
                    rsrvReturn.SeismicRegion = 23
                    rsrvReturn.GeoAreaCode = 2670
                    rsrvReturn.SubAreaCode = 26701
                Case 130 To 140.99999D
                    ' Lon 130 through 140.99999 gives 1960 and 19601.
                    rsrvReturn.SeismicRegion = 16
                    rsrvReturn.GeoAreaCode = 1960
                    rsrvReturn.SubAreaCode = 19601
                Case 141 To 144.99999D
                    rsrvReturn.SeismicRegion = 16
                    rsrvReturn.GeoAreaCode = 1980
                    rsrvReturn.SubAreaCode = 19801
                Case 145 To 164.99999D
                    ' The last closed band ends at 164.99999. A Lon of 165 moves on to 6180 in the
                    ' open-ended Case below.
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 6140
                    rsrvReturn.SubAreaCode = 61401
                ' As in the standard branch, this band is open-ended and also covers values past
                ' 180.
                Case Is >= 165
                    rsrvReturn.SeismicRegion = 39
                    rsrvReturn.GeoAreaCode = 6180
                    rsrvReturn.SubAreaCode = 61801
            End Select

        End If
        ' Both branches fill the same rsrvReturn, so they share one return path. A Lon of 100
        ' gives region 46 with 706 and 706 when GLRegions is False, and region 46 with 7060 and
        ' 70601 when it is True. A Lon with more than five decimal places just below a
        ' whole-degree edge, such as -165.000005, is above -165.00001 and below -165, so it
        ' matches no Case in either branch.
        Return rsrvReturn
    End Function

End Class
