' Holds a private lookup that turns a Decimal longitude into a new RegionCodes object carrying a
' SeismicRegion, a GeoAreaCode and a SubAreaCode. The longitude is first floored to five decimal
' places. It is then tested against a fixed list of longitude bands with Select Case, and the
' first band that contains it supplies the values. The method reads and writes no shared state, so
' calls can run in any order. The result depends only on the two arguments, and each call returns
' its own object.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geo-area code and a sub-area code, using
    ''' bands that run east from -180. When GLRegions is False the short codes are returned, and
    ''' GeoAreaCode and SubAreaCode are always equal. When GLRegions is True the extended codes are
    ''' returned instead. Both branches use the same band boundaries and regions, so a band added or
    ''' moved in one branch must be mirrored in the other.
    ''' </summary>
    Private Function S260To255(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call, and fields are assigned only inside a matching Case.
        ' A longitude that matches no band comes back with whatever values RegionCodes starts with.
        Dim objS255 As New RegionCodes
        ' Longitude is cut down to five decimal places so that it always lands on a band boundary grid.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' The flag only picks which code table is used. The cut points and the SeismicRegion for
        ' each band are the same in both branches, so the region never depends on GLRegions.
        ' Before this point, a Lon so large that Lon * 100000D goes past the Decimal range
        ' (roughly beyond 7.9E+23 in magnitude) makes the floor step throw OverflowException, and
        ' no object is returned.
        If GLRegions = False Then
            ' After flooring, no two ranges in this Select overlap, so at most one Case can match
            ' and the order of the Cases does not change any result. Trace: 13.999995 times 100000
            ' is 1399999.5, which floors to 1399999, giving 13.99999. That value falls in the -9
            ' To 13.99999 band and yields 409.
            Select Case Lon
                ' Each range is inclusive at both ends, and each upper bound sits 0.00001 below
                ' the next band's lower bound. The bands therefore meet only for longitudes with
                ' at most five decimal places. For example, -176.00001 falls here and -176 falls
                ' in the next band, and -176.000005 is first cut down to -176.00001. Nothing sits below -180, so
                ' such input also matches no band.
                Case -180 To -176.00001
                    ' This band and the final Case Is >= 175 give the same region and code 171.
                    ' Longitudes from 175 up to 180 and from -180 to -176.00001 therefore behave
                    ' as one zone across the ±180 line, so both 179.5 and -179.5 return 171.
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNewZealand
                    objS255.GeoAreaCode = 171
                    objS255.SubAreaCode = 171
                Case -176 To -170.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNewZealand
                    objS255.GeoAreaCode = 175
                    objS255.SubAreaCode = 175
                ' Code 632 is used here and again for -133 To -124.00001, with codes 629 and 631
                ' in between. A code therefore does not identify a single band, and changing 632
                ' in one place leaves the other band unchanged.
                Case -170 To -156.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 632
                    objS255.SubAreaCode = 632
                Case -156 To -145.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 629
                    objS255.SubAreaCode = 629
                Case -145 To -133.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 631
                    objS255.SubAreaCode = 631
                ' This is the second band that yields 632. -130.25 lands here, while -140 lands in
                ' the 631 band above.
                Case -133 To -124.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 632
                    objS255.SubAreaCode = 632
                ' The three MarshallIslands bands run 684, 685 and then 683. The codes do not rise
                ' with longitude, so they cannot be computed from band position and must be read
                ' from this table.
                Case -124 To -115.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumMarshallIslands
                    objS255.GeoAreaCode = 684
                    objS255.SubAreaCode = 684
                Case -115 To -102.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumMarshallIslands
                    objS255.GeoAreaCode = 685
                    objS255.SubAreaCode = 685
                Case -102 To -77.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumMarshallIslands
                    objS255.GeoAreaCode = 683
                    objS255.SubAreaCode = 683
                ' The nine VirginIslandsUS bands run from -77 to -54.00001 and include four
                ' one-degree bands between -71 and -67. For example, -70.5 falls in -71 To
                ' -70.00001 and gives 122, while -69.2 falls in -70 To -69.00001 and gives 123.
                Case -77 To -71.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 121
                    objS255.SubAreaCode = 121
                Case -71 To -70.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 122
                    objS255.SubAreaCode = 122
                Case -70 To -69.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 123
                    objS255.SubAreaCode = 123
                Case -69 To -68.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 127
                    objS255.SubAreaCode = 127
                ' Codes in this run are not in longitude order: -68 gives 130, but -67 gives 129.
                ' A band moved or split here must keep its own code rather than take the next
                ' number.
                Case -68 To -67.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 130
                    objS255.SubAreaCode = 130
                Case -67 To -63.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 129
                    objS255.SubAreaCode = 129
                Case -63 To -62.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 132
                    objS255.SubAreaCode = 132
                Case -62 To -58.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 133
                    objS255.SubAreaCode = 133
                ' This is the last VirginIslandsUS band. Its code, 126, is lower than every other
                ' code in the run, so the order of the Cases does not follow the order of the
                ' codes.
                Case -58 To -54.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 126
                    objS255.SubAreaCode = 126
                Case -54 To -47.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumTrinidadandTobago
                    objS255.GeoAreaCode = 528
                    objS255.SubAreaCode = 528
                ' Code 409 appears here and again in -9 To 13.99999, with the narrower 410 band
                ' between them. A longitude of -30 and a longitude of 5 both return 409, while
                ' -10.25 returns 410.
                Case -47 To -18.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumGIRONDESRessources
                    objS255.GeoAreaCode = 409
                    objS255.SubAreaCode = 409
                Case -18 To -9.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumGIRONDESRessources
                    objS255.GeoAreaCode = 410
                    objS255.SubAreaCode = 410
                ' This is the only band that crosses zero, so the prime meridian is handled here:
                ' an input of 0 or -0.000001 gives 409. The second value floors to -0.00001, which
                ' is still at or above -9.
                Case -9 To 13.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumGIRONDESRessources
                    objS255.GeoAreaCode = 409
                    objS255.SubAreaCode = 409
                ' The NORPCTCEVIN bands from 14 to 47.99999 mix codes 578 to 584. Code 584 appears
                ' three times (20 To 20.99999, 23 To 23.99999 and 26 To 31.99999), and 579 appears
                ' twice, alternating with 584.
                Case 14 To 19.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 578
                    objS255.SubAreaCode = 578
                Case 20 To 20.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 584
                    objS255.SubAreaCode = 584
                ' Because 579 and 584 alternate, nearby inputs can flip codes. For example, 22.5
                ' gives 579, 23.5 gives 584, 24.2 gives 579 again and 27 gives 584.
                Case 21 To 22.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 579
                    objS255.SubAreaCode = 579
                Case 23 To 23.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 584
                    objS255.SubAreaCode = 584
                Case 24 To 25.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 579
                    objS255.SubAreaCode = 579
                Case 26 To 31.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 584
                    objS255.SubAreaCode = 584
                Case 32 To 34.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 581
                    objS255.SubAreaCode = 581
                Case 35 To 41.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 582
                    objS255.SubAreaCode = 582
                Case 42 To 47.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 583
                    objS255.SubAreaCode = 583
                ' Code 425 covers 48 To 62.99999 and again 76 To 104.99999. Codes 428, 741 and 429
                ' sit between those two bands, so 65 gives 428, 68 gives 741, 72 gives 429 and 90
                ' gives 425.
                Case 48 To 62.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 425
                    objS255.SubAreaCode = 425
                Case 63 To 66.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 428
                    objS255.SubAreaCode = 428
                Case 67 To 69.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 741
                    objS255.SubAreaCode = 741
                Case 70 To 75.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 429
                    objS255.SubAreaCode = 429
                Case 76 To 104.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 425
                    objS255.SubAreaCode = 425
                ' The seven AUSTRALIA bands run from 105 to 168.99999. The codes jump from 594 to
                ' 604 and 605, then fall back to 597, so neighbouring bands do not have
                ' neighbouring codes.
                Case 105 To 111.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 589
                    objS255.SubAreaCode = 589
                Case 112 To 128.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 590
                    objS255.SubAreaCode = 590
                Case 129 To 137.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 591
                    objS255.SubAreaCode = 591
                Case 138 To 150.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 594
                    objS255.SubAreaCode = 594
                Case 151 To 154.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 604
                    objS255.SubAreaCode = 604
                Case 155 To 161.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 605
                    objS255.SubAreaCode = 605
                Case 162 To 168.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 597
                    objS255.SubAreaCode = 597
                ' This is the only band mapped to Enum02. It sits between the last AUSTRALIA band
                ' and the final NewZealand case, so 172.3 gives 189 and 175 does not.
                Case 169 To 174.99999
                    objS255.SeismicRegion = SeismicRegionEnum.Enum02
                    objS255.GeoAreaCode = 189
                    objS255.SubAreaCode = 189
                ' This Case has no upper bound. Values of 180 and above, such as 190 or 360, also
                ' return NewZealand and 171. Values below -180 match no Case at all, so the two
                ' ends of the range are not handled alike.
                Case Is >= 175
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNewZealand
                    objS255.GeoAreaCode = 171
                    objS255.SubAreaCode = 171
            End Select
        Else
            ' The extended table uses the same bands and regions as the short table, and every
            ' code follows from the short code. GeoAreaCode is the short code times 10, and
            ' SubAreaCode is the short code times 100 plus 1. For example, short code 171 becomes
            ' 1710 and 17101.
            Select Case Lon
                Case -180 To -176.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNewZealand
                    ' For the wrap-around zone, 179.5 and -179.5 both return NewZealand, 1710 and
                    ' 17101, just as they both return 171 in the short table.
                    objS255.GeoAreaCode = 1710
                    objS255.SubAreaCode = 17101
                Case -176 To -170.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNewZealand
                    objS255.GeoAreaCode = 1750
                    objS255.SubAreaCode = 17501
                Case -170 To -156.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    ' Both FrenchPolynesia bands that give 632 in the short table give 6320 and
                    ' 63201 here. Two bands that share a code in one table must share it in the
                    ' other.
                    objS255.GeoAreaCode = 6320
                    objS255.SubAreaCode = 63201
                Case -156 To -145.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 6290
                    objS255.SubAreaCode = 62901
                Case -145 To -133.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 6310
                    objS255.SubAreaCode = 63101
                Case -133 To -124.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumFrenchPolynesia
                    objS255.GeoAreaCode = 6320
                    objS255.SubAreaCode = 63201
                Case -124 To -115.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumMarshallIslands
                    objS255.GeoAreaCode = 6840
                    objS255.SubAreaCode = 68401
                Case -115 To -102.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumMarshallIslands
                    objS255.GeoAreaCode = 6850
                    objS255.SubAreaCode = 68501
                Case -102 To -77.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumMarshallIslands
                    objS255.GeoAreaCode = 6830
                    objS255.SubAreaCode = 68301
                ' -72 falls here and returns 1210 and 12101. The same input without GLRegions
                ' returns 121 for both codes.
                Case -77 To -71.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1210
                    objS255.SubAreaCode = 12101
                Case -71 To -70.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1220
                    objS255.SubAreaCode = 12201
                Case -70 To -69.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1230
                    objS255.SubAreaCode = 12301
                Case -69 To -68.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1270
                    objS255.SubAreaCode = 12701
                Case -68 To -67.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    ' -67.5 falls in this band. Its short code is 130, so it returns GeoAreaCode
                    ' 1300 (130 times 10) and SubAreaCode 13001 (130 times 100 plus 1).
                    objS255.GeoAreaCode = 1300
                    objS255.SubAreaCode = 13001
                Case -67 To -63.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1290
                    objS255.SubAreaCode = 12901
                Case -63 To -62.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1320
                    objS255.SubAreaCode = 13201
                Case -62 To -58.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1330
                    objS255.SubAreaCode = 13301
                Case -58 To -54.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumVirginIslandsUS
                    objS255.GeoAreaCode = 1260
                    objS255.SubAreaCode = 12601
                Case -54 To -47.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumTrinidadandTobago
                    objS255.GeoAreaCode = 5280
                    objS255.SubAreaCode = 52801
                Case -47 To -18.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumGIRONDESRessources
                    objS255.GeoAreaCode = 4090
                    objS255.SubAreaCode = 40901
                Case -18 To -9.00001
                    objS255.SeismicRegion = SeismicRegionEnum.EnumGIRONDESRessources
                    objS255.GeoAreaCode = 4100
                    objS255.SubAreaCode = 41001
                ' The band around the prime meridian matches the short table. An input of 0
                ' returns GIRONDESRessources, 4090 and 40901.
                Case -9 To 13.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumGIRONDESRessources
                    objS255.GeoAreaCode = 4090
                    objS255.SubAreaCode = 40901
                Case 14 To 19.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5780
                    objS255.SubAreaCode = 57801
                ' The three separate 584 bands each return 5840 and 58401. The 579 bands in
                ' between return 5790 and 57901, so 23.5 and 24.2 still give different codes.
                Case 20 To 20.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5840
                    objS255.SubAreaCode = 58401
                Case 21 To 22.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5790
                    objS255.SubAreaCode = 57901
                Case 23 To 23.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5840
                    objS255.SubAreaCode = 58401
                Case 24 To 25.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5790
                    objS255.SubAreaCode = 57901
                Case 26 To 31.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5840
                    objS255.SubAreaCode = 58401
                Case 32 To 34.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5810
                    objS255.SubAreaCode = 58101
                Case 35 To 41.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5820
                    objS255.SubAreaCode = 58201
                Case 42 To 47.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNORPCTCEVIN
                    objS255.GeoAreaCode = 5830
                    objS255.SubAreaCode = 58301
                Case 48 To 62.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 4250
                    objS255.SubAreaCode = 42501
                Case 63 To 66.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 4280
                    objS255.SubAreaCode = 42801
                Case 67 To 69.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    ' Short code 741 becomes 7410 and 74101, so the same formula holds for a code
                    ' outside the 42x range around it.
                    objS255.GeoAreaCode = 7410
                    objS255.SubAreaCode = 74101
                Case 70 To 75.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 4290
                    objS255.SubAreaCode = 42901
                Case 76 To 104.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumPARAMARESOURCES
                    objS255.GeoAreaCode = 4250
                    objS255.SubAreaCode = 42501
                Case 105 To 111.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 5890
                    objS255.SubAreaCode = 58901
                Case 112 To 128.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 5900
                    objS255.SubAreaCode = 59001
                Case 129 To 137.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 5910
                    objS255.SubAreaCode = 59101
                Case 138 To 150.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 5940
                    objS255.SubAreaCode = 59401
                Case 151 To 154.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 6040
                    objS255.SubAreaCode = 60401
                Case 155 To 161.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 6050
                    objS255.SubAreaCode = 60501
                Case 162 To 168.99999
                    objS255.SeismicRegion = SeismicRegionEnum.EnumAUSTRALIA
                    objS255.GeoAreaCode = 5970
                    objS255.SubAreaCode = 59701
                Case 169 To 174.99999
                    ' This is the only Enum02 band in the extended table. 172.3 returns 1890 and
                    ' 18901.
                    objS255.SeismicRegion = SeismicRegionEnum.Enum02
                    objS255.GeoAreaCode = 1890
                    objS255.SubAreaCode = 18901
                ' As in the short table, this Case has no upper bound, so anything from 175
                ' upward, including 180 and beyond, returns 1710 and 17101. This matches the first
                ' band and closes the zone across ±180.
                Case Is >= 175
                    objS255.SeismicRegion = SeismicRegionEnum.EnumNewZealand
                    objS255.GeoAreaCode = 1710
                    objS255.SubAreaCode = 17101
            End Select
        End If
        ' The same object is returned whether or not a Case matched, and nothing here raises an
        ' error or sets a flag for an unmatched input below -180. A caller that must reject such
        ' input has to check the longitude itself.
        Return objS255
    End Function
End Class
