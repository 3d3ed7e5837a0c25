Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime


Partial Public Class MireZa

    ''' <summary>
    ''' Looks up the seismic region, area code and sub-area code for a longitude in degrees, with
    ''' west negative and east positive as the band comments show. Each band includes its western
    ''' whole degree. A value below -180 matches no case, and the RegionCodes is returned without any of
    ''' its three fields set here.
    ''' </summary>
    Private Function N250To255(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is created on every call and returned as is when no case matches. Callers get
        ' back whatever RegionCodes holds before any field is assigned, with no separate not-found
        ' signal.
        Dim rtnRsv As New RegionCodes
        ' Lon is rounded down to five decimals so that it cannot fall between a band's upper limit
        ' and the next band's start.
        Lon = Floor(Lon * 100000D) / 100000D
        ' Both branches list the same bands and seismic regions in the same order. A change to a
        ' band edge or a region must be made in both branches, or the two code sets will disagree
        ' for the same longitude.
        Select Case GLRegions
            Case False
                Select Case Lon
                    ' Each upper limit is the next band's start minus 0.00001, so a whole-degree
                    ' edge such as -150 falls in the band that starts there. Lon is Decimal and
                    ' the fractional limits carry the D suffix, so these comparisons are exact and
                    ' not subject to binary rounding at the edges.
                    Case -180 To -150.00001D '180W to 150W
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 612
                        rtnRsv.SubAreaCode = 612
                    Case -150 To -120.00001D '150W to 120W
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 611
                        rtnRsv.SubAreaCode = 611
                    Case -120 To -113.00001D '120W to 113W
                        rtnRsv.SeismicRegion = 4
                        rtnRsv.GeoAreaCode = 47
                        rtnRsv.SubAreaCode = 47
                    Case -113 To -111.00001D '113W to 111W
                        rtnRsv.SeismicRegion = 4
                        rtnRsv.GeoAreaCode = 48
                        rtnRsv.SubAreaCode = 48
                    Case -111 To -108.00001D '111W to 108W
                        rtnRsv.SeismicRegion = 4
                        rtnRsv.GeoAreaCode = 49
                        rtnRsv.SubAreaCode = 49
                    Case -108 To -98.00001D '108W to 98W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 522
                        rtnRsv.SubAreaCode = 522
                    Case -98 To -97.00001D '98W to 97W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 518
                        rtnRsv.SubAreaCode = 518
                    Case -97 To -82.00001D '97W to 82W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 526
                        rtnRsv.SubAreaCode = 526
                    Case -82 To -80.00001D '82W to 80W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 514
                        rtnRsv.SubAreaCode = 514
                    Case -80 To -73.00001D '80W to 73W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 515
                        rtnRsv.SubAreaCode = 515
                    Case -73 To -69.00001D '73W to 69W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 513
                        rtnRsv.SubAreaCode = 513
                    Case -69 To -48.00001D '69W to 48W
                        rtnRsv.SeismicRegion = 32
                        rtnRsv.GeoAreaCode = 402
                        rtnRsv.SubAreaCode = 402
                    Case -48 To -42.00001D '48W to 42W
                        rtnRsv.SeismicRegion = 32
                        rtnRsv.GeoAreaCode = 403
                        rtnRsv.SubAreaCode = 403
                    ' Area 402 resumes here after the 403 band from 48W to 42W. Both stretches
                    ' return identical codes, so a change to area 402 must be made in both places.
                    Case -42 To -22.00001D '42W to 22W
                        rtnRsv.SeismicRegion = 32
                        rtnRsv.GeoAreaCode = 402
                        rtnRsv.SubAreaCode = 402
                    Case -22 To -16.00001D '22W to 16W
                        rtnRsv.SeismicRegion = 31
                        rtnRsv.GeoAreaCode = 394
                        rtnRsv.SubAreaCode = 394
                    Case -16 To -12.00001D '16W to 12W
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 743
                        rtnRsv.SubAreaCode = 743
                    Case -12 To -6.00001D   '12W to 6W
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 744
                        rtnRsv.SubAreaCode = 744
                    Case -6 To 9.99999D '6W to 10E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 551
                        rtnRsv.SubAreaCode = 551
                    Case 10 To 24.99999D '10E to 25E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 552
                        rtnRsv.SubAreaCode = 552
                    Case 25 To 34.99999D '25E to 35E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 553
                        rtnRsv.SubAreaCode = 553
                    Case 35 To 35.99999D '35E to 36E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 554
                        rtnRsv.SubAreaCode = 554
                    Case 36 To 43.99999D '36E to 44E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 555
                        rtnRsv.SubAreaCode = 555
                    Case 44 To 51.99999D '44E to 52E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 351
                        rtnRsv.SubAreaCode = 351
                    Case 52 To 54.99999D '52E to 55E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 352
                        rtnRsv.SubAreaCode = 352
                    ' Area 351 resumes here after the 352 band from 52E to 55E. Keep these codes
                    ' matched with the 44E to 52E band.
                    Case 55 To 56.99999D '55E to 57E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 351
                        rtnRsv.SubAreaCode = 351
                    Case 57 To 61.99999D '57E to 62E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 353
                        rtnRsv.SubAreaCode = 353
                    Case 62 To 64.99999D  '62E to 65E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 354
                        rtnRsv.SubAreaCode = 354
                    Case 65 To 69.99999D '65E to 70E
                        rtnRsv.SeismicRegion = 47
                        rtnRsv.GeoAreaCode = 710
                        rtnRsv.SubAreaCode = 710
                    Case 70 To 70.99999D '70E to 71E
                        rtnRsv.SeismicRegion = 47
                        rtnRsv.GeoAreaCode = 712
                        rtnRsv.SubAreaCode = 712
                    Case 71 To 87.99999D '71E to 88E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 308
                        rtnRsv.SubAreaCode = 308
                    Case 88 To 92.99999D '88E to 93E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 315
                        rtnRsv.SubAreaCode = 315
                    Case 93 To 93.99999D '93E to 94E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 317
                        rtnRsv.SubAreaCode = 317
                    Case 94 To 95.99999D '94E to 96E
                        rtnRsv.SeismicRegion = 25
                        rtnRsv.GeoAreaCode = 294
                        rtnRsv.SubAreaCode = 294
                    Case 96 To 96.99999D '96E to 97E
                        rtnRsv.SeismicRegion = 25
                        rtnRsv.GeoAreaCode = 296
                        rtnRsv.SubAreaCode = 296
                    Case 97 To 98.99999D '97E to 99E
                        rtnRsv.SeismicRegion = 25
                        rtnRsv.GeoAreaCode = 297
                        rtnRsv.SubAreaCode = 297
                    Case 99 To 103.99999D '99E to 104E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 318
                        rtnRsv.SubAreaCode = 318
                    Case 104 To 115.99999D '104E to 116E
                        rtnRsv.SeismicRegion = 41
                        rtnRsv.GeoAreaCode = 664
                        rtnRsv.SubAreaCode = 664
                    Case 116 To 119.99999D '116E to 120E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 242
                        rtnRsv.SubAreaCode = 242
                    Case 120 To 120.99999D '120E to 121E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 243
                        rtnRsv.SubAreaCode = 243
                    Case 121 To 121.99999D '121E to 122E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 244
                        rtnRsv.SubAreaCode = 244
                    ' Area 243 resumes here after the 244 band from 121E to 122E. Keep these codes
                    ' matched with the 120E to 121E band.
                    Case 122 To 122.99999D '122E to 123E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 243
                        rtnRsv.SubAreaCode = 243
                    Case 123 To 124.99999D '123E to 125E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 245
                        rtnRsv.SubAreaCode = 245
                    Case 125 To 125.99999D '125E to 126E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 246
                        rtnRsv.SubAreaCode = 246
                    Case 126 To 128.99999D '126E to 129E
                        rtnRsv.SeismicRegion = 20
                        rtnRsv.GeoAreaCode = 238
                        rtnRsv.SubAreaCode = 238
                    Case 129 To 131.99999D '129E to 132E
                        rtnRsv.SeismicRegion = 20
                        rtnRsv.GeoAreaCode = 239
                        rtnRsv.SubAreaCode = 239
                    Case 132 To 136.99999D '132E to 137E
                        rtnRsv.SeismicRegion = 20
                        rtnRsv.GeoAreaCode = 240
                        rtnRsv.SubAreaCode = 240
                    Case 137 To 144.99999D '137E to 145E
                        rtnRsv.SeismicRegion = 18
                        rtnRsv.GeoAreaCode = 213
                        rtnRsv.SubAreaCode = 213
                    ' These are the same codes as for 150W to 120W, so area 611 appears on both
                    ' sides of the 612 band that spans the 180th meridian.
                    Case 145 To 176.99999D '145E to 177E
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 611
                        rtnRsv.SubAreaCode = 611
                    ' This case has no upper limit, so 177 and every value above it, including
                    ' anything past 180, gets area 612. Together with the first case, 612 covers
                    ' both sides of the 180th meridian. Only the lower end, below -180, is left
                    ' unmatched.
                    Case Is >= 177
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 612
                        rtnRsv.SubAreaCode = 612
                End Select
            ' The extended codes follow the standard ones by a fixed rule: GeoAreaCode is the
            ' standard code times 10, and SubAreaCode is the standard code times 100 plus 1. For
            ' example, 612 becomes 6120 and 61201, and 47 becomes 470 and 4701. The bands and
            ' seismic regions are the same as in the standard branch.
            Case True  'GLR
                Select Case Lon
                    Case -180 To -150.00001D '180W to 150W
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 6120
                        rtnRsv.SubAreaCode = 61201
                    Case -150 To -120.00001D '150W to 120W
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 6110
                        rtnRsv.SubAreaCode = 61101
                    Case -120 To -113.00001D '120W to 113W
                        rtnRsv.SeismicRegion = 4
                        rtnRsv.GeoAreaCode = 470
                        rtnRsv.SubAreaCode = 4701
                    Case -113 To -111.00001D '113W to 111W
                        rtnRsv.SeismicRegion = 4
                        rtnRsv.GeoAreaCode = 480
                        rtnRsv.SubAreaCode = 4801
                    Case -111 To -108.00001D '111W to 108W
                        rtnRsv.SeismicRegion = 4
                        rtnRsv.GeoAreaCode = 490
                        rtnRsv.SubAreaCode = 4901
                    Case -108 To -98.00001D '108W to 98W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 5220
                        rtnRsv.SubAreaCode = 52201
                    Case -98 To -97.00001D '98W to 97W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 5180
                        rtnRsv.SubAreaCode = 51801
                    Case -97 To -82.00001D '97W to 82W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 5260
                        rtnRsv.SubAreaCode = 52601
                    Case -82 To -80.00001D '82W to 80W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 5140
                        rtnRsv.SubAreaCode = 51401
                    Case -80 To -73.00001D '80W to 73W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 5150
                        rtnRsv.SubAreaCode = 51501
                    Case -73 To -69.00001D '73W to 69W
                        rtnRsv.SeismicRegion = 34
                        rtnRsv.GeoAreaCode = 5130
                        rtnRsv.SubAreaCode = 51301
                    Case -69 To -48.00001D '69W to 48W
                        rtnRsv.SeismicRegion = 32
                        rtnRsv.GeoAreaCode = 4020
                        rtnRsv.SubAreaCode = 40201
                    Case -48 To -42.00001D '48W to 42W
                        rtnRsv.SeismicRegion = 32
                        rtnRsv.GeoAreaCode = 4030
                        rtnRsv.SubAreaCode = 40301
                    ' These are the same extended codes as 69W to 48W, mirroring the repeat of
                    ' area 402 in the standard branch.
                    Case -42 To -22.00001D '42W to 22W
                        rtnRsv.SeismicRegion = 32
                        rtnRsv.GeoAreaCode = 4020
                        rtnRsv.SubAreaCode = 40201
                    Case -22 To -16.00001D '22W to 16W
                        rtnRsv.SeismicRegion = 31
                        rtnRsv.GeoAreaCode = 3940
                        rtnRsv.SubAreaCode = 39401
                    Case -16 To -12.00001D '16W to 12W
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 7430
                        rtnRsv.SubAreaCode = 74301
                    Case -12 To -6.00001D   '12W to 6W
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 7440
                        rtnRsv.SubAreaCode = 74401
                    Case -6 To 9.99999D '6W to 10E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 5510
                        rtnRsv.SubAreaCode = 55101
                    Case 10 To 24.99999D '10E to 25E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 5520
                        rtnRsv.SubAreaCode = 55201
                    Case 25 To 34.99999D '25E to 35E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 5530
                        rtnRsv.SubAreaCode = 55301
                    Case 35 To 35.99999D '35E to 36E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 5540
                        rtnRsv.SubAreaCode = 55401
                    Case 36 To 43.99999D '36E to 44E
                        rtnRsv.SeismicRegion = 37
                        rtnRsv.GeoAreaCode = 5550
                        rtnRsv.SubAreaCode = 55501
                    Case 44 To 51.99999D '44E to 52E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 3510
                        rtnRsv.SubAreaCode = 35101
                    Case 52 To 54.99999D '52E to 55E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 3520
                        rtnRsv.SubAreaCode = 35201
                    ' These are the same extended codes as 44E to 52E, mirroring the repeat of
                    ' area 351 in the standard branch.
                    Case 55 To 56.99999D '55E to 57E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 3510
                        rtnRsv.SubAreaCode = 35101
                    Case 57 To 61.99999D '57E to 62E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 3530
                        rtnRsv.SubAreaCode = 35301
                    Case 62 To 64.99999D  '62E to 65E
                        rtnRsv.SeismicRegion = 29
                        rtnRsv.GeoAreaCode = 3540
                        rtnRsv.SubAreaCode = 35401
                    Case 65 To 69.99999D '65E to 70E
                        rtnRsv.SeismicRegion = 47
                        rtnRsv.GeoAreaCode = 7100
                        rtnRsv.SubAreaCode = 71001
                    Case 70 To 70.99999D '70E to 71E
                        rtnRsv.SeismicRegion = 47
                        rtnRsv.GeoAreaCode = 7120
                        rtnRsv.SubAreaCode = 71201
                    Case 71 To 87.99999D '71E to 88E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 3080
                        rtnRsv.SubAreaCode = 30801
                    Case 88 To 92.99999D '88E to 93E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 3150
                        rtnRsv.SubAreaCode = 31501
                    Case 93 To 93.99999D '93E to 94E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 3170
                        rtnRsv.SubAreaCode = 31701
                    Case 94 To 95.99999D '94E to 96E
                        rtnRsv.SeismicRegion = 25
                        rtnRsv.GeoAreaCode = 2940
                        rtnRsv.SubAreaCode = 29401
                    Case 96 To 96.99999D '96E to 97E
                        rtnRsv.SeismicRegion = 25
                        rtnRsv.GeoAreaCode = 2960
                        rtnRsv.SubAreaCode = 29601
                    Case 97 To 98.99999D '97E to 99E
                        rtnRsv.SeismicRegion = 25
                        rtnRsv.GeoAreaCode = 2970
                        rtnRsv.SubAreaCode = 29701
                    Case 99 To 103.99999D '99E to 104E
                        rtnRsv.SeismicRegion = 26
                        rtnRsv.GeoAreaCode = 3180
                        rtnRsv.SubAreaCode = 31801
                    Case 104 To 115.99999D '104E to 116E
                        rtnRsv.SeismicRegion = 41
                        rtnRsv.GeoAreaCode = 6640
                        rtnRsv.SubAreaCode = 66401
                    Case 116 To 119.99999D '116E to 120E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 2420
                        rtnRsv.SubAreaCode = 24201
                    Case 120 To 120.99999D '120E to 121E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 2430
                        rtnRsv.SubAreaCode = 24301
                    Case 121 To 121.99999D '121E to 122E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 2440
                        rtnRsv.SubAreaCode = 24401
                    ' These are the same extended codes as 120E to 121E, mirroring the repeat of
                    ' area 243 in the standard branch.
                    Case 122 To 122.99999D '122E to 123E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 2430
                        rtnRsv.SubAreaCode = 24301
                    Case 123 To 124.99999D '123E to 125E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 2450
                        rtnRsv.SubAreaCode = 24501
                    Case 125 To 125.99999D '125E to 126E
                        rtnRsv.SeismicRegion = 21
                        rtnRsv.GeoAreaCode = 2460
                        rtnRsv.SubAreaCode = 24601
                    Case 126 To 128.99999D '126E to 129E
                        rtnRsv.SeismicRegion = 20
                        rtnRsv.GeoAreaCode = 2380
                        rtnRsv.SubAreaCode = 23801
                    Case 129 To 131.99999D '129E to 132E
                        rtnRsv.SeismicRegion = 20
                        rtnRsv.GeoAreaCode = 2390
                        rtnRsv.SubAreaCode = 23901
                    Case 132 To 136.99999D '132E to 137E
                        rtnRsv.SeismicRegion = 20
                        rtnRsv.GeoAreaCode = 2400
                        rtnRsv.SubAreaCode = 24001
                    Case 137 To 144.99999D '137E to 145E
                        rtnRsv.SeismicRegion = 18
                        rtnRsv.GeoAreaCode = 2130
                        rtnRsv.SubAreaCode = 21301
                    ' These are the same extended codes as for 150W to 120W, matching the standard
                    ' branch, where 611 appears on both sides of the 180th meridian.
                    Case 145 To 176.99999D '145E to 177E
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 6110
                        rtnRsv.SubAreaCode = 61101
                    ' As in the standard branch, this covers everything from 177 upward with no
                    ' upper limit, and it mirrors the 6120 and 61201 codes of the first case.
                    Case Is >= 177
                        rtnRsv.SeismicRegion = 39
                        rtnRsv.GeoAreaCode = 6120
                        rtnRsv.SubAreaCode = 61201
                End Select

        End Select

        Return rtnRsv

    End Function


End Class
