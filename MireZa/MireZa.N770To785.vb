Imports System.Math


Partial Public Class MireZa


#Region "HELPERS"

    ''' <summary>
    ''' Returns seismic region, geographic area and sub-area codes for a longitude in this band. Lon
    ''' is tested against inclusive Decimal ranges in ascending order. Each upper bound sits 0.00001
    ''' below the next lower bound, so the ranges cover the axis only for longitudes with at most
    ''' five decimal places. A longitude that falls between two bounds, or below -180, matches no
    ''' Case and the RegionCodes is returned as constructed.
    ''' </summary>
    Private Function N770To775(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A field keeps the value New RegionCodes gave it unless a Case assigns it.
        Dim myResult As New RegionCodes

        ' With GLRegions False all three fields take the short code, and GeoAreaCode always equals
        ' SubAreaCode.
        If Not GLRegions Then
            ' Cases are tried top to bottom and the first match wins, but no two ranges overlap,
            ' so only the range holding Lon can match. Decimal compares exactly, so a longitude on
            ' a boundary such as -73 goes to the case that starts there (area 680), not to the one
            ' ending at -73.00001.
            Select Case Lon
                ' This range and the Is >= 161 case give the same codes, so area 634 spans the
                ' antimeridian from 161 east through 180 to -125.00001.
                Case -180D To -125.00001D
                    ' Example: Lon = -150.25 lies in -180 to -125.00001, so the result is region
                    ' 40 with 634 in both area codes. Lon = 170 gets the same three values from
                    ' the open-ended case at the end.
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 634
                    myResult.SubAreaCode = 634

                ' SeismicRegion is 42 only for areas 678, 680, 667 and 668; every other area here
                ' is region 40.
                Case -125D To -73.00001D
                    ' A longitude of exactly -125 lands here because the range above stops at
                    ' -125.00001. Example: Lon = -100 gives 42, 678, 678.
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 678
                    myResult.SubAreaCode = 678

                ' Unlike N785To790 and the bands after it, Lon is not floored to the 0.00001 step
                ' here. So -73.000005, which lies between -73.00001 and -73, skips both this case
                ' and the one above, and the caller gets the RegionCodes with no field assigned.
                Case -73D To -40.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 680
                    myResult.SubAreaCode = 680

                ' Region goes back to 40 from -40 on. -40 itself lands here in area 636, while
                ' -40.00001 still belongs to area 680 in region 42.
                Case -40D To -17.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 636
                    myResult.SubAreaCode = 636

                ' This range straddles the prime meridian, so 0 and small negative or positive
                ' longitudes alike map to 640. A longitude of exactly 5 moves on to 643.
                Case -17D To 4.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 640
                    myResult.SubAreaCode = 640

                Case 5D To 34.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 643
                    myResult.SubAreaCode = 643

                Case 35D To 64.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 647
                    myResult.SubAreaCode = 647

                ' Only five degrees wide. Area 648 appears only here and in the matching case of
                ' N775To780; the later bands fold it into 647.
                Case 65D To 69.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 648
                    myResult.SubAreaCode = 648

                Case 70D To 87.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 649
                    myResult.SubAreaCode = 649

                ' Area 653 is split in two by 652 at 97 to 100.99999. The same 653 codes recur at
                ' 101 to 115.99999.
                Case 88D To 96.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 653
                    myResult.SubAreaCode = 653

                ' Example: Lon = 99 gives 652, while 96.5 and 101, on either side of it, both give
                ' 653.
                Case 97D To 100.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 652
                    myResult.SubAreaCode = 652

                Case 101D To 115.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 653
                    myResult.SubAreaCode = 653

                Case 116D To 134.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 655
                    myResult.SubAreaCode = 655

                ' Region 42 runs unbroken from 135 through 160.99999 and is split into areas 667
                ' and 668 at 154. A longitude of 161 goes back to region 40.
                Case 135D To 153.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 667
                    myResult.SubAreaCode = 667

                Case 154D To 160.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 668
                    myResult.SubAreaCode = 668

                ' No upper bound: everything from 161 up lands here, including values past 180.
                Case Is >= 161D
                    ' Example: Lon = 179.99 and Lon = 185 both land here and get 40, 634, 634.
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 634
                    myResult.SubAreaCode = 634
            End Select
        Else
            ' Extended codes derive from the short ones. GeoAreaCode is the short code times 10
            ' and SubAreaCode is the short code times 100 plus 1; for example 634 gives 6340 and
            ' 63401. The ranges here must match the short branch so both settings of GLRegions agree on
            ' the area.
            Select Case Lon
                ' Example: Lon = -150 gives 40, 6340, 63401 in this branch, where the short branch
                ' gives 634 for both area codes.
                Case -180D To -125.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6340
                    myResult.SubAreaCode = 63401

                Case -125D To -73.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6780
                    myResult.SubAreaCode = 67801

                Case -73D To -40.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6800
                    myResult.SubAreaCode = 68001

                Case -40D To -17.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6360
                    myResult.SubAreaCode = 63601

                Case -17D To 4.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6400
                    myResult.SubAreaCode = 64001

                Case 5D To 34.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6430
                    myResult.SubAreaCode = 64301

                Case 35D To 64.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6470
                    myResult.SubAreaCode = 64701

                Case 65D To 69.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6480
                    myResult.SubAreaCode = 64801

                Case 70D To 87.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6490
                    myResult.SubAreaCode = 64901

                ' This case and the 101 to 115.99999 case give the same extended codes, 6530 and
                ' 65301. The detail codes therefore cannot tell the two stretches of 653 apart
                ' either.
                Case 88D To 96.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6530
                    myResult.SubAreaCode = 65301

                Case 97D To 100.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6520
                    myResult.SubAreaCode = 65201

                Case 101D To 115.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6530
                    myResult.SubAreaCode = 65301

                Case 116D To 134.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6550
                    myResult.SubAreaCode = 65501

                Case 135D To 153.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6670
                    myResult.SubAreaCode = 66701

                Case 154D To 160.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6680
                    myResult.SubAreaCode = 66801

                ' Open-ended as in the short branch. Lon = 200 gives 40, 6340, 63401.
                Case Is >= 161D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6340
                    myResult.SubAreaCode = 63401

            End Select
        End If


        ' Reached on every path, including the no-match case.
        Return myResult

    End Function

    ''' <summary>
    ''' Same boundaries and codes as N770To775, kept as a separate table. An edit to one band does
    ''' not carry over to the other.
    ''' </summary>
    Private Function N775To780(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' As in N770To775, Lon is used as passed, with no flooring to the 0.00001 step, so
        ' longitudes in the gaps between an upper bound and the next lower bound still match no
        ' case.
        Dim myResult As New RegionCodes

        If Not GLRegions Then
            ' Example: Lon = -125 exactly matches the second case and gives 42 and 678, because
            ' the first range ends at -125.00001.
            Select Case Lon
                Case -180D To -125.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 634
                    myResult.SubAreaCode = 634

                Case -125D To -73.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 678
                    myResult.SubAreaCode = 678

                Case -73D To -40.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 680
                    myResult.SubAreaCode = 680

                Case -40D To -17.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 636
                    myResult.SubAreaCode = 636

                Case -17D To 4.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 640
                    myResult.SubAreaCode = 640

                Case 5D To 34.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 643
                    myResult.SubAreaCode = 643

                Case 35D To 64.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 647
                    myResult.SubAreaCode = 647

                Case 65D To 69.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 648
                    myResult.SubAreaCode = 648

                Case 70D To 87.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 649
                    myResult.SubAreaCode = 649

                Case 88D To 96.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 653
                    myResult.SubAreaCode = 653

                Case 97D To 100.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 652
                    myResult.SubAreaCode = 652

                Case 101D To 115.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 653
                    myResult.SubAreaCode = 653

                Case 116D To 134.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 655
                    myResult.SubAreaCode = 655

                Case 135D To 153.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 667
                    myResult.SubAreaCode = 667

                Case 154D To 160.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 668
                    myResult.SubAreaCode = 668

                ' Wraps across the antimeridian to area 634, exactly as the last case of N770To775
                ' does.
                Case Is >= 161D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 634
                    myResult.SubAreaCode = 634

            End Select

        Else
            ' Same derivation as the short branch: short times 10 and short times 100 plus 1.
            Select Case Lon
                ' These ranges repeat the short ones case for case. A boundary moved in the short
                ' Select must also be moved here, or the two settings of GLRegions will report
                ' different areas for the same longitude.
                Case -180D To -125.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6340
                    myResult.SubAreaCode = 63401

                Case -125D To -73.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6780
                    myResult.SubAreaCode = 67801

                Case -73D To -40.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6800
                    myResult.SubAreaCode = 68001

                Case -40D To -17.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6360
                    myResult.SubAreaCode = 63601

                Case -17D To 4.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6400
                    myResult.SubAreaCode = 64001

                Case 5D To 34.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6430
                    myResult.SubAreaCode = 64301

                Case 35D To 64.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6470
                    myResult.SubAreaCode = 64701

                Case 65D To 69.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6480
                    myResult.SubAreaCode = 64801

                Case 70D To 87.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6490
                    myResult.SubAreaCode = 64901

                Case 88D To 96.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6530
                    myResult.SubAreaCode = 65301

                Case 97D To 100.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6520
                    myResult.SubAreaCode = 65201

                Case 101D To 115.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6530
                    myResult.SubAreaCode = 65301

                Case 116D To 134.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6550
                    myResult.SubAreaCode = 65501

                ' Example: Lon = 140 lands here and returns 42, 6670, 66701.
                Case 135D To 153.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6670
                    myResult.SubAreaCode = 66701

                Case 154D To 160.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6680
                    myResult.SubAreaCode = 66801

                Case Is >= 161D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6340
                    myResult.SubAreaCode = 63401

            End Select

        End If

        ' A longitude that matches no case, such as -190, returns the RegionCodes without any
        ' field assigned by this function.
        Return myResult

    End Function

    ''' <summary>
    ''' Differs from the two bands above. The first boundary moves from -125 to -120, and areas 648,
    ''' 653, 655 and 668 do not occur. 647 runs to 69.99999, 649 to 92.99999, 652 covers 93 to
    ''' 109.99999, 654 covers 110 to 134.99999 and 667 runs to 160.99999.
    ''' </summary>
    Private Function N780To785(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Lon again is not floored here, unlike the bands in N785To790 onward, which call
        ' Math.Floor before the Select.
        Dim myResult As New RegionCodes

        If Not GLRegions Then
            Select Case Lon
                ' Longitudes from -125 to -120.00001 map to 634 here but to 678 in N770To775 and
                ' N775To780.
                Case -180D To -120.00001D
                    ' Example: Lon = -122 gives 40, 634, 634 here, whereas N775To780 gives 42 and
                    ' 678 for the same value.
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 634
                    myResult.SubAreaCode = 634

                Case -120D To -73.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 678
                    myResult.SubAreaCode = 678

                Case -73D To -40.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 680
                    myResult.SubAreaCode = 680

                Case -40D To -17.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 636
                    myResult.SubAreaCode = 636

                Case -17D To 4.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 640
                    myResult.SubAreaCode = 640

                Case 5D To 34.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 643
                    myResult.SubAreaCode = 643

                ' This single range takes in what was area 648 in the bands above. Lon = 67 gives
                ' 647 here but 648 in N770To775.
                Case 35D To 69.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 647
                    myResult.SubAreaCode = 647

                ' Example: Lon = 90 gives 649 here, where the two bands above give 653.
                Case 70D To 92.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 649
                    myResult.SubAreaCode = 649

                ' Example: Lon = 105 gives 652 here but 653 in the bands above. A longitude of
                ' exactly 93 starts this range.
                Case 93D To 109.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 652
                    myResult.SubAreaCode = 652

                ' Among the three bands in this file, area 654 occurs only in this one. Lon = 120
                ' gives 654 here but 655 in N770To775.
                Case 110D To 134.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 654
                    myResult.SubAreaCode = 654

                ' A single range covers both 135 to 153.99999 and 154 to 160.99999, which are
                ' separate areas in the bands above.
                Case 135D To 160.99999D
                    ' Example: Lon = 155 gives 42 and 667 here, while N775To780 returns 668 for
                    ' the same value.
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 667
                    myResult.SubAreaCode = 667


                Case Is >= 161D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 634
                    myResult.SubAreaCode = 634

            End Select
        Else
            ' Same derivation as the short branch; for example 654 gives 6540 and 65401.
            Select Case Lon
                ' As in the short branch, the first range ends at -120.00001. Lon = -122 gives 40,
                ' 6340, 63401.
                Case -180D To -120.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6340
                    myResult.SubAreaCode = 63401

                Case -120D To -73.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6780
                    myResult.SubAreaCode = 67801

                Case -73D To -40.00001D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6800
                    myResult.SubAreaCode = 68001

                Case -40D To -17.00001D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6360
                    myResult.SubAreaCode = 63601

                Case -17D To 4.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6400
                    myResult.SubAreaCode = 64001

                Case 5D To 34.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6430
                    myResult.SubAreaCode = 64301

                Case 35D To 69.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6470
                    myResult.SubAreaCode = 64701

                Case 70D To 92.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6490
                    myResult.SubAreaCode = 64901

                Case 93D To 109.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6520
                    myResult.SubAreaCode = 65201

                ' Example: Lon = 120 gives 6540 and 65401, matching area 654 in the short branch.
                Case 110D To 134.99999D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6540
                    myResult.SubAreaCode = 65401

                ' Covers both the 667 and 668 stretches of the other bands. Lon = 155 gives 6670
                ' and 66701 here, but 6680 and 66801 in N775To780.
                Case 135D To 160.99999D
                    myResult.SeismicRegion = 42
                    myResult.GeoAreaCode = 6670
                    myResult.SubAreaCode = 66701


                ' Like the short branch, this case has no upper bound, so any value of 161 or more
                ' returns 40, 6340, 63401.
                Case Is >= 161D
                    myResult.SeismicRegion = 40
                    myResult.GeoAreaCode = 6340
                    myResult.SubAreaCode = 63401

            End Select
        End If


        ' Reached on every path, including the no-match case.
        Return myResult

    End Function

#End Region

End Class
