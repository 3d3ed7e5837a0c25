' Looks up a seismic region, a geographic area code and a sub-area code from a longitude alone,
' using a fixed table of longitude bands written as two parallel Select Case blocks. The Boolean
' flag picks which block runs. Both blocks use the same bands from -170 eastward but split the
' western end differently. The function reads and writes no class members, so calls need no
' particular order, and each call returns a new RegionCodes whose three fields come from the first
' matching band.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, area and sub-area code. When GLRegions is False
    ''' it returns the standard codes; when True it returns the extended codes for the same
    ''' longitude ranges. Longitudes below -180 match no Case, so the result keeps whatever values
    ''' New RegionCodes gives it.
    ''' </summary>
    Private Function S310To305(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A fresh RegionCodes is built on every call, so no case can carry values over from an earlier
        ' call.
        Dim RV As New RegionCodes

        ' In this branch every case sets SubAreaCode to the same number as GeoAreaCode, so the two
        ' fields differ only in the extended branch.
        If Not GLRegions Then

            ' Cases are tested top to bottom and the first match wins. Each band runs from a whole
            ' degree up to 0.00001 below the next whole degree, so consecutive bands do not
            ' overlap. A value with more than five decimal places that lies strictly between those
            ' two bounds, such as -179.000005, is above -179.00001 and below -179, so it matches
            ' no case and the result keeps its defaults.
            Select Case Lon
                ' The bounds are Decimal literals or integers that widen to Decimal, so each
                ' comparison uses exact decimal arithmetic with no floating-point rounding at the
                ' edges: -179.00001 lands here and -179 lands in the next case.
                Case -180 To -179.00001D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 177
                    RV.SubAreaCode = 177
                ' Area 178 sits between two bands that both return 177, so -180 and -176 give 177
                ' while -178 gives 178.
                Case -179 To -177.00001D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 178
                    RV.SubAreaCode = 178
                Case -177 To -170.00001D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 177
                    RV.SubAreaCode = 177
                ' One wide band: any longitude from -170 through -120.00001, for example -150,
                ' returns region 39 and area 632.
                Case -170 To -120.00001D
                    RV.SeismicRegion = 39
                    RV.GeoAreaCode = 632
                    RV.SubAreaCode = 632
                Case -120 To -115.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 684
                    RV.SubAreaCode = 684
                Case -115 To -102.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 685
                    RV.SubAreaCode = 685
                Case -102 To -100.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 686
                    RV.SubAreaCode = 686
                Case -100 To -77.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 683
                    RV.SubAreaCode = 683
                Case -77 To -72.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 134
                    RV.SubAreaCode = 134
                Case -72 To -71.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 135
                    RV.SubAreaCode = 135
                Case -71 To -69.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 127
                    RV.SubAreaCode = 127
                Case -69 To -67.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 137
                    RV.SubAreaCode = 137
                Case -67 To -66.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 138
                    RV.SubAreaCode = 138
                Case -66 To -62.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 141
                    RV.SubAreaCode = 141
                Case -62 To -58.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 133
                    RV.SubAreaCode = 133
                Case -58 To -56.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 142
                    RV.SubAreaCode = 142
                Case -56 To -49.00001D
                    RV.SeismicRegion = 35
                    RV.GeoAreaCode = 528
                    RV.SubAreaCode = 528
                Case -49 To -18.00001D
                    RV.SeismicRegion = 32
                    RV.GeoAreaCode = 409
                    RV.SubAreaCode = 409
                Case -18 To -9.00001D
                    RV.SeismicRegion = 32
                    RV.GeoAreaCode = 410
                    RV.SubAreaCode = 410
                ' Area 409 appears on both sides of the -18 to -9 band, so -30 and 0 give the same
                ' codes while -10 gives 410.
                Case -9 To 14.99999D
                    RV.SeismicRegion = 32
                    RV.GeoAreaCode = 409
                    RV.SubAreaCode = 409
                ' The same wrap-around pattern applies here: the bands from 15 and from 32 both
                ' give 587, with the 584 band between them.
                Case 15 To 16.99999D
                    RV.SeismicRegion = 37
                    RV.GeoAreaCode = 587
                    RV.SubAreaCode = 587
                Case 17 To 31.99999D
                    RV.SeismicRegion = 37
                    RV.GeoAreaCode = 584
                    RV.SubAreaCode = 584
                Case 32 To 34.99999D
                    RV.SeismicRegion = 37
                    RV.GeoAreaCode = 587
                    RV.SubAreaCode = 587
                ' Area 425 likewise surrounds 428: 40 and 70 give 425, while 60 gives 428.
                Case 35 To 57.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 425
                    RV.SubAreaCode = 425
                Case 58 To 61.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 428
                    RV.SubAreaCode = 428
                Case 62 To 73.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 425
                    RV.SubAreaCode = 425
                Case 74 To 78.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 429
                    RV.SubAreaCode = 429
                Case 79 To 104.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 434
                    RV.SubAreaCode = 434
                Case 105 To 113.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 589
                    RV.SubAreaCode = 589
                Case 114 To 128.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 590
                    RV.SubAreaCode = 590
                Case 129 To 140.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 592
                    RV.SubAreaCode = 592
                Case 141 To 151.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 601
                    RV.SubAreaCode = 601
                Case 152 To 154.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 604
                    RV.SubAreaCode = 604
                Case 155 To 164.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 605
                    RV.SubAreaCode = 605
                Case 165 To 172.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 607
                    RV.SubAreaCode = 607
                ' The eastern bands return region 12, the same region as the westernmost bands, so
                ' longitudes near +180 and near -180 share a region code.
                Case 173 To 177.99999D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 176
                    RV.SubAreaCode = 176
                ' This open-ended case has no upper bound, so any value of 178 or more, including
                ' values above 180 such as 200, returns area 177. That is the same code as -180 on
                ' the other side.
                Case Is >= 178
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 177
                    RV.SubAreaCode = 177
            End Select
        Else
            ' In this branch every case sets SubAreaCode to GeoAreaCode times ten plus one. From
            ' -170 eastward, GeoAreaCode is the standard code times ten with the same
            ' SeismicRegion; for example, -150 gives 6320 and 63201 here against 632 in the
            ' standard branch.
            Select Case Lon
                ' West of -170 the bands differ from the standard branch. This single band covers
                ' -180 up to -177.00001, which the standard branch splits into areas 177 and 178,
                ' and returns 1780 for all of it. So -179.5 gives 1780 here but 177 there.
                Case -180 To -177.00001D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 1780
                    RV.SubAreaCode = 17801
                ' This band gives 1770, ten times the 177 that the standard branch returns for the
                ' same range.
                Case -177 To -174.00001D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 1770
                    RV.SubAreaCode = 17701
                ' 1792 is not ten times the standard code for this range. The standard branch
                ' returns 177 from -174 to -170.00001, so -172 gives 177 there and 1792 here.
                Case -174 To -170.00001D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 1792
                    RV.SubAreaCode = 17921
                ' From this band eastward the ranges match the standard branch case for case, so a
                ' change to a band boundary has to be made in both blocks to keep them aligned.
                Case -170 To -120.00001D
                    RV.SeismicRegion = 39
                    RV.GeoAreaCode = 6320
                    RV.SubAreaCode = 63201
                Case -120 To -115.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 6840
                    RV.SubAreaCode = 68401
                Case -115 To -102.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 6850
                    RV.SubAreaCode = 68501
                Case -102 To -100.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 6860
                    RV.SubAreaCode = 68601
                Case -100 To -77.00001D
                    RV.SeismicRegion = 43
                    RV.GeoAreaCode = 6830
                    RV.SubAreaCode = 68301
                Case -77 To -72.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1340
                    RV.SubAreaCode = 13401
                Case -72 To -71.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1350
                    RV.SubAreaCode = 13501
                Case -71 To -69.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1270
                    RV.SubAreaCode = 12701
                Case -69 To -67.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1370
                    RV.SubAreaCode = 13701
                Case -67 To -66.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1380
                    RV.SubAreaCode = 13801
                Case -66 To -62.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1410
                    RV.SubAreaCode = 14101
                Case -62 To -58.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1330
                    RV.SubAreaCode = 13301
                Case -58 To -56.00001D
                    RV.SeismicRegion = 8
                    RV.GeoAreaCode = 1420
                    RV.SubAreaCode = 14201
                Case -56 To -49.00001D
                    RV.SeismicRegion = 35
                    RV.GeoAreaCode = 5280
                    RV.SubAreaCode = 52801
                Case -49 To -18.00001D
                    RV.SeismicRegion = 32
                    RV.GeoAreaCode = 4090
                    RV.SubAreaCode = 40901
                Case -18 To -9.00001D
                    RV.SeismicRegion = 32
                    RV.GeoAreaCode = 4100
                    RV.SubAreaCode = 41001
                ' As in the standard branch, 4090 appears on both sides of the 4100 band, so -30
                ' and 0 share codes here too.
                Case -9 To 14.99999D
                    RV.SeismicRegion = 32
                    RV.GeoAreaCode = 4090
                    RV.SubAreaCode = 40901
                Case 15 To 16.99999D
                    RV.SeismicRegion = 37
                    RV.GeoAreaCode = 5870
                    RV.SubAreaCode = 58701
                Case 17 To 31.99999D
                    RV.SeismicRegion = 37
                    RV.GeoAreaCode = 5840
                    RV.SubAreaCode = 58401
                Case 32 To 34.99999D
                    RV.SeismicRegion = 37
                    RV.GeoAreaCode = 5870
                    RV.SubAreaCode = 58701
                Case 35 To 57.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 4250
                    RV.SubAreaCode = 42501
                Case 58 To 61.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 4280
                    RV.SubAreaCode = 42801
                Case 62 To 73.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 4250
                    RV.SubAreaCode = 42501
                Case 74 To 78.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 4290
                    RV.SubAreaCode = 42901
                Case 79 To 104.99999D
                    RV.SeismicRegion = 33
                    RV.GeoAreaCode = 4340
                    RV.SubAreaCode = 43401
                Case 105 To 113.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 5890
                    RV.SubAreaCode = 58901
                Case 114 To 128.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 5900
                    RV.SubAreaCode = 59001
                Case 129 To 140.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 5920
                    RV.SubAreaCode = 59201
                Case 141 To 151.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 6010
                    RV.SubAreaCode = 60101
                Case 152 To 154.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 6040
                    RV.SubAreaCode = 60401
                Case 155 To 164.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 6050
                    RV.SubAreaCode = 60501
                Case 165 To 172.99999D
                    RV.SeismicRegion = 38
                    RV.GeoAreaCode = 6070
                    RV.SubAreaCode = 60701
                Case 173 To 177.99999D
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 1760
                    RV.SubAreaCode = 17601
                ' Like its standard counterpart, this case has no upper bound. It returns 1770 and
                ' 17701, the same codes as the -177 to -174.00001 band at the western end.
                Case Is >= 178
                    RV.SeismicRegion = 12
                    RV.GeoAreaCode = 1770
                    RV.SubAreaCode = 17701
            End Select
        End If

        ' No flag reports whether a band matched, so a caller that needs to know must compare the
        ' returned fields with what New RegionCodes leaves in them.
        Return RV

    End Function

End Class
