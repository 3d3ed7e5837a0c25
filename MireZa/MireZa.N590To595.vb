' Maps a longitude to region codes for one latitude band by walking an ordered list of longitude
' ranges, west to east, and filling a fresh RegionCodes object from the first range that contains
' it. A Boolean picks one of two parallel tables that share every range boundary and SeismicRegion
' value but differ in how the area codes are written. In the basic table GeoAreaCode and
' SubAreaCode are always equal. In the extended table GeoAreaCode is the basic code times ten, and
' SubAreaCode is the basic code times one hundred plus one. Latitude is never read here, so the
' caller must already have placed the point in this band.
Partial Public Class MireZa


    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude, in degrees, within this latitude
    ''' band. With GLRegions False it gives the basic code set, and with True the extended one. Both
    ''' branches use the same longitude ranges and give the same SeismicRegion for each range.
    ''' </summary>
    Private Function N590To595(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new object is built on every call and returned without further changes, so nothing is
        ' shared between calls; if Lon matches no Case, its fields keep whatever values
        ' RegionCodes gives them on construction.
        Dim RSRV590390 As New RegionCodes
        ' False selects the basic table and True the extended one; their ranges are identical, so
        ' a boundary changed in only one branch would make the two code sets disagree for the same
        ' longitude.
        If GLRegions = False Then


            ' Cases are tested top to bottom and the first match wins. Each range includes its
            ' whole-degree lower bound and stops 0.00001 short of the next bound, so Lon = -168
            ' falls in the second range, not the first. A value such as -168.000005 lies between
            ' two ranges and matches neither.
            Select Case Lon
                ' Lon below -180 matches no Case in this Select, because the lowest range starts
                ' at -180. Region 1, area 3 is also what the last Case gives for 171 and up, so
                ' the same code covers both sides of the 180 meridian.
                Case -180 To -168.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 3
                    RSRV590390.SubAreaCode = 3
                Case -168 To -152.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 2
                    RSRV590390.SubAreaCode = 2
                Case -152 To -148.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 14
                    RSRV590390.SubAreaCode = 14
                Case -148 To -142.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 15
                    RSRV590390.SubAreaCode = 15
                Case -142 To -134.00001
                    RSRV590390.SeismicRegion = 2
                    RSRV590390.GeoAreaCode = 19
                    RSRV590390.SubAreaCode = 19
                Case -134 To -120.00001
                    RSRV590390.SeismicRegion = 2
                    RSRV590390.GeoAreaCode = 23
                    RSRV590390.SubAreaCode = 23
                Case -120 To -110.00001
                    RSRV590390.SeismicRegion = 2
                    RSRV590390.GeoAreaCode = 24
                    RSRV590390.SubAreaCode = 24
                ' SeismicRegion changes from 2 to 34 at exactly -110: Lon = -110 takes this Case,
                ' while -110.5 stays in region 2, area 24.
                Case -110 To -102.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 438
                    RSRV590390.SubAreaCode = 438
                Case -102 To -94.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 439
                    RSRV590390.SubAreaCode = 439
                Case -94 To -78.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 440
                    RSRV590390.SubAreaCode = 440
                ' Area 443 is used here and again from -66 to just below -65, with area 442 in
                ' between; Lon = -67.5 skips this range and gets region 34, area 442 from the next
                ' Case.
                Case -78 To -69.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 443
                    RSRV590390.SubAreaCode = 443
                Case -69 To -66.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 442
                    RSRV590390.SubAreaCode = 442
                Case -66 To -65.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 443
                    RSRV590390.SubAreaCode = 443
                Case -65 To -63.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 445
                    RSRV590390.SubAreaCode = 445
                Case -63 To -52.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 446
                    RSRV590390.SubAreaCode = 446
                ' Area 402 covers -52 to just below -33 and again -28 to just below -4, split by
                ' area 738; all three ranges stay in region 32.
                Case -52 To -33.00001
                    RSRV590390.SeismicRegion = 32
                    RSRV590390.GeoAreaCode = 402
                    RSRV590390.SubAreaCode = 402
                Case -33 To -28.00001
                    RSRV590390.SeismicRegion = 32
                    RSRV590390.GeoAreaCode = 738
                    RSRV590390.SubAreaCode = 738
                Case -28 To -4.00001
                    RSRV590390.SeismicRegion = 32
                    RSRV590390.GeoAreaCode = 402
                    RSRV590390.SubAreaCode = 402
                ' Region 36 starts at -4 and continues through the next four ranges across the
                ' prime meridian; Lon = 0 is excluded here by the -0.00001 upper bound and lands
                ' in area 534 below.
                Case -4 To -0.00001
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 533
                    RSRV590390.SubAreaCode = 533
                Case 0 To 3.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 534
                    RSRV590390.SubAreaCode = 534
                Case 4 To 11.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 535
                    RSRV590390.SubAreaCode = 535
                Case 12 To 18.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 536
                    RSRV590390.SubAreaCode = 536
                Case 19 To 20.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 537
                    RSRV590390.SubAreaCode = 537
                ' A single 34-degree range, from 21 up to just below 55, all maps to region 49,
                ' area 724.
                Case 21 To 54.99999
                    RSRV590390.SeismicRegion = 49
                    RSRV590390.GeoAreaCode = 724
                    RSRV590390.SubAreaCode = 724
                Case 55 To 62.99999
                    RSRV590390.SeismicRegion = 29
                    RSRV590390.GeoAreaCode = 335
                    RSRV590390.SubAreaCode = 335
                Case 63 To 109.99999
                    RSRV590390.SeismicRegion = 28
                    RSRV590390.GeoAreaCode = 326
                    RSRV590390.SubAreaCode = 326
                Case 110 To 119.99999
                    RSRV590390.SeismicRegion = 28
                    RSRV590390.GeoAreaCode = 328
                    RSRV590390.SubAreaCode = 328
                Case 120 To 141.99999
                    RSRV590390.SeismicRegion = 41
                    RSRV590390.GeoAreaCode = 656
                    RSRV590390.SubAreaCode = 656
                ' Region 42, area 671 is used here and again from 165 to just below 171. Region 41
                ' area 663 and region 19 area 217 lie between them, so Lon = 162 gives region 19,
                ' area 217.
                Case 142 To 155.99999
                    RSRV590390.SeismicRegion = 42
                    RSRV590390.GeoAreaCode = 671
                    RSRV590390.SubAreaCode = 671
                Case 156 To 159.99999
                    RSRV590390.SeismicRegion = 41
                    RSRV590390.GeoAreaCode = 663
                    RSRV590390.SubAreaCode = 663
                Case 160 To 164.99999
                    RSRV590390.SeismicRegion = 19
                    RSRV590390.GeoAreaCode = 217
                    RSRV590390.SubAreaCode = 217
                Case 165 To 170.99999
                    RSRV590390.SeismicRegion = 42
                    RSRV590390.GeoAreaCode = 671
                    RSRV590390.SubAreaCode = 671
                ' This Case has no upper limit, so every value from 171 upward, including any
                ' above 180, gets region 1, area 3.
                Case Is >= 171
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 3
                    RSRV590390.SubAreaCode = 3
            End Select


        Else


            ' This Select has the same ranges and SeismicRegion values as the basic branch; only
            ' the area codes change. Each basic code n becomes GeoAreaCode n*10 and SubAreaCode
            ' n*100+1, so basic 442 for Lon = -67.5 becomes 4420 and 44201 here.
            Select Case Lon
                ' 30 and 301 are the extended form of basic area 3, the same pair that the last
                ' Case gives for 171 and up.
                Case -180 To -168.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 30
                    RSRV590390.SubAreaCode = 301

                Case -168 To -152.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 20
                    RSRV590390.SubAreaCode = 201
                Case -152 To -148.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 140
                    RSRV590390.SubAreaCode = 1401

                Case -148 To -142.00001
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 150
                    RSRV590390.SubAreaCode = 1501

                Case -142 To -134.00001
                    RSRV590390.SeismicRegion = 2
                    RSRV590390.GeoAreaCode = 190
                    RSRV590390.SubAreaCode = 1901

                Case -134 To -120.00001
                    RSRV590390.SeismicRegion = 2
                    RSRV590390.GeoAreaCode = 230
                    RSRV590390.SubAreaCode = 2301

                Case -120 To -110.00001
                    RSRV590390.SeismicRegion = 2
                    RSRV590390.GeoAreaCode = 240
                    RSRV590390.SubAreaCode = 2401

                Case -110 To -102.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4380
                    RSRV590390.SubAreaCode = 43801

                Case -102 To -94.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4390
                    RSRV590390.SubAreaCode = 43901

                Case -94 To -78.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4400
                    RSRV590390.SubAreaCode = 44001

                Case -78 To -69.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4430
                    RSRV590390.SubAreaCode = 44301

                Case -69 To -66.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4420
                    RSRV590390.SubAreaCode = 44201
                ' 4430 and 44301 repeat the pair from -78 to -69, matching the repeat of 443 in
                ' the basic branch.
                Case -66 To -65.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4430
                    RSRV590390.SubAreaCode = 44301
                Case -65 To -63.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4450
                    RSRV590390.SubAreaCode = 44501
                Case -63 To -52.00001
                    RSRV590390.SeismicRegion = 34
                    RSRV590390.GeoAreaCode = 4460
                    RSRV590390.SubAreaCode = 44601
                Case -52 To -33.00001
                    RSRV590390.SeismicRegion = 32
                    RSRV590390.GeoAreaCode = 4020
                    RSRV590390.SubAreaCode = 40201
                ' 7380 and 73801 sit between two 4020 ranges, matching the way 738 sits between
                ' the two 402 ranges in the basic branch.
                Case -33 To -28.00001
                    RSRV590390.SeismicRegion = 32
                    RSRV590390.GeoAreaCode = 7380
                    RSRV590390.SubAreaCode = 73801
                Case -28 To -4.00001
                    RSRV590390.SeismicRegion = 32
                    RSRV590390.GeoAreaCode = 4020
                    RSRV590390.SubAreaCode = 40201
                Case -4 To -0.00001
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 5330
                    RSRV590390.SubAreaCode = 53301

                ' This is the extended pair for basic area 534: 534 times ten gives 5340, and 534
                ' times one hundred plus one gives 53401.
                Case 0 To 3.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 5340
                    RSRV590390.SubAreaCode = 53401

                Case 4 To 11.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 5350
                    RSRV590390.SubAreaCode = 53501

                Case 12 To 18.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 5360
                    RSRV590390.SubAreaCode = 53601

                Case 19 To 20.99999
                    RSRV590390.SeismicRegion = 36
                    RSRV590390.GeoAreaCode = 5370
                    RSRV590390.SubAreaCode = 53701

                Case 21 To 54.99999
                    RSRV590390.SeismicRegion = 49
                    RSRV590390.GeoAreaCode = 7240
                    RSRV590390.SubAreaCode = 72401

                Case 55 To 62.99999
                    RSRV590390.SeismicRegion = 29
                    RSRV590390.GeoAreaCode = 3350
                    RSRV590390.SubAreaCode = 33501

                Case 63 To 109.99999
                    RSRV590390.SeismicRegion = 28
                    RSRV590390.GeoAreaCode = 3260
                    RSRV590390.SubAreaCode = 32601

                Case 110 To 119.99999
                    RSRV590390.SeismicRegion = 28
                    RSRV590390.GeoAreaCode = 3280
                    RSRV590390.SubAreaCode = 32801

                Case 120 To 141.99999
                    RSRV590390.SeismicRegion = 41
                    RSRV590390.GeoAreaCode = 6560
                    RSRV590390.SubAreaCode = 65601

                Case 142 To 155.99999
                    RSRV590390.SeismicRegion = 42
                    RSRV590390.GeoAreaCode = 6710
                    RSRV590390.SubAreaCode = 67101

                Case 156 To 159.99999
                    RSRV590390.SeismicRegion = 41
                    RSRV590390.GeoAreaCode = 6630
                    RSRV590390.SubAreaCode = 66301

                ' Region 19 with 2170 and 21701 is the extended form of basic area 217 and sits
                ' between two region 42 ranges.
                Case 160 To 164.99999
                    RSRV590390.SeismicRegion = 19
                    RSRV590390.GeoAreaCode = 2170
                    RSRV590390.SubAreaCode = 21701

                Case 165 To 170.99999
                    RSRV590390.SeismicRegion = 42
                    RSRV590390.GeoAreaCode = 6710
                    RSRV590390.SubAreaCode = 67101

                ' As in the basic branch, everything from 171 upward, including values past 180,
                ' maps to region 1 with 30 and 301.
                Case Is >= 171
                    RSRV590390.SeismicRegion = 1
                    RSRV590390.GeoAreaCode = 30
                    RSRV590390.SubAreaCode = 301

            End Select


        End If


        ' Both branches fill the same object. The caller gets the fields set by one Case, or the
        ' constructed defaults when no Case matched.
        Return RSRV590390

    End Function


End Class
