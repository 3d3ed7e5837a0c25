' Turns a longitude into a set of region codes for one latitude band. It uses a fixed table of
' longitude bands and returns a RegionCodes whose seismic region, area code and sub-area code come
' from the band that holds the value. One flag chooses between two numbering tables. Both tables
' share the same 27 bands and seismic regions and differ only in how the area and sub-area codes
' are written. No state is kept between calls, and the result depends only on the two arguments.
Partial Public Class MireZa

#Region "Location Zone Lookups"

    ''' <summary>
    ''' Maps a longitude within this latitude band to its seismic region, area code and sub-area
    ''' code. When GLRegions is False the classic three-digit numbering is used; when True the extended
    ''' numbering is used. Both branches must keep identical longitude boundaries and seismic
    ''' regions, so a change to one band must be made in both.
    ''' </summary>
    Private Function S525To520(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on each call, so the caller gets its own result. When no case
        ' matches, it comes back without any of its fields assigned here.
        Dim ret_rsrv As New RegionCodes

        ' The flag is checked once, and each Select Case below repeats the full set of bands. For
        ' example, Lon = 10 gives 32/413/413 with GLRegions False and 32/4130/41301 with True.
        If Not GLRegions Then
            ' Select Case runs only the first case whose inclusive range holds Lon, and the bands
            ' here do not overlap. Each band starts at a whole degree and stops just short of the
            ' next band's start, so a whole-degree boundary belongs to the band that begins there.
            ' Lon = -147 falls in -147 to -127.00001 and yields area 691, not 632.
            Select Case Lon
                ' No case reaches below -180, so a Lon west of -180 returns the RegionCodes with
                ' nothing set by this method.
                Case -180D To -170.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 690
                    ret_rsrv.SubAreaCode = 690
                Case -170D To -147.00001D
                    ret_rsrv.SeismicRegion = 39
                    ret_rsrv.GeoAreaCode = 632
                    ret_rsrv.SubAreaCode = 632
                Case -147D To -127.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 691
                    ret_rsrv.SubAreaCode = 691
                Case -127D To -105.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 684
                    ret_rsrv.SubAreaCode = 684
                Case -105D To -83.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 692
                    ret_rsrv.SubAreaCode = 692
                ' Seismic region 9 covers the two bands from -83 to just under -71 (areas 143 and
                ' 144), and region 10 resumes at -71 with area 147.
                Case -83D To -76.00001D
                    ret_rsrv.SeismicRegion = 9
                    ret_rsrv.GeoAreaCode = 143
                    ret_rsrv.SubAreaCode = 143
                Case -76D To -71.00001D
                    ret_rsrv.SeismicRegion = 9
                    ret_rsrv.GeoAreaCode = 144
                    ret_rsrv.SubAreaCode = 144
                Case -71D To -65.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 147
                    ret_rsrv.SubAreaCode = 147
                Case -65D To -55.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 148
                    ret_rsrv.SubAreaCode = 148
                ' Region 32 appears in bands that are not adjacent: here at -55 to -40, and again
                ' from -10 to just under 20. Region 10 bands lie between them, so a seismic region
                ' does not stand for one contiguous span of longitude.
                Case -55D To -40.00001D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 409
                    ret_rsrv.SubAreaCode = 409
                Case -40D To -31.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 151
                    ret_rsrv.SubAreaCode = 151
                Case -31D To -28.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 152
                    ret_rsrv.SubAreaCode = 152
                Case -28D To -10.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 156
                    ret_rsrv.SubAreaCode = 156
                Case -10D To -2.00001D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 410
                    ret_rsrv.SubAreaCode = 410
                ' From -2 eastward the upper bounds change form from -N.00001 to N.99999, but both
                ' stop just short of the next band's whole-degree start. Lon = 8.5 lands here with
                ' area 412, and Lon = 9 lands in the next band with area 413.
                Case -2D To 8.99999D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 412
                    ret_rsrv.SubAreaCode = 412
                Case 9D To 19.99999D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 413
                    ret_rsrv.SubAreaCode = 413
                Case 20D To 31.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 430
                    ret_rsrv.SubAreaCode = 430
                ' Area 425 is returned for two separate bands, 32 to just under 63 and 80 to just
                ' under 96, with areas 433 and 436 between them. Lon = 40 and Lon = 90 therefore
                ' give the same codes.
                Case 32D To 62.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 425
                    ret_rsrv.SubAreaCode = 425
                Case 63D To 75.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 433
                    ret_rsrv.SubAreaCode = 433
                Case 76D To 79.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 436
                    ret_rsrv.SubAreaCode = 436
                ' This is the second band that yields 33/425/425; a change to area 425 must be
                ' made here and in the 32 to 63 band above.
                Case 80D To 95.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 425
                    ret_rsrv.SubAreaCode = 425
                Case 96D To 113.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 435
                    ret_rsrv.SubAreaCode = 435
                ' Area 742 lies between 435 and 437 in longitude although its number breaks that
                ' sequence. The codes are table values and are not computed from Lon.
                Case 114D To 119.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 742
                    ret_rsrv.SubAreaCode = 742
                Case 120D To 134.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 437
                    ret_rsrv.SubAreaCode = 437
                ' Within this table, seismic region 45 is used only for the 135 to just under 155
                ' band.
                Case 135D To 154.99999D
                    ret_rsrv.SeismicRegion = 45
                    ret_rsrv.GeoAreaCode = 701
                    ret_rsrv.SubAreaCode = 701
                Case 155D To 163.99999D
                    ret_rsrv.SeismicRegion = 11
                    ret_rsrv.GeoAreaCode = 167
                    ret_rsrv.SubAreaCode = 167
                ' The last band has no upper bound, so any Lon of 164 or more, including values
                ' past 180, gets region 11 and area 168.
                Case Is >= 164D
                    ret_rsrv.SeismicRegion = 11
                    ret_rsrv.GeoAreaCode = 168
                    ret_rsrv.SubAreaCode = 168
            End Select
        Else
            ' The extended table uses the same bands and seismic regions as the classic one. Each
            ' GeoAreaCode is the classic code times 10, and each SubAreaCode is the classic code
            ' times 100 plus 1; classic 690, for example, becomes 6900 and 69001.
            Select Case Lon
                ' As in the classic branch, values below -180 match nothing here either.
                Case -180D To -170.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 6900
                    ret_rsrv.SubAreaCode = 69001
                Case -170D To -147.00001D
                    ret_rsrv.SeismicRegion = 39
                    ret_rsrv.GeoAreaCode = 6320
                    ret_rsrv.SubAreaCode = 63201
                Case -147D To -127.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 6910
                    ret_rsrv.SubAreaCode = 69101
                Case -127D To -105.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 6840
                    ret_rsrv.SubAreaCode = 68401
                Case -105D To -83.00001D
                    ret_rsrv.SeismicRegion = 43
                    ret_rsrv.GeoAreaCode = 6920
                    ret_rsrv.SubAreaCode = 69201
                Case -83D To -76.00001D
                    ret_rsrv.SeismicRegion = 9
                    ret_rsrv.GeoAreaCode = 1430
                    ret_rsrv.SubAreaCode = 14301
                Case -76D To -71.00001D
                    ret_rsrv.SeismicRegion = 9
                    ret_rsrv.GeoAreaCode = 1440
                    ret_rsrv.SubAreaCode = 14401
                Case -71D To -65.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 1470
                    ret_rsrv.SubAreaCode = 14701
                Case -65D To -55.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 1480
                    ret_rsrv.SubAreaCode = 14801
                Case -55D To -40.00001D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 4090
                    ret_rsrv.SubAreaCode = 40901
                Case -40D To -31.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 1510
                    ret_rsrv.SubAreaCode = 15101
                Case -31D To -28.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 1520
                    ret_rsrv.SubAreaCode = 15201
                Case -28D To -10.00001D
                    ret_rsrv.SeismicRegion = 10
                    ret_rsrv.GeoAreaCode = 1560
                    ret_rsrv.SubAreaCode = 15601
                Case -10D To -2.00001D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 4100
                    ret_rsrv.SubAreaCode = 41001
                ' Lon = 0 falls in this band and yields region 32, area 4120 and sub-area 41201,
                ' the extended form of classic 412.
                Case -2D To 8.99999D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 4120
                    ret_rsrv.SubAreaCode = 41201
                Case 9D To 19.99999D
                    ret_rsrv.SeismicRegion = 32
                    ret_rsrv.GeoAreaCode = 4130
                    ret_rsrv.SubAreaCode = 41301
                Case 20D To 31.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4300
                    ret_rsrv.SubAreaCode = 43001
                Case 32D To 62.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4250
                    ret_rsrv.SubAreaCode = 42501
                Case 63D To 75.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4330
                    ret_rsrv.SubAreaCode = 43301
                Case 76D To 79.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4360
                    ret_rsrv.SubAreaCode = 43601
                ' As in the classic table, 4250/42501 is returned for both the 32 to 63 band and
                ' this 80 to 96 band.
                Case 80D To 95.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4250
                    ret_rsrv.SubAreaCode = 42501
                Case 96D To 113.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4350
                    ret_rsrv.SubAreaCode = 43501
                Case 114D To 119.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 7420
                    ret_rsrv.SubAreaCode = 74201
                Case 120D To 134.99999D
                    ret_rsrv.SeismicRegion = 33
                    ret_rsrv.GeoAreaCode = 4370
                    ret_rsrv.SubAreaCode = 43701
                Case 135D To 154.99999D
                    ret_rsrv.SeismicRegion = 45
                    ret_rsrv.GeoAreaCode = 7010
                    ret_rsrv.SubAreaCode = 70101
                Case 155D To 163.99999D
                    ret_rsrv.SeismicRegion = 11
                    ret_rsrv.GeoAreaCode = 1670
                    ret_rsrv.SubAreaCode = 16701
                ' This case is open-ended like the classic last case, so Lon = 179.5 and Lon = 200
                ' both give 11/1680/16801.
                Case Is >= 164D
                    ret_rsrv.SeismicRegion = 11
                    ret_rsrv.GeoAreaCode = 1680
                    ret_rsrv.SubAreaCode = 16801
            End Select
        End If

        ' The caller receives either the filled object or, when Lon matched no band, the object as
        ' it stood after construction.
        Return ret_rsrv
    End Function

#End Region

End Class
