' Turns one longitude into a seismic region, a geographic area code and a sub-area code by
' matching it against a fixed, ordered table of longitude ranges. The Select Case picks the range,
' and the Boolean then chooses between a standard pair of area codes and an extended pair derived
' from it. The function reads no fields and keeps no state, so calls need no particular order.
' Neighbouring ranges often reuse a code, and the table's two ends give identical results, so the
' mapping joins up across the 180th meridian. Option Strict Off lets the integer literals be
' assigned to the RegionCodes fields through implicit conversions, whatever types those fields are
' declared with.
Option Strict Off
Option Explicit On
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the region, geographic area and sub-area codes for one longitude in this latitude
    ''' band. When GLRegions is False the standard codes are returned, and when it is True the extended
    ''' codes are. SeismicRegion is the same either way. Each band below sets all three fields in
    ''' both branches.
    ''' </summary>
    Private Function S145To140(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' The result object is created before any range is tested. A longitude below -180 matches
        ' no case, so the function returns this object as constructed, with none of its three
        ' fields assigned here.
        Dim TempRSRV As New RegionCodes
        ' Cases are tested from top to bottom and the first match wins. Each "a To b" range
        ' includes both ends. The bounds are Decimal literals, so a bound such as -176.00001D is
        ' compared exactly with no binary rounding. Each range stops 0.00001 below the start of
        ' the next one, which keeps neighbouring ranges from overlapping.
        Select Case Lon
            ' Westernmost band. For example, Lon = -178.5 lands here and gives region 13 with area
            ' 181 and sub-area 181, or 1810 and 18101 when GLRegions is True. These are the same
            ' values as the open-ended last case, so both sides of the 180th meridian map alike.
            Case -180 To -176.00001D
                ' The branch rule used by every case in this function: the extended GeoAreaCode is
                ' the standard code times 10, and the extended SubAreaCode is the standard code
                ' times 100 plus 1. For example, 181 becomes 1810 and 18101. New or edited bands
                ' should follow the same rule so that both code sets stay in step.
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 13
                    TempRSRV.GeoAreaCode = 181
                    TempRSRV.SubAreaCode = 181
                Else
                    ' SeismicRegion gets the same value in both branches of every case. When a
                    ' band changes, both branches need the same edit, or the result would depend
                    ' on GLRegions in a way nowhere else in the table does.
                    TempRSRV.SeismicRegion = 13
                    TempRSRV.GeoAreaCode = 1810
                    TempRSRV.SubAreaCode = 18101
                End If
            ' Area 169 in this band and area 169 again from -168 onward sit on either side of area
            ' 170. A longitude such as -170 gets 170, while -174 and -166 both get 169.
            Case -176 To -173.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 12
                    TempRSRV.GeoAreaCode = 169
                    TempRSRV.SubAreaCode = 169
                Else
                    TempRSRV.SeismicRegion = 12
                    TempRSRV.GeoAreaCode = 1690
                    TempRSRV.SubAreaCode = 16901
                End If
            Case -173 To -168.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 12
                    TempRSRV.GeoAreaCode = 170
                    TempRSRV.SubAreaCode = 170
                Else
                    TempRSRV.SeismicRegion = 12
                    TempRSRV.GeoAreaCode = 1700
                    TempRSRV.SubAreaCode = 17001
                End If
            Case -168 To -165.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 12
                    TempRSRV.GeoAreaCode = 169
                    TempRSRV.SubAreaCode = 169
                Else
                    TempRSRV.SeismicRegion = 12
                    TempRSRV.GeoAreaCode = 1690
                    TempRSRV.SubAreaCode = 16901
                End If
            ' SeismicRegion changes from 12 to 39 at -165 and stays 39 for four bands in a row, up
            ' to -120.00001. Only the area codes tell those four bands apart.
            Case -165 To -157.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 626
                    TempRSRV.SubAreaCode = 626
                Else
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 6260
                    TempRSRV.SubAreaCode = 62601
                End If
            Case -157 To -149.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 628
                    TempRSRV.SubAreaCode = 628
                Else
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 6280
                    TempRSRV.SubAreaCode = 62801
                End If
            Case -149 To -133.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 631
                    TempRSRV.SubAreaCode = 631
                Else
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 6310
                    TempRSRV.SubAreaCode = 63101
                End If
            Case -133 To -120.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 632
                    TempRSRV.SubAreaCode = 632
                Else
                    TempRSRV.SeismicRegion = 39
                    TempRSRV.GeoAreaCode = 6320
                    TempRSRV.SubAreaCode = 63201
                End If
            ' The narrowest band here, exactly one degree wide. Lon = -119.5 gets region 44 and
            ' area 693, while -119 itself already falls into the next case and gets 694.
            Case -120 To -119.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 693
                    TempRSRV.SubAreaCode = 693
                Else
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 6930
                    TempRSRV.SubAreaCode = 69301
                End If
            Case -119 To -107.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 694
                    TempRSRV.SubAreaCode = 694
                Else
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 6940
                    TempRSRV.SubAreaCode = 69401
                End If


            ' A 15-degree band. Lon = -100 falls here and gets region 44 with area 698, or 6980
            ' and 69801 with GLRegions set.
            Case -107 To -92.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 698
                    TempRSRV.SubAreaCode = 698
                Else
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 6980
                    TempRSRV.SubAreaCode = 69801
                End If
            Case -92 To -81.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 699
                    TempRSRV.SubAreaCode = 699
                Else
                    TempRSRV.SeismicRegion = 44
                    TempRSRV.GeoAreaCode = 6990
                    TempRSRV.SubAreaCode = 69901
                End If

            ' SeismicRegion 8 covers five consecutive bands, from -81 up to -60.00001, with area
            ' codes 114, 115, 116, 118 and 120 in that order. No band in this function uses 117 or
            ' 119.
            Case -81 To -77.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 114
                    TempRSRV.SubAreaCode = 114
                Else
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 1140
                    TempRSRV.SubAreaCode = 11401
                End If
            Case -77 To -75.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 115
                    TempRSRV.SubAreaCode = 115
                Else
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 1150
                    TempRSRV.SubAreaCode = 11501
                End If
            Case -75 To -70.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 116
                    TempRSRV.SubAreaCode = 116
                Else
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 1160
                    TempRSRV.SubAreaCode = 11601
                End If
            Case -70 To -68.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 118
                    TempRSRV.SubAreaCode = 118
                Else
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 1180
                    TempRSRV.SubAreaCode = 11801
                End If
            Case -68 To -60.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 120
                    TempRSRV.SubAreaCode = 120
                Else
                    TempRSRV.SeismicRegion = 8
                    TempRSRV.GeoAreaCode = 1200
                    TempRSRV.SubAreaCode = 12001
                End If
            ' A single 22-degree band with region 35. It is the only case in this function that
            ' uses that region, and its area is 528.
            Case -60 To -38.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 35
                    TempRSRV.GeoAreaCode = 528
                    TempRSRV.SubAreaCode = 528
                Else
                    TempRSRV.SeismicRegion = 35
                    TempRSRV.GeoAreaCode = 5280
                    TempRSRV.SubAreaCode = 52801
                End If
            ' Area 409 appears here and again from -10 to 11.99999, on both sides of area 410. For
            ' example, -30 and 5 both give 409, and -15 gives 410. All three bands share region
            ' 32.
            Case -38 To -18.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 32
                    TempRSRV.GeoAreaCode = 409
                    TempRSRV.SubAreaCode = 409
                Else
                    TempRSRV.SeismicRegion = 32
                    TempRSRV.GeoAreaCode = 4090
                    TempRSRV.SubAreaCode = 40901
                End If
            Case -18 To -10.00001D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 32
                    TempRSRV.GeoAreaCode = 410
                    TempRSRV.SubAreaCode = 410
                Else
                    TempRSRV.SeismicRegion = 32
                    TempRSRV.GeoAreaCode = 4100
                    TempRSRV.SubAreaCode = 41001
                End If
            ' This band crosses zero longitude. Lon = 0 gives region 32 with area 409, or 4090 and
            ' 40901 when GLRegions is True.
            Case -10 To 11.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 32
                    TempRSRV.GeoAreaCode = 409
                    TempRSRV.SubAreaCode = 409
                Else
                    TempRSRV.SeismicRegion = 32
                    TempRSRV.GeoAreaCode = 4090
                    TempRSRV.SubAreaCode = 40901
                End If
            ' Worked example: Lon = 20 is at least 12 and at most 21.99999, so it lands here and
            ' gets region 37 with area 575. With GLRegions True it gets 5750 and 57501.
            Case 12 To 21.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 575
                    TempRSRV.SubAreaCode = 575
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5750
                    TempRSRV.SubAreaCode = 57501
                End If
            Case 22 To 31.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 576
                    TempRSRV.SubAreaCode = 576
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5760
                    TempRSRV.SubAreaCode = 57601
                End If
            ' Area 581 is used here and again from 36 to 40.99999, with area 577 between them. Lon
            ' = 33 and Lon = 38 both give 581, and Lon = 35 gives 577.
            Case 32 To 33.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 581
                    TempRSRV.SubAreaCode = 581
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5810
                    TempRSRV.SubAreaCode = 58101
                End If
            Case 34 To 35.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 577
                    TempRSRV.SubAreaCode = 577
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5770
                    TempRSRV.SubAreaCode = 57701
                End If
            Case 36 To 40.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 581
                    TempRSRV.SubAreaCode = 581
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5810
                    TempRSRV.SubAreaCode = 58101
                End If
            Case 41 To 45.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 582
                    TempRSRV.SubAreaCode = 582
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5820
                    TempRSRV.SubAreaCode = 58201
                End If
            Case 46 To 50.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 583
                    TempRSRV.SubAreaCode = 583
                Else
                    TempRSRV.SeismicRegion = 37
                    TempRSRV.GeoAreaCode = 5830
                    TempRSRV.SubAreaCode = 58301
                End If
            ' Area 425 appears here and again from 70 to 104.99999, on either side of area 429 (64
            ' to 69.99999). All three bands share region 33.
            Case 51 To 63.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 33
                    TempRSRV.GeoAreaCode = 425
                    TempRSRV.SubAreaCode = 425
                Else
                    TempRSRV.SeismicRegion = 33
                    TempRSRV.GeoAreaCode = 4250
                    TempRSRV.SubAreaCode = 42501
                End If
            Case 64 To 69.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 33
                    TempRSRV.GeoAreaCode = 429
                    TempRSRV.SubAreaCode = 429
                Else
                    TempRSRV.SeismicRegion = 33
                    TempRSRV.GeoAreaCode = 4290
                    TempRSRV.SubAreaCode = 42901
                End If
            ' The widest band in the table, 35 degrees. Lon = 90 gives region 33 with area 425,
            ' the same result as Lon = 55.
            Case 70 To 104.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 33
                    TempRSRV.GeoAreaCode = 425
                    TempRSRV.SubAreaCode = 425
                Else
                    TempRSRV.SeismicRegion = 33
                    TempRSRV.GeoAreaCode = 4250
                    TempRSRV.SubAreaCode = 42501
                End If
            ' Region 38 starts at 105 and covers six bands up to 155.99999. The area codes run
            ' 588, 590, 591, 593, 594 and 595, changing only between bands.
            Case 105 To 123.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 588
                    TempRSRV.SubAreaCode = 588
                Else
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 5880
                    TempRSRV.SubAreaCode = 58801
                End If
            Case 124 To 128.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 590
                    TempRSRV.SubAreaCode = 590
                Else
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 5900
                    TempRSRV.SubAreaCode = 59001
                End If
            Case 129 To 136.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 591
                    TempRSRV.SubAreaCode = 591
                Else
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 5910
                    TempRSRV.SubAreaCode = 59101
                End If
            Case 137 To 140.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 593
                    TempRSRV.SubAreaCode = 593
                Else
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 5930
                    TempRSRV.SubAreaCode = 59301
                End If
            Case 141 To 146.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 594
                    TempRSRV.SubAreaCode = 594
                Else
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 5940
                    TempRSRV.SubAreaCode = 59401
                End If
            Case 147 To 155.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 595
                    TempRSRV.SubAreaCode = 595
                Else
                    TempRSRV.SeismicRegion = 38
                    TempRSRV.GeoAreaCode = 5950
                    TempRSRV.SubAreaCode = 59501
                End If
            ' The only band with region 15. Lon = 160 gives area 195, or 1950 and 19501 in the
            ' extended set.
            Case 156 To 161.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 15
                    TempRSRV.GeoAreaCode = 195
                    TempRSRV.SubAreaCode = 195
                Else
                    TempRSRV.SeismicRegion = 15
                    TempRSRV.GeoAreaCode = 1950
                    TempRSRV.SubAreaCode = 19501
                End If
            ' Area 185 appears here and again from 170 to 172.99999, on both sides of area 186
            ' (165 to 169.99999). All three bands use region 14.
            Case 162 To 164.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 14
                    TempRSRV.GeoAreaCode = 185
                    TempRSRV.SubAreaCode = 185
                Else
                    TempRSRV.SeismicRegion = 14
                    TempRSRV.GeoAreaCode = 1850
                    TempRSRV.SubAreaCode = 18501
                End If
            Case 165 To 169.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 14
                    TempRSRV.GeoAreaCode = 186
                    TempRSRV.SubAreaCode = 186
                Else
                    TempRSRV.SeismicRegion = 14
                    TempRSRV.GeoAreaCode = 1860
                    TempRSRV.SubAreaCode = 18601
                End If
            Case 170 To 172.99999D
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 14
                    TempRSRV.GeoAreaCode = 185
                    TempRSRV.SubAreaCode = 185
                Else
                    TempRSRV.SeismicRegion = 14
                    TempRSRV.GeoAreaCode = 1850
                    TempRSRV.SubAreaCode = 18501
                End If
            ' The only open-ended case. Any Lon of 173 or more matches here, including values
            ' above 180, so Lon = 180 and Lon = 200 both give region 13 and area 181, the same as
            ' Lon = -180. This case must stay last, because an open "Is >= 173" test placed
            ' earlier would take values meant for later ranges.
            Case Is >= 173
                If Not GLRegions Then
                    TempRSRV.SeismicRegion = 13
                    TempRSRV.GeoAreaCode = 181
                    TempRSRV.SubAreaCode = 181
                Else
                    TempRSRV.SeismicRegion = 13
                    TempRSRV.GeoAreaCode = 1810
                    TempRSRV.SubAreaCode = 18101
                End If
        End Select
        ' Returns the filled object, or the untouched one when no case matched. The caller
        ' receives this instance directly, since the function keeps no copy of it.
        Return TempRSRV
    End Function
End Class
