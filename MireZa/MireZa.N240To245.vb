' Maps a longitude within one latitude band to a RegionCodes record holding a seismic region
' number, a geographic area code and a sub-area code. The single function builds a fresh record
' and uses the GLRegions flag to pick one of two parallel longitude tables. It fills the three
' fields from the one matching longitude range and returns the record. Both tables use identical
' breakpoints and identical seismic regions and differ only in the form of the area codes. No
' state is kept between calls, and Option Strict Off permits implicit narrowing conversions
' anywhere in this file.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' This function covers a single latitude band, so only longitude decides the result. The cases
    ''' do not overlap, so their order never changes which one matches. GLRegions chooses the code scheme
    ''' but never changes the seismic region.
    ''' </summary>
    Private Function N240To245(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new record is made on each call, so results never share an instance. If no case below
        ' matches, the record is returned with whatever values the RegionCodes constructor leaves
        ' in it.
        Dim RC As New RegionCodes()
        ' False selects the short code form, in which every case sets SubAreaCode equal to
        ' GeoAreaCode. True selects the long form, which is built from the same short numbers.
        If GLRegions = False Then
            ' Each Case range includes both ends, and Decimal holds the five-decimal bounds
            ' exactly. Every band's upper bound is the next band's start minus 0.00001, so each
            ' whole-degree boundary falls into the band to its east. For example, -150.00001 stays
            ' in the first band, while -150 itself opens the second.
            Select Case Lon
                ' -180 is the lowest value either table accepts. A longitude below it matches no
                ' case and leaves the record as constructed.
                Case -180 To -150.00001D
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 612
                    RC.SubAreaCode = 612
                ' Code 611 covers this band and also the 145 to 176.99999 band near the end. Code
                ' 612 covers the stretch between them across the antimeridian, from 177 east round
                ' to -150.00001.
                Case -150 To -120.00001D
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 611
                    RC.SubAreaCode = 611

                ' This one-degree band is the only place seismic region 44 appears in the table.
                Case -120 To -119.00001D
                    RC.SeismicRegion = 44
                    RC.GeoAreaCode = 693
                    RC.SubAreaCode = 693
                ' Region 4 spans three consecutive bands from -119 to -108.00001, with area codes
                ' 47, 48 and 49 running west to east.
                Case -119 To -113.00001D
                    RC.SeismicRegion = 4
                    RC.GeoAreaCode = 47
                    RC.SubAreaCode = 47
                Case -113 To -110.00001D
                    RC.SeismicRegion = 4
                    RC.GeoAreaCode = 48
                    RC.SubAreaCode = 48
                Case -110 To -108.00001D
                    RC.SeismicRegion = 4
                    RC.GeoAreaCode = 49
                    RC.SubAreaCode = 49
                ' Region 34 covers -108 through -69.00001 in five bands whose codes run 523, 526,
                ' 514, 515, 513. They are not in numeric order, so no code can be computed from
                ' the longitude, and a new band needs its own case.
                Case -108 To -97.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 523
                    RC.SubAreaCode = 523
                Case -97 To -82.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 526
                    RC.SubAreaCode = 526
                Case -82 To -80.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 514
                    RC.SubAreaCode = 514
                Case -80 To -72.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 515
                    RC.SubAreaCode = 515
                Case -72 To -69.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 513
                    RC.SubAreaCode = 513
                ' Area 402 is split into two bands, -69 to -48.00001 and -43 to -18.00001, with
                ' 403 covering the five degrees between them. A change to 402 must be made in both
                ' cases here and in both matching cases of the GLRegions table.
                Case -69 To -48.00001D
                    RC.SeismicRegion = 32
                    RC.GeoAreaCode = 402
                    RC.SubAreaCode = 402
                Case -48 To -43.00001D
                    RC.SeismicRegion = 32
                    RC.GeoAreaCode = 403
                    RC.SubAreaCode = 403
                Case -43 To -18.00001D
                    RC.SeismicRegion = 32
                    RC.GeoAreaCode = 402
                    RC.SubAreaCode = 402
                Case -18 To -12.00001D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 743
                    RC.SubAreaCode = 743
                Case -12 To -7.00001D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 744
                    RC.SubAreaCode = 744
                Case -7 To -4.00001D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 745
                    RC.SubAreaCode = 745
                ' This band straddles the prime meridian, so Lon = 0 matches it and returns region
                ' 37 with area 551.
                Case -4 To 9.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 551
                    RC.SubAreaCode = 551
                Case 10 To 24.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 552
                    RC.SubAreaCode = 552
                Case 25 To 35.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 553
                    RC.SubAreaCode = 553
                Case 36 To 36.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 554
                    RC.SubAreaCode = 554
                Case 37 To 44.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 555
                    RC.SubAreaCode = 555
                ' The seismic region changes at this boundary while the bands keep their width
                ' pattern. Lon = 44.99999 still returns 37 and 555, and Lon = 45 returns 29 and
                ' 351.
                Case 45 To 56.99999D
                    RC.SeismicRegion = 29
                    RC.GeoAreaCode = 351
                    RC.SubAreaCode = 351
                Case 57 To 60.99999D
                    RC.SeismicRegion = 29
                    RC.GeoAreaCode = 355
                    RC.SubAreaCode = 355
                Case 61 To 65.99999D
                    RC.SeismicRegion = 29
                    RC.GeoAreaCode = 356
                    RC.SubAreaCode = 356
                ' Seismic region 47 occurs only in the two bands from 66 to 70.99999.
                Case 66 To 67.99999D
                    RC.SeismicRegion = 47
                    RC.GeoAreaCode = 710
                    RC.SubAreaCode = 710
                Case 68 To 70.99999D
                    RC.SeismicRegion = 47
                    RC.GeoAreaCode = 712
                    RC.SubAreaCode = 712
                Case 71 To 87.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 308
                    RC.SubAreaCode = 308
                ' Areas 315 and 316 interleave. 88 maps to 315, 89 through 90.99999 to 316, then
                ' 91 through 92.99999 back to 315.
                Case 88 To 88.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 315
                    RC.SubAreaCode = 315
                Case 89 To 90.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 316
                    RC.SubAreaCode = 316
                Case 91 To 92.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 315
                    RC.SubAreaCode = 315
                ' Region 25 occupies 93 to 98.99999 in three two-degree bands, and region 26
                ' resumes at 99. Seismic regions therefore do not form one contiguous run per
                ' value along the longitude axis.
                Case 93 To 94.99999D
                    RC.SeismicRegion = 25
                    RC.GeoAreaCode = 294
                    RC.SubAreaCode = 294
                Case 95 To 96.99999D
                    RC.SeismicRegion = 25
                    RC.GeoAreaCode = 296
                    RC.SubAreaCode = 296
                Case 97 To 98.99999D
                    RC.SeismicRegion = 25
                    RC.GeoAreaCode = 297
                    RC.SubAreaCode = 297
                Case 99 To 104.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 318
                    RC.SubAreaCode = 318
                ' Seismic region 41 appears only in this band, 105 to 113.99999.
                Case 105 To 113.99999D
                    RC.SeismicRegion = 41
                    RC.GeoAreaCode = 664
                    RC.SubAreaCode = 664
                Case 114 To 118.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 242
                    RC.SubAreaCode = 242
                ' Area 243 likewise appears twice, at 119 to 119.99999 and at 122 to 122.99999,
                ' around area 244 for 120 to 121.99999.
                Case 119 To 119.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 243
                    RC.SubAreaCode = 243
                Case 120 To 121.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 244
                    RC.SubAreaCode = 244
                Case 122 To 122.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 243
                    RC.SubAreaCode = 243
                Case 123 To 125.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 246
                    RC.SubAreaCode = 246
                Case 126 To 126.99999D
                    RC.SeismicRegion = 20
                    RC.GeoAreaCode = 238
                    RC.SubAreaCode = 238
                Case 127 To 131.99999D
                    RC.SeismicRegion = 20
                    RC.GeoAreaCode = 239
                    RC.SubAreaCode = 239
                Case 132 To 136.99999D
                    RC.SeismicRegion = 20
                    RC.GeoAreaCode = 241
                    RC.SubAreaCode = 241
                ' Seismic region 18 occurs only in this band, 137 to 144.99999.
                Case 137 To 144.99999D
                    RC.SeismicRegion = 18
                    RC.GeoAreaCode = 213
                    RC.SubAreaCode = 213
                Case 145 To 176.99999D
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 611
                    RC.SubAreaCode = 611
                ' This case is open-ended, so any value of 177 or more, including one past 180,
                ' returns the same codes as the -180 band. That joins the two ends of the
                ' longitude wrap into one area.
                Case Is >= 177
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 612
                    RC.SubAreaCode = 612
            End Select
        Else
            ' This table repeats the same ranges and seismic regions as the short table. Each
            ' GeoAreaCode is ten times the short code, and each SubAreaCode is that value times
            ' ten plus one; 612, for example, becomes 6120 and 61201.
            Select Case Lon
                Case -180 To -150.00001D
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 6120
                    RC.SubAreaCode = 61201
                Case -150 To -120.00001D
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 6110
                    RC.SubAreaCode = 61101
                Case -120 To -119.00001D
                    RC.SeismicRegion = 44
                    RC.GeoAreaCode = 6930
                    RC.SubAreaCode = 69301
                ' Short codes below 100 expand by the same rule, so 47 becomes 470 and 4701. These
                ' codes have one digit fewer than those of the three-digit areas.
                Case -119 To -113.00001D
                    RC.SeismicRegion = 4
                    RC.GeoAreaCode = 470
                    RC.SubAreaCode = 4701
                Case -113 To -110.00001D
                    RC.SeismicRegion = 4
                    RC.GeoAreaCode = 480
                    RC.SubAreaCode = 4801
                Case -110 To -108.00001D
                    RC.SeismicRegion = 4
                    RC.GeoAreaCode = 490
                    RC.SubAreaCode = 4901
                Case -108 To -97.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 5230
                    RC.SubAreaCode = 52301
                Case -97 To -82.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 5260
                    RC.SubAreaCode = 52601
                Case -82 To -80.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 5140
                    RC.SubAreaCode = 51401
                Case -80 To -72.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 5150
                    RC.SubAreaCode = 51501
                Case -72 To -69.00001D
                    RC.SeismicRegion = 34
                    RC.GeoAreaCode = 5130
                    RC.SubAreaCode = 51301
                ' This mirrors the split 402 area of the short table, with 4020 and 40201 returned
                ' for both -69 to -48.00001 and -43 to -18.00001.
                Case -69 To -48.00001D
                    RC.SeismicRegion = 32
                    RC.GeoAreaCode = 4020
                    RC.SubAreaCode = 40201
                Case -48 To -43.00001D
                    RC.SeismicRegion = 32
                    RC.GeoAreaCode = 4030
                    RC.SubAreaCode = 40301
                Case -43 To -18.00001D
                    RC.SeismicRegion = 32
                    RC.GeoAreaCode = 4020
                    RC.SubAreaCode = 40201
                Case -18 To -12.00001D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 7430
                    RC.SubAreaCode = 74301
                Case -12 To -7.00001D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 7440
                    RC.SubAreaCode = 74401
                Case -7 To -4.00001D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 7450
                    RC.SubAreaCode = 74501
                Case -4 To 9.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 5510
                    RC.SubAreaCode = 55101
                Case 10 To 24.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 5520
                    RC.SubAreaCode = 55201
                Case 25 To 35.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 5530
                    RC.SubAreaCode = 55301
                Case 36 To 36.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 5540
                    RC.SubAreaCode = 55401
                Case 37 To 44.99999D
                    RC.SeismicRegion = 37
                    RC.GeoAreaCode = 5550
                    RC.SubAreaCode = 55501
                Case 45 To 56.99999D
                    RC.SeismicRegion = 29
                    RC.GeoAreaCode = 3510
                    RC.SubAreaCode = 35101
                Case 57 To 60.99999D
                    RC.SeismicRegion = 29
                    RC.GeoAreaCode = 3550
                    RC.SubAreaCode = 35501
                Case 61 To 65.99999D
                    RC.SeismicRegion = 29
                    RC.GeoAreaCode = 3560
                    RC.SubAreaCode = 35601
                Case 66 To 67.99999D
                    RC.SeismicRegion = 47
                    RC.GeoAreaCode = 7100
                    RC.SubAreaCode = 71001
                Case 68 To 70.99999D
                    RC.SeismicRegion = 47
                    RC.GeoAreaCode = 7120
                    RC.SubAreaCode = 71201
                Case 71 To 87.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 3080
                    RC.SubAreaCode = 30801
                ' The interleaving of 315 and 316 carries over, with 3150 and 31501 on both sides
                ' of 3160 and 31601.
                Case 88 To 88.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 3150
                    RC.SubAreaCode = 31501
                Case 89 To 90.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 3160
                    RC.SubAreaCode = 31601
                Case 91 To 92.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 3150
                    RC.SubAreaCode = 31501
                Case 93 To 94.99999D
                    RC.SeismicRegion = 25
                    RC.GeoAreaCode = 2940
                    RC.SubAreaCode = 29401
                Case 95 To 96.99999D
                    RC.SeismicRegion = 25
                    RC.GeoAreaCode = 2960
                    RC.SubAreaCode = 29601
                Case 97 To 98.99999D
                    RC.SeismicRegion = 25
                    RC.GeoAreaCode = 2970
                    RC.SubAreaCode = 29701
                Case 99 To 104.99999D
                    RC.SeismicRegion = 26
                    RC.GeoAreaCode = 3180
                    RC.SubAreaCode = 31801
                Case 105 To 113.99999D
                    RC.SeismicRegion = 41
                    RC.GeoAreaCode = 6640
                    RC.SubAreaCode = 66401
                Case 114 To 118.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 2420
                    RC.SubAreaCode = 24201
                Case 119 To 119.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 2430
                    RC.SubAreaCode = 24301
                Case 120 To 121.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 2440
                    RC.SubAreaCode = 24401
                Case 122 To 122.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 2430
                    RC.SubAreaCode = 24301
                Case 123 To 125.99999D
                    RC.SeismicRegion = 21
                    RC.GeoAreaCode = 2460
                    RC.SubAreaCode = 24601
                Case 126 To 126.99999D
                    RC.SeismicRegion = 20
                    RC.GeoAreaCode = 2380
                    RC.SubAreaCode = 23801
                Case 127 To 131.99999D
                    RC.SeismicRegion = 20
                    RC.GeoAreaCode = 2390
                    RC.SubAreaCode = 23901
                Case 132 To 136.99999D
                    RC.SeismicRegion = 20
                    RC.GeoAreaCode = 2410
                    RC.SubAreaCode = 24101
                Case 137 To 144.99999D
                    RC.SeismicRegion = 18
                    RC.GeoAreaCode = 2130
                    RC.SubAreaCode = 21301
                ' This keeps the same antimeridian pairing as the short table. 6110 and 61101
                ' appear here and for -150 to -120.00001, and 6120 and 61201 appear at both ends
                ' of the range.
                Case 145 To 176.99999D
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 6110
                    RC.SubAreaCode = 61101
                Case Is >= 177
                    RC.SeismicRegion = 39
                    RC.GeoAreaCode = 6120
                    RC.SubAreaCode = 61201
            End Select
        End If
        ' At most one case has written the three fields, so the returned record reflects a single
        ' band, or no band at all for an input below -180.
        Return RC
    End Function

End Class
