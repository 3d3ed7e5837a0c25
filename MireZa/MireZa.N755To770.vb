' Maps a longitude in decimal degrees to a RegionCodes value holding a seismic region, a geo area
' code and a subarea code. Three lookup functions each split the range from -180 upward into bands
' with a Select Case. Each takes the same two arguments: GLRegions False selects three-digit
' codes, and True selects expanded codes in which the area code is the three-digit code times ten
' and the subarea code is that times ten plus one. The functions share no state, and only
' N755To760 first truncates the longitude to five decimal places. N760To765 and N765To770 hold
' identical band tables, while N755To760 differs in several boundaries and codes.
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Get the region codes for a longitude
    ''' </summary>
    ''' <param name="Lon">Longitude, +ve for east, -ve for west</param>
    ''' <param name="GLRegions">True if wells in region require GLR data</param>
    ''' <returns>Seismic region, area code and subarea code</returns>
    Private Function N755To760(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Fields are set only inside a matching Case. A longitude below -180 matches nothing, so
        ' the caller gets retval exactly as New RegionCodes left it.
        Dim retval As RegionCodes = New RegionCodes

        ' Digits past the fifth decimal place are dropped toward the west, so a value just below a
        ' band start stays in the band below it.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' Both branches use the same boundaries and seismic regions, so GLRegions changes only the
        ' form of the two area codes, never which band a longitude falls in.
        If GLRegions = False Then
            Select Case Lon
                ' The D suffix keeps the bounds as Decimal, the same type as Lon, so each bound is
                ' compared exactly as written. When GLRegions is False, GeoAreaCode and SubAreaCode are
                ' always equal.
                Case -180 To -166.00001D
                    ' Values from -180 to just west of -166 share code 669 with the last band,
                    ' which takes everything from 155 east, so 669 covers both ends of the
                    ' longitude range.
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 669
                    retval.SubAreaCode = 669
                ' Example of the flooring step: -125.000004 times 100000 is -12500000.4, which
                ' floors to -12500001, so Lon becomes -125.00001 and lands in this band with code
                ' 675 rather than in the 678 band.
                Case -166 To -125.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 675
                    retval.SubAreaCode = 675
                Case -125 To -79.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 678
                    retval.SubAreaCode = 678
                Case -79 To -60.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 681
                    retval.SubAreaCode = 681
                Case -60 To -40.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 680
                    retval.SubAreaCode = 680
                ' Going east, -40 is where the seismic region switches from 42 to 40; it switches
                ' back to 42 at 135.
                Case -40 To -17.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 636
                    retval.SubAreaCode = 636
                ' Example on the east side: 9.999995 times 100000 is 999999.5, which floors to
                ' 999999, so Lon becomes 9.99999 and stays in this band with code 640 rather than
                ' moving up to 643.
                Case -17 To 9.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 640
                    retval.SubAreaCode = 640
                Case 10 To 24.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 643
                    retval.SubAreaCode = 643
                Case 25 To 53.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 647
                    retval.SubAreaCode = 647
                Case 54 To 66.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 648
                    retval.SubAreaCode = 648
                Case 67 To 80.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 649
                    retval.SubAreaCode = 649
                ' This four-degree band is the only one giving code 650; in N760To765 and
                ' N765To770 these longitudes fall inside the 649 band instead.
                Case 81 To 84.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 650
                    retval.SubAreaCode = 650
                Case 85 To 115.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 653
                    retval.SubAreaCode = 653
                Case 116 To 134.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 655
                    retval.SubAreaCode = 655
                Case 135 To 154.99999D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 668
                    retval.SubAreaCode = 668
                ' Is >= 155 has no upper limit, so a longitude above 180 still lands here and gets
                ' 669.
                Case Is >= 155
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 669
                    retval.SubAreaCode = 669
            End Select
        Else
            ' Expanded codes follow one pattern in every case: GeoAreaCode is the three-digit code
            ' times ten and SubAreaCode is GeoAreaCode times ten plus one, so 669 gives 6690 and
            ' 66901.
            Select Case Lon
                Case -180 To -166.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6690
                    retval.SubAreaCode = 66901
                Case -166 To -125.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6750
                    retval.SubAreaCode = 67501
                Case -125 To -79.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6780
                    retval.SubAreaCode = 67801
                Case -79 To -60.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6810
                    retval.SubAreaCode = 68101
                Case -60 To -40.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6800
                    retval.SubAreaCode = 68001
                Case -40 To -17.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6360
                    retval.SubAreaCode = 63601
                Case -17 To 9.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6400
                    retval.SubAreaCode = 64001
                Case 10 To 24.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6430
                    retval.SubAreaCode = 64301
                Case 25 To 53.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6470
                    retval.SubAreaCode = 64701
                Case 54 To 66.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6480
                    retval.SubAreaCode = 64801
                Case 67 To 80.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6490
                    retval.SubAreaCode = 64901
                Case 81 To 84.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6500
                    retval.SubAreaCode = 65001
                Case 85 To 115.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6530
                    retval.SubAreaCode = 65301
                Case 116 To 134.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6550
                    retval.SubAreaCode = 65501
                Case 135 To 154.99999D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6680
                    retval.SubAreaCode = 66801
                ' As in the other branch, this open-ended band repeats the first band's codes,
                ' 6690 and 66901.
                Case Is >= 155
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6690
                    retval.SubAreaCode = 66901
            End Select
        End If

        ' Each call builds its own RegionCodes, so no result is shared between calls.
        Return retval
    End Function


    ''' <summary>
    ''' Same contract as N755To760: GLRegions False gives the three-digit codes, GLRegions True gives the
    ''' expanded codes, and SeismicRegion does not depend on GLRegions. Compared with N755To760, the
    ''' boundaries move to -78, -71, 5, 58, 70, 88 and 161, and there is no band for code 650.
    ''' </summary>
    Private Function N760To765(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Unlike N755To760, Lon is not floored here and is compared with all its digits, so a
        ' value such as -125.000005, which lies between -125.00001 and -125, matches no Case and
        ' comes back as New RegionCodes left it.
        Dim retval As RegionCodes = New RegionCodes

        ' The bands in this branch and the GLRegions branch must stay in step; moving a boundary in one
        ' without the other gives different regions for the same longitude.
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -166.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 669
                    retval.SubAreaCode = 669
                Case -166 To -125.00001D
                    ' This band gives seismic region 40 and code 634, where N755To760 gives region
                    ' 42 and code 675 for the same longitudes, so the seismic region also changes
                    ' between the functions.
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 634
                    retval.SubAreaCode = 634
                Case -125 To -78.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 678
                    retval.SubAreaCode = 678
                Case -78 To -71.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 681
                    retval.SubAreaCode = 681
                ' Example of the moved boundary: -75 gets 681 here just as in N755To760, but -65
                ' now gets 680 instead of 681.
                Case -71 To -40.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 680
                    retval.SubAreaCode = 680
                Case -40 To -17.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 636
                    retval.SubAreaCode = 636
                Case -17 To 4.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 640
                    retval.SubAreaCode = 640
                ' Example: longitude 7 gets 643 here because this band now starts at 5, while
                ' N755To760 gives it 640.
                Case 5 To 24.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 643
                    retval.SubAreaCode = 643
                Case 25 To 57.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 647
                    retval.SubAreaCode = 647
                Case 58 To 69.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 648
                    retval.SubAreaCode = 648
                Case 70 To 87.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 649
                    retval.SubAreaCode = 649
                Case 88 To 115.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 653
                    retval.SubAreaCode = 653
                Case 116 To 134.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 655
                    retval.SubAreaCode = 655
                Case 135 To 160.99999D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 668
                    retval.SubAreaCode = 668
                ' Starting this band at 161 leaves 155 to 160.99999 in the 668 band, so 158 gets
                ' 668 here but 669 in N755To760.
                Case Is >= 161
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 669
                    retval.SubAreaCode = 669
            End Select
        Else ' GLRegions data is required
            ' Same bands as the branch above, with each code in the expanded form; the 634 band
            ' becomes 6340 and 63401.
            Select Case Lon
                Case -180 To -166.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6690
                    retval.SubAreaCode = 66901
                Case -166 To -125.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6340
                    retval.SubAreaCode = 63401
                Case -125 To -78.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6780
                    retval.SubAreaCode = 67801
                Case -78 To -71.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6810
                    retval.SubAreaCode = 68101
                Case -71 To -40.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6800
                    retval.SubAreaCode = 68001
                Case -40 To -17.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6360
                    retval.SubAreaCode = 63601
                Case -17 To 4.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6400
                    retval.SubAreaCode = 64001
                Case 5 To 24.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6430
                    retval.SubAreaCode = 64301
                Case 25 To 57.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6470
                    retval.SubAreaCode = 64701
                Case 58 To 69.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6480
                    retval.SubAreaCode = 64801
                Case 70 To 87.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6490
                    retval.SubAreaCode = 64901
                Case 88 To 115.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6530
                    retval.SubAreaCode = 65301
                Case 116 To 134.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6550
                    retval.SubAreaCode = 65501
                Case 135 To 160.99999D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6680
                    retval.SubAreaCode = 66801
                Case Is >= 161
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6690
                    retval.SubAreaCode = 66901
            End Select
        End If

        ' A longitude that matched no Case reaches here with retval unchanged, and nothing else
        ' signals the miss to the caller.
        Return retval
    End Function

    ''' <summary>
    ''' Gives the same result as N760To765 for every longitude and GLRegions value, since each
    ''' boundary and every code in both branches match case by case. It takes Lon as given, with no
    ''' flooring step, and returns a new RegionCodes.
    ''' </summary>
    Private Function N765To770(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' The result depends only on Lon and GLRegions; no field of the class is read or written,
        ' so calls may come in any order.
        Dim retval As RegionCodes = New RegionCodes

        ' A change to a band here does not reach N760To765, which holds its own copy of this
        ' table, so the two give equal results only if both are edited alike.
        If GLRegions = False Then
            Select Case Lon
                Case -180 To -166.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 669
                    retval.SubAreaCode = 669
                Case -166 To -125.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 634
                    retval.SubAreaCode = 634
                Case -125 To -78.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 678
                    retval.SubAreaCode = 678
                Case -78 To -71.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 681
                    retval.SubAreaCode = 681
                Case -71 To -40.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 680
                    retval.SubAreaCode = 680
                Case -40 To -17.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 636
                    retval.SubAreaCode = 636
                Case -17 To 4.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 640
                    retval.SubAreaCode = 640
                Case 5 To 24.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 643
                    retval.SubAreaCode = 643
                Case 25 To 57.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 647
                    retval.SubAreaCode = 647
                Case 58 To 69.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 648
                    retval.SubAreaCode = 648
                Case 70 To 87.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 649
                    retval.SubAreaCode = 649
                Case 88 To 115.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 653
                    retval.SubAreaCode = 653
                Case 116 To 134.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 655
                    retval.SubAreaCode = 655
                Case 135 To 160.99999D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 668
                    retval.SubAreaCode = 668
                ' Any value at or above 161, including values above 180, ends here with 669, the
                ' same code as the first band.
                Case Is >= 161
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 669
                    retval.SubAreaCode = 669
            End Select
        Else
            ' Band for band the same as the GLRegions branch of N760To765, so the expanded codes
            ' for a longitude agree between the two functions.
            Select Case Lon
                Case -180 To -166.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6690
                    retval.SubAreaCode = 66901
                Case -166 To -125.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6340
                    retval.SubAreaCode = 63401
                Case -125 To -78.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6780
                    retval.SubAreaCode = 67801
                Case -78 To -71.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6810
                    retval.SubAreaCode = 68101
                Case -71 To -40.00001D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6800
                    retval.SubAreaCode = 68001
                Case -40 To -17.00001D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6360
                    retval.SubAreaCode = 63601
                Case -17 To 4.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6400
                    retval.SubAreaCode = 64001
                Case 5 To 24.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6430
                    retval.SubAreaCode = 64301
                Case 25 To 57.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6470
                    retval.SubAreaCode = 64701
                Case 58 To 69.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6480
                    retval.SubAreaCode = 64801
                Case 70 To 87.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6490
                    retval.SubAreaCode = 64901
                Case 88 To 115.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6530
                    retval.SubAreaCode = 65301
                Case 116 To 134.99999D
                    retval.SeismicRegion = 40
                    retval.GeoAreaCode = 6550
                    retval.SubAreaCode = 65501
                Case 135 To 160.99999D
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6680
                    retval.SubAreaCode = 66801
                Case Is >= 161
                    retval.SeismicRegion = 42
                    retval.GeoAreaCode = 6690
                    retval.SubAreaCode = 66901
            End Select
        End If

        ' As in the other two functions, retval is returned whether or not a Case matched.
        Return retval
    End Function

End Class
