Option Strict Off
Option Explicit On

Partial Public Class MireZa

#Region "Private Lookups"

    ''' <summary>
    ''' Maps one longitude to a seismic region, geographic area code and sub-area code. Latitude is
    ''' not an input, so the caller must already have chosen this band. When GLRegions is False the base
    ''' codes are returned; when True the extended codes are returned.
    ''' </summary>
    Private Function N150To155(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new result is built on every call, so callers never share one object. If no case below
        ' matches, it is returned without these three fields having been set here.
        Dim ret As New RegionCodes

        ' Only the whole degree decides the band, so Lon is rounded down to it first.
        Lon = Decimal.Floor(Lon)

        ' Both branches must keep the same longitude cuts and the same SeismicRegion values; only
        ' the two codes differ. Any range added, moved or removed in one branch has to be made in
        ' the other as well.
        If Not GLRegions Then
            ' Each case begins on a whole degree and stops just short of the next one, so a whole
            ' degree always belongs to the band on its east side. For example, -172 gives American
            ' Samoa, not the band before it, and 3 gives GAC 754, not 745. The @ suffix makes
            ' every bound a Decimal, so these comparisons against the Decimal Lon are exact rather
            ' than binary-rounded. Cases are tested top to bottom, but since the ranges do not
            ' overlap, their order does not change the result.
            Select Case Lon
                ' -180 is the lowest bound in this table. A Lon below -180 matches no case in
                ' either branch.
                Case -180 To -172.00001@
                    'Alaska, Hawaii, and Pacific Islands (SR=39 GAC=611)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ' In the base set SubAreaCode is always equal to GeoAreaCode.
                    ret.SubAreaCode = 611
                Case -172 To -165.00001@
                    'American Samoa (SR=39 GAC=619)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 619
                    ret.SubAreaCode = 619
                Case -165 To -150.00001@
                    'Aleutian Islands (SR=39 GAC=612)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 612
                    ret.SubAreaCode = 612
                Case -150 To -120.00001@
                    'Alaska (SR=39 GAC=611)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ret.SubAreaCode = 611
                Case -120 To -115.00001@
                    'Yukon, S. Canada, British Columbia, Alberta, Saskatchewan (SR=44 GAC=693)
                    ret.SeismicRegion = 44
                    ret.GeoAreaCode = 693
                    ret.SubAreaCode = 693
                Case -115 To -106.00001@
                    'Northwest Territories (SR=5 GAC=63)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 63
                    ret.SubAreaCode = 63
                Case -106 To -104.00001@
                    'Nunavut (SR=5 GAC=64)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 64
                    ret.SubAreaCode = 64
                Case -104 To -98.00001@
                    'Manitoba, Minnesota (SR=5 GAC=65)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 65
                    ret.SubAreaCode = 65
                Case -98 To -94.00001@
                    'North Dakota (SR=5 GAC=66)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 66
                    ret.SubAreaCode = 66
                Case -94 To -93.00001@
                    'Iowa, Kansas, Missouri (SR=5 GAC=69)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 69
                    ret.SubAreaCode = 69
                Case -93 To -91.00001@
                    'Minnesota (SR=5 GAC=62)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 62
                    ret.SubAreaCode = 62
                Case -91 To -89.00001@
                    'Arkansas, Louisiana (SR=5 GAC=70)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 70
                    ret.SubAreaCode = 70
                Case -89 To -83.00001@
                    'Michigan, Illinois, Ohio, Indiana, Wisconsin (SR=6 GAC=72)
                    ret.SeismicRegion = 6
                    ret.GeoAreaCode = 72
                    ret.SubAreaCode = 72
                Case -83 To -64.00001@
                    'Ontario (SR=7 GAC=94)
                    ret.SeismicRegion = 7
                    ret.GeoAreaCode = 94
                    ret.SubAreaCode = 94
                Case -64 To -59.00001@
                    'Maine, New Brunswick, Nova Scotia (SR=7 GAC=92)
                    ret.SeismicRegion = 7
                    ret.GeoAreaCode = 92
                    ret.SubAreaCode = 92
                Case -59 To -48.00001@
                    'Quebec, Labrador, Newfoundland (SR=32 GAC=402)
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                Case -48 To -43.00001@
                    'French Guiana, Suriname, Guyana, Venezuela (SR=32 GAC=403)
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 403
                    ret.SubAreaCode = 403
                ' Longitudes from -43 to -18 reuse GAC 402, which is also given for -59 to -48.
                ' The two ranges are separated by the 403 band, so a change to code 402 has to be
                ' made in both places.
                Case -43 To -18.00001@
                    'Quebec (SR=32 GAC=402)
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                Case -18 To -13.00001@
                    'Azores, Portugal (SR=37 GAC=746)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 746
                    ret.SubAreaCode = 746
                Case -13 To -12.00001@
                    'Portugal (SR=37 GAC=744)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 744
                    ret.SubAreaCode = 744
                Case -12 To -11.00001@
                    'United Kingdom (SR=37 GAC=745)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 745
                    ret.SubAreaCode = 745
                Case -11 To -10.00001@
                    'Spain, Portugal (SR=37 GAC=744)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 744
                    ret.SubAreaCode = 744
                ' This is the only range that spans zero. Its upper bound is written as 2.99999
                ' rather than in the negative-side form, and it still ends just short of 3.
                Case -10 To 2.99999@
                    'United Kingdom, Ireland, France (SR=37 GAC=745)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 745
                    ret.SubAreaCode = 745
                Case 3 To 11.99999@
                    'France, Luxembourg, Belguim, Spain (SR=37 GAC=754)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 754
                    ret.SubAreaCode = 754
                Case 12 To 22.99999@
                    'Netherlands, Germany, Poland, Czechia (SR=37 GAC=556)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 556
                    ret.SubAreaCode = 556
                Case 23 To 36.99999@
                    'Hungary, Rumania, Bulgaria, Ukraine (SR=37 GAC=557)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 557
                    ret.SubAreaCode = 557
                Case 37 To 40.99999@
                    'Russia, Turkey, Cyprus, Iraq (SR=37 GAC=558)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 558
                    ret.SubAreaCode = 558
                Case 41 To 41.99999@
                    'Italy, Malta, Federation of Bosnia and Herzegovina (SR=37 GAC=554)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 554
                    ret.SubAreaCode = 554
                Case 42 To 47.99999@
                    'Tunisia, Greece, Macedonia, Albania, Serbia/Montenegro, Croatia, Slovenia (SR=37 GAC=555)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 555
                    ret.SubAreaCode = 555
                Case 48 To 52.99999@
                    'Egypt, Libya, Syria, Jordan, Saudi Arabia (SR=29 GAC=351)
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 351
                    ret.SubAreaCode = 351
                Case 53 To 60.99999@
                    'Oman, Pakistan, India, Bangladesh, Thailand, Australia (SR=33 GAC=740)
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 740
                    ret.SubAreaCode = 740
                Case 61 To 72.99999@
                    'Kazakhstan, China, North Korea, South Korea, Taiwan (SR=33 GAC=417)
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 417
                    ret.SubAreaCode = 417
                Case 73 To 80.99999@
                    'Northern Mariana Islands, Guam, Marshall Islands (SR=26 GAC=314)
                    ret.SeismicRegion = 26
                    ret.GeoAreaCode = 314
                    ret.SubAreaCode = 314
                Case 81 To 93.99999@
                    'New Zealand, Fiji Islands, Tonga, Samoa (SR=26 GAC=319)
                    ret.SeismicRegion = 26
                    ret.GeoAreaCode = 319
                    ret.SubAreaCode = 319
                Case 94 To 98.99999@
                    'Western Australia, Japan (SR=25 GAC=298)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 298
                    ret.SubAreaCode = 298
                Case 99 To 105.99999@
                    'North Australia, Indonesia (SR=25 GAC=733)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 733
                    ret.SubAreaCode = 733
                Case 106 To 106.99999@
                    'East Timor (SR=25 GAC=734)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 734
                    ret.SubAreaCode = 734
                Case 107 To 109.99999@
                    'Papua New Guinea, Solomon Islands, New Caledonia, Vanuatu (SR=25 GAC=736)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 736
                    ret.SubAreaCode = 736
                Case 110 To 116.99999@
                    'Brunei, Philippines (SR=25 GAC=301)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 301
                    ret.SubAreaCode = 301
                Case 117 To 118.99999@
                    'West Australia (SR=22 GAC=248)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 248
                    ret.SubAreaCode = 248
                Case 119 To 121.99999@
                    'South Australia (SR=22 GAC=249)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 249
                    ret.SubAreaCode = 249
                ' This range reuses GAC 248 from 117 to 118.99999, with the 249 band between them.
                ' The same pattern occurs for 744 and 745 near -12 and for 215 around the 216
                ' band.
                Case 122 To 125.99999@
                    'West Australia (SR=22 GAC=248)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 248
                    ret.SubAreaCode = 248
                Case 126 To 130.99999@
                    'Antartica (SR=22 GAC=260)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 260
                    ret.SubAreaCode = 260
                Case 131 To 136.99999@
                    'Namibia, Botswana, Zimbabwe, Mozambique (SR=20 GAC=241)
                    ret.SeismicRegion = 20
                    ret.GeoAreaCode = 241
                    ret.SubAreaCode = 241
                Case 137 To 140.99999@
                    'Angola, Zambia, Tanzania, Kenya, Ethopia (SR=18 GAC=214)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 214
                    ret.SubAreaCode = 214
                Case 141 To 144.99999@
                    'Madagascar, South Africa (SR=18 GAC=215)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 215
                    ret.SubAreaCode = 215
                Case 145 To 146.99999@
                    'Mauritius, Reunion (SR=18 GAC=216)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 216
                    ret.SubAreaCode = 216
                Case 147 To 149.99999@
                    'South Africa (SR=18 GAC=215)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 215
                    ret.SubAreaCode = 215
                ' From 150 to 158.99999 this gives the same region and codes as -180 to
                ' -172.00001, at the other end of the longitude range.
                Case 150 To 158.99999@
                    'Alaska, Hawaii, and Pacific Islands (SR=39 GAC=611)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ret.SubAreaCode = 611
                ' This case has no upper bound, so every Lon of 159 or more is given these codes,
                ' including values above 180.
                Case Is >= 159@
                    'Caroline Islands (SR=39 GAC=615)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 615
                    ret.SubAreaCode = 615
            End Select
        Else
            ' Extended code set. Each GeoAreaCode here is the base code times 10, and each
            ' SubAreaCode is the base code times 100 plus 1. SeismicRegion is the same as in the
            ' base branch.
            Select Case Lon
                ' The GAC shown in these comments is the base code. For example, base 611 becomes
                ' GeoAreaCode 6110 and SubAreaCode 61101.
                Case -180 To -172.00001@
                    'Alaska, Hawaii, and Pacific Islands (SR=39 GAC=611)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101
                Case -172 To -165.00001@
                    'American Samoa (SR=39 GAC=619)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6190
                    ret.SubAreaCode = 61901
                Case -165 To -150.00001@
                    'Aleutian Islands (SR=39 GAC=612)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6120
                    ret.SubAreaCode = 61201
                Case -150 To -120.00001@
                    'Alaska (SR=39 GAC=611)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101
                Case -120 To -115.00001@
                    'Yukon, S. Canada, British Columbia, Alberta, Saskatchewan (SR=44 GAC=693)
                    ret.SeismicRegion = 44
                    ret.GeoAreaCode = 6930
                    ret.SubAreaCode = 69301
                Case -115 To -106.00001@
                    'Northwest Territories (SR=5 GAC=63)
                    ret.SeismicRegion = 5
                    ' Two-digit base codes follow the same rule and so give shorter results: base
                    ' 63 becomes 630 and 6301. Their extended codes therefore have one digit fewer
                    ' than those of three-digit base codes.
                    ret.GeoAreaCode = 630
                    ret.SubAreaCode = 6301
                Case -106 To -104.00001@
                    'Nunavut (SR=5 GAC=64)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 640
                    ret.SubAreaCode = 6401
                Case -104 To -98.00001@
                    'Manitoba, Minnesota (SR=5 GAC=65)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 650
                    ret.SubAreaCode = 6501
                Case -98 To -94.00001@
                    'North Dakota (SR=5 GAC=66)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 660
                    ret.SubAreaCode = 6601
                Case -94 To -93.00001@
                    'Iowa, Kansas, Missouri (SR=5 GAC=69)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 690
                    ret.SubAreaCode = 6901
                Case -93 To -91.00001@
                    'Minnesota (SR=5 GAC=62)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 620
                    ret.SubAreaCode = 6201
                Case -91 To -89.00001@
                    'Arkansas, Louisiana (SR=5 GAC=70)
                    ret.SeismicRegion = 5
                    ret.GeoAreaCode = 700
                    ret.SubAreaCode = 7001
                Case -89 To -83.00001@
                    'Michigan, Illinois, Ohio, Indiana, Wisconsin (SR=6 GAC=72)
                    ret.SeismicRegion = 6
                    ret.GeoAreaCode = 720
                    ret.SubAreaCode = 7201
                Case -83 To -64.00001@
                    'Ontario (SR=7 GAC=94)
                    ret.SeismicRegion = 7
                    ret.GeoAreaCode = 940
                    ret.SubAreaCode = 9401
                Case -64 To -59.00001@
                    'Maine, New Brunswick, Nova Scotia (SR=7 GAC=92)
                    ret.SeismicRegion = 7
                    ret.GeoAreaCode = 920
                    ret.SubAreaCode = 9201
                ' These extended values must match the base branch's code 402 under the rule
                ' above. The same values appear again for -43 to -18.
                Case -59 To -48.00001@
                    'Quebec, Labrador, Newfoundland (SR=32 GAC=402)
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -48 To -43.00001@
                    'French Guiana, Suriname, Guyana, Venezuela (SR=32 GAC=403)
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4030
                    ret.SubAreaCode = 40301
                Case -43 To -18.00001@
                    'Quebec (SR=32 GAC=402)
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -18 To -13.00001@
                    'Azores, Portugal (SR=37 GAC=746)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 7460
                    ret.SubAreaCode = 74601
                Case -13 To -12.00001@
                    'Portugal (SR=37 GAC=744)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 7440
                    ret.SubAreaCode = 74401
                Case -12 To -11.00001@
                    'United Kingdom (SR=37 GAC=745)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 7450
                    ret.SubAreaCode = 74501
                Case -11 To -10.00001@
                    'Spain, Portugal (SR=37 GAC=744)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 7440
                    ret.SubAreaCode = 74401
                Case -10 To 2.99999@
                    'United Kingdom, Ireland, France (SR=37 GAC=745)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 7450
                    ret.SubAreaCode = 74501
                Case 3 To 11.99999@
                    'France, Luxembourg, Belguim, Spain (SR=37 GAC=754)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 7540
                    ret.SubAreaCode = 75401
                Case 12 To 22.99999@
                    'Netherlands, Germany, Poland, Czechia (SR=37 GAC=556)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5560
                    ret.SubAreaCode = 55601
                Case 23 To 36.99999@
                    'Hungary, Rumania, Bulgaria, Ukraine (SR=37 GAC=557)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5570
                    ret.SubAreaCode = 55701
                Case 37 To 40.99999@
                    'Russia, Turkey, Cyprus, Iraq (SR=37 GAC=558)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5580
                    ret.SubAreaCode = 55801
                Case 41 To 41.99999@
                    'Italy, Malta, Federation of Bosnia and Herzegovina (SR=37 GAC=554)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5540
                    ret.SubAreaCode = 55401
                Case 42 To 47.99999@
                    'Tunisia, Greece, Macedonia, Albania, Serbia/Montenegro, Croatia, Slovenia (SR=37 GAC=555)
                    ret.SeismicRegion = 37
                    ret.GeoAreaCode = 5550
                    ret.SubAreaCode = 55501
                Case 48 To 52.99999@
                    'Egypt, Libya, Syria, Jordan, Saudi Arabia (SR=29 GAC=351)
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3510
                    ret.SubAreaCode = 35101
                Case 53 To 60.99999@
                    'Oman, Pakistan, India, Bangladesh, Thailand, Australia (SR=33 GAC=740)
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 7400
                    ret.SubAreaCode = 74001
                Case 61 To 72.99999@
                    'Kazakhstan, China, North Korea, South Korea, Taiwan (SR=33 GAC=417)
                    ret.SeismicRegion = 33
                    ret.GeoAreaCode = 4170
                    ret.SubAreaCode = 41701
                Case 73 To 80.99999@
                    'Northern Mariana Islands, Guam, Marshall Islands (SR=26 GAC=314)
                    ret.SeismicRegion = 26
                    ret.GeoAreaCode = 3140
                    ret.SubAreaCode = 31401
                Case 81 To 93.99999@
                    'New Zealand, Fiji Islands, Tonga, Samoa (SR=26 GAC=319)
                    ret.SeismicRegion = 26
                    ret.GeoAreaCode = 3190
                    ret.SubAreaCode = 31901
                Case 94 To 98.99999@
                    'Western Australia, Japan (SR=25 GAC=298)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 2980
                    ret.SubAreaCode = 29801
                Case 99 To 105.99999@
                    'North Australia, Indonesia (SR=25 GAC=733)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 7330
                    ret.SubAreaCode = 73301
                Case 106 To 106.99999@
                    'East Timor (SR=25 GAC=734)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 7340
                    ret.SubAreaCode = 73401
                Case 107 To 109.99999@
                    'Papua New Guinea, Solomon Islands, New Caledonia, Vanuatu (SR=25 GAC=736)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 7360
                    ret.SubAreaCode = 73601
                Case 110 To 116.99999@
                    'Brunei, Philippines (SR=25 GAC=301)
                    ret.SeismicRegion = 25
                    ret.GeoAreaCode = 3010
                    ret.SubAreaCode = 30101
                Case 117 To 118.99999@
                    'West Australia (SR=22 GAC=248)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 2480
                    ret.SubAreaCode = 24801
                Case 119 To 121.99999@
                    'South Australia (SR=22 GAC=249)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 2490
                    ret.SubAreaCode = 24901
                Case 122 To 125.99999@
                    'West Australia (SR=22 GAC=248)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 2480
                    ret.SubAreaCode = 24801
                Case 126 To 130.99999@
                    'Antartica (SR=22 GAC=260)
                    ret.SeismicRegion = 22
                    ret.GeoAreaCode = 2600
                    ret.SubAreaCode = 26001
                Case 131 To 136.99999@
                    'Namibia, Botswana, Zimbabwe, Mozambique (SR=20 GAC=241)
                    ret.SeismicRegion = 20
                    ret.GeoAreaCode = 2410
                    ret.SubAreaCode = 24101
                Case 137 To 140.99999@
                    'Angola, Zambia, Tanzania, Kenya, Ethopia (SR=18 GAC=214)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 2140
                    ret.SubAreaCode = 21401
                Case 141 To 144.99999@
                    'Madagascar, South Africa (SR=18 GAC=215)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 2150
                    ret.SubAreaCode = 21501
                Case 145 To 146.99999@
                    'Mauritius, Reunion (SR=18 GAC=216)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 2160
                    ret.SubAreaCode = 21601
                Case 147 To 149.99999@
                    'South Africa (SR=18 GAC=215)
                    ret.SeismicRegion = 18
                    ret.GeoAreaCode = 2150
                    ret.SubAreaCode = 21501
                Case 150 To 158.99999@
                    'Alaska, Hawaii, and Pacific Islands (SR=39 GAC=611)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101

                ' As in the base branch, this case has no upper bound and covers every Lon of 159
                ' or more.
                Case Is >= 159@
                    'Caroline Islands (SR=39 GAC=615)
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6150
                    ret.SubAreaCode = 61501
            End Select
        End If

        ' On a matched longitude all three fields are set, and they come from the branch selected
        ' by GLRegions.
        Return ret

    End Function

#End Region

End Class
