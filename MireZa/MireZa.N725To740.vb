' Turns a longitude in degrees into a RegionCodes value holding a seismic region, a geographic
' area code and a sub-area code, using three lookup functions that each hold a fixed table of
' longitude bands. Each function creates a fresh RegionCodes, tests Lon against its bands from
' west to east, fills the three fields from the band that contains it and returns the result. The
' GLRegions flag switches every band to a longer code format: the area code becomes the short code
' times ten, and the sub-area code becomes the short code times one hundred plus one. The
' functions share no state, so they can be called in any order and repeated with the same result.
Partial Public Class MireZa
#Region "Rsrv Lon"

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, an area code and a sub-area code. Each band
    ''' starts at a whole degree and ends 0.00001 below the next band's start, so the bands never
    ''' overlap and the order of the cases does not change the result. GLRegions picks between three-digit
    ''' codes and the longer format, and both branches must keep the same band edges.
    ''' </summary>
    Private Function N725To730(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call, so no result is shared between calls; when no
        ' band matches, the fields keep whatever the RegionCodes constructor sets.
        Dim r As RegionCodes = New RegionCodes
        ' Lon is floored to five decimals so that every value lands in exactly one band.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' With the flag false, the short codes are used and GeoAreaCode always equals SubAreaCode.
        ' The two Select blocks must list the same edges, because a band changed in only one of
        ' them would make the flag change the region as well as the code format.
        If Not GLRegions Then
            Select Case Lon
                ' The To ranges include both ends, and each upper limit sits 0.00001 below the
                ' next lower limit. After the floor, -166.00001 stays in this band while -166
                ' moves on to area 675; -170.5 gives region 42 and area 669.
                Case -180 To -166.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 669
                    r.SubAreaCode = 669
                Case -166 To -127.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 675
                    r.SubAreaCode = 675
                Case -127 To -90.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                Case -90 To -74.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 682
                    r.SubAreaCode = 682
                Case -74 To -57.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 681
                    r.SubAreaCode = 681
                Case -57 To -40.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -40 To -20.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 636
                    r.SubAreaCode = 636
                ' This band ends just below zero, so 0 itself goes to area 642. A value such as
                ' -0.000001 floors to -0.00001 and stays here in area 639.
                Case -20 To -0.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 639
                    r.SubAreaCode = 639
                Case 0 To 19.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                Case 20 To 49.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 647
                    r.SubAreaCode = 647
                Case 50 To 58.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 648
                    r.SubAreaCode = 648
                Case 59 To 67.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 649
                    r.SubAreaCode = 649
                Case 68 To 84.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 650
                    r.SubAreaCode = 650
                ' This is the only band with seismic region 49; every other band in this table
                ' gives 40 or 42. For example, 100 gives region 49 and area 726.
                Case 85 To 129.99999
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                Case 130 To 138.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 655
                    r.SubAreaCode = 655
                Case 139 To 150.99999
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 670
                    r.SubAreaCode = 670
                ' The open-ended top band catches everything from 151 up, including values past
                ' 180 such as 200. It gives the same codes as the -180 band, so 151 to 180 and
                ' -180 to -166.00001 share area 669.
                Case Is >= 151
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 669
                    r.SubAreaCode = 669
                ' Only a longitude below -180 reaches this point. Nothing is assigned, and r is
                ' returned as New RegionCodes built it.
                Case Else

            End Select
        Else
            ' Same edges as the short branch, with each code moved to the longer format: area 669
            ' becomes GeoAreaCode 6690 and SubAreaCode 66901.
            Select Case Lon
                Case -180 To -166.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6690
                    r.SubAreaCode = 66901
                Case -166 To -127.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6750
                    r.SubAreaCode = 67501
                Case -127 To -90.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -90 To -74.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6820
                    r.SubAreaCode = 68201
                Case -74 To -57.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6810
                    r.SubAreaCode = 68101
                Case -57 To -40.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -40 To -20.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6360
                    r.SubAreaCode = 63601
                Case -20 To -0.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6390
                    r.SubAreaCode = 63901
                Case 0 To 19.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 20 To 49.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6470
                    r.SubAreaCode = 64701
                Case 50 To 58.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6480
                    r.SubAreaCode = 64801
                Case 59 To 67.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6490
                    r.SubAreaCode = 64901
                Case 68 To 84.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6500
                    r.SubAreaCode = 65001
                Case 85 To 129.99999
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                Case 130 To 138.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6550
                    r.SubAreaCode = 65501
                Case 139 To 150.99999
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6700
                    r.SubAreaCode = 67001
                ' As in the short branch, values from 151 upward, including those beyond 180,
                ' share the 6690 and 66901 codes of the -180 band.
                Case Is >= 151
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6690
                    r.SubAreaCode = 66901
                Case Else

            End Select
        End If


        ' r is returned on every path. For a longitude below -180 it comes back holding only the
        ' values New RegionCodes gave it.
        Return r
    End Function
    ''' <summary>
    ''' This has the same shape and GLRegions handling as N725To730, with different band edges. The -74
    ''' edge moves to -76, and one band from -20 to just under 10 (area 640) replaces the split at
    ''' 0. Region 49 now ends at 110, a new band from 110 to just under 130 takes area 653, and the
    ''' codes of the -180 band now start again at 145 instead of 151.
    ''' </summary>
    Private Function N730To735(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Unlike N725To730, Lon is not floored here, so each band edge is compared against the
        ' full Decimal value that was passed in.
        Dim r As RegionCodes = New RegionCodes
        If Not GLRegions Then
            ' Short-code branch; -100 gives region 42 and area 679, and -75 now falls in area 681
            ' because that band starts at -76.
            Select Case Lon
                Case -180 To -166.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 669
                    r.SubAreaCode = 669
                Case -166 To -127.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 675
                    r.SubAreaCode = 675
                Case -127 To -90.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                Case -90 To -76.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 682
                    r.SubAreaCode = 682
                Case -76 To -57.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 681
                    r.SubAreaCode = 681
                Case -57 To -40.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -40 To -20.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 636
                    r.SubAreaCode = 636
                ' One band replaces the split at 0 used by N725To730. Both -5 and 5 give region 40
                ' and area 640, and area 642 starts at 10.
                Case -20 To 9.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 640
                    r.SubAreaCode = 640
                Case 10 To 19.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                ' Edges differ from N725To730 here. The values 50 and 51 stay in area 647 instead
                ' of going to area 648, and 68 moves from area 650 to area 649.
                Case 20 To 51.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 647
                    r.SubAreaCode = 647
                Case 52 To 58.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 648
                    r.SubAreaCode = 648
                Case 59 To 68.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 649
                    r.SubAreaCode = 649
                Case 69 To 84.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 650
                    r.SubAreaCode = 650
                Case 85 To 109.99999
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                ' This band takes the 110 to 129.99999 range that region 49 covered in N725To730,
                ' so 120 now gives region 40 and area 653 instead of region 49 and area 726.
                Case 110 To 129.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 653
                    r.SubAreaCode = 653
                Case 130 To 134.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 655
                    r.SubAreaCode = 655
                ' The range from 135 to 144.99999 gives region 42 and area 668. In N725To730 the
                ' 135 to 138.99999 part was area 655 and 139 onward was area 670.
                Case 135 To 144.99999
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 668
                    r.SubAreaCode = 668
                Case Is >= 145
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 669
                    r.SubAreaCode = 669
                ' Reached for a longitude below -180. Because Lon is used without flooring, it is
                ' also reached for a value lying strictly between one band's upper limit and the
                ' next band's start, such as 9.999995. In both cases r keeps its constructor
                ' values.
                Case Else

            End Select
        Else
            ' Long-format branch with the same edges as above, where each code follows the
            ' times-ten and times-one-hundred-plus-one rule; for example, 653 becomes 6530 and
            ' 65301.
            Select Case Lon
                Case -180 To -166.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6690
                    r.SubAreaCode = 66901
                Case -166 To -127.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6750
                    r.SubAreaCode = 67501
                Case -127 To -90.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -90 To -76.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6820
                    r.SubAreaCode = 68201
                Case -76 To -57.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6810
                    r.SubAreaCode = 68101
                Case -57 To -40.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -40 To -20.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6360
                    r.SubAreaCode = 63601
                Case -20 To 9.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6400
                    r.SubAreaCode = 64001
                Case 10 To 19.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 20 To 51.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6470
                    r.SubAreaCode = 64701
                Case 52 To 58.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6480
                    r.SubAreaCode = 64801
                Case 59 To 68.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6490
                    r.SubAreaCode = 64901
                Case 69 To 84.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6500
                    r.SubAreaCode = 65001
                Case 85 To 109.99999
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                Case 110 To 129.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6530
                    r.SubAreaCode = 65301
                Case 130 To 134.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6550
                    r.SubAreaCode = 65501
                Case 135 To 144.99999
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6680
                    r.SubAreaCode = 66801
                Case Is >= 145
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6690
                    r.SubAreaCode = 66901
                ' Reached by the same inputs as the short branch's Case Else, and r is returned
                ' with its constructor values.
                Case Else

            End Select
        End If


        ' Returns r on every path, matched or not.
        Return r
    End Function
    ''' <summary>
    ''' Returns the same codes as N730To735 for every Lon and flag, because each band edge and each
    ''' code in both branches matches that function one for one. Lon is likewise used without
    ''' flooring. A change meant for one of these two functions has to be made in both if they are
    ''' to keep giving equal results.
    ''' </summary>
    Private Function N735To740(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim r As RegionCodes = New RegionCodes
        If Not GLRegions Then
            ' Worked values for this table: 100 gives region 49 and area 726, 115 gives region 40
            ' and area 653, and 150 gives region 42 and area 669.
            Select Case Lon
                Case -180 To -166.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 669
                    r.SubAreaCode = 669
                Case -166 To -127.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 675
                    r.SubAreaCode = 675
                Case -127 To -90.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 679
                    r.SubAreaCode = 679
                Case -90 To -76.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 682
                    r.SubAreaCode = 682
                Case -76 To -57.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 681
                    r.SubAreaCode = 681
                Case -57 To -40.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 680
                    r.SubAreaCode = 680
                Case -40 To -20.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 636
                    r.SubAreaCode = 636
                Case -20 To 9.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 640
                    r.SubAreaCode = 640
                Case 10 To 19.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 642
                    r.SubAreaCode = 642
                Case 20 To 51.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 647
                    r.SubAreaCode = 647
                Case 52 To 58.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 648
                    r.SubAreaCode = 648
                Case 59 To 68.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 649
                    r.SubAreaCode = 649
                Case 69 To 84.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 650
                    r.SubAreaCode = 650
                Case 85 To 109.99999
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 726
                    r.SubAreaCode = 726
                Case 110 To 129.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 653
                    r.SubAreaCode = 653
                Case 130 To 134.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 655
                    r.SubAreaCode = 655
                Case 135 To 144.99999
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 668
                    r.SubAreaCode = 668
                Case Is >= 145
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 669
                    r.SubAreaCode = 669
                ' Reached for a longitude below -180, or for an unfloored value that lies between
                ' two bands, and leaves r as the constructor built it.
                Case Else

            End Select
        Else
            ' Long-format branch; for example, -80 gives region 42, GeoAreaCode 6820 and
            ' SubAreaCode 68201.
            Select Case Lon
                Case -180 To -166.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6690
                    r.SubAreaCode = 66901
                Case -166 To -127.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6750
                    r.SubAreaCode = 67501
                Case -127 To -90.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6790
                    r.SubAreaCode = 67901
                Case -90 To -76.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6820
                    r.SubAreaCode = 68201
                Case -76 To -57.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6810
                    r.SubAreaCode = 68101
                Case -57 To -40.00001
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6800
                    r.SubAreaCode = 68001
                Case -40 To -20.00001
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6360
                    r.SubAreaCode = 63601
                Case -20 To 9.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6400
                    r.SubAreaCode = 64001
                Case 10 To 19.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6420
                    r.SubAreaCode = 64201
                Case 20 To 51.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6470
                    r.SubAreaCode = 64701
                Case 52 To 58.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6480
                    r.SubAreaCode = 64801
                Case 59 To 68.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6490
                    r.SubAreaCode = 64901
                Case 69 To 84.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6500
                    r.SubAreaCode = 65001
                Case 85 To 109.99999
                    r.SeismicRegion = 49
                    r.GeoAreaCode = 7260
                    r.SubAreaCode = 72601
                Case 110 To 129.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6530
                    r.SubAreaCode = 65301
                Case 130 To 134.99999
                    r.SeismicRegion = 40
                    r.GeoAreaCode = 6550
                    r.SubAreaCode = 65501
                Case 135 To 144.99999
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6680
                    r.SubAreaCode = 66801
                Case Is >= 145
                    r.SeismicRegion = 42
                    r.GeoAreaCode = 6690
                    r.SubAreaCode = 66901
                ' As in the short branch, nothing is assigned here.
                Case Else

            End Select
        End If


        ' Returns r whether or not a band matched.
        Return r
    End Function
#End Region
End Class
