' Maps a Decimal longitude to a new RegionCodes object holding a SeismicRegion, a GeoAreaCode and
' a SubAreaCode, using four private functions of the MireZa partial class that each run a fixed
' table of longitude bands. The GLRegions flag picks between two parallel tables with the same
' bands and seismic regions. When it is False, both area codes are the same three-digit value;
' when it is True, GeoAreaCode is that value times ten and SubAreaCode is that value times one
' hundred plus one (691 becomes 6910 and 69101). S640To635 and S635To630 use identical tables, as
' do S630To625 and S625To620, and the two pairs differ only between -65 and -5. None of the
' functions reads or writes shared state, so they can be called in any order and any number of
' times.
Imports System.IO


Imports Microsoft


Partial Public Class MireZa


#Region "Functions - Compensation - Reverse Distribution"


    ''' <summary>
    '''  This function returns the REVERSE distribution table path and ID for a state longitude/latitude, and segmentation area code
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    ''' <param name="GLRegions">Lat/Long/Region Addressing Present (True = Yes and decimal lat/lon fields are populated, False = No and only 3-byte, 4-byte, 5-byte, and 7-byte Area Codes are in the Subscriber Address)</param>
    ''' <returns>Reverse Distribution Table Path(s)</returns>
    Private Function S640To635(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new RegionCodes is built on every call, so callers never share one result, and fields no Case
        ' sets stay as constructed.
        Dim _RSRV As New RegionCodes
        If GLRegions = False Then
            ' Case ranges include both ends and are tested top to bottom, so the first match wins.
            ' Each upper bound stops 0.00001 below the next lower bound. A longitude inside that
            ' sliver, such as -149.000005, matches no Case, and with no Case Else the returned
            ' object keeps only what New RegionCodes gave it. Any value below -180 gets the same result.
            Select Case Lon
                ' Example: Lon = -170 lands here and gives 43/691/691. The last value that matches
                ' is -149.00001, while -149 itself goes to the next band because each lower bound
                ' is inclusive.
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 691
                    _RSRV.SubAreaCode = 691
                ' Example: Lon = -100 gives 43/692/692, and Lon = -65.00001 is the highest value
                ' still in this band.
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 692
                    _RSRV.SubAreaCode = 692
                ' This narrow band exists only in the S640To635 and S635To630 tables. For example,
                ' Lon = -62 gives 10/154/154.
                Case -65D To -60.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 154
                    _RSRV.SubAreaCode = 154
                ' This is the only band in any of the four functions that yields 155. Lon = -57
                ' gives 10/155/155 here, but the S630To625 and S625To620 tables give the same
                ' longitude 154.
                Case -60D To -54.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 155
                    _RSRV.SubAreaCode = 155
                Case -54D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 156
                    _RSRV.SubAreaCode = 156
                ' Zero falls in this band, so Lon = 0 gives 32/414/414.
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 414
                    _RSRV.SubAreaCode = 414
                ' Code 425 is set by two separate bands, this one and 86 to 113.99999, with the
                ' 436 band between them. Lon = 50 and Lon = 100 both return 33/425/425, so the
                ' result alone does not tell those two bands apart.
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 436
                    _RSRV.SubAreaCode = 436
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 437
                    _RSRV.SubAreaCode = 437
                ' This band has no upper limit, so any longitude at or above 148, including values
                ' past 180 such as 200, gets 45/702/702.
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 702
                    _RSRV.SubAreaCode = 702
            End Select
        Else
            ' These are the same bands as the False branch with wider codes. For example, Lon =
            ' -62 yields 10/1540/15401 here versus 10/154/154 above, so the two branches must be
            ' edited together to stay in step.
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6910
                    _RSRV.SubAreaCode = 69101
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6920
                    _RSRV.SubAreaCode = 69201
                Case -65D To -60.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1540
                    _RSRV.SubAreaCode = 15401
                Case -60D To -54.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1550
                    _RSRV.SubAreaCode = 15501
                Case -54D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1560
                    _RSRV.SubAreaCode = 15601
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 4140
                    _RSRV.SubAreaCode = 41401
                ' Like the short table, the long-form 4250/42501 pair repeats for 86 to 113.99999,
                ' so Lon = 50 and Lon = 100 again return identical codes.
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4360
                    _RSRV.SubAreaCode = 43601
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4370
                    _RSRV.SubAreaCode = 43701
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 7020
                    _RSRV.SubAreaCode = 70201
            End Select
        End If

        ' No exception or flag marks a longitude that matched no Case. A caller can only detect
        ' that case by comparing the fields against what New RegionCodes sets.
        Return _RSRV

    End Function

    ''' <summary>
    '''  This function returns the REVERSE distribution table path and ID for a state longitude/latitude, and segmentation area code
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    ''' <param name="GLRegions">Lat/Long/Region Addressing Present (True = Yes and decimal lat/lon fields are populated, False = No and only 3-byte, 4-byte, 5-byte, and 7-byte Area Codes are in the Subscriber Address)</param>
    ''' <returns>Reverse Distribution Table Path(s)</returns>
    Private Function S635To630(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' The bands and codes below match S640To635 case for case in both branches, but they are a
        ' separate copy. A change to one table does not reach the other, so Lon = -57 gives
        ' 10/155/155 here just as it does there.
        Dim _RSRV As New RegionCodes
        If GLRegions = False Then
            ' The same boundaries apply as in S640To635. Values below -180 and values inside the
            ' 0.00001-wide gaps between bands, such as 70.999995, leave the returned object
            ' unassigned.
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 691
                    _RSRV.SubAreaCode = 691
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 692
                    _RSRV.SubAreaCode = 692
                Case -65D To -60.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 154
                    _RSRV.SubAreaCode = 154
                Case -60D To -54.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 155
                    _RSRV.SubAreaCode = 155
                Case -54D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 156
                    _RSRV.SubAreaCode = 156
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 414
                    _RSRV.SubAreaCode = 414
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 436
                    _RSRV.SubAreaCode = 436
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 437
                    _RSRV.SubAreaCode = 437
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 702
                    _RSRV.SubAreaCode = 702
            End Select
        Else
            ' Long-form example: Lon = 120 falls in 114 to 147.99999 and returns 33/4370/43701.
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6910
                    _RSRV.SubAreaCode = 69101
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6920
                    _RSRV.SubAreaCode = 69201
                Case -65D To -60.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1540
                    _RSRV.SubAreaCode = 15401
                Case -60D To -54.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1550
                    _RSRV.SubAreaCode = 15501
                Case -54D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1560
                    _RSRV.SubAreaCode = 15601
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 4140
                    _RSRV.SubAreaCode = 41401
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4360
                    _RSRV.SubAreaCode = 43601
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4370
                    _RSRV.SubAreaCode = 43701
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 7020
                    _RSRV.SubAreaCode = 70201
            End Select
        End If

        Return _RSRV

    End Function

    ''' <summary>
    '''  This function returns the REVERSE distribution table path and ID for a state longitude/latitude, and segmentation area code
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    ''' <param name="GLRegions">Lat/Long/Region Addressing Present (True = Yes and decimal lat/lon fields are populated, False = No and only 3-byte, 4-byte, 5-byte, and 7-byte Area Codes are in the Subscriber Address)</param>
    ''' <returns>Reverse Distribution Table Path(s)</returns>
    Private Function S630To625(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' From here on the tables change in one place. The range from -65 to -5 splits at -56 into
        ' two bands instead of three, so 155, 1550 and 15501 are never produced by S630To625 or
        ' S625To620.
        Dim _RSRV As New RegionCodes
        If GLRegions = False Then
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 691
                    _RSRV.SubAreaCode = 691
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 692
                    _RSRV.SubAreaCode = 692
                ' The 154 band now reaches down to -56.00001. Lon = -57 gives 10/154/154 here,
                ' where S640To635 gives 155, and Lon = -56 exactly moves on to the next band.
                Case -65D To -56.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 154
                    _RSRV.SubAreaCode = 154
                ' The 156 band starts at -56 instead of -54, so Lon = -55 gives 10/156/156 here. A
                ' value such as -56.000005 sits in the gap below this band and matches neither
                ' Case.
                Case -56D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 156
                    _RSRV.SubAreaCode = 156
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 414
                    _RSRV.SubAreaCode = 414
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 436
                    _RSRV.SubAreaCode = 436
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 437
                    _RSRV.SubAreaCode = 437
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 702
                    _RSRV.SubAreaCode = 702
            End Select
        Else
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6910
                    _RSRV.SubAreaCode = 69101
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6920
                    _RSRV.SubAreaCode = 69201
                ' Long-form version of the widened 154 band. Lon = -57 returns 10/1540/15401.
                Case -65D To -56.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1540
                    _RSRV.SubAreaCode = 15401
                ' Long-form version of the widened 156 band. Lon = -55 returns 10/1560/15601,
                ' while S640To635 would return 10/1550/15501 for that same longitude.
                Case -56D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1560
                    _RSRV.SubAreaCode = 15601
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 4140
                    _RSRV.SubAreaCode = 41401
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4360
                    _RSRV.SubAreaCode = 43601
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4370
                    _RSRV.SubAreaCode = 43701
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 7020
                    _RSRV.SubAreaCode = 70201
            End Select
        End If

        Return _RSRV

    End Function

    ''' <summary>
    '''  This function returns the REVERSE distribution table path and ID for a state longitude/latitude, and segmentation area code
    ''' </summary>
    ''' <param name="Lon">Longitude</param>
    ''' <param name="GLRegions">Lat/Long/Region Addressing Present (True = Yes and decimal lat/lon fields are populated, False = No and only 3-byte, 4-byte, 5-byte, and 7-byte Area Codes are in the Subscriber Address)</param>
    ''' <returns>Reverse Distribution Table Path(s)</returns>
    Private Function S625To620(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' S625To620 repeats S630To625 case for case in both branches. For example, Lon = -57 gives
        ' 154 and Lon = -55 gives 156 in each, and both use the -56 split rather than the -60 and
        ' -54 splits.
        Dim _RSRV As New RegionCodes
        If GLRegions = False Then
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 691
                    _RSRV.SubAreaCode = 691
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 692
                    _RSRV.SubAreaCode = 692
                ' Example: Lon = -60 falls here and gives 10/154/154, since this table has no
                ' separate -60 to -54 band.
                Case -65D To -56.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 154
                    _RSRV.SubAreaCode = 154
                Case -56D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 156
                    _RSRV.SubAreaCode = 156
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 414
                    _RSRV.SubAreaCode = 414
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 436
                    _RSRV.SubAreaCode = 436
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 425
                    _RSRV.SubAreaCode = 425
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 437
                    _RSRV.SubAreaCode = 437
                ' Values at or above 148 have no upper limit here either. Lon = 148 exactly gives
                ' 45/702/702, while Lon = 147.999995 sits in the gap below this band and matches
                ' nothing.
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 702
                    _RSRV.SubAreaCode = 702
            End Select
        Else
            ' Long-form example: Lon = 160 returns 45/7020/70201, and Lon = 0 returns
            ' 32/4140/41401.
            Select Case Lon
                Case -180D To -149.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6910
                    _RSRV.SubAreaCode = 69101
                Case -149D To -65.00001D
                    _RSRV.SeismicRegion = 43
                    _RSRV.GeoAreaCode = 6920
                    _RSRV.SubAreaCode = 69201
                Case -65D To -56.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1540
                    _RSRV.SubAreaCode = 15401
                Case -56D To -5.00001D
                    _RSRV.SeismicRegion = 10
                    _RSRV.GeoAreaCode = 1560
                    _RSRV.SubAreaCode = 15601
                Case -5D To 19.99999D
                    _RSRV.SeismicRegion = 32
                    _RSRV.GeoAreaCode = 4140
                    _RSRV.SubAreaCode = 41401
                Case 20D To 70.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 71D To 85.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4360
                    _RSRV.SubAreaCode = 43601
                Case 86D To 113.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4250
                    _RSRV.SubAreaCode = 42501
                Case 114D To 147.99999D
                    _RSRV.SeismicRegion = 33
                    _RSRV.GeoAreaCode = 4370
                    _RSRV.SubAreaCode = 43701
                Case Is >= 148D
                    _RSRV.SeismicRegion = 45
                    _RSRV.GeoAreaCode = 7020
                    _RSRV.SubAreaCode = 70201
            End Select
        End If

        ' The same single object is returned whichever branch ran, with the three fields set by at
        ' most one Case.
        Return _RSRV

    End Function

#End Region

End Class
