' Both functions map a longitude in degrees, passed as a Decimal, to a RegionCodes value holding a
' seismic region number, a geographic area code and a sub-area code, using fixed longitude bands.
' They use the same bands and codes from -2 degrees eastward and differ only in how they split the
' bands to the west, so the caller chooses a table by choosing which function to call. A GLRegions
' flag picks one of two numberings for the same bands. With the flag off, GeoAreaCode and
' SubAreaCode get the same three-digit value. With it on, GeoAreaCode is that value times ten and
' SubAreaCode is that value times one hundred plus one. Neither function touches class state; each
' builds and returns a new RegionCodes.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Lon is tested against bands that run eastward from -180. Each Case range includes both of
    ''' its ends, and each upper bound sits 0.00001 below the start of the next band, so a
    ''' whole-degree boundary belongs to the band that starts there. For example, Lon = -157 falls
    ''' in -157 To -127.00001 and gets region 43 with code 691, not the 632 of the band before it.
    ''' </summary>
    Private Function S565To560(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' The result is created before any test, so a Lon that matches no Case still returns an
        ' object, with its fields left as New RegionCodes sets them.
        Dim result As New RegionCodes

        ' False selects the three-digit numbering, where GeoAreaCode and SubAreaCode are always
        ' set to the same number.
        If GLRegions = False Then

            Select Case Lon

                ' A Lon below -180, such as -180.5, matches no Case and returns the result as
                ' constructed. There is no upper limit, because the last Case is open-ended.
                Case -180D To -170.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690

                Case -170D To -157.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632

                Case -157D To -127.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691

                Case -127D To -113.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684

                Case -113D To -73.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692

                Case -73D To -59.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 149
                    result.SubAreaCode = 149

                Case -59D To -40.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 150
                    result.SubAreaCode = 150

                Case -40D To -31.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 151
                    result.SubAreaCode = 151

                Case -31D To -22.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 153
                    result.SubAreaCode = 153

                Case -22D To -18.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156

                Case -18D To -7.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 732
                    result.SubAreaCode = 732

                Case -7D To -2.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410

                ' At -2 the way bounds are written changes. Bands to the east end at .99999, and
                ' bands to the west end 0.00001 below a negative whole number; both mean just
                ' under the next band's start. Because Decimal keeps these digits exactly, a value
                ' between two bounds, such as 8.999995 or -2.000005, fits no Case and comes back
                ' unassigned.
                Case -2D To 8.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 412
                    result.SubAreaCode = 412

                Case 9D To 19.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413

                Case 20D To 31.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430

                ' Code 425 is given to two separate bands, 32 to 70.99999 and 83 to 113.99999,
                ' with 436 between them, so a code does not identify a single longitude range: Lon
                ' = 75 yields 436 and Lon = 90 yields 425.
                Case 32D To 70.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425

                Case 71D To 82.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 436
                    result.SubAreaCode = 436

                Case 83D To 113.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425

                Case 114D To 134.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437

                Case 135D To 154.99999D

                    result.SeismicRegion = 45
                    result.GeoAreaCode = 701
                    result.SubAreaCode = 701

                Case 155D To 163.99999D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 167
                    result.SubAreaCode = 167

                ' This Case is open-ended, so any Lon from 164 upward, including values above 180,
                ' maps to region 11 and code 168.
                Case Is >= 164D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168

            End Select
        Else

            ' This branch uses the same bands and seismic regions as the branch above, with wider
            ' codes. For example, 690 becomes GeoAreaCode 6900 and SubAreaCode 69001, and every
            ' Case here follows that pattern. A change to a band or code in one branch needs the
            ' matching change in the other.
            Select Case Lon

                Case -180D To -170.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001

                Case -170D To -157.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201

                Case -157D To -127.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101

                Case -127D To -113.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401

                Case -113D To -73.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201

                Case -73D To -59.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1490
                    result.SubAreaCode = 14901

                Case -59D To -40.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1500
                    result.SubAreaCode = 15001

                Case -40D To -31.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1510
                    result.SubAreaCode = 15101

                Case -31D To -22.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1530
                    result.SubAreaCode = 15301

                Case -22D To -18.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601

                Case -18D To -7.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 7320
                    result.SubAreaCode = 73201

                Case -7D To -2.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001

                Case -2D To 8.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4120
                    result.SubAreaCode = 41201

                Case 9D To 19.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301

                Case 20D To 31.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001

                Case 32D To 70.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501

                Case 71D To 82.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4360
                    result.SubAreaCode = 43601

                Case 83D To 113.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501

                Case 114D To 134.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701

                Case 135D To 154.99999D

                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7010
                    result.SubAreaCode = 70101

                Case 155D To 163.99999D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1670
                    result.SubAreaCode = 16701

                Case Is >= 164D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801

            End Select
        End If

        ' The result is returned whether or not a Case matched. An unmatched Lon can be told apart
        ' only by the field values left from construction.
        Return result

    End Function
    ''' <summary>
    ''' This function uses the same bands as S565To560 from -2 eastward and in the westernmost band,
    ''' but splits the west differently. The -170 band ends at -154.00001 instead of -157.00001, and
    ''' the -113 band stops at -83.00001. Two bands, with codes 143 and 147, come before 149. For
    ''' example, Lon = -155 gives 632 here but 691 in S565To560.
    ''' </summary>
    Private Function S560To555(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        Dim result As New RegionCodes

        ' As in S565To560, False gives matching three-digit GeoAreaCode and SubAreaCode, and True
        ' gives the widened codes below.
        If GLRegions = False Then

            Select Case Lon

                Case -180D To -170.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 690
                    result.SubAreaCode = 690

                ' This band extends three degrees further east than the matching band in
                ' S565To560, so Lon from -157 through -154.00001 gets region 39 here instead of
                ' 43.
                Case -170D To -154.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632

                Case -154D To -127.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 691
                    result.SubAreaCode = 691

                Case -127D To -113.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684

                ' The band ends at -83.00001 rather than -73.00001, which leaves room for the
                ' three narrower bands that follow.
                Case -113D To -83.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 692
                    result.SubAreaCode = 692

                ' Seismic region 9 is produced only for this band. Lon = -80 lands here, whereas
                ' S565To560 sends -80 to code 692 in region 43.
                Case -83D To -72.00001D

                    result.SeismicRegion = 9
                    result.GeoAreaCode = 143
                    result.SubAreaCode = 143

                Case -72D To -65.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 147
                    result.SubAreaCode = 147

                Case -65D To -59.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 149
                    result.SubAreaCode = 149

                Case -59D To -40.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 150
                    result.SubAreaCode = 150

                Case -40D To -31.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 151
                    result.SubAreaCode = 151

                Case -31D To -22.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 153
                    result.SubAreaCode = 153

                ' This band runs to -8.00001, so this function never produces code 732, which
                ' S565To560 gives for -18 to -7.00001. Lon = -10 gives 156 here and 732 there.
                Case -22D To -8.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 156
                    result.SubAreaCode = 156

                ' The 410 band starts one degree further west than in S565To560, where -8 falls in
                ' the 732 band. Lon = -7.5 gives 410 in both.
                Case -8D To -2.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410

                ' From here eastward, every band, seismic region and code is identical to
                ' S565To560.
                Case -2D To 8.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 412
                    result.SubAreaCode = 412

                Case 9D To 19.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 413
                    result.SubAreaCode = 413

                Case 20D To 31.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 430
                    result.SubAreaCode = 430

                Case 32D To 70.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425

                Case 71D To 82.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 436
                    result.SubAreaCode = 436

                Case 83D To 113.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425

                Case 114D To 134.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 437
                    result.SubAreaCode = 437

                Case 135D To 154.99999D

                    result.SeismicRegion = 45
                    result.GeoAreaCode = 701
                    result.SubAreaCode = 701

                Case 155D To 163.99999D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 167
                    result.SubAreaCode = 167

                Case Is >= 164D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 168
                    result.SubAreaCode = 168

            End Select
        Else

            ' This branch mirrors the three-digit branch above with the widened codes; for
            ' example, 143 becomes 1430 and 14301. The two branches must be edited together.
            Select Case Lon

                Case -180D To -170.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6900
                    result.SubAreaCode = 69001

                Case -170D To -154.00001D

                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201

                Case -154D To -127.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6910
                    result.SubAreaCode = 69101

                Case -127D To -113.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401

                Case -113D To -83.00001D

                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6920
                    result.SubAreaCode = 69201

                ' The widened form of the region 9 band is built the same way: 143 times ten is
                ' 1430, and 143 times one hundred plus one is 14301.
                Case -83D To -72.00001D

                    result.SeismicRegion = 9
                    result.GeoAreaCode = 1430
                    result.SubAreaCode = 14301

                Case -72D To -65.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1470
                    result.SubAreaCode = 14701

                Case -65D To -59.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1490
                    result.SubAreaCode = 14901

                Case -59D To -40.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1500
                    result.SubAreaCode = 15001

                Case -40D To -31.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1510
                    result.SubAreaCode = 15101

                Case -31D To -22.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1530
                    result.SubAreaCode = 15301

                Case -22D To -8.00001D

                    result.SeismicRegion = 10
                    result.GeoAreaCode = 1560
                    result.SubAreaCode = 15601

                Case -8D To -2.00001D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001

                Case -2D To 8.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4120
                    result.SubAreaCode = 41201

                Case 9D To 19.99999D

                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4130
                    result.SubAreaCode = 41301

                Case 20D To 31.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4300
                    result.SubAreaCode = 43001

                Case 32D To 70.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501

                Case 71D To 82.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4360
                    result.SubAreaCode = 43601

                Case 83D To 113.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501

                Case 114D To 134.99999D

                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4370
                    result.SubAreaCode = 43701

                Case 135D To 154.99999D

                    result.SeismicRegion = 45
                    result.GeoAreaCode = 7010
                    result.SubAreaCode = 70101

                Case 155D To 163.99999D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1670
                    result.SubAreaCode = 16701

                ' As in the other branch, the open Case catches every Lon from 164 upward,
                ' including values past 180.
                Case Is >= 164D

                    result.SeismicRegion = 11
                    result.GeoAreaCode = 1680
                    result.SubAreaCode = 16801

            End Select
        End If

        ' As in S565To560, a Lon that matched no Case, such as one below -180 or between two
        ' bounds, returns the object unassigned.
        Return result

    End Function

End Class
