' Maps a longitude in degrees to a RegionCodes value holding a seismic region, a geographic area
' code and a sub-area code, using two private lookup functions, S465To460 and S460To455. The two
' differ in their band edges, in their codes, and in whether Lon is cut to five decimals before
' matching. Each takes the same pair of inputs, builds a fresh RegionCodes, and chooses one of two
' Select Case tables by GLRegions. It then fills all three fields from the one case that matches.
' The functions share no state, so they can be called in any order and any number of times.
Partial Public Class MireZa


    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for one latitude band,
    ''' chosen by longitude in degrees. With GLRegions False the basic numbering is used and SubAreaCode
    ''' always equals GeoAreaCode. With GLRegions True the extended numbering is used, with a four-digit
    ''' area and a five-digit sub-area. A new RegionCodes is built on every call.
    ''' </summary>
    Private Function S465To460(Lon As [Decimal], GLRegions As Boolean) As RegionCodes
        Dim rsrv As New RegionCodes()

        ' Cut Lon down to five decimals, so that every value below a range's next start matches it.
        Lon = Math.Floor(Lon) + Math.Floor((Lon - Math.Floor(Lon)) * 100000D) / 100000D

        ' Because of the cut above, -170.000005 becomes -170.00001: floor -171, plus
        ' floor(0.999995 × 100000) / 100000 = 0.99999. It lands in the -180 band, so negatives are
        ' cut toward negative infinity just as positives are. GLRegions then picks one of two
        ' complete tables that share no cases, so an edge moved in one branch stays where it was
        ' in the other.
        If Not GLRegions Then
            ' One area code can come from two separate longitude ranges: 409 covers -66 to -24 and
            ' again -6 to 9, split by the 410 band. Any code that maps an area back to longitude
            ' cannot assume one range per code.
            Select Case Lon
                ' Each range runs from its whole-degree start up to 0.00001 below the next start.
                ' A longitude exactly on a boundary therefore falls in the range east of it: -170
                ' gives region 39 and code 632. The ranges do not overlap, so case order does not
                ' decide the result. A longitude below -180 matches no case, and the RegionCodes comes
                ' back as New RegionCodes() left it.
                Case -180 To -170.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 690
                    rsrv.SubAreaCode = 690
                Case -170 To -117.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -117 To -105.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 684
                    rsrv.SubAreaCode = 684
                Case -105 To -83.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 692
                    rsrv.SubAreaCode = 692
                ' Four region-9 bands run from -83 to -66 with areas 143 to 146 in west-to-east
                ' order, and the -72 band is only one degree wide.
                Case -83 To -76.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 143
                    rsrv.SubAreaCode = 143
                Case -76 To -72.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 144
                    rsrv.SubAreaCode = 144
                Case -72 To -71.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 145
                    rsrv.SubAreaCode = 145

                Case -71 To -66.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 146
                    rsrv.SubAreaCode = 146

                Case -66 To -24.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409

                ' This is the only region-10 band in the basic table, so -23 gives area 152 here,
                ' but 409 in the basic table of S460To455, which has no such band.
                Case -24 To -22.00001D
                    rsrv.SeismicRegion = 10
                    rsrv.GeoAreaCode = 152
                    rsrv.SubAreaCode = 152

                Case -22 To -6.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 410
                    rsrv.SubAreaCode = 410

                ' Positive bands end 0.00001 below the next whole degree, mirroring the negative
                ' bands. So 8.999995 is cut to 8.99999 and stays in this band, while 9 moves to
                ' 413.
                Case -6 To 8.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409

                Case 9 To 19.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 413
                    rsrv.SubAreaCode = 413

                Case 20 To 31.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 430
                    rsrv.SubAreaCode = 430

                Case 32 To 43.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 431
                    rsrv.SubAreaCode = 431

                Case 44 To 56.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 432
                    rsrv.SubAreaCode = 432

                Case 57 To 62.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425

                Case 63 To 75.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 433
                    rsrv.SubAreaCode = 433

                Case 76 To 83.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 429
                    rsrv.SubAreaCode = 429

                Case 84 To 113.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 435
                    rsrv.SubAreaCode = 435

                Case 114 To 141.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 437
                    rsrv.SubAreaCode = 437

                ' The 142 band is the only region-45 band in this table, and from 150 eastward
                ' every band, including the open-ended last one, is region 11.
                Case 142 To 149.99999D
                    rsrv.SeismicRegion = 45
                    rsrv.GeoAreaCode = 700
                    rsrv.SubAreaCode = 700

                Case 150 To 161.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 165
                    rsrv.SubAreaCode = 165

                Case 162 To 167.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 161
                    rsrv.SubAreaCode = 161

                Case 168 To 169.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 162
                    rsrv.SubAreaCode = 162

                Case 170 To 176.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 164
                    rsrv.SubAreaCode = 164

                ' The last case has no upper bound, so 177 and anything above it, including values
                ' past 180, give region 11 and area 168; nothing wraps round to the -180 band.
                Case Is >= 177

                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 168
                    rsrv.SubAreaCode = 168

            End Select
        Else

            ' Most bands keep the basic table's region, and most area codes are the basic code
            ' times ten, so 632 becomes 6320. Several edges move, though: -72.5 gives 144 in the
            ' basic table but 1450 here, because this table ends the 1440 band at -73. Likewise
            ' -25 gives 409 there but 1520 here, and -4 gives 409 there but 4100 here.
            Select Case Lon
                ' Most sub-area codes are the area code times ten plus one, so 6900 gives 69001.
                ' The two bands starting at 164.5 and 167.25 instead end in 4 (16234, 16244).
                Case -180 To -170.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6900
                    rsrv.SubAreaCode = 69001
                Case -170 To -117.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -117 To -105.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6840
                    rsrv.SubAreaCode = 68401
                Case -105 To -83.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6920
                    rsrv.SubAreaCode = 69201
                Case -83 To -76.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1430
                    rsrv.SubAreaCode = 14301
                Case -76 To -73.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1440
                    rsrv.SubAreaCode = 14401
                Case -73 To -71.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1450
                    rsrv.SubAreaCode = 14501
                Case -71 To -66.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1460
                    rsrv.SubAreaCode = 14601
                Case -66 To -28.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case -28 To -22.00001D
                    rsrv.SeismicRegion = 10
                    rsrv.GeoAreaCode = 1520
                    rsrv.SubAreaCode = 15201
                Case -22 To -2.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4100
                    rsrv.SubAreaCode = 41001
                Case -2 To 8.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case 9 To 19.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4130
                    rsrv.SubAreaCode = 41301
                Case 20 To 31.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4300
                    rsrv.SubAreaCode = 43001
                Case 32 To 43.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4310
                    rsrv.SubAreaCode = 43101
                Case 44 To 56.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4320
                    rsrv.SubAreaCode = 43201
                Case 57 To 62.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 63 To 75.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4330
                    rsrv.SubAreaCode = 43301
                Case 76 To 83.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4290
                    rsrv.SubAreaCode = 42901
                Case 84 To 113.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4350
                    rsrv.SubAreaCode = 43501
                Case 114 To 141.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 7420
                    rsrv.SubAreaCode = 74201
                Case 142 To 149.99999D
                    rsrv.SeismicRegion = 45
                    rsrv.GeoAreaCode = 7000
                    rsrv.SubAreaCode = 70001
                ' For 150 to 161 this table gives region 38 and area 6100, where the basic table
                ' gives region 11 and 165. So 155 changes region, not just its numbering, when
                ' GLRegions is switched.
                Case 150 To 160.99999D
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6100
                    rsrv.SubAreaCode = 61001
                Case 161 To 164.49999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1610
                    rsrv.SubAreaCode = 16101

                ' This band and the next start on fractional degrees, yet the five-decimal cut
                ' still joins them without a seam. 167.249996 becomes 167.24999 and gets 1623,
                ' while 167.25 gets 1624, and 164.499995 becomes 164.49999 and stays in the 1610
                ' band.
                Case 164.5D To 167.24999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1623
                    rsrv.SubAreaCode = 16234

                Case 167.25D To 170.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1624
                    rsrv.SubAreaCode = 16244

                Case 171 To 175.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1640
                    rsrv.SubAreaCode = 16401

                ' Here the open-ended last band starts at 176 rather than 177, so 176.5 gives 1680
                ' in this table but 164 in the basic one.
                Case Is >= 176

                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1680
                    rsrv.SubAreaCode = 16801

            End Select
        End If


        Return rsrv
    End Function

    ''' <summary>
    ''' Has the same contract as S465To460 but its own band edges and codes. It takes longitude in
    ''' degrees and uses the basic table when GLRegions is False, where SubAreaCode always equals
    ''' GeoAreaCode, or the extended table when True. It returns a new RegionCodes on every call.
    ''' Lon is matched as passed, with no cut to five decimals, so each case's bounds are compared
    ''' with the full-precision value.
    ''' </summary>
    Private Function S460To455(Lon As [Decimal], GLRegions As Boolean) As RegionCodes
        ' One RegionCodes is built here and returned by the single Return at the end. Any field
        ' that no case sets keeps the value the constructor gave it.
        Dim rsrv As New RegionCodes()

        If Not GLRegions Then
            ' The basic table shares most bands with S465To460 but not every edge. -75.5 gives 143
            ' here but 144 there, because this table ends the 143 band at -75 instead of -76.
            Select Case Lon
                ' The westmost band covers the same -180 to -170 range as in S465To460 but carries
                ' area 689, where that function uses 690.
                Case -180 To -170.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 689
                    rsrv.SubAreaCode = 689
                Case -170 To -117.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632
                Case -117 To -105.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 684
                    rsrv.SubAreaCode = 684
                Case -105 To -83.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 692
                    rsrv.SubAreaCode = 692
                Case -83 To -75.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 143
                    rsrv.SubAreaCode = 143
                Case -75 To -72.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 144
                    rsrv.SubAreaCode = 144
                Case -72 To -71.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 145
                    rsrv.SubAreaCode = 145

                Case -71 To -66.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 146
                    rsrv.SubAreaCode = 146

                ' This table has no region-10 band. 409 runs straight from -66 to -22 and again
                ' from -8 to 9, split by the 410 band, whose edges sit at -22 and -8 rather than
                ' -24 and -6.
                Case -66 To -22.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409

                Case -22 To -8.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 410
                    rsrv.SubAreaCode = 410

                Case -8 To 8.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409

                Case 9 To 19.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 413
                    rsrv.SubAreaCode = 413

                Case 20 To 31.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 430
                    rsrv.SubAreaCode = 430

                Case 32 To 43.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 431
                    rsrv.SubAreaCode = 431

                Case 44 To 56.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 432
                    rsrv.SubAreaCode = 432

                Case 57 To 62.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425

                Case 63 To 75.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 433
                    rsrv.SubAreaCode = 433

                Case 76 To 83.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 429
                    rsrv.SubAreaCode = 429

                Case 84 To 113.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 435
                    rsrv.SubAreaCode = 435

                Case 114 To 141.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 437
                    rsrv.SubAreaCode = 437

                ' From 142 to 160 this table uses region 38 with areas 609 and 610, where
                ' S465To460's basic table has region 45 and then region 11. The region-11 bands
                ' then start at 160 instead of 162.
                Case 142 To 149.99999D
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 609
                    rsrv.SubAreaCode = 609

                Case 150 To 159.99999D
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 610
                    rsrv.SubAreaCode = 610

                Case 160 To 166.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 161
                    rsrv.SubAreaCode = 161

                Case 167 To 170.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 162
                    rsrv.SubAreaCode = 162

                Case 171 To 176.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 164
                    rsrv.SubAreaCode = 164

                ' As in S465To460, the last case has no upper bound, so any Lon from 177 up,
                ' including values past 180, gives region 11 and area 168.
                Case Is >= 177

                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 168
                    rsrv.SubAreaCode = 168

            End Select
        Else

            ' The extended table moves the east edge of the westmost band to -168, two degrees
            ' east of the basic table's -170. So -169 gives area 6890 and sub-area 68902 here, but
            ' 632 in the basic branch.
            Select Case Lon
                Case -180 To -168.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6890
                    rsrv.SubAreaCode = 68902
                Case -168 To -117.00001D
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201
                Case -117 To -105.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6840
                    rsrv.SubAreaCode = 68401
                Case -105 To -83.00001D
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6920
                    rsrv.SubAreaCode = 69201
                Case -83 To -76.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1430
                    rsrv.SubAreaCode = 14301
                Case -76 To -73.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1440
                    rsrv.SubAreaCode = 14401
                Case -73 To -71.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1450
                    rsrv.SubAreaCode = 14501
                Case -71 To -66.00001D
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1460
                    rsrv.SubAreaCode = 14601
                ' Unlike S465To460's extended table, there is no region-10 band here, so the whole
                ' of -66 to -22 gives 4090 and sub-area 40901.
                Case -66 To -22.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case -22 To -8.00001D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4100
                    rsrv.SubAreaCode = 41001
                Case -8 To 8.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901
                Case 9 To 19.99999D
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4130
                    rsrv.SubAreaCode = 41301
                Case 20 To 31.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4300
                    rsrv.SubAreaCode = 43001
                Case 32 To 43.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4310
                    rsrv.SubAreaCode = 43101
                Case 44 To 56.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4320
                    rsrv.SubAreaCode = 43201
                Case 57 To 62.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501
                Case 63 To 75.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4330
                    rsrv.SubAreaCode = 43301
                Case 76 To 83.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4290
                    rsrv.SubAreaCode = 42901
                Case 84 To 113.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4350
                    rsrv.SubAreaCode = 43501
                Case 114 To 141.99999D
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 7420
                    rsrv.SubAreaCode = 74201
                Case 142 To 149.99999D
                    rsrv.SeismicRegion = 45
                    rsrv.GeoAreaCode = 7000
                    rsrv.SubAreaCode = 70001
                Case 150 To 160.99999D
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6100
                    rsrv.SubAreaCode = 61001
                ' From 114 eastward up to 176 these cases repeat S465To460's extended table
                ' exactly, including the fractional starts at 164.5 and 167.25 and the sub-areas
                ' ending in 4.
                Case 161 To 164.49999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1610
                    rsrv.SubAreaCode = 16101

                Case 164.5D To 167.24999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1623
                    rsrv.SubAreaCode = 16234

                Case 167.25D To 170.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1624
                    rsrv.SubAreaCode = 16244

                Case 171 To 175.99999D
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1640
                    rsrv.SubAreaCode = 16401

                ' This open-ended band gives region 43 and area 6890, the westmost band's area,
                ' unlike the other three tables, which give region 11 here. Its sub-area is 68901
                ' where the west band has 68902, so 179 and -179 share an area but keep distinct
                ' sub-areas.
                Case Is >= 176

                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6890
                    rsrv.SubAreaCode = 68901

            End Select
        End If


        ' The result is the RegionCodes filled by the matching case, or left as constructed when
        ' no case matches, for example Lon = -181.
        Return rsrv
    End Function
End Class
