Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one longitude in the fixed table for this latitude band. It returns a seismic
    ''' region with a geographic area code and a sub-area code. GLRegions picks the code scheme, but the
    ''' longitude bands and the seismic regions are the same in both schemes. The chains below are
    ''' disjoint ranges tested in ascending order, so at most one branch sets the result.
    ''' </summary>
    Private Function N225To230(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is made on every call, so callers never share a result. A longitude that
        ' matches no branch, such as anything below -180, comes back with whatever defaults New
        ' RegionCodes gives and raises no error.
        Dim RSRVToReturn As New RegionCodes
        ' RsrvLong is only a copy of Lon. Each chain assigns it before its first test, so its
        ' Decimal default of zero is never read, and every band test below compares against this
        ' copy.
        Dim RsrvLong As Decimal
        ' GLRegions False gives the short scheme, where GeoAreaCode and SubAreaCode are always equal.
        ' The Else chain repeats every band with detailed codes. Any change to a band edge or a
        ' seismic region must be made in both chains, or the two schemes will disagree for the
        ' same longitude.
        If Not GLRegions Then
            ' Lon and the limits are Decimal literals, so a boundary such as -178.00001D compares
            ' exactly with no floating-point rounding.
            RsrvLong = Lon
            ' Each band's lower limit is a whole degree and is inclusive. On the negative side
            ' each upper limit stops at .00001 below the next band's start, so a whole-degree
            ' value like -178 falls into the following band, not this one.
            If RsrvLong >= -180 AndAlso RsrvLong <= -178.00001D Then
                ' Lon = -179.5 lands here because it is at least -180 and not above -178.00001. It
                ' gives region 39 with both codes 611, the same result as the open-ended last band
                ' at 145 and above, so both ends of the longitude range share one answer.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 611
                RSRVToReturn.SubAreaCode = 611
            ElseIf RsrvLong >= -178 AndAlso RsrvLong <= -161.00001D Then
                ' Code 612 comes from two separate bands, -178 to -161.00001 and -157 to
                ' -150.00001, with 613 between them. A code value therefore does not identify a
                ' single longitude range. Lon = -170 gives 39/612/612.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 612
                RSRVToReturn.SubAreaCode = 612
            ElseIf RsrvLong >= -161 AndAlso RsrvLong <= -157.00001D Then
                ' Only Lon from -161 up to -157.00001 yields 613. Lon = -157 itself moves on to
                ' the next branch and gets 612 again.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 613
                RSRVToReturn.SubAreaCode = 613
            ElseIf RsrvLong >= -157 AndAlso RsrvLong <= -150.00001D Then
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 612
                RSRVToReturn.SubAreaCode = 612
            ElseIf RsrvLong >= -150 AndAlso RsrvLong <= -120.00001D Then
                ' Code 611 comes back here for -150 up to -120.00001. That makes three bands that
                ' give 39/611/611, so a lookup keyed on 611 alone would match all three.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 611
                RSRVToReturn.SubAreaCode = 611
            ElseIf RsrvLong >= -120 AndAlso RsrvLong <= -117.00001D Then
                ' Region 44 and code 693 come only from this three-degree band, -120 to
                ' -117.00001. Lon = -118.5 gives 44/693/693.
                RSRVToReturn.SeismicRegion = 44
                RSRVToReturn.GeoAreaCode = 693
                RSRVToReturn.SubAreaCode = 693
            ElseIf RsrvLong >= -117 AndAlso RsrvLong <= -109.00001D Then
                ' Region 4 covers three adjacent bands from -117 to -105.00001, with codes 47, 51
                ' and 52 in that order. Lon = -110 gives 4/47/47 and Lon = -106 gives 4/52/52.
                RSRVToReturn.SeismicRegion = 4
                RSRVToReturn.GeoAreaCode = 47
                RSRVToReturn.SubAreaCode = 47
            ElseIf RsrvLong >= -109 AndAlso RsrvLong <= -107.00001D Then
                ' Lon = -108 gives 4/51/51. Lon = -109 itself also lands here, since the previous
                ' band stops at -109.00001.
                RSRVToReturn.SeismicRegion = 4
                RSRVToReturn.GeoAreaCode = 51
                RSRVToReturn.SubAreaCode = 51
            ElseIf RsrvLong >= -107 AndAlso RsrvLong <= -105.00001D Then
                RSRVToReturn.SeismicRegion = 4
                RSRVToReturn.GeoAreaCode = 52
                RSRVToReturn.SubAreaCode = 52
            ElseIf RsrvLong >= -105 AndAlso RsrvLong <= -99.00001D Then
                ' Region 34 starts here and runs through three bands with codes 523, 525 and 526
                ' up to -86.00001. Region 7 then breaks it, and it resumes at -76 with code 515.
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 523
                RSRVToReturn.SubAreaCode = 523
            ElseIf RsrvLong >= -99 AndAlso RsrvLong <= -97.00001D Then
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 525
                RSRVToReturn.SubAreaCode = 525
            ElseIf RsrvLong >= -97 AndAlso RsrvLong <= -86.00001D Then
                ' Lon = -90 gives 34/526/526. This band is eleven degrees wide, from -97 to
                ' -86.00001.
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 526
                RSRVToReturn.SubAreaCode = 526
            ElseIf RsrvLong >= -86 AndAlso RsrvLong <= -76.00001D Then
                ' Region 7 and code 85 come only from this band, -86 to -76.00001. Lon = -80 gives
                ' 7/85/85.
                RSRVToReturn.SeismicRegion = 7
                RSRVToReturn.GeoAreaCode = 85
                RSRVToReturn.SubAreaCode = 85
            ElseIf RsrvLong >= -76 AndAlso RsrvLong <= -69.00001D Then
                ' Lon = -76 exactly falls here, not in the region 7 band, because that band stops
                ' at -76.00001. Lon = -70 also gives 34/515/515.
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 515
                RSRVToReturn.SubAreaCode = 515
            ElseIf RsrvLong >= -69 AndAlso RsrvLong <= -48.00001D Then
                ' Region 32 covers -69 up to -18.00001 in three bands, and code 402 is used on
                ' both sides of the 403 band. Lon = -60 and Lon = -30 both give 32/402/402, while
                ' Lon = -45 gives 32/403/403.
                RSRVToReturn.SeismicRegion = 32
                RSRVToReturn.GeoAreaCode = 402
                RSRVToReturn.SubAreaCode = 402
            ElseIf RsrvLong >= -48 AndAlso RsrvLong <= -43.00001D Then
                RSRVToReturn.SeismicRegion = 32
                RSRVToReturn.GeoAreaCode = 403
                RSRVToReturn.SubAreaCode = 403
            ElseIf RsrvLong >= -43 AndAlso RsrvLong <= -18.00001D Then
                RSRVToReturn.SeismicRegion = 32
                RSRVToReturn.GeoAreaCode = 402
                RSRVToReturn.SubAreaCode = 402
            ElseIf RsrvLong >= -18 AndAlso RsrvLong <= -13.00001D Then
                ' Region 37 begins here and covers every band from -18 up to 44.99999, ten
                ' branches, each with a distinct code. Within that span only the area codes tell
                ' the bands apart.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 743
                RSRVToReturn.SubAreaCode = 743
            ElseIf RsrvLong >= -13 AndAlso RsrvLong <= -6.00001D Then
                ' Lon = -10 gives 37/744/744, and Lon = -13 exactly also lands here.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 744
                RSRVToReturn.SubAreaCode = 744
            ElseIf RsrvLong >= -6 AndAlso RsrvLong <= -1.00001D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 745
                RSRVToReturn.SubAreaCode = 745
            ElseIf RsrvLong >= -1 AndAlso RsrvLong <= 9.99999D Then
                ' This band spans zero, and the limit style changes here. Its lower limit -1
                ' follows the negative-side rule, while its upper limit 9.99999 follows the
                ' positive-side rule. Lon = 0 and Lon = -0.5 both give 37/551/551.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 551
                RSRVToReturn.SubAreaCode = 551
            ElseIf RsrvLong >= 10 AndAlso RsrvLong <= 11.99999D Then
                ' From here on, each upper limit is the next whole degree minus 0.00001, written
                ' as .99999. So Lon = 12 falls in the next band, while 11.99999 stays here with
                ' 754.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 754
                RSRVToReturn.SubAreaCode = 754
            ElseIf RsrvLong >= 12 AndAlso RsrvLong <= 24.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 556
                RSRVToReturn.SubAreaCode = 556
            ElseIf RsrvLong >= 25 AndAlso RsrvLong <= 34.99999D Then
                ' Lon = 30 gives 37/553/553.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 553
                RSRVToReturn.SubAreaCode = 553
            ElseIf RsrvLong >= 35 AndAlso RsrvLong <= 36.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 557
                RSRVToReturn.SubAreaCode = 557
            ElseIf RsrvLong >= 37 AndAlso RsrvLong <= 37.99999D Then
                ' This band is only one degree wide. Lon = 37.5 gives 37/554/554, while Lon = 38
                ' moves to 555.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 554
                RSRVToReturn.SubAreaCode = 554
            ElseIf RsrvLong >= 38 AndAlso RsrvLong <= 44.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 555
                RSRVToReturn.SubAreaCode = 555
            ElseIf RsrvLong >= 45 AndAlso RsrvLong <= 59.99999D Then
                ' The region 33 band splits region 29 in two. 45 to 59.99999 gives 351 and 65 to
                ' 67.99999 gives 356, with 60 to 64.99999 giving 33/740 between them.
                RSRVToReturn.SeismicRegion = 29
                RSRVToReturn.GeoAreaCode = 351
                RSRVToReturn.SubAreaCode = 351
            ElseIf RsrvLong >= 60 AndAlso RsrvLong <= 64.99999D Then
                ' Lon = 62 gives 33/740/740.
                RSRVToReturn.SeismicRegion = 33
                RSRVToReturn.GeoAreaCode = 740
                RSRVToReturn.SubAreaCode = 740
            ElseIf RsrvLong >= 65 AndAlso RsrvLong <= 67.99999D Then
                ' Lon = 66 gives 29/356/356, back in region 29 after the region 33 band.
                RSRVToReturn.SeismicRegion = 29
                RSRVToReturn.GeoAreaCode = 356
                RSRVToReturn.SubAreaCode = 356
            ElseIf RsrvLong >= 68 AndAlso RsrvLong <= 87.99999D Then
                ' Region 26 holds four bands from 68 to 92.99999. Code 315 appears twice, at 88
                ' and at 92, on either side of the 316 band at 89 to 91.99999. Lon = 90 gives
                ' 26/316/316 and Lon = 92.5 gives 26/315/315.
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 314
                RSRVToReturn.SubAreaCode = 314
            ElseIf RsrvLong >= 88 AndAlso RsrvLong <= 88.99999D Then
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 315
                RSRVToReturn.SubAreaCode = 315
            ElseIf RsrvLong >= 89 AndAlso RsrvLong <= 91.99999D Then
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 316
                RSRVToReturn.SubAreaCode = 316
            ElseIf RsrvLong >= 92 AndAlso RsrvLong <= 92.99999D Then
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 315
                RSRVToReturn.SubAreaCode = 315
            ElseIf RsrvLong >= 93 AndAlso RsrvLong <= 93.99999D Then
                ' Regions 25 and 26 alternate from here. 93 to 101.99999 is region 25, 102 to
                ' 104.99999 is region 26 with 318, and 105 to 106.99999 is region 25 again with
                ' 736.
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 294
                RSRVToReturn.SubAreaCode = 294
            ElseIf RsrvLong >= 94 AndAlso RsrvLong <= 97.99999D Then
                ' Lon = 96 gives 25/296/296.
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 296
                RSRVToReturn.SubAreaCode = 296
            ElseIf RsrvLong >= 98 AndAlso RsrvLong <= 101.99999D Then
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 297
                RSRVToReturn.SubAreaCode = 297
            ElseIf RsrvLong >= 102 AndAlso RsrvLong <= 104.99999D Then
                ' Lon = 103 gives 26/318/318.
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 318
                RSRVToReturn.SubAreaCode = 318
            ElseIf RsrvLong >= 105 AndAlso RsrvLong <= 106.99999D Then
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 736
                RSRVToReturn.SubAreaCode = 736
            ElseIf RsrvLong >= 107 AndAlso RsrvLong <= 111.99999D Then
                ' Region 41 and code 664 come only from 107 to 111.99999. Lon = 110 gives
                ' 41/664/664.
                RSRVToReturn.SeismicRegion = 41
                RSRVToReturn.GeoAreaCode = 664
                RSRVToReturn.SubAreaCode = 664
            ElseIf RsrvLong >= 112 AndAlso RsrvLong <= 116.99999D Then
                ' Region 21 covers 112 to 125.99999 in five bands. Code 243 is used both for 117
                ' to 119.99999 and for 121 to 122.99999, on either side of 244 at 120. Lon = 120.5
                ' gives 21/244/244 and Lon = 122 gives 21/243/243.
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 242
                RSRVToReturn.SubAreaCode = 242
            ElseIf RsrvLong >= 117 AndAlso RsrvLong <= 119.99999D Then
                ' Lon = 118 gives 21/243/243, the same result as Lon = 122 two branches below.
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 243
                RSRVToReturn.SubAreaCode = 243
            ElseIf RsrvLong >= 120 AndAlso RsrvLong <= 120.99999D Then
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 244
                RSRVToReturn.SubAreaCode = 244
            ElseIf RsrvLong >= 121 AndAlso RsrvLong <= 122.99999D Then
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 243
                RSRVToReturn.SubAreaCode = 243
            ElseIf RsrvLong >= 123 AndAlso RsrvLong <= 125.99999D Then
                ' Lon = 124 gives 21/247/247.
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 247
                RSRVToReturn.SubAreaCode = 247
            ElseIf RsrvLong >= 126 AndAlso RsrvLong <= 136.99999D Then
                ' Region 20 comes only from 126 to 136.99999, the widest band in the region 21 to
                ' 18 stretch.
                RSRVToReturn.SeismicRegion = 20
                RSRVToReturn.GeoAreaCode = 241
                RSRVToReturn.SubAreaCode = 241
            ElseIf RsrvLong >= 137 AndAlso RsrvLong <= 144.99999D Then
                ' Region 18 and code 213 come only from 137 to 144.99999. Lon = 140 gives
                ' 18/213/213.
                RSRVToReturn.SeismicRegion = 18
                RSRVToReturn.GeoAreaCode = 213
                RSRVToReturn.SubAreaCode = 213
            ElseIf RsrvLong >= 145 Then
                ' This branch has no upper limit, so any Lon of 145 or more, including values
                ' above 180, returns 39/611/611, the same result as the first band.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 611
                RSRVToReturn.SubAreaCode = 611
            End If
        Else
            ' In the detailed scheme, GeoAreaCode is the short code times 10, and SubAreaCode is
            ' the short code times 100 plus 1. For Lon = 130 the short scheme gives 20/241/241,
            ' and this chain gives 20/2410/24101. Keep that relation when adding or changing a
            ' band here.
            RsrvLong = Lon
            ' The band limits here must match the first chain exactly. Only the two area codes
            ' differ.
            If RsrvLong >= -180 AndAlso RsrvLong <= -178.00001D Then
                ' Lon = -179.5 gives 39/6110/61101 in this scheme. The same pair also comes back
                ' for -150 to -120.00001 and for 145 and above, as 611 does in the short chain.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 6110
                RSRVToReturn.SubAreaCode = 61101
            ElseIf RsrvLong >= -178 AndAlso RsrvLong <= -161.00001D Then
                ' As in the short chain, 6120/61201 is used twice, on either side of the
                ' 6130/61301 band.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 6120
                RSRVToReturn.SubAreaCode = 61201
            ElseIf RsrvLong >= -161 AndAlso RsrvLong <= -157.00001D Then
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 6130
                RSRVToReturn.SubAreaCode = 61301
            ElseIf RsrvLong >= -157 AndAlso RsrvLong <= -150.00001D Then
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 6120
                RSRVToReturn.SubAreaCode = 61201
            ElseIf RsrvLong >= -150 AndAlso RsrvLong <= -120.00001D Then
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 6110
                RSRVToReturn.SubAreaCode = 61101
            ElseIf RsrvLong >= -120 AndAlso RsrvLong <= -117.00001D Then
                ' Lon = -118.5 gives 44/6930/69301.
                RSRVToReturn.SeismicRegion = 44
                RSRVToReturn.GeoAreaCode = 6930
                RSRVToReturn.SubAreaCode = 69301
            ElseIf RsrvLong >= -117 AndAlso RsrvLong <= -109.00001D Then
                ' A two-digit short code gives shorter detailed codes: 47 becomes 470 and 4701.
                ' Callers therefore cannot rely on a fixed digit count in either field.
                RSRVToReturn.SeismicRegion = 4
                RSRVToReturn.GeoAreaCode = 470
                RSRVToReturn.SubAreaCode = 4701
            ElseIf RsrvLong >= -109 AndAlso RsrvLong <= -107.00001D Then
                ' Short codes 51 and 52 become 510/5101 and 520/5201, which gives four-digit
                ' sub-area codes, as with 47.
                RSRVToReturn.SeismicRegion = 4
                RSRVToReturn.GeoAreaCode = 510
                RSRVToReturn.SubAreaCode = 5101
            ElseIf RsrvLong >= -107 AndAlso RsrvLong <= -105.00001D Then
                RSRVToReturn.SeismicRegion = 4
                RSRVToReturn.GeoAreaCode = 520
                RSRVToReturn.SubAreaCode = 5201
            ElseIf RsrvLong >= -105 AndAlso RsrvLong <= -99.00001D Then
                ' Lon = -100 gives 34/5230/52301. The region number matches the short chain, and
                ' only the area codes are scaled.
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 5230
                RSRVToReturn.SubAreaCode = 52301
            ElseIf RsrvLong >= -99 AndAlso RsrvLong <= -97.00001D Then
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 5250
                RSRVToReturn.SubAreaCode = 52501
            ElseIf RsrvLong >= -97 AndAlso RsrvLong <= -86.00001D Then
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 5260
                RSRVToReturn.SubAreaCode = 52601
            ElseIf RsrvLong >= -86 AndAlso RsrvLong <= -76.00001D Then
                ' The same rule holds here: short code 85 becomes 850 and 8501.
                RSRVToReturn.SeismicRegion = 7
                RSRVToReturn.GeoAreaCode = 850
                RSRVToReturn.SubAreaCode = 8501
            ElseIf RsrvLong >= -76 AndAlso RsrvLong <= -69.00001D Then
                ' Lon = -76 exactly gives 34/5150/51501, since the region 7 band stops at
                ' -76.00001.
                RSRVToReturn.SeismicRegion = 34
                RSRVToReturn.GeoAreaCode = 5150
                RSRVToReturn.SubAreaCode = 51501
            ElseIf RsrvLong >= -69 AndAlso RsrvLong <= -48.00001D Then
                ' 4020/40201 is used both below and above the 4030/40301 band, matching 402 on
                ' either side of 403 in the short chain.
                RSRVToReturn.SeismicRegion = 32
                RSRVToReturn.GeoAreaCode = 4020
                RSRVToReturn.SubAreaCode = 40201
            ElseIf RsrvLong >= -48 AndAlso RsrvLong <= -43.00001D Then
                RSRVToReturn.SeismicRegion = 32
                RSRVToReturn.GeoAreaCode = 4030
                RSRVToReturn.SubAreaCode = 40301
            ElseIf RsrvLong >= -43 AndAlso RsrvLong <= -18.00001D Then
                RSRVToReturn.SeismicRegion = 32
                RSRVToReturn.GeoAreaCode = 4020
                RSRVToReturn.SubAreaCode = 40201
            ElseIf RsrvLong >= -18 AndAlso RsrvLong <= -13.00001D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 7430
                RSRVToReturn.SubAreaCode = 74301
            ElseIf RsrvLong >= -13 AndAlso RsrvLong <= -6.00001D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 7440
                RSRVToReturn.SubAreaCode = 74401
            ElseIf RsrvLong >= -6 AndAlso RsrvLong <= -1.00001D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 7450
                RSRVToReturn.SubAreaCode = 74501
            ElseIf RsrvLong >= -1 AndAlso RsrvLong <= 9.99999D Then
                ' Lon = 0 gives 37/5510/55101 in this scheme.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 5510
                RSRVToReturn.SubAreaCode = 55101
            ElseIf RsrvLong >= 10 AndAlso RsrvLong <= 11.99999D Then
                ' Lon = 10 lands here with 7540/75401, because the previous band stops at 9.99999.
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 7540
                RSRVToReturn.SubAreaCode = 75401
            ElseIf RsrvLong >= 12 AndAlso RsrvLong <= 24.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 5560
                RSRVToReturn.SubAreaCode = 55601
            ElseIf RsrvLong >= 25 AndAlso RsrvLong <= 34.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 5530
                RSRVToReturn.SubAreaCode = 55301
            ElseIf RsrvLong >= 35 AndAlso RsrvLong <= 36.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 5570
                RSRVToReturn.SubAreaCode = 55701
            ElseIf RsrvLong >= 37 AndAlso RsrvLong <= 37.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 5540
                RSRVToReturn.SubAreaCode = 55401
            ElseIf RsrvLong >= 38 AndAlso RsrvLong <= 44.99999D Then
                RSRVToReturn.SeismicRegion = 37
                RSRVToReturn.GeoAreaCode = 5550
                RSRVToReturn.SubAreaCode = 55501
            ElseIf RsrvLong >= 45 AndAlso RsrvLong <= 59.99999D Then
                ' Lon = 50 gives 29/3510/35101.
                RSRVToReturn.SeismicRegion = 29
                RSRVToReturn.GeoAreaCode = 3510
                RSRVToReturn.SubAreaCode = 35101
            ElseIf RsrvLong >= 60 AndAlso RsrvLong <= 64.99999D Then
                ' Region 33 appears only in this band, in both schemes.
                RSRVToReturn.SeismicRegion = 33
                ' Lon = 62 gives 33/7400/74001. Times 10, 740 gains another trailing zero and
                ' becomes 7400.
                RSRVToReturn.GeoAreaCode = 7400
                RSRVToReturn.SubAreaCode = 74001
            ElseIf RsrvLong >= 65 AndAlso RsrvLong <= 67.99999D Then
                RSRVToReturn.SeismicRegion = 29
                RSRVToReturn.GeoAreaCode = 3560
                RSRVToReturn.SubAreaCode = 35601
            ElseIf RsrvLong >= 68 AndAlso RsrvLong <= 87.99999D Then
                ' Lon = 70 gives 26/3140/31401.
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 3140
                RSRVToReturn.SubAreaCode = 31401
            ElseIf RsrvLong >= 88 AndAlso RsrvLong <= 88.99999D Then
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 3150
                RSRVToReturn.SubAreaCode = 31501
            ElseIf RsrvLong >= 89 AndAlso RsrvLong <= 91.99999D Then
                ' 3150/31501 appears on both sides of this band, as 315 does on either side of 316
                ' in the short chain.
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 3160
                RSRVToReturn.SubAreaCode = 31601
            ElseIf RsrvLong >= 92 AndAlso RsrvLong <= 92.99999D Then
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 3150
                RSRVToReturn.SubAreaCode = 31501
            ElseIf RsrvLong >= 93 AndAlso RsrvLong <= 93.99999D Then
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 2940
                RSRVToReturn.SubAreaCode = 29401
            ElseIf RsrvLong >= 94 AndAlso RsrvLong <= 97.99999D Then
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 2960
                RSRVToReturn.SubAreaCode = 29601
            ElseIf RsrvLong >= 98 AndAlso RsrvLong <= 101.99999D Then
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 2970
                RSRVToReturn.SubAreaCode = 29701
            ElseIf RsrvLong >= 102 AndAlso RsrvLong <= 104.99999D Then
                RSRVToReturn.SeismicRegion = 26
                RSRVToReturn.GeoAreaCode = 3180
                RSRVToReturn.SubAreaCode = 31801
            ElseIf RsrvLong >= 105 AndAlso RsrvLong <= 106.99999D Then
                ' Lon = 106 gives 25/7360/73601.
                RSRVToReturn.SeismicRegion = 25
                RSRVToReturn.GeoAreaCode = 7360
                RSRVToReturn.SubAreaCode = 73601
            ElseIf RsrvLong >= 107 AndAlso RsrvLong <= 111.99999D Then
                RSRVToReturn.SeismicRegion = 41
                RSRVToReturn.GeoAreaCode = 6640
                RSRVToReturn.SubAreaCode = 66401
            ElseIf RsrvLong >= 112 AndAlso RsrvLong <= 116.99999D Then
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 2420
                RSRVToReturn.SubAreaCode = 24201
            ElseIf RsrvLong >= 117 AndAlso RsrvLong <= 119.99999D Then
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 2430
                RSRVToReturn.SubAreaCode = 24301
            ElseIf RsrvLong >= 120 AndAlso RsrvLong <= 120.99999D Then
                ' Lon = 120.5 gives 21/2440/24401, and Lon = 122 falls to the next branch with
                ' 2430/24301.
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 2440
                RSRVToReturn.SubAreaCode = 24401
            ElseIf RsrvLong >= 121 AndAlso RsrvLong <= 122.99999D Then
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 2430
                RSRVToReturn.SubAreaCode = 24301
            ElseIf RsrvLong >= 123 AndAlso RsrvLong <= 125.99999D Then
                RSRVToReturn.SeismicRegion = 21
                RSRVToReturn.GeoAreaCode = 2470
                RSRVToReturn.SubAreaCode = 24701
            ElseIf RsrvLong >= 126 AndAlso RsrvLong <= 136.99999D Then
                RSRVToReturn.SeismicRegion = 20
                RSRVToReturn.GeoAreaCode = 2410
                RSRVToReturn.SubAreaCode = 24101
            ElseIf RsrvLong >= 137 AndAlso RsrvLong <= 144.99999D Then
                ' Lon = 140 gives 18/2130/21301.
                RSRVToReturn.SeismicRegion = 18
                RSRVToReturn.GeoAreaCode = 2130
                RSRVToReturn.SubAreaCode = 21301
            ElseIf RsrvLong >= 145 Then
                ' As in the short chain, this open-ended branch catches every Lon of 145 or more
                ' and repeats the first band's 39/6110/61101.
                RSRVToReturn.SeismicRegion = 39
                RSRVToReturn.GeoAreaCode = 6110
                RSRVToReturn.SubAreaCode = 61101
            End If
        End If

        ' The result is returned whether or not a branch matched. A caller that needs to tell a
        ' matched band from an unmatched one has to check the fields against RegionCodes's defaults.
        N225To230 = RSRVToReturn

    End Function

End Class
