' Finds the seismic region, geographic area code and sub-area code for a Decimal longitude by
' testing ordered, non-overlapping longitude bands from -180 eastward in a Select Case. A Boolean
' flag picks one of two parallel tables. Both tables use identical band edges and region numbers,
' and differ only in how the area codes are written. Each call builds one RegionCodes object, lets
' at most one Case arm fill it, and returns it, so nothing is kept between calls. Option Strict
' Off permits implicit narrowing conversions anywhere in this part of the MireZa class.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude within this latitude band to its seismic region and area codes. When GLRegions is
    ''' False it returns the short codes; when True it returns the detailed ones. Both branches use
    ''' the same longitude boundaries and the same SeismicRegion values.
    ''' </summary>
    Private Function S140To135(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' rrq is created before the branch, so it is still returned when no arm matches. That
        ' happens for a longitude below -180 and for a value that falls between two band edges; in
        ' those cases its fields stay as the constructor left them.
        Dim rrq As New RegionCodes

        ' The short table's area codes are the plain three-digit form, and GeoAreaCode and
        ' SubAreaCode always hold the same number. For example, Lon = -150 gives region 39,
        ' GeoAreaCode 631 and SubAreaCode 631.
        If GLRegions = False Then


            ' A Select Case takes the first arm whose range contains Lon, and "To" includes both
            ' ends. The arms run in ascending longitude and do not overlap, so reordering them
            ' does not change any result, but every edge must still fit its neighbours.
            Select Case Lon
                ' The upper limit is -176.00001 rather than -176 so that the whole degree -176.0
                ' goes to the next arm. A value strictly between -176.00001 and -176.0, such as
                ' -176.000005, matches no arm. For example, Lon = -177.5 gives region 13 and area
                ' 181.
                Case CDec(-180.0) To CDec(-176.00001)
                    rrq.SeismicRegion = 13
                    rrq.GeoAreaCode = 181
                    rrq.SubAreaCode = 181
                Case CDec(-176.0) To CDec(-173.00001)

                    rrq.SeismicRegion = 12
                    rrq.GeoAreaCode = 169
                    rrq.SubAreaCode = 169
                ' Area 170 lies between two bands that both give area 169, so area 169 is not one
                ' continuous interval. Lon = -175 and Lon = -166 both return 169, while Lon = -170
                ' returns 170.
                Case CDec(-173.0) To CDec(-168.00001)
                    rrq.SeismicRegion = 12
                    rrq.GeoAreaCode = 170
                    rrq.SubAreaCode = 170
                Case CDec(-168.0) To CDec(-165.00001)
                    rrq.SeismicRegion = 12
                    rrq.GeoAreaCode = 169
                    rrq.SubAreaCode = 169
                ' Region 39 starts here and covers four bands up to -120.00001, with a separate
                ' area code in each band.
                Case CDec(-165.0) To CDec(-157.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 626
                    rrq.SubAreaCode = 626
                Case CDec(-157.0) To CDec(-149.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 628
                    rrq.SubAreaCode = 628
                Case CDec(-149.0) To CDec(-133.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 631
                    rrq.SubAreaCode = 631
                Case CDec(-133.0) To CDec(-120.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 632
                    rrq.SubAreaCode = 632
                ' This band is exactly one degree wide: only values from -120.0 through -119.00001
                ' get area 693, and -119.0 moves to the next arm.
                Case CDec(-120.0) To CDec(-119.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 693
                    rrq.SubAreaCode = 693
                Case CDec(-119.0) To CDec(-107.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 694
                    rrq.SubAreaCode = 694
                Case CDec(-107.0) To CDec(-92.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 698
                    rrq.SubAreaCode = 698
                Case CDec(-92.0) To CDec(-81.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 699
                    rrq.SubAreaCode = 699
                ' Region 8 begins here, and its six bands up to -61.00001 include the narrow
                ' one-degree area 115 band.
                Case CDec(-81.0) To CDec(-77.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 114
                    rrq.SubAreaCode = 114
                Case CDec(-77.0) To CDec(-76.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 115
                    rrq.SubAreaCode = 115
                Case CDec(-76.0) To CDec(-70.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 116
                    rrq.SubAreaCode = 116
                Case CDec(-70.0) To CDec(-68.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 118
                    rrq.SubAreaCode = 118
                Case CDec(-68.0) To CDec(-61.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 119
                    rrq.SubAreaCode = 119
                ' This is the widest single arm in the negative half, covering 23 degrees from
                ' -61.0 through -38.00001 as one area, 528.
                Case CDec(-61.0) To CDec(-38.00001)
                    rrq.SeismicRegion = 35
                    rrq.GeoAreaCode = 528
                    rrq.SubAreaCode = 528
                Case CDec(-38.0) To CDec(-18.00001)
                    rrq.SeismicRegion = 32
                    rrq.GeoAreaCode = 409
                    rrq.SubAreaCode = 409
                ' Area 410 lies between two bands that both return 409, so region 32 maps to area
                ' 409 on both sides of this 8-degree strip.
                Case CDec(-18.0) To CDec(-10.00001)
                    rrq.SeismicRegion = 32
                    rrq.GeoAreaCode = 410
                    rrq.SubAreaCode = 410
                ' This arm crosses zero, and from here on the upper limits use x.99999 instead of
                ' x.00001 below the next degree. A value such as 11.999995 therefore matches no
                ' arm. For example, Lon = 0 gives region 32 and area 409, the same as Lon = -30.
                Case CDec(-10.0) To CDec(11.99999)
                    rrq.SeismicRegion = 32
                    rrq.GeoAreaCode = 409
                    rrq.SubAreaCode = 409
                ' Region 37 covers six bands from 12.0 through 50.99999. Its area codes do not
                ' rise with longitude: 581 comes before 574, which comes before 583.
                Case CDec(12.0) To CDec(21.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 575
                    rrq.SubAreaCode = 575
                Case CDec(22.0) To CDec(32.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 576
                    rrq.SubAreaCode = 576
                Case CDec(33.0) To CDec(34.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 577
                    rrq.SubAreaCode = 577
                Case CDec(35.0) To CDec(40.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 581
                    rrq.SubAreaCode = 581
                Case CDec(41.0) To CDec(46.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 574
                    rrq.SubAreaCode = 574
                Case CDec(47.0) To CDec(50.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 583
                    rrq.SubAreaCode = 583
                ' Region 33 has area 425 on both sides of the area 429 band. Lon = 60 and Lon = 90
                ' both give 425, and Lon = 66 gives 429.
                Case CDec(51.0) To CDec(63.99999)
                    rrq.SeismicRegion = 33
                    rrq.GeoAreaCode = 425
                    rrq.SubAreaCode = 425
                Case CDec(64.0) To CDec(69.99999)
                    rrq.SeismicRegion = 33
                    rrq.GeoAreaCode = 429
                    rrq.SubAreaCode = 429
                Case CDec(70.0) To CDec(104.99999)
                    rrq.SeismicRegion = 33
                    rrq.GeoAreaCode = 425
                    rrq.SubAreaCode = 425
                ' Region 38 covers six consecutive bands from 105.0 through 150.99999, each with
                ' its own area code.
                Case CDec(105.0) To CDec(124.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 588
                    rrq.SubAreaCode = 588
                Case CDec(125.0) To CDec(128.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 590
                    rrq.SubAreaCode = 590
                Case CDec(129.0) To CDec(136.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 591
                    rrq.SubAreaCode = 591
                Case CDec(137.0) To CDec(140.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 593
                    rrq.SubAreaCode = 593
                Case CDec(141.0) To CDec(145.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 594
                    rrq.SubAreaCode = 594
                Case CDec(146.0) To CDec(150.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 595
                    rrq.SubAreaCode = 595
                ' Region 15 covers two bands from 151.0 through 161.99999 before region 14 takes
                ' over.
                Case CDec(151.0) To CDec(155.99999)
                    rrq.SeismicRegion = 15
                    rrq.GeoAreaCode = 194
                    rrq.SubAreaCode = 194
                Case CDec(156.0) To CDec(161.99999)
                    rrq.SeismicRegion = 15
                    rrq.GeoAreaCode = 195
                    rrq.SubAreaCode = 195
                ' Region 14 has area 185 on both sides of the area 186 band from 165.0 through
                ' 168.99999. Lon = 163 and Lon = 170 both give 185.
                Case CDec(162.0) To CDec(164.99999)
                    rrq.SeismicRegion = 14
                    rrq.GeoAreaCode = 185
                    rrq.SubAreaCode = 185
                Case CDec(165.0) To CDec(168.99999)
                    rrq.SeismicRegion = 14
                    rrq.GeoAreaCode = 186
                    rrq.SubAreaCode = 186
                Case CDec(169.0) To CDec(172.99999)
                    rrq.SeismicRegion = 14
                    rrq.GeoAreaCode = 185
                    rrq.SubAreaCode = 185
                ' This arm has no upper limit, so 180 and any larger value also get region 13 and
                ' area 181. Together with the first arm, this gives the same codes on both sides
                ' of the antimeridian, at -178 and at 175.
                Case Is >= CDec(173.0)
                    rrq.SeismicRegion = 13
                    rrq.GeoAreaCode = 181
                    rrq.SubAreaCode = 181
            End Select

        Else

            ' In the detailed table, GeoAreaCode is the short code times 10 and SubAreaCode is the
            ' short code times 100 plus 1. For example, 626 becomes GeoAreaCode 6260 and
            ' SubAreaCode 62601. Any change to a band edge or region must be made in both Select
            ' Case blocks to keep them matching.
            Select Case Lon
                ' The band edges, and the gaps just below each whole degree, are the same as in
                ' the short table. Lon = -177.5 gives region 13, GeoAreaCode 1810 and SubAreaCode
                ' 18101.
                Case CDec(-180.0) To CDec(-176.00001)
                    rrq.SeismicRegion = 13
                    rrq.GeoAreaCode = 1810
                    rrq.SubAreaCode = 18101
                Case CDec(-176.0) To CDec(-173.00001)

                    rrq.SeismicRegion = 12
                    rrq.GeoAreaCode = 1690
                    rrq.SubAreaCode = 16901
                ' In this table, area 1700 likewise lies between two bands that return 1690 and
                ' 16901.
                Case CDec(-173.0) To CDec(-168.00001)
                    rrq.SeismicRegion = 12
                    rrq.GeoAreaCode = 1700
                    rrq.SubAreaCode = 17001
                Case CDec(-168.0) To CDec(-165.00001)
                    rrq.SeismicRegion = 12
                    rrq.GeoAreaCode = 1690
                    rrq.SubAreaCode = 16901
                Case CDec(-165.0) To CDec(-157.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 6260
                    rrq.SubAreaCode = 62601
                Case CDec(-157.0) To CDec(-149.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 6280
                    rrq.SubAreaCode = 62801
                Case CDec(-149.0) To CDec(-133.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 6310
                    rrq.SubAreaCode = 63101
                Case CDec(-133.0) To CDec(-120.00001)
                    rrq.SeismicRegion = 39
                    rrq.GeoAreaCode = 6320
                    rrq.SubAreaCode = 63201
                ' Here too this band is one degree wide and covers only -120.0 through -119.00001.
                Case CDec(-120.0) To CDec(-119.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 6930
                    rrq.SubAreaCode = 69301
                Case CDec(-119.0) To CDec(-107.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 6940
                    rrq.SubAreaCode = 69401
                Case CDec(-107.0) To CDec(-92.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 6980
                    rrq.SubAreaCode = 69801
                Case CDec(-92.0) To CDec(-81.00001)
                    rrq.SeismicRegion = 44
                    rrq.GeoAreaCode = 6990
                    rrq.SubAreaCode = 69901
                Case CDec(-81.0) To CDec(-77.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 1140
                    rrq.SubAreaCode = 11401
                Case CDec(-77.0) To CDec(-76.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 1150
                    rrq.SubAreaCode = 11501
                Case CDec(-76.0) To CDec(-70.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 1160
                    rrq.SubAreaCode = 11601
                Case CDec(-70.0) To CDec(-68.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 1180
                    rrq.SubAreaCode = 11801
                Case CDec(-68.0) To CDec(-61.00001)
                    rrq.SeismicRegion = 8
                    rrq.GeoAreaCode = 1190
                    rrq.SubAreaCode = 11901
                ' Short code 528 becomes 5280 and 52801, and the band still runs from -61.0
                ' through -38.00001.
                Case CDec(-61.0) To CDec(-38.00001)
                    rrq.SeismicRegion = 35
                    rrq.GeoAreaCode = 5280
                    rrq.SubAreaCode = 52801
                Case CDec(-38.0) To CDec(-18.00001)
                    rrq.SeismicRegion = 32
                    rrq.GeoAreaCode = 4090
                    rrq.SubAreaCode = 40901
                Case CDec(-18.0) To CDec(-10.00001)
                    rrq.SeismicRegion = 32
                    rrq.GeoAreaCode = 4100
                    rrq.SubAreaCode = 41001
                ' For example, Lon = 5 gives region 32, GeoAreaCode 4090 and SubAreaCode 40901.
                ' That is the same pair returned for Lon = -30, which comes from the arm two
                ' places above.
                Case CDec(-10.0) To CDec(11.99999)
                    rrq.SeismicRegion = 32
                    rrq.GeoAreaCode = 4090
                    rrq.SubAreaCode = 40901
                Case CDec(12.0) To CDec(21.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 5750
                    rrq.SubAreaCode = 57501
                Case CDec(22.0) To CDec(32.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 5760
                    rrq.SubAreaCode = 57601
                Case CDec(33.0) To CDec(34.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 5770
                    rrq.SubAreaCode = 57701
                Case CDec(35.0) To CDec(40.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 5810
                    rrq.SubAreaCode = 58101
                Case CDec(41.0) To CDec(46.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 5740
                    rrq.SubAreaCode = 57401
                Case CDec(47.0) To CDec(50.99999)
                    rrq.SeismicRegion = 37
                    rrq.GeoAreaCode = 5830
                    rrq.SubAreaCode = 58301
                ' Area 4250 and 42501 repeats around the 4290 band, just as 425 does in the short
                ' table.
                Case CDec(51.0) To CDec(63.99999)
                    rrq.SeismicRegion = 33
                    rrq.GeoAreaCode = 4250
                    rrq.SubAreaCode = 42501
                Case CDec(64.0) To CDec(69.99999)
                    rrq.SeismicRegion = 33
                    rrq.GeoAreaCode = 4290
                    rrq.SubAreaCode = 42901
                Case CDec(70.0) To CDec(104.99999)
                    rrq.SeismicRegion = 33
                    rrq.GeoAreaCode = 4250
                    rrq.SubAreaCode = 42501
                Case CDec(105.0) To CDec(124.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 5880
                    rrq.SubAreaCode = 58801
                Case CDec(125.0) To CDec(128.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 5900
                    rrq.SubAreaCode = 59001
                Case CDec(129.0) To CDec(136.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 5910
                    rrq.SubAreaCode = 59101
                Case CDec(137.0) To CDec(140.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 5930
                    rrq.SubAreaCode = 59301
                Case CDec(141.0) To CDec(145.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 5940
                    rrq.SubAreaCode = 59401
                Case CDec(146.0) To CDec(150.99999)
                    rrq.SeismicRegion = 38
                    rrq.GeoAreaCode = 5950
                    rrq.SubAreaCode = 59501
                Case CDec(151.0) To CDec(155.99999)
                    rrq.SeismicRegion = 15
                    rrq.GeoAreaCode = 1940
                    rrq.SubAreaCode = 19401
                Case CDec(156.0) To CDec(161.99999)
                    rrq.SeismicRegion = 15
                    rrq.GeoAreaCode = 1950
                    rrq.SubAreaCode = 19501
                ' Areas 1850 and 18501 surround the 1860 band, just as in the short table.
                Case CDec(162.0) To CDec(164.99999)
                    rrq.SeismicRegion = 14
                    rrq.GeoAreaCode = 1850
                    rrq.SubAreaCode = 18501
                Case CDec(165.0) To CDec(168.99999)
                    rrq.SeismicRegion = 14
                    rrq.GeoAreaCode = 1860
                    rrq.SubAreaCode = 18601
                Case CDec(169.0) To CDec(172.99999)
                    rrq.SeismicRegion = 14
                    rrq.GeoAreaCode = 1850
                    rrq.SubAreaCode = 18501
                ' As in the short table, this arm is open-ended above, so any Lon of 173.0 or more
                ' returns region 13, 1810 and 18101.
                Case Is >= CDec(173.0)
                    rrq.SeismicRegion = 13
                    rrq.GeoAreaCode = 1810
                    rrq.SubAreaCode = 18101
            End Select


        End If

        ' rrq is returned whether or not any arm matched, so the caller receives an object in
        ' every case rather than Nothing.
        Return rrq

    End Function


End Class
