' Maps a longitude to a seismic region and a pair of area codes for one latitude band, by matching
' it against a fixed table of longitude intervals running from west to east. The single function
' builds one RegionCodes value, fills its three fields from the first interval that contains the
' longitude, and returns it. The function takes no latitude, so picking this band is left to
' whatever calls it. Two parallel tables are kept, one for each code format. Both use the same
' interval bounds and seismic regions and differ only in the code numbers written.
Partial Public Class MireZa


#Region " reserved functions  "

    ''' <summary>
    ''' Picks the seismic region and area codes for a longitude within this one latitude band. Lon
    ''' is in degrees, with -180 to 180 expected. When GLRegions is False the short code set is used; when
    ''' True the extended set is used. Both branches use the same longitude boundaries and the same
    ''' seismic regions, so a boundary moved in one list must be moved in the other.
    ''' </summary>
    Private Function N210To215(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' rtn is created before either branch so that a Lon matching no Case, such as one below
        ' -180, still comes back as a RegionCodes object, with none of its three fields set by
        ' this function.
        Dim rtn As New RegionCodes
        ' The two branches differ only in the code values. In the short set GeoAreaCode and
        ' SubAreaCode are equal. In the extended set GeoAreaCode is the short code times ten and
        ' SubAreaCode is that value times ten plus one, so 611 becomes 6110 and 61101.
        If Not GLRegions Then
            ' Select Case tests its clauses top to bottom and takes the first match. Each lower
            ' bound is an integer and each upper bound is 0.00001 below the next one, so an
            ' integer longitude such as -161 falls in the interval that starts at it, not the one
            ' that ends just before it.
            Select Case Lon
                ' The westernmost interval starts at -180 inclusive; any smaller Lon matches no
                ' clause in this list.
                Case -180 To -175.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 611
                    rtn.SubAreaCode = 611
                ' This interval and the one at -155 To -150.00001 share code 612, with code 613
                ' between them. The codes are therefore not in longitude order, and two separate
                ' intervals can return identical results.
                Case -175 To -161.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 612
                    rtn.SubAreaCode = 612
                Case -161 To -155.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 613
                    rtn.SubAreaCode = 613
                Case -155 To -150.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 612
                    rtn.SubAreaCode = 612
                ' Code 611 returns here after its use at -180, so the west end of the band and
                ' -150 through about -120 give the same result. Seismic region 39 covers all five
                ' intervals from -180 up to -120.
                Case -150 To -120.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 611
                    rtn.SubAreaCode = 611
                ' From -120 eastward the seismic region changes between intervals. Any boundary
                ' inserted here must keep the ascending order, or an earlier, wider clause would
                ' match first and hide it.
                Case -120 To -115.00001
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 693
                    rtn.SubAreaCode = 693
                Case -115 To -108.00001
                    rtn.SeismicRegion = 5
                    rtn.GeoAreaCode = 53
                    rtn.SubAreaCode = 53
                ' This interval and the next share seismic region 4 but carry different area
                ' codes, so a slice only one or two degrees wide can have its own code.
                Case -108 To -106.00001
                    rtn.SeismicRegion = 4
                    rtn.GeoAreaCode = 51
                    rtn.SubAreaCode = 51
                Case -106 To -105.00001
                    rtn.SeismicRegion = 4
                    rtn.GeoAreaCode = 52
                    rtn.SubAreaCode = 52
                ' Codes 523, 524, 523 again, then 525 and 526 all sit in seismic region 34. A Lon
                ' of -102.5 matches -104 To -101.00001 and yields 524, or 5240 and 52401 in the
                ' extended set.
                Case -105 To -104.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 523
                    rtn.SubAreaCode = 523
                Case -104 To -101.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 524
                    rtn.SubAreaCode = 524
                Case -101 To -99.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 523
                    rtn.SubAreaCode = 523
                Case -99 To -97.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 525
                    rtn.SubAreaCode = 525
                Case -97 To -91.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 526
                    rtn.SubAreaCode = 526
                ' Seismic region 7 covers -91 up to just under -74. After that, region 34 returns
                ' for one interval before region 32 starts at -69.
                Case -91 To -86.00001
                    rtn.SeismicRegion = 7
                    rtn.GeoAreaCode = 84
                    rtn.SubAreaCode = 84
                Case -86 To -74.00001
                    rtn.SeismicRegion = 7
                    rtn.GeoAreaCode = 85
                    rtn.SubAreaCode = 85
                Case -74 To -69.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 515
                    rtn.SubAreaCode = 515
                ' Code 402 is used on both sides of the -48 To -43.00001 interval that gives 403.
                ' Lon = -45 gives 403, while -50 and -30 both give 402.
                Case -69 To -48.00001
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 402
                    rtn.SubAreaCode = 402
                Case -48 To -43.00001
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 403
                    rtn.SubAreaCode = 403
                Case -43 To -18.00001
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 402
                    rtn.SubAreaCode = 402
                Case -18 To -13.00001
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 743
                    rtn.SubAreaCode = 743
                Case -13 To -6.00001
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 744
                    rtn.SubAreaCode = 744
                ' The last negative interval ends at -0.00001 and the next begins at 0, so 0
                ' itself goes to the eastern clause, as every integer boundary in this list does.
                Case -6 To -0.00001
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 745
                    rtn.SubAreaCode = 745
                ' From 0 eastward the upper bounds are written as the integer plus 0.99999.
                ' Clauses such as 38 To 38.99999 and 91 To 91.99999 are single-degree slices with
                ' codes of their own.
                Case 0 To 8.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 551
                    rtn.SubAreaCode = 551
                Case 9 To 11.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 754
                    rtn.SubAreaCode = 754
                Case 12 To 24.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 556
                    rtn.SubAreaCode = 556
                Case 25 To 37.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 557
                    rtn.SubAreaCode = 557
                Case 38 To 38.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 554
                    rtn.SubAreaCode = 554
                Case 39 To 44.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 555
                    rtn.SubAreaCode = 555
                Case 45 To 59.99999
                    rtn.SeismicRegion = 29
                    rtn.GeoAreaCode = 351
                    rtn.SubAreaCode = 351
                Case 60 To 63.99999
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 740
                    rtn.SubAreaCode = 740
                Case 64 To 68.99999
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 417
                    rtn.SubAreaCode = 417
                ' Seismic region 26 spans three intervals of unequal width here: twenty degrees,
                ' two degrees and one degree.
                Case 69 To 88.99999
                    rtn.SeismicRegion = 26
                    rtn.GeoAreaCode = 314
                    rtn.SubAreaCode = 314
                Case 89 To 90.99999
                    rtn.SeismicRegion = 26
                    rtn.GeoAreaCode = 316
                    rtn.SubAreaCode = 316
                Case 91 To 91.99999
                    rtn.SeismicRegion = 26
                    rtn.GeoAreaCode = 319
                    rtn.SubAreaCode = 319
                Case 92 To 92.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 295
                    rtn.SubAreaCode = 295
                Case 93 To 98.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 296
                    rtn.SubAreaCode = 296
                ' Lon = 100 passes every earlier clause, matches 99 To 101.99999, and returns
                ' seismic region 25 with both codes 297. The extended branch returns 2970 and
                ' 29701 for the same Lon.
                Case 99 To 101.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 297
                    rtn.SubAreaCode = 297
                Case 102 To 102.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 734
                    rtn.SubAreaCode = 734
                Case 103 To 107.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 736
                    rtn.SubAreaCode = 736
                Case 108 To 111.99999
                    rtn.SeismicRegion = 41
                    rtn.GeoAreaCode = 664
                    rtn.SubAreaCode = 664
                Case 112 To 116.99999
                    rtn.SeismicRegion = 21
                    rtn.GeoAreaCode = 242
                    rtn.SubAreaCode = 242
                Case 117 To 122.99999
                    rtn.SeismicRegion = 21
                    rtn.GeoAreaCode = 243
                    rtn.SubAreaCode = 243
                Case 123 To 125.99999
                    rtn.SeismicRegion = 21
                    rtn.GeoAreaCode = 247
                    rtn.SubAreaCode = 247
                Case 126 To 136.99999
                    rtn.SeismicRegion = 20
                    rtn.GeoAreaCode = 241
                    rtn.SubAreaCode = 241
                Case 137 To 140.99999
                    rtn.SeismicRegion = 18
                    rtn.GeoAreaCode = 214
                    rtn.SubAreaCode = 214
                Case 141 To 149.99999
                    rtn.SeismicRegion = 18
                    rtn.GeoAreaCode = 215
                    rtn.SubAreaCode = 215
                ' Case Is >= 150 has no upper limit, so it takes everything from 150 on, including
                ' values above 180. It wraps back to seismic region 39 and code 611, the same
                ' result as the -180 start of the list.
                Case Is >= 150
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 611
                    rtn.SubAreaCode = 611
            End Select
        Else
            ' The extended list walks the same clauses in the same order. A given Lon therefore
            ' selects the same interval and seismic region in either mode, and only the code
            ' numbers differ.
            Select Case Lon
                ' GeoAreaCode here is short code 611 times ten, and SubAreaCode is that value
                ' times ten plus one. The same rule produces every later pair in this list.
                Case -180 To -175.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6110
                    rtn.SubAreaCode = 61101
                Case -175 To -161.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6120
                    rtn.SubAreaCode = 61201
                Case -161 To -155.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6130
                    rtn.SubAreaCode = 61301
                Case -155 To -150.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6120
                    rtn.SubAreaCode = 61201
                Case -150 To -120.00001
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6110
                    rtn.SubAreaCode = 61101
                Case -120 To -115.00001
                    rtn.SeismicRegion = 44
                    rtn.GeoAreaCode = 6930
                    rtn.SubAreaCode = 69301
                ' Short codes below 100 follow the same rule, so 53 becomes 530 and 5301. These
                ' are three- and four-digit codes instead of the four- and five-digit ones used
                ' elsewhere in this list.
                Case -115 To -108.00001
                    rtn.SeismicRegion = 5
                    rtn.GeoAreaCode = 530
                    rtn.SubAreaCode = 5301
                Case -108 To -106.00001
                    rtn.SeismicRegion = 4
                    rtn.GeoAreaCode = 510
                    rtn.SubAreaCode = 5101
                Case -106 To -105.00001
                    rtn.SeismicRegion = 4
                    rtn.GeoAreaCode = 520
                    rtn.SubAreaCode = 5201
                Case -105 To -104.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 5230
                    rtn.SubAreaCode = 52301
                Case -104 To -101.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 5240
                    rtn.SubAreaCode = 52401
                Case -101 To -99.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 5230
                    rtn.SubAreaCode = 52301
                Case -99 To -97.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 5250
                    rtn.SubAreaCode = 52501
                Case -97 To -91.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 5260
                    rtn.SubAreaCode = 52601
                Case -91 To -86.00001
                    rtn.SeismicRegion = 7
                    rtn.GeoAreaCode = 840
                    rtn.SubAreaCode = 8401
                Case -86 To -74.00001
                    rtn.SeismicRegion = 7
                    rtn.GeoAreaCode = 850
                    rtn.SubAreaCode = 8501
                Case -74 To -69.00001
                    rtn.SeismicRegion = 34
                    rtn.GeoAreaCode = 5150
                    rtn.SubAreaCode = 51501
                ' As in the short list, 4020 and 40201 appear on both sides of the interval that
                ' gives 4030.
                Case -69 To -48.00001
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 4020
                    rtn.SubAreaCode = 40201
                Case -48 To -43.00001
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 4030
                    rtn.SubAreaCode = 40301
                Case -43 To -18.00001
                    rtn.SeismicRegion = 32
                    rtn.GeoAreaCode = 4020
                    rtn.SubAreaCode = 40201
                Case -18 To -13.00001
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7430
                    rtn.SubAreaCode = 74301
                Case -13 To -6.00001
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7440
                    rtn.SubAreaCode = 74401
                Case -6 To -0.00001
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7450
                    rtn.SubAreaCode = 74501
                ' Lon = 0 lands here, giving 5510 and 55101, the extended form of short code 551.
                Case 0 To 8.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5510
                    rtn.SubAreaCode = 55101
                Case 9 To 11.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 7540
                    rtn.SubAreaCode = 75401
                Case 12 To 24.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5560
                    rtn.SubAreaCode = 55601
                Case 25 To 37.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5570
                    rtn.SubAreaCode = 55701
                Case 38 To 38.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5540
                    rtn.SubAreaCode = 55401
                Case 39 To 44.99999
                    rtn.SeismicRegion = 37
                    rtn.GeoAreaCode = 5550
                    rtn.SubAreaCode = 55501
                Case 45 To 59.99999
                    rtn.SeismicRegion = 29
                    rtn.GeoAreaCode = 3510
                    rtn.SubAreaCode = 35101
                ' Short code 740 times ten is 7400, and 7400 times ten plus one is 74001. A short
                ' code that already ends in zero still gets both steps.
                Case 60 To 63.99999
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 7400
                    rtn.SubAreaCode = 74001
                Case 64 To 68.99999
                    rtn.SeismicRegion = 33
                    rtn.GeoAreaCode = 4170
                    rtn.SubAreaCode = 41701
                Case 69 To 88.99999
                    rtn.SeismicRegion = 26
                    rtn.GeoAreaCode = 3140
                    rtn.SubAreaCode = 31401
                Case 89 To 90.99999
                    rtn.SeismicRegion = 26
                    rtn.GeoAreaCode = 3160
                    rtn.SubAreaCode = 31601
                Case 91 To 91.99999
                    rtn.SeismicRegion = 26
                    rtn.GeoAreaCode = 3190
                    rtn.SubAreaCode = 31901
                Case 92 To 92.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 2950
                    rtn.SubAreaCode = 29501
                Case 93 To 98.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 2960
                    rtn.SubAreaCode = 29601
                Case 99 To 101.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 2970
                    rtn.SubAreaCode = 29701
                Case 102 To 102.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 7340
                    rtn.SubAreaCode = 73401
                Case 103 To 107.99999
                    rtn.SeismicRegion = 25
                    rtn.GeoAreaCode = 7360
                    rtn.SubAreaCode = 73601
                Case 108 To 111.99999
                    rtn.SeismicRegion = 41
                    rtn.GeoAreaCode = 6640
                    rtn.SubAreaCode = 66401
                Case 112 To 116.99999
                    rtn.SeismicRegion = 21
                    rtn.GeoAreaCode = 2420
                    rtn.SubAreaCode = 24201
                Case 117 To 122.99999
                    rtn.SeismicRegion = 21
                    rtn.GeoAreaCode = 2430
                    rtn.SubAreaCode = 24301
                Case 123 To 125.99999
                    rtn.SeismicRegion = 21
                    rtn.GeoAreaCode = 2470
                    rtn.SubAreaCode = 24701
                Case 126 To 136.99999
                    rtn.SeismicRegion = 20
                    rtn.GeoAreaCode = 2410
                    rtn.SubAreaCode = 24101
                Case 137 To 140.99999
                    rtn.SeismicRegion = 18
                    rtn.GeoAreaCode = 2140
                    rtn.SubAreaCode = 21401
                Case 141 To 149.99999
                    rtn.SeismicRegion = 18
                    rtn.GeoAreaCode = 2150
                    rtn.SubAreaCode = 21501
                ' The open-ended clause again catches 150 and above. It returns the same 6110 and
                ' 61101 as the first extended interval, so both ends of the table agree.
                Case Is >= 150
                    rtn.SeismicRegion = 39
                    rtn.GeoAreaCode = 6110
                    rtn.SubAreaCode = 61101
            End Select
        End If
        ' At most one clause of one branch has run, so all three fields come from a single
        ' interval. A Lon below -180 returns rtn exactly as it was created at the top.
        Return rtn
    End Function

#End Region

End Class
