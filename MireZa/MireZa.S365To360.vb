' Looks up the seismic region and area codes for a longitude: it first snaps the longitude to five
' decimal places, then tests it against one of two fixed tables of longitude bands chosen by the
' GLRegions flag. The snapping step must come first, because each pair of neighbouring bands
' leaves a 0.00001-wide gap that only a snapped value is sure to miss. Each band writes all three
' fields of the single RegionCodes object that is returned. A longitude below -180 leaves that
' object as constructed, while any value at or above the last band's lower edge lands in that last
' band.
Option Strict On

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, area code and sub-area code. When GLRegions is
    ''' False it uses the short three-digit set, and when True the extended set. The two sets have
    ''' different band edges, so one longitude can get a different region in each. For example,
    ''' -71.5 gives region 8 and codes 136/136 in the short set, but region 9 and codes 1450/14501
    ''' in the extended set.
    ''' </summary>
    Private Function S365To360(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The result is created before either Select runs, so a longitude that matches no Case
        ' still returns an object. Its fields are whatever New RegionCodes() leaves them as.
        S365To360 = New RegionCodes()
        ' Floors to five decimals so that every value falls on the grid the band edges use, and
        ' the gaps such as -174.00001 to -174 can never catch it. For example, -174.000005 becomes
        ' -17400000.5, floors to -17400001 and divides back to -174.00001, so it matches the -180
        ' band. Likewise 14.999995 becomes 14.99999 and matches the -6 band, where the raw value
        ' would match no Case at all. Floor rather than truncation always pushes a value into the
        ' lower band, on both sides of zero. A magnitude above about 7.9e23 overflows the Decimal
        ' multiplication and throws OverflowException.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' In the short set every band assigns the same number to GeoAreaCode and SubAreaCode, so
        ' the two codes never differ when GLRegions is False.
        If Not (GLRegions) Then
            ' Each Case range includes both of its ends, and the bands do not overlap, so at most
            ' one Case matches. Any Lon below -180 matches none of them.
            Select Case Lon
                ' This westernmost band does not share its codes with the band at the eastern end
                ' (region 11, code 160), so -179.5 and 179.5 get different results in the short
                ' set.
                Case -180 To -174.00001D 'MAP
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 688
                    S365To360.SubAreaCode = 688
                Case -174 To -117.00001D 'Mon
                    S365To360.SeismicRegion = 39
                    S365To360.GeoAreaCode = 632
                    S365To360.SubAreaCode = 632
                Case -117 To -105.00001D 'Sax
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 684
                    S365To360.SubAreaCode = 684
                Case -105 To -98.00001D 'Hou
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 756
                    S365To360.SubAreaCode = 756
                Case -98 To -91.00001D 'Wes
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 686
                    S365To360.SubAreaCode = 686
                Case -91 To -80.00001D 'Pir
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 683
                    S365To360.SubAreaCode = 683
                Case -80 To -74.00001D 'Ban
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 134
                    S365To360.SubAreaCode = 134
                Case -74 To -72.00001D 'Phi
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 135
                    S365To360.SubAreaCode = 135
                Case -72 To -71.00001D 'Hav
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 136
                    S365To360.SubAreaCode = 136
                Case -71 To -70.00001D 'Bos
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 127
                    S365To360.SubAreaCode = 127
                Case -70 To -68.00001D 'Bat
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 139
                    S365To360.SubAreaCode = 139
                Case -68 To -62.00001D 'Yel
                    S365To360.SeismicRegion = 9
                    S365To360.GeoAreaCode = 146
                    S365To360.SubAreaCode = 146
                Case -62 To -56.00001D 'Sab
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 133
                    S365To360.SubAreaCode = 133
                ' Code 409 appears again in the -6 to 14.99999 band. The Fra and Ouz bands sit
                ' between the two, so one code does not mark a single continuous span of
                ' longitude.
                Case -56 To -22.00001D 'Rec
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 409
                    S365To360.SubAreaCode = 409
                Case -22 To -16.00001D 'Fra
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 410
                    S365To360.SubAreaCode = 410
                Case -16 To -6.00001D 'Ouz
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 411
                    S365To360.SubAreaCode = 411
                Case -6 To 14.99999D 'Rec
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 409
                    S365To360.SubAreaCode = 409
                Case 15 To 34.99999D 'St
                    S365To360.SeismicRegion = 37
                    S365To360.GeoAreaCode = 587
                    S365To360.SubAreaCode = 587
                ' Code 425 covers three separate spans here (35, 53 and 87 degrees up), broken by
                ' codes 428, 429 and 435.
                Case 35 To 44.99999D 'Vet
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 425
                    S365To360.SubAreaCode = 425
                Case 45 To 52.99999D 'Kin
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 428
                    S365To360.SubAreaCode = 428
                Case 53 To 73.99999D 'Ber
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 425
                    S365To360.SubAreaCode = 425
                Case 74 To 83.99999D 'Col
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 429
                    S365To360.SubAreaCode = 429
                Case 84 To 86.99999D 'Wes
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 435
                    S365To360.SubAreaCode = 435
                Case 87 To 104.99999D 'Mos
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 425
                    S365To360.SubAreaCode = 425
                Case 105 To 113.99999D 'Sha
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 598
                    S365To360.SubAreaCode = 598
                Case 114 To 135.99999D 'Mel
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 599
                    S365To360.SubAreaCode = 599
                Case 136 To 140.99999D 'Seo
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 600
                    S365To360.SubAreaCode = 600
                Case 141 To 147.99999D 'Vla
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 602
                    S365To360.SubAreaCode = 602
                ' This band is only one degree wide, so for example 148.7 gives 601, while 147.9
                ' gives 602 and 149.0 gives 603.
                Case 148 To 148.99999D 'Nak
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 601
                    S365To360.SubAreaCode = 601
                Case 149 To 151.99999D 'Ekb
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 603
                    S365To360.SubAreaCode = 603
                Case 152 To 164.99999D 'Yak
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 605
                    S365To360.SubAreaCode = 605
                Case 165 To 171.99999D 'Ans
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 607
                    S365To360.SubAreaCode = 607
                Case 172 To 173.99999D 'Alo
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 158
                    S365To360.SubAreaCode = 158
                Case 174 To 174.99999D 'Mid
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 159
                    S365To360.SubAreaCode = 159
                ' This Case is open-ended, so 180 and any larger value, such as 360, also get
                ' region 11 with code 160.
                Case Is >= 175 'Sai
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 160
                    S365To360.SubAreaCode = 160
            End Select

        Else
            ' In every extended band except the one starting at 173, SubAreaCode equals
            ' GeoAreaCode times ten plus one, for example 6880 and 68801. Many GeoAreaCode values
            ' are also the short-set code times ten, but the band edges differ, so the same
            ' longitude does not always map to the matching pair.
            Select Case Lon
                ' This band gives exactly the same result as the open-ended band at 179 and above,
                ' so -179.5 and 179.5 both yield region 11 with 1603/16031.
                Case -180 To -178.00001D 'Dam
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 1603
                    S365To360.SubAreaCode = 16031
                Case -178 To -174.00001D 'Mad
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 6880
                    S365To360.SubAreaCode = 68801
                Case -174 To -117.00001D 'Mon
                    S365To360.SeismicRegion = 39
                    S365To360.GeoAreaCode = 6320
                    S365To360.SubAreaCode = 63201
                Case -117 To -105.00001D 'Sax
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 6840
                    S365To360.SubAreaCode = 68401
                ' The extended set splits the span from -105 to -88.00001 at -100 and -95, where
                ' the short set splits its span at -98 and -91. For example, -101 gives 756 in the
                ' short set but 6920 here, and -99 gives 756 there and 7560 here.
                Case -105 To -100.00001D 'Alb
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 6920
                    S365To360.SubAreaCode = 69201
                Case -100 To -95.00001D 'Dur
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 7560
                    S365To360.SubAreaCode = 75601
                Case -95 To -88.00001D 'Atl
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 6860
                    S365To360.SubAreaCode = 68601
                Case -88 To -80.00001D 'Nas
                    S365To360.SeismicRegion = 43
                    S365To360.GeoAreaCode = 6830
                    S365To360.SubAreaCode = 68301
                Case -80 To -74.00001D 'Tor
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 1340
                    S365To360.SubAreaCode = 13401
                Case -74 To -73.00001D 'New
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 1350
                    S365To360.SubAreaCode = 13501
                Case -73 To -72.00001D 'Was
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 1360
                    S365To360.SubAreaCode = 13601
                ' At exactly -71 the short set returns region 8 with code 127, but this set
                ' returns region 9 with 1460/14601 from the next band.
                Case -72 To -71.00001D 'Sch
                    S365To360.SeismicRegion = 9
                    S365To360.GeoAreaCode = 1450
                    S365To360.SubAreaCode = 14501
                Case -71 To -62.00001D 'Hal
                    S365To360.SeismicRegion = 9
                    S365To360.GeoAreaCode = 1460
                    S365To360.SubAreaCode = 14601
                Case -62 To -56.00001D 'Bel
                    S365To360.SeismicRegion = 8
                    S365To360.GeoAreaCode = 1330
                    S365To360.SubAreaCode = 13301
                Case -56 To -21.00001D 'Rec
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 4090
                    S365To360.SubAreaCode = 40901
                Case -21 To -16.00001D 'Bur
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 4100
                    S365To360.SubAreaCode = 41001
                Case -16 To -6.00001D 'Van
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 4110
                    S365To360.SubAreaCode = 41101
                Case -6 To 14.99999D 'Rec
                    S365To360.SeismicRegion = 32
                    S365To360.GeoAreaCode = 4090
                    S365To360.SubAreaCode = 40901
                Case 15 To 34.99999D 'St
                    S365To360.SeismicRegion = 37
                    S365To360.GeoAreaCode = 5870
                    S365To360.SubAreaCode = 58701
                Case 35 To 43.99999D 'Ork
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 4250
                    S365To360.SubAreaCode = 42501
                ' These edges sit one or two degrees below the short set's 45 and 53. For example,
                ' 44.5 gives 425 in the short set but 4280 here, and 52 gives 428 there but 4250
                ' here.
                Case 44 To 50.99999D 'Ary
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 4280
                    S365To360.SubAreaCode = 42801
                Case 51 To 72.99999D 'Ufa
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 4250
                    S365To360.SubAreaCode = 42501
                Case 73 To 83.99999D 'Sur
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 4290
                    S365To360.SubAreaCode = 42901
                Case 84 To 91.99999D 'Nov
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 4350
                    S365To360.SubAreaCode = 43501
                Case 92 To 104.99999D 'Mos
                    S365To360.SeismicRegion = 33
                    S365To360.GeoAreaCode = 4250
                    S365To360.SubAreaCode = 42501
                Case 105 To 113.99999D 'Sha
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 5980
                    S365To360.SubAreaCode = 59801
                Case 114 To 138.99999D 'Mel
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 5990
                    S365To360.SubAreaCode = 59901
                Case 139 To 140.99999D 'Seo
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 6000
                    S365To360.SubAreaCode = 60001
                Case 141 To 150.99999D 'Vla
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 6030
                    S365To360.SubAreaCode = 60301
                Case 151 To 164.99999D 'Ekb
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 6050
                    S365To360.SubAreaCode = 60501
                Case 165 To 171.99999D 'Vla
                    S365To360.SeismicRegion = 38
                    S365To360.GeoAreaCode = 6070
                    S365To360.SubAreaCode = 60701
                Case 172 To 172.99999D 'Mid
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 1580
                    S365To360.SubAreaCode = 15801
                ' This band pairs 1601 with 16013, the only pair in this set that does not follow
                ' the times-ten-plus-one pattern.
                Case 173 To 178.99999D 'Kir
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 1601
                    S365To360.SubAreaCode = 16013
                ' Everything from 179 upward, including values above 180, lands here and shares
                ' its result with the -180 band.
                Case Is >= 179 'alo
                    S365To360.SeismicRegion = 11
                    S365To360.GeoAreaCode = 1603
                    S365To360.SubAreaCode = 16031
            End Select

        End If

    End Function


End Class
