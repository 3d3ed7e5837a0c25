' Maps a longitude onto a fixed set of longitude intervals, after rounding it down to a whole
' degree, and fills a RegionCodes result with the seismic region and two area codes for the
' interval it lands in. The single method holds two parallel Select Case tables, chosen by the
' GLRegions flag. They share boundaries and seismic regions and differ only in the area codes they
' emit. No state is kept between calls, so callers can invoke it in any order and get a new
' RegionCodes each time.
Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region, geographic area code and sub-area code for a longitude in
    ''' degrees within one latitude band. When GLRegions is False the standard codes are used; otherwise
    ''' the extended codes are used. Both tables use identical longitude boundaries and seismic
    ''' regions, so a boundary change must be made in both branches.
    ''' </summary>
    Private Function N560To565(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is built on every call and is the only thing returned. If no Case
        ' below matches, it comes back with whatever values New RegionCodes gives it. That happens
        ' for any floored longitude below -180.
        Dim RSRV As New RegionCodes
        ' Flooring runs before either table, so every comparison below sees a whole number. The
        ' fractional upper bounds such as -172.00001 or 7.99999 therefore act only as exclusive
        ' ends at the next integer. Math.Floor rounds toward negative infinity: -172.4 becomes
        ' -173 and falls in the first case, while 169.9 becomes 169 and stays in the 164 to 169
        ' case. Lon is passed ByVal, so the caller's value is untouched.
        Lon = Math.Floor(Lon)
        If GLRegions = False Then
            ' Select Case stops at the first matching Case. The intervals are contiguous and do
            ' not overlap, so each whole degree from -180 upward matches exactly one Case. The
            ' ascending order of the cases is for reading and is not needed for correctness.
            Select Case Lon
                ' Covers whole degrees -180 through -173. For example, -175.6 floors to -176 and
                ' returns seismic region 1 with area 3.
                Case -180D To -172.00001D
                    ' Literals such as 01 and 003 are ordinary decimal integers in Visual Basic,
                    ' so the leading zeros carry no meaning. In this table GeoAreaCode and
                    ' SubAreaCode are always set to the same number.
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 003
                    RSRV.SubAreaCode = 003
                Case -172D To -167.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 008
                    RSRV.SubAreaCode = 008
                ' Area 3 appears again here after the -172 to -168 interval, and once more at 170
                ' and above, so one area code can cover several separate longitude ranges.
                Case -167D To -163.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 003
                    RSRV.SubAreaCode = 003
                Case -163D To -162.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 011
                    RSRV.SubAreaCode = 011
                Case -162D To -155.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 012
                    RSRV.SubAreaCode = 012
                Case -155D To -151.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 013
                    RSRV.SubAreaCode = 013
                Case -151D To -142.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 015
                    RSRV.SubAreaCode = 015
                Case -142D To -136.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 020
                    RSRV.SubAreaCode = 020
                Case -136D To -130.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 019
                    RSRV.SubAreaCode = 019
                Case -130D To -120.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 023
                    RSRV.SubAreaCode = 023
                Case -120D To -110.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 024
                    RSRV.SubAreaCode = 024
                ' The seismic region changes from 2 to 34 at -110. This is one of several places
                ' where neighbouring intervals fall in different seismic regions.
                Case -110D To -102.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 438
                    RSRV.SubAreaCode = 438
                Case -102D To -90.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 439
                    RSRV.SubAreaCode = 439
                Case -90D To -88.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 441
                    RSRV.SubAreaCode = 441
                Case -88D To -77.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 440
                    RSRV.SubAreaCode = 440
                Case -77D To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 443
                    RSRV.SubAreaCode = 443
                Case -64D To -61.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 445
                    RSRV.SubAreaCode = 445
                Case -61D To -52.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 446
                    RSRV.SubAreaCode = 446
                Case -52D To -37.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -37D To -31.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 738
                    RSRV.SubAreaCode = 738
                ' Area 402 is split by the -37 to -32 interval that returns 738. Moving a boundary
                ' in this stretch therefore means editing all three cases together.
                Case -31D To -8.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402
                Case -8D To -1.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 533
                    RSRV.SubAreaCode = 533
                ' Spans the prime meridian. A longitude of -0.5 floors to -1 and lands here, as
                ' does 7.9, which floors to 7.
                Case -1D To 7.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 534
                    RSRV.SubAreaCode = 534
                Case 8D To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 542
                    RSRV.SubAreaCode = 542
                Case 12D To 16.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 536
                    RSRV.SubAreaCode = 536
                Case 17D To 20.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 537
                    RSRV.SubAreaCode = 537
                ' This is the widest single interval in the table: 34 whole degrees, from 21
                ' through 54, all mapped to seismic region 49.
                Case 21D To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 724
                    RSRV.SubAreaCode = 724
                Case 55D To 62.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 335
                    RSRV.SubAreaCode = 335
                Case 63D To 101.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 326
                    RSRV.SubAreaCode = 326
                Case 102D To 112.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 327
                    RSRV.SubAreaCode = 327
                Case 113D To 119.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 328
                    RSRV.SubAreaCode = 328
                Case 120D To 138.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 656
                    RSRV.SubAreaCode = 656
                Case 139D To 154.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 663
                    RSRV.SubAreaCode = 663
                Case 155D To 160.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 217
                    RSRV.SubAreaCode = 217
                Case 161D To 163.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 218
                    RSRV.SubAreaCode = 218
                Case 164D To 169.99999D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 004
                    RSRV.SubAreaCode = 004
                ' Open-ended, so any floored value of 170 or more matches, including values beyond
                ' 180. There is no matching open case at the low end.
                Case Is >= 170D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 003
                    RSRV.SubAreaCode = 003
            End Select
        Else
            ' In the extended table each GeoAreaCode is the standard code times ten, and each
            ' SubAreaCode is the standard code times one hundred plus one. For instance, standard
            ' area 438 becomes 4380 and 43801, and standard area 3 becomes 030, which is 30, and
            ' 301.
            Select Case Lon
                Case -180D To -172.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 030
                    RSRV.SubAreaCode = 301
                Case -172D To -167.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 080
                    RSRV.SubAreaCode = 801
                Case -167D To -163.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 030
                    RSRV.SubAreaCode = 301
                Case -163D To -162.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 110
                    ' Follows the same pattern: standard area 11 gives 11 × 10 = 110 and 11 × 100
                    ' + 1 = 1101.
                    RSRV.SubAreaCode = 1101
                Case -162D To -155.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 120
                    RSRV.SubAreaCode = 1201
                Case -155D To -151.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 130
                    RSRV.SubAreaCode = 1301
                Case -151D To -142.00001D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 150
                    RSRV.SubAreaCode = 1501
                Case -142D To -136.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 200
                    RSRV.SubAreaCode = 2001
                Case -136D To -130.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 190
                    RSRV.SubAreaCode = 1901
                Case -130D To -120.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 230
                    RSRV.SubAreaCode = 2301
                Case -120D To -110.00001D
                    RSRV.SeismicRegion = 02
                    RSRV.GeoAreaCode = 240
                    RSRV.SubAreaCode = 2401
                ' The codes grow to four and five digits from here on, since 438 × 10 = 4380 and
                ' 438 × 100 + 1 = 43801. The RegionCodes fields must be able to hold values of
                ' that size.
                Case -110D To -102.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4380
                    RSRV.SubAreaCode = 43801
                Case -102D To -90.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4390
                    RSRV.SubAreaCode = 43901
                Case -90D To -88.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4410
                    RSRV.SubAreaCode = 44101
                Case -88D To -77.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4400
                    RSRV.SubAreaCode = 44001
                Case -77D To -64.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4430
                    RSRV.SubAreaCode = 44301
                Case -64D To -61.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4450
                    RSRV.SubAreaCode = 44501
                Case -61D To -52.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4460
                    RSRV.SubAreaCode = 44601
                Case -52D To -37.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -37D To -31.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 7380
                    RSRV.SubAreaCode = 73801
                ' Same split as in the standard table. The extended area 4020 covers -52 through
                ' -38 and -31 through -9, with 7380 between them.
                Case -31D To -8.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201
                Case -8D To -1.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5330
                    RSRV.SubAreaCode = 53301
                Case -1D To 7.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5340
                    RSRV.SubAreaCode = 53401
                Case 8D To 11.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5420
                    RSRV.SubAreaCode = 54201
                Case 12D To 16.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5360
                    RSRV.SubAreaCode = 53601
                Case 17D To 20.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5370
                    RSRV.SubAreaCode = 53701
                Case 21D To 54.99999D
                    RSRV.SeismicRegion = 49
                    RSRV.GeoAreaCode = 7240
                    RSRV.SubAreaCode = 72401
                Case 55D To 62.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3350
                    RSRV.SubAreaCode = 33501
                Case 63D To 101.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3260
                    RSRV.SubAreaCode = 32601
                Case 102D To 112.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3270
                    RSRV.SubAreaCode = 32701
                Case 113D To 119.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3280
                    RSRV.SubAreaCode = 32801
                Case 120D To 138.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6560
                    RSRV.SubAreaCode = 65601
                Case 139D To 154.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6630
                    RSRV.SubAreaCode = 66301
                Case 155D To 160.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2170
                    RSRV.SubAreaCode = 21701
                Case 161D To 163.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2180
                    RSRV.SubAreaCode = 21801
                Case 164D To 169.99999D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 040
                    RSRV.SubAreaCode = 401
                ' Mirrors the standard open-ended case and returns the same codes as the -180 to
                ' -173 interval. Both ends of the longitude range therefore map to area 30 and
                ' sub-area 301.
                Case Is >= 170D
                    RSRV.SeismicRegion = 01
                    RSRV.GeoAreaCode = 030
                    RSRV.SubAreaCode = 301
            End Select
        End If
        ' Both branches fall through to this single return, so the result always comes from RSRV,
        ' whether or not a Case matched.
        Return RSRV
    End Function
End Class
