' Maps a longitude to a RegionCodes value holding a seismic region number, a geographic area code
' and a sub-area code, through three private functions that each hold a fixed table of longitude
' ranges. Each function builds a fresh RegionCodes, uses the GLRegions flag to pick the plain or
' the extended code set, fills the three fields from the first matching range and returns the
' result. The extended set keeps each range's seismic region and lengthens its area codes. The
' functions share no state, so they can be called in any order.
Imports EzUtilities
Imports EGLLookupData

Partial Public Class MireZa

#Region "Private Functions"

    ''' <summary>
    ''' Returns region and area codes for a longitude in this band. The GLRegions flag picks the plain or
    ''' the extended codes. Both branches must keep the same boundaries, in the same order.
    ''' </summary>
    Private Function S620To615(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is made on each call, so no result is shared between calls; any field
        ' that no Case sets keeps whatever the RegionCodes constructor gives it.
        Dim rsrv As New RegionCodes

        ' False selects the plain code set, in which the area and sub-area codes are always equal;
        ' True goes to the Else branch and its extended set.
        If GLRegions = False Then

            ' Select Case runs only the first Case whose range holds Lon. Integer bounds and the
            ' D-suffixed literals are compared as Decimal, so an upper bound such as -148.00001 is
            ' exact and -148 itself falls to the next Case.
            Select Case Lon
                ' A longitude below -180 matches no Case. The RegionCodes is then returned as
                ' constructed, with none of its fields assigned here.
                Case -180 To -148.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 691 : rsrv.SubAreaCode = 691
                ' Worked example: a Lon of -100 is at least -148 and at most -73.00001, so it gets
                ' region 43, area 692 and sub-area 692.
                Case -148 To -73.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 692 : rsrv.SubAreaCode = 692
                Case -73 To -61.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 149 : rsrv.SubAreaCode = 149
                Case -62 To -52.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 154 : rsrv.SubAreaCode = 154
                Case -52 To -31.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 150 : rsrv.SubAreaCode = 150
                Case -31 To -22.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 153 : rsrv.SubAreaCode = 153
                Case -22 To -15.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 732 : rsrv.SubAreaCode = 732
                Case -15 To -5.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 156 : rsrv.SubAreaCode = 156
                ' Region 32 covers only this one range, from -5 up to 19.99999.
                Case -5 To 19.99999D : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 414 : rsrv.SubAreaCode = 414
                ' Area 425 appears twice, here and for 86 to 113.99999, with area 436 between
                ' them: a Lon of 80 gives 436, while 100 gives 425 again.
                Case 20 To 70.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 425 : rsrv.SubAreaCode = 425
                Case 71 To 85.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 436 : rsrv.SubAreaCode = 436
                Case 86 To 113.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 425 : rsrv.SubAreaCode = 425
                Case 114 To 147.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 437 : rsrv.SubAreaCode = 437
                ' Is >= 148 has no upper limit, so any value from 148 up, including one above 180,
                ' gets region 45 and area 702.
                Case Is >= 148 : rsrv.SeismicRegion = 45 : rsrv.GeoAreaCode = 702 : rsrv.SubAreaCode = 702

            End Select


        Else

            ' Same boundaries, order and seismic regions as the plain branch. Only the codes
            ' change: each area code is the plain one times 10, and each sub-area code is the
            ' plain one times 100 plus 1. For example, 425 gives 4250 and 42501.
            Select Case Lon
                Case -180 To -148.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6910 : rsrv.SubAreaCode = 69101
                Case -148 To -73.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6920 : rsrv.SubAreaCode = 69201
                Case -73 To -61.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1490 : rsrv.SubAreaCode = 14901
                Case -62 To -52.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1540 : rsrv.SubAreaCode = 15401
                Case -52 To -31.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1500 : rsrv.SubAreaCode = 15001
                Case -31 To -22.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1530 : rsrv.SubAreaCode = 15301
                Case -22 To -15.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 7320 : rsrv.SubAreaCode = 73201
                Case -15 To -5.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1560 : rsrv.SubAreaCode = 15601
                Case -5 To 19.99999D : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 4140 : rsrv.SubAreaCode = 41401
                Case 20 To 70.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4250 : rsrv.SubAreaCode = 42501
                Case 71 To 85.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4360 : rsrv.SubAreaCode = 43601
                Case 86 To 113.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4250 : rsrv.SubAreaCode = 42501
                Case 114 To 147.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4370 : rsrv.SubAreaCode = 43701
                Case Is >= 148 : rsrv.SeismicRegion = 45 : rsrv.GeoAreaCode = 7020 : rsrv.SubAreaCode = 70201

            End Select


        End If

        ' Every caller gets a new RegionCodes, even when no Case matched.
        Return rsrv

    End Function

    ''' <summary>
    ''' Holds the same ranges and codes as S620To615, Case for Case in both branches, but as a
    ''' separate copy, so editing one table leaves the other unchanged.
    ''' </summary>
    Private Function S615To610(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim rsrv As New RegionCodes

        If GLRegions = False Then
            Select Case Lon
                Case -180 To -148.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 691 : rsrv.SubAreaCode = 691
                Case -148 To -73.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 692 : rsrv.SubAreaCode = 692
                Case -73 To -61.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 149 : rsrv.SubAreaCode = 149
                Case -62 To -52.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 154 : rsrv.SubAreaCode = 154
                Case -52 To -31.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 150 : rsrv.SubAreaCode = 150
                Case -31 To -22.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 153 : rsrv.SubAreaCode = 153
                Case -22 To -15.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 732 : rsrv.SubAreaCode = 732
                Case -15 To -5.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 156 : rsrv.SubAreaCode = 156
                Case -5 To 19.99999D : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 414 : rsrv.SubAreaCode = 414
                Case 20 To 70.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 425 : rsrv.SubAreaCode = 425
                Case 71 To 85.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 436 : rsrv.SubAreaCode = 436
                Case 86 To 113.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 425 : rsrv.SubAreaCode = 425
                Case 114 To 147.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 437 : rsrv.SubAreaCode = 437
                ' From 148 up, with no upper limit, the result is region 45 and area 702, or 7020
                ' and 70201 in the extended branch.
                Case Is >= 148 : rsrv.SeismicRegion = 45 : rsrv.GeoAreaCode = 702 : rsrv.SubAreaCode = 702
            End Select
        Else
            Select Case Lon
                Case -180 To -148.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6910 : rsrv.SubAreaCode = 69101
                Case -148 To -73.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6920 : rsrv.SubAreaCode = 69201
                Case -73 To -61.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1490 : rsrv.SubAreaCode = 14901
                Case -62 To -52.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1540 : rsrv.SubAreaCode = 15401
                Case -52 To -31.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1500 : rsrv.SubAreaCode = 15001
                Case -31 To -22.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1530 : rsrv.SubAreaCode = 15301
                Case -22 To -15.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 7320 : rsrv.SubAreaCode = 73201
                Case -15 To -5.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1560 : rsrv.SubAreaCode = 15601
                Case -5 To 19.99999D : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 4140 : rsrv.SubAreaCode = 41401
                Case 20 To 70.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4250 : rsrv.SubAreaCode = 42501
                Case 71 To 85.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4360 : rsrv.SubAreaCode = 43601
                Case 86 To 113.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4250 : rsrv.SubAreaCode = 42501
                Case 114 To 147.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4370 : rsrv.SubAreaCode = 43701
                Case Is >= 148 : rsrv.SeismicRegion = 45 : rsrv.GeoAreaCode = 7020 : rsrv.SubAreaCode = 70201
            End Select

        End If

        ' Returned whether or not a Case matched; below -180 no field is set here.
        Return rsrv

    End Function

    ''' <summary>
    ''' Same shape as the other two functions but with a finer table. The span from -180 to
    ''' -148.00001 splits at -170 into areas 690 and 691, area 149 ends at -59.00001 instead of
    ''' -61.00001, and the range from 114 up splits into areas 437, 701, 167 and 168.
    ''' </summary>
    Private Function S610To605(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim rsrv As New RegionCodes

        If GLRegions = False Then

            Select Case Lon
                ' Below -180 no Case matches, and the RegionCodes comes back with no field set here.
                Case -180 To -170.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 690 : rsrv.SubAreaCode = 690
                ' Longitudes from -170 through -148.00001 keep area 691 as in the other two
                ' tables; only -180 to -170.00001 gets the separate area 690.
                Case -170 To -148.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 691 : rsrv.SubAreaCode = 691
                Case -148 To -73.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 692 : rsrv.SubAreaCode = 692
                ' Here area 149 runs up to -59.00001 and 154 starts at -59, so a Lon of -60 gives
                ' 149 in this table but 154 in S620To615 and S615To610.
                Case -73 To -59.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 149 : rsrv.SubAreaCode = 149
                Case -59 To -52.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 154 : rsrv.SubAreaCode = 154
                Case -52 To -31.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 150 : rsrv.SubAreaCode = 150
                Case -31 To -22.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 153 : rsrv.SubAreaCode = 153
                Case -22 To -15.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 732 : rsrv.SubAreaCode = 732
                Case -15 To -5.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 156 : rsrv.SubAreaCode = 156
                Case -5 To 19.99999D : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 414 : rsrv.SubAreaCode = 414
                Case 20 To 70.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 425 : rsrv.SubAreaCode = 425
                Case 71 To 85.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 436 : rsrv.SubAreaCode = 436
                Case 86 To 113.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 425 : rsrv.SubAreaCode = 425
                Case 114 To 134.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 437 : rsrv.SubAreaCode = 437
                ' Region 45 spans only 135 to 154.99999 here, with area 701, instead of running
                ' open-ended from 148. A Lon of 150 therefore gives area 701 here but 702 in
                ' S620To615.
                Case 135 To 154.99999D : rsrv.SeismicRegion = 45 : rsrv.GeoAreaCode = 701 : rsrv.SubAreaCode = 701
                ' From 155 the region becomes 11, split at 164 into area 167 below and area 168
                ' from 164 up with no upper limit, so 170 gives region 11 and area 168.
                Case 155 To 163.99999D : rsrv.SeismicRegion = 11 : rsrv.GeoAreaCode = 167 : rsrv.SubAreaCode = 167
                Case Is >= 164 : rsrv.SeismicRegion = 11 : rsrv.GeoAreaCode = 168 : rsrv.SubAreaCode = 168

            End Select

        Else

            ' The extended codes follow the same pattern as in S620To615: 701 becomes 7010 and
            ' 70101, and 167 becomes 1670 and 16701.
            Select Case Lon
                Case -180 To -170.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6900 : rsrv.SubAreaCode = 69001
                Case -170 To -148.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6910 : rsrv.SubAreaCode = 69101
                Case -148 To -73.00001D : rsrv.SeismicRegion = 43 : rsrv.GeoAreaCode = 6920 : rsrv.SubAreaCode = 69201
                Case -73 To -59.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1490 : rsrv.SubAreaCode = 14901
                Case -59 To -52.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1540 : rsrv.SubAreaCode = 15401
                Case -52 To -31.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1500 : rsrv.SubAreaCode = 15001
                Case -31 To -22.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1530 : rsrv.SubAreaCode = 15301
                Case -22 To -15.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 7320 : rsrv.SubAreaCode = 73201
                Case -15 To -5.00001D : rsrv.SeismicRegion = 10 : rsrv.GeoAreaCode = 1560 : rsrv.SubAreaCode = 15601
                Case -5 To 19.99999D : rsrv.SeismicRegion = 32 : rsrv.GeoAreaCode = 4140 : rsrv.SubAreaCode = 41401
                Case 20 To 70.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4250 : rsrv.SubAreaCode = 42501
                Case 71 To 85.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4360 : rsrv.SubAreaCode = 43601
                Case 86 To 113.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4250 : rsrv.SubAreaCode = 42501
                Case 114 To 134.99999D : rsrv.SeismicRegion = 33 : rsrv.GeoAreaCode = 4370 : rsrv.SubAreaCode = 43701
                Case 135 To 154.99999D : rsrv.SeismicRegion = 45 : rsrv.GeoAreaCode = 7010 : rsrv.SubAreaCode = 70101
                Case 155 To 163.99999D : rsrv.SeismicRegion = 11 : rsrv.GeoAreaCode = 1670 : rsrv.SubAreaCode = 16701
                Case Is >= 164 : rsrv.SeismicRegion = 11 : rsrv.GeoAreaCode = 1680 : rsrv.SubAreaCode = 16801

            End Select


        End If

        ' Returned as is when Lon is below -180, since then no Case above sets its fields.
        Return rsrv

    End Function

#End Region


End Class
