' Looks up a seismic region, a geographic area code and a sub-area code for a longitude inside one
' latitude band, by walking an ordered list of longitude ranges. The caller passes a Decimal
' longitude and a flag, and the flag picks one of two parallel range tables. The first range that
' holds the longitude fills a new RegionCodes, which is then returned. Both tables use the same
' edges and the same SeismicRegion values; only the area and sub-area numbers differ in form. No
' state is kept between calls, so calls need no particular order. Option Strict Off lets
' assignments convert values implicitly without casts, while Option Explicit On still requires
' every variable to be declared.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude within this one latitude band to its region, area and sub-area codes. When
    ''' GLRegions is False it gives the standard codes; when True, the extended set. Both Select blocks
    ''' use the same band edges in the same order, so a change to one edge must be made in both.
    ''' </summary>
    Private Function S265To260(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new instance is made on every call, so results from separate calls never share one
        ' object. A longitude that no Case accepts returns this instance as constructed.
        Dim retSEGL As New RegionCodes
        ' False selects the standard table, whose GeoAreaCode and SubAreaCode are always equal
        ' three-digit numbers. Anything else, including True, takes the Else branch with the
        ' extended numbering.
        If GLRegions = False Then
            Select Case Lon
                ' Cases run top to bottom and the first match wins. Each band ends 0.00001 below
                ' where the next one starts, so the edges fit longitudes given to at most five
                ' decimal places. A value such as -176.000005 matches no Case, and neither does
                ' anything below -180. Such a value returns the RegionCodes as constructed, with no codes
                ' assigned.
                Case -180D To -176.00001D
                    ' Because Decimal holds these literals exactly, the edge comparisons have no
                    ' rounding error. A longitude of exactly -180 matches here. Leading zeros such
                    ' as 012 or 008 are ordinary decimal literals in Visual Basic and equal 12 and
                    ' 8, not octal values.
                    retSEGL.SeismicRegion = 012 : retSEGL.GeoAreaCode = 171 : retSEGL.SubAreaCode = 171
                ' Worked edge: Lon = -176 fails the previous Case because -176 is greater than
                ' -176.00001, so it lands here and gets region 12, area 175.
                Case -176D To -170.00001D
                    retSEGL.SeismicRegion = 012 : retSEGL.GeoAreaCode = 175 : retSEGL.SubAreaCode = 175
                Case -170D To -124.00001D
                    ' This is the widest western band, 46 degrees from -170 up to just below -124.
                    ' Every longitude in it gets region 39, area 632.
                    retSEGL.SeismicRegion = 039 : retSEGL.GeoAreaCode = 632 : retSEGL.SubAreaCode = 632
                Case -124D To -115.00001D
                    retSEGL.SeismicRegion = 043 : retSEGL.GeoAreaCode = 684 : retSEGL.SubAreaCode = 684
                Case -115D To -102.00001D
                    retSEGL.SeismicRegion = 043 : retSEGL.GeoAreaCode = 685 : retSEGL.SubAreaCode = 685
                Case -102D To -77.00001D
                    retSEGL.SeismicRegion = 043 : retSEGL.GeoAreaCode = 683 : retSEGL.SubAreaCode = 683
                Case -77D To -71.00001D
                    ' From -77 eastward the bands narrow to one or two degrees and all carry
                    ' region 8. Only the area code changes from band to band, so an edge moved
                    ' here shifts which area a longitude falls into.
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 121 : retSEGL.SubAreaCode = 121
                Case -71D To -70.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 122 : retSEGL.SubAreaCode = 122
                Case -70D To -69.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 123 : retSEGL.SubAreaCode = 123
                Case -69D To -68.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 127 : retSEGL.SubAreaCode = 127
                Case -68D To -66.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 130 : retSEGL.SubAreaCode = 130
                Case -66D To -64.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 131 : retSEGL.SubAreaCode = 131
                Case -64D To -62.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 132 : retSEGL.SubAreaCode = 132
                Case -62D To -58.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 133 : retSEGL.SubAreaCode = 133
                Case -58D To -54.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 126 : retSEGL.SubAreaCode = 126
                Case -54D To -48.00001D
                    ' Region 35 covers only this single six-degree band, from -54 up to just below
                    ' -48.
                    retSEGL.SeismicRegion = 035 : retSEGL.GeoAreaCode = 528 : retSEGL.SubAreaCode = 528
                Case -48D To -18.00001D
                    ' Area 409 appears again at -9 to 13.99999. The two 409 bands sit on either
                    ' side of the 410 band, so a longitude of -10 yields 410, while -20 and 0 both
                    ' yield 409.
                    retSEGL.SeismicRegion = 032 : retSEGL.GeoAreaCode = 409 : retSEGL.SubAreaCode = 409
                Case -18D To -9.00001D
                    retSEGL.SeismicRegion = 032 : retSEGL.GeoAreaCode = 410 : retSEGL.SubAreaCode = 410
                Case -9D To 13.99999D
                    retSEGL.SeismicRegion = 032 : retSEGL.GeoAreaCode = 409 : retSEGL.SubAreaCode = 409
                Case 14D To 19.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 578 : retSEGL.SubAreaCode = 578
                Case 20D To 20.99999D
                    ' Area 584 is split the same way: 20.5 yields 584, 21.5 yields 579, and 25
                    ' yields 584 again. A single range check on 584 would therefore wrongly
                    ' include the 579 band.
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 584 : retSEGL.SubAreaCode = 584
                Case 21D To 21.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 579 : retSEGL.SubAreaCode = 579
                Case 22D To 30.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 584 : retSEGL.SubAreaCode = 584
                Case 31D To 31.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 586 : retSEGL.SubAreaCode = 586
                Case 32D To 32.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 581 : retSEGL.SubAreaCode = 581
                Case 33D To 34.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 587 : retSEGL.SubAreaCode = 587
                Case 35D To 61.99999D
                    ' Area 425 appears again at 77 to 104.99999, on either side of 428, 741 and
                    ' 429. For example, 50 and 90 both yield 425, while 68 yields 741.
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 425 : retSEGL.SubAreaCode = 425
                Case 62D To 65.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 428 : retSEGL.SubAreaCode = 428
                Case 66D To 70.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 741 : retSEGL.SubAreaCode = 741
                Case 71D To 76.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 429 : retSEGL.SubAreaCode = 429
                Case 77D To 104.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 425 : retSEGL.SubAreaCode = 425
                Case 105D To 111.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 589 : retSEGL.SubAreaCode = 589
                Case 112D To 128.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 590 : retSEGL.SubAreaCode = 590
                Case 129D To 140.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 592 : retSEGL.SubAreaCode = 592
                Case 141D To 151.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 594 : retSEGL.SubAreaCode = 594
                Case 152D To 154.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 604 : retSEGL.SubAreaCode = 604
                Case 155D To 161.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 605 : retSEGL.SubAreaCode = 605
                Case 162D To 168.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 597 : retSEGL.SubAreaCode = 597
                Case 169D To 172.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 606 : retSEGL.SubAreaCode = 606
                Case 173D To 174.99999D
                    ' Region 14 covers only this two-degree band, 173 to 174.99999, before the
                    ' table wraps back to region 12.
                    retSEGL.SeismicRegion = 014 : retSEGL.GeoAreaCode = 189 : retSEGL.SubAreaCode = 189
                ' This Case has no upper bound, so 175, 180 and also any value above 180 all take
                ' these codes. They match the -180 band, which joins both sides of the 180 degree
                ' meridian under area 171.
                Case Is >= 175D
                    retSEGL.SeismicRegion = 012 : retSEGL.GeoAreaCode = 171 : retSEGL.SubAreaCode = 171
            End Select
        Else
            ' In this table each GeoAreaCode is the standard code times ten, and each SubAreaCode
            ' is the standard code times 100 plus 1. For example, standard 171 becomes 1710 and
            ' 17101, and 632 becomes 6320 and 63201. SeismicRegion is identical in both tables.
            Select Case Lon
                ' Same first band as the standard table, so -180 to -176.00001 gives region 12
                ' with the extended pair 1710 and 17101.
                Case -180D To -176.00001D
                    retSEGL.SeismicRegion = 012 : retSEGL.GeoAreaCode = 1710 : retSEGL.SubAreaCode = 17101
                Case -176D To -170.00001D
                    retSEGL.SeismicRegion = 012 : retSEGL.GeoAreaCode = 1750 : retSEGL.SubAreaCode = 17501
                Case -170D To -124.00001D
                    retSEGL.SeismicRegion = 039 : retSEGL.GeoAreaCode = 6320 : retSEGL.SubAreaCode = 63201
                Case -124D To -115.00001D
                    retSEGL.SeismicRegion = 043 : retSEGL.GeoAreaCode = 6840 : retSEGL.SubAreaCode = 68401
                Case -115D To -102.00001D
                    retSEGL.SeismicRegion = 043 : retSEGL.GeoAreaCode = 6850 : retSEGL.SubAreaCode = 68501
                Case -102D To -77.00001D
                    retSEGL.SeismicRegion = 043 : retSEGL.GeoAreaCode = 6830 : retSEGL.SubAreaCode = 68301
                Case -77D To -71.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1210 : retSEGL.SubAreaCode = 12101
                Case -71D To -70.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1220 : retSEGL.SubAreaCode = 12201
                Case -70D To -69.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1230 : retSEGL.SubAreaCode = 12301
                Case -69D To -68.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1270 : retSEGL.SubAreaCode = 12701
                Case -68D To -66.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1300 : retSEGL.SubAreaCode = 13001
                Case -66D To -64.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1310 : retSEGL.SubAreaCode = 13101
                Case -64D To -62.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1320 : retSEGL.SubAreaCode = 13201
                Case -62D To -58.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1330 : retSEGL.SubAreaCode = 13301
                Case -58D To -54.00001D
                    retSEGL.SeismicRegion = 008 : retSEGL.GeoAreaCode = 1260 : retSEGL.SubAreaCode = 12601
                Case -54D To -48.00001D
                    retSEGL.SeismicRegion = 035 : retSEGL.GeoAreaCode = 5280 : retSEGL.SubAreaCode = 52801
                Case -48D To -18.00001D
                    ' The extended table keeps the same split as the standard one: 4090 and 40901
                    ' on both sides of the 4100 and 41001 band.
                    retSEGL.SeismicRegion = 032 : retSEGL.GeoAreaCode = 4090 : retSEGL.SubAreaCode = 40901
                Case -18D To -9.00001D
                    retSEGL.SeismicRegion = 032 : retSEGL.GeoAreaCode = 4100 : retSEGL.SubAreaCode = 41001
                Case -9D To 13.99999D
                    retSEGL.SeismicRegion = 032 : retSEGL.GeoAreaCode = 4090 : retSEGL.SubAreaCode = 40901
                Case 14D To 19.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5780 : retSEGL.SubAreaCode = 57801
                Case 20D To 20.99999D
                    ' As in the standard table, 5840 and 58401 are split by the 5790 and 57901
                    ' band at 21 to 21.99999.
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5840 : retSEGL.SubAreaCode = 58401
                Case 21D To 21.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5790 : retSEGL.SubAreaCode = 57901
                Case 22D To 30.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5840 : retSEGL.SubAreaCode = 58401
                Case 31D To 31.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5860 : retSEGL.SubAreaCode = 58601
                Case 32D To 32.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5810 : retSEGL.SubAreaCode = 58101
                Case 33D To 34.99999D
                    retSEGL.SeismicRegion = 037 : retSEGL.GeoAreaCode = 5870 : retSEGL.SubAreaCode = 58701
                Case 35D To 61.99999D
                    ' As in the standard table, 4250 and 42501 reappear at 77 to 104.99999 around
                    ' the 4280, 7410 and 4290 bands.
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 4250 : retSEGL.SubAreaCode = 42501
                Case 62D To 65.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 4280 : retSEGL.SubAreaCode = 42801
                Case 66D To 70.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 7410 : retSEGL.SubAreaCode = 74101
                Case 71D To 76.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 4290 : retSEGL.SubAreaCode = 42901
                Case 77D To 104.99999D
                    retSEGL.SeismicRegion = 033 : retSEGL.GeoAreaCode = 4250 : retSEGL.SubAreaCode = 42501
                Case 105D To 111.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 5890 : retSEGL.SubAreaCode = 58901
                Case 112D To 128.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 5900 : retSEGL.SubAreaCode = 59001
                Case 129D To 140.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 5920 : retSEGL.SubAreaCode = 59201
                Case 141D To 151.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 5940 : retSEGL.SubAreaCode = 59401
                Case 152D To 154.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 6040 : retSEGL.SubAreaCode = 60401
                Case 155D To 161.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 6050 : retSEGL.SubAreaCode = 60501
                Case 162D To 168.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 5970 : retSEGL.SubAreaCode = 59701
                Case 169D To 172.99999D
                    retSEGL.SeismicRegion = 038 : retSEGL.GeoAreaCode = 6060 : retSEGL.SubAreaCode = 60601
                Case 173D To 174.99999D
                    retSEGL.SeismicRegion = 014 : retSEGL.GeoAreaCode = 1890 : retSEGL.SubAreaCode = 18901
                ' The open-ended top band gives the same pair, 1710 and 17101, as the -180 band,
                ' just as 171 does in the standard table.
                Case Is >= 175D
                    retSEGL.SeismicRegion = 012 : retSEGL.GeoAreaCode = 1710 : retSEGL.SubAreaCode = 17101
            End Select
        End If
        ' The result is never Nothing, because it is always the instance created at the start.
        ' When no band matched, its code fields keep whatever values RegionCodes gives them on
        ' construction.
        Return retSEGL
    End Function
End Class
