' Maps a longitude in degrees to a RegionCodes record by testing it against a fixed list of
' longitude bands that run west to east, each tied to one SeismicRegion, GeoAreaCode and
' SubAreaCode. The function is a pure lookup: it reads only its two arguments, builds a new result
' on each call and shares no state with other members of MireZa. The Boolean argument picks one of
' two parallel Select Case tables. In the basic table SubAreaCode equals GeoAreaCode in every
' band. In the detailed table every band's GeoAreaCode is the basic code times 10 and its
' SubAreaCode is the basic code times 100 plus 1. Several area codes recur in bands that are not
' adjacent, so one code can cover more than one stretch of longitude.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in
    ''' degrees. When GLRegions is False the basic numbering is used. When it is True the detailed
    ''' numbering is used. Both tables use the same band edges and give the same SeismicRegion for
    ''' each band. Any change to a band edge or region must therefore be made in both branches.
    ''' </summary>
    Private Function N015To020(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is made on every call, so no two callers share a result. If Lon falls
        ' in no band, this object is returned with the default values of its fields.
        Dim result As New RegionCodes

        ' False selects the three-digit codes, where GeoAreaCode and SubAreaCode are equal. True
        ' selects the four-digit area codes and five-digit sub-area codes.
        If Not GLRegions Then

            ' Each Case a To b is inclusive at both ends and the bands do not overlap, so at most
            ' one Case can match and their order only aids reading. Upper edges stop 0.00001 below
            ' the next band's start. A Decimal lying strictly between them, such as -165.000005 or
            ' 8.999995, therefore matches no Case and leaves result as it was created.
            Select Case Lon

                ' Nothing is tested below -180, so a longitude under -180 matches no Case. Both
                ' -180 itself and -170 land here, giving region 39 and code 611.
                Case -180D To -165.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611

                ' A whole-degree edge belongs to the band it starts. Lon = -165 is above the first
                ' band's top of -165.00001, so it matches here and gets code 620.
                Case -165D To -161.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 620
                    result.SubAreaCode = 620

                Case -161D To -156.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 622
                    result.SubAreaCode = 622

                ' Code 620 recurs here after the 622 band, so it covers two separate stretches,
                ' -165 to -161 and -156 to -153. Changing that area means editing both Cases in
                ' each branch.
                Case -156D To -153.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 620
                    result.SubAreaCode = 620

                ' Code 611 recurs as well, pairing this wide band with the first one across the
                ' 620 and 622 bands in between.
                Case -153D To -120.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611

                ' From here to -86.00001 the region is 44, split into four area codes by the edges
                ' at -106, -100 and -96.
                Case -120D To -106.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 693
                    result.SubAreaCode = 693

                Case -106D To -100.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 757
                    result.SubAreaCode = 757

                Case -100D To -96.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 695
                    result.SubAreaCode = 695

                Case -96D To -86.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 696
                    result.SubAreaCode = 696

                ' Region 8 starts here and, apart from one band, runs to -62.00001 through codes
                ' 104, 105, 106, 103 and 113.
                Case -86D To -80.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 104
                    result.SubAreaCode = 104

                Case -80D To -79.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 105
                    result.SubAreaCode = 105

                Case -79D To -78.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 106
                    result.SubAreaCode = 106

                Case -78D To -70.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 103
                    result.SubAreaCode = 103

                Case -70D To -67.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 113
                    result.SubAreaCode = 113

                ' This is the only band in the function with region 7. It sits inside region 8,
                ' whose code 113 appears on both sides of it, from -70 to -67.00001 and from -64
                ' to -62.00001.
                Case -67D To -64.00001D

                    result.SeismicRegion = 7
                    result.GeoAreaCode = 101
                    result.SubAreaCode = 101

                Case -64D To -62.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 113
                    result.SubAreaCode = 113

                ' Region 35 spans -62 to -49.00001, with code 529 as a two-degree island inside
                ' code 528.
                Case -62D To -60.00001D

                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528

                Case -60D To -58.00001D

                    result.SeismicRegion = 35
                    result.GeoAreaCode = 529
                    result.SubAreaCode = 529

                Case -58D To -49.00001D

                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528

                ' Region 32 covers -49 to -9.00001 in three bands with codes 402, 406 and 407.
                Case -49D To -33.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402

                Case -33D To -18.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 406
                    result.SubAreaCode = 406

                Case -18D To -9.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 407
                    result.SubAreaCode = 407

                ' This band crosses the prime meridian, so Lon = 0 returns region 37 with code
                ' 561. From here east the upper edges end in .99999 instead of .00001 because the
                ' edges are positive. The lower edge is still inclusive.
                Case -9D To 8.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 561
                    result.SubAreaCode = 561

                Case 9D To 10.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 563
                    result.SubAreaCode = 563

                Case 11D To 12.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 565
                    result.SubAreaCode = 565

                Case 13D To 17.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 566
                    result.SubAreaCode = 566

                Case 18D To 29.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 567
                    result.SubAreaCode = 567

                Case 30D To 34.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 568
                    result.SubAreaCode = 568

                Case 35D To 40.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 570
                    result.SubAreaCode = 570

                Case 41D To 45.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 571
                    result.SubAreaCode = 571

                ' Region 33 runs from 46 to 91.99999. Code 420 takes three bands there, broken by
                ' 421 from 64 to 68.99999 and by 422 from 70 to 77.99999.
                Case 46D To 63.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 420

                Case 64D To 68.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 421
                    result.SubAreaCode = 421

                ' This one-degree band returns to 420 only between the 421 and 422 bands, so Lon =
                ' 69.5 lands here.
                Case 69D To 69.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 420

                Case 70D To 77.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 422
                    result.SubAreaCode = 422

                Case 78D To 91.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 420
                    result.SubAreaCode = 420

                ' Region 46 covers 92 to 104.99999 in three bands with codes 705, 706 and 707.
                Case 92D To 96.99999D

                    result.SeismicRegion = 46
                    result.GeoAreaCode = 705
                    result.SubAreaCode = 705

                Case 97D To 102.99999D

                    result.SeismicRegion = 46
                    result.GeoAreaCode = 706
                    result.SubAreaCode = 706

                Case 103D To 104.99999D

                    result.SeismicRegion = 46
                    result.GeoAreaCode = 707
                    result.SubAreaCode = 707

                ' Region 25 has just this single three-degree band, code 301.
                Case 105D To 107.99999D

                    result.SeismicRegion = 25
                    result.GeoAreaCode = 301
                    result.SubAreaCode = 301

                ' Region 23 spans 108 to 129.99999 across five codes, the narrowest being 262 for
                ' the single degree from 119.
                Case 108D To 118.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 261
                    result.SubAreaCode = 261

                Case 119D To 119.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 262
                    result.SubAreaCode = 262

                Case 120D To 124.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 265
                    result.SubAreaCode = 265

                Case 125D To 126.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 266
                    result.SubAreaCode = 266

                Case 127D To 129.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 267
                    result.SubAreaCode = 267

                ' Region 16 covers 130 to 144.99999 with codes 196 and 198.
                Case 130D To 140.99999D

                    result.SeismicRegion = 16
                    result.GeoAreaCode = 196
                    result.SubAreaCode = 196

                Case 141D To 144.99999D

                    result.SeismicRegion = 16
                    result.GeoAreaCode = 198
                    result.SubAreaCode = 198

                ' Region 39 reappears here, the same region as the bands west of -120, but with
                ' its own codes 614 and 618.
                Case 145D To 164.99999D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 614
                    result.SubAreaCode = 614

                ' Is >= 165 has no upper limit, so any larger value, including one above 180, gets
                ' code 618 instead of matching nothing.
                Case Is >= 165D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 618
                    result.SubAreaCode = 618

            End Select

        Else

            ' Each code in this branch follows from the basic one. For the band from 97 to
            ' 102.99999, basic code 706 becomes GeoAreaCode 7060 and SubAreaCode 70601.
            Select Case Lon

                ' Lon = -170 lands here and gets 6110 and 61101, derived from basic code 611.
                Case -180D To -165.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101

                Case -165D To -161.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6200
                    result.SubAreaCode = 62001

                Case -161D To -156.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6220
                    result.SubAreaCode = 62201

                Case -156D To -153.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6200
                    result.SubAreaCode = 62001

                Case -153D To -120.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101

                Case -120D To -106.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6930
                    result.SubAreaCode = 69301

                Case -106D To -100.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 7570
                    result.SubAreaCode = 75701

                Case -100D To -96.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6950
                    result.SubAreaCode = 69501

                Case -96D To -86.00001D

                    result.SeismicRegion = 44
                    result.GeoAreaCode = 6960
                    result.SubAreaCode = 69601

                Case -86D To -80.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1040
                    result.SubAreaCode = 10401

                Case -80D To -79.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1050
                    result.SubAreaCode = 10501

                Case -79D To -78.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1060
                    result.SubAreaCode = 10601

                Case -78D To -70.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1030
                    result.SubAreaCode = 10301

                Case -70D To -67.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1130
                    result.SubAreaCode = 11301

                ' This band gives region 7 with 1010 and 10101, between two bands that both return
                ' 1130 and 11301.
                Case -67D To -64.00001D

                    result.SeismicRegion = 7
                    result.GeoAreaCode = 1010
                    result.SubAreaCode = 10101

                Case -64D To -62.00001D

                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1130
                    result.SubAreaCode = 11301

                Case -62D To -60.00001D

                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801

                Case -60D To -58.00001D

                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5290
                    result.SubAreaCode = 52901

                Case -58D To -49.00001D

                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801

                Case -49D To -33.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201

                Case -33D To -18.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4060
                    result.SubAreaCode = 40601

                Case -18D To -9.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4070
                    result.SubAreaCode = 40701

                ' Lon = 0 gives region 37, GeoAreaCode 5610 and SubAreaCode 56101.
                Case -9D To 8.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5610
                    result.SubAreaCode = 56101

                Case 9D To 10.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5630
                    result.SubAreaCode = 56301

                Case 11D To 12.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5650
                    result.SubAreaCode = 56501

                Case 13D To 17.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5660
                    result.SubAreaCode = 56601

                Case 18D To 29.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5670
                    result.SubAreaCode = 56701

                Case 30D To 34.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5680
                    result.SubAreaCode = 56801

                Case 35D To 40.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5700
                    result.SubAreaCode = 57001

                Case 41D To 45.99999D

                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5710
                    result.SubAreaCode = 57101

                Case 46D To 63.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4200
                    result.SubAreaCode = 42001

                Case 64D To 68.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4210
                    result.SubAreaCode = 42101

                Case 69D To 69.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4200
                    result.SubAreaCode = 42001

                Case 70D To 77.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4220
                    result.SubAreaCode = 42201

                Case 78D To 91.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4200
                    result.SubAreaCode = 42001

                Case 92D To 96.99999D

                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7050
                    result.SubAreaCode = 70501

                ' Lon = 100.5 is at least 97 and at most 102.99999, so it matches here: region 46,
                ' GeoAreaCode 7060 and SubAreaCode 70601. With GLRegions False the same value
                ' gives 706 for both codes.
                Case 97D To 102.99999D

                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7060
                    result.SubAreaCode = 70601

                Case 103D To 104.99999D

                    result.SeismicRegion = 46
                    result.GeoAreaCode = 7070
                    result.SubAreaCode = 70701

                Case 105D To 107.99999D

                    result.SeismicRegion = 25
                    result.GeoAreaCode = 3010
                    result.SubAreaCode = 30101

                Case 108D To 118.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2610
                    result.SubAreaCode = 26101

                Case 119D To 119.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2620
                    result.SubAreaCode = 26201

                Case 120D To 124.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2650
                    result.SubAreaCode = 26501

                Case 125D To 126.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2660
                    result.SubAreaCode = 26601

                Case 127D To 129.99999D

                    result.SeismicRegion = 23
                    result.GeoAreaCode = 2670
                    result.SubAreaCode = 26701

                Case 130D To 140.99999D

                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1960
                    result.SubAreaCode = 19601

                Case 141D To 144.99999D

                    result.SeismicRegion = 16
                    result.GeoAreaCode = 1980
                    result.SubAreaCode = 19801

                Case 145D To 164.99999D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6140
                    result.SubAreaCode = 61401

                ' Like the basic branch, this Case is open-ended and returns 6180 and 61801 for
                ' 165 and every greater value.
                Case Is >= 165D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6180
                    result.SubAreaCode = 61801

            End Select

        End If

        ' Both branches reach this line. Here result holds one band's codes, or its default field
        ' values when no Case matched.
        Return result

    End Function

End Class
