' Maps a longitude to a RegionCodes record that holds a SeismicRegion number and two area codes,
' using a fixed table of longitude bands. S005To000 truncates the longitude to five decimals and
' then picks one of two parallel Select Case tables based on GLRegions. The two tables differ only
' in the form of the area codes they return. Latitude plays no part, so every point on one
' meridian gets the same result. The method reads no fields and keeps no state between calls.
Partial Public Class MireZa
    ''' <summary>
    ''' Seismic Region 'System Defined Lookup Table'
    ''' Gets the Seismic Region (SRGN) by Longitude only.
    ''' </summary>
    ''' <param name="Lon">Longitude value.</param>
    Private Function S005To000(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' Both branches share the same longitude breakpoints and the same SeismicRegion for each
        ' band. GLRegions only switches between the three-digit codes and the finer code set, so any
        ' breakpoint edit has to be made in both Select blocks.
        Dim r As New RegionCodes
        ' Lon is floored to five decimals so every value lands in exactly one band below.
        Dim lonKey As Decimal = Decimal.Floor(Lon * 100000D) / 100000D

        ' With GLRegions False, GeoAreaCode and SubAreaCode are always the same three-digit value.
        If GLRegions = False Then
            ' Cases are tested in order and the first match wins. The bands do not overlap, so
            ' reordering Cases changes nothing as long as their bounds stay disjoint. Example: Lon
            ' = 100.5 has lonKey 100.5, which falls in 98 To 104.99999D and yields region 24 with
            ' code 274.
            Select Case lonKey
                ' Flooring moves negative values toward minus infinity, which settles the edge
                ' cases. Lon = -175.999999 gives -17599999.9, which floors to -17600000, so lonKey
                ' = -176 and the next band (624) applies. Lon = -176.000004 floors to -176.00001
                ' and stays in this band (632).
                Case -180 To -176.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632

                Case -176 To -168.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 624
                    r.SubAreaCode = 624

                ' Code 632 is returned by four separate bands: this one, -180 to -176, -153 to
                ' -120 and 164 to 171. A code therefore cannot be mapped back to a single
                ' longitude range.
                Case -168 To -165.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632

                Case -165 To -153.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 620
                    r.SubAreaCode = 620

                Case -153 To -120.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632

                ' SeismicRegion changes from 39 to 44 at -120. From here on, each SeismicRegion
                ' covers one unbroken run of bands. The exception is 39, which covers both the
                ' westernmost bands and the bands from 164 upward.
                Case -120 To -107.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 693
                    r.SubAreaCode = 693

                Case -107 To -100.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 694
                    r.SubAreaCode = 694

                Case -100 To -96.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 695
                    r.SubAreaCode = 695

                Case -96 To -92.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 696
                    r.SubAreaCode = 696

                Case -92 To -89.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 697
                    r.SubAreaCode = 697

                ' Code 696 reappears here after the 697 band, so -96 to -92 and -89 to -86 share a
                ' code with 697 between them.
                Case -89 To -86.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 696
                    r.SubAreaCode = 696

                Case -86 To -81.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 104
                    r.SubAreaCode = 104

                ' This band and the -76 band are each one degree wide. Narrowing or widening a
                ' band means moving the end of one Case and the start of the next together, or a
                ' gap or overlap appears.
                Case -81 To -80.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 105
                    r.SubAreaCode = 105

                Case -80 To -76.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 107
                    r.SubAreaCode = 107

                Case -76 To -75.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 110
                    r.SubAreaCode = 110

                Case -75 To -70.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 103
                    r.SubAreaCode = 103

                Case -70 To -62.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 113
                    r.SubAreaCode = 113

                Case -62 To -45.00001D
                    r.SeismicRegion = 35
                    r.GeoAreaCode = 528
                    r.SubAreaCode = 528

                Case -45 To -31.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 409
                    r.SubAreaCode = 409

                Case -31 To -18.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 406
                    r.SubAreaCode = 406

                Case -18 To -9.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 407
                    r.SubAreaCode = 407

                ' This is the only band that spans zero. Lon = 0 and Lon = 8.5 both return region
                ' 32 with code 409, the same code as the -45 to -31 band.
                Case -9 To 8.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 409
                    r.SubAreaCode = 409

                Case 9 To 13.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 565
                    r.SubAreaCode = 565

                Case 14 To 17.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 566
                    r.SubAreaCode = 566

                Case 18 To 29.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 567
                    r.SubAreaCode = 567

                ' This band is one degree wide: lonKey from 30 through 30.99999 maps to 568.
                Case 30 To 30.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 568
                    r.SubAreaCode = 568

                Case 31 To 34.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 569
                    r.SubAreaCode = 569

                Case 35 To 40.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 570
                    r.SubAreaCode = 570

                Case 41 To 42.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 571
                    r.SubAreaCode = 571

                ' Code 425 also covers 78 to 92, with the 421 and 422 bands lying between the two
                ' runs.
                Case 43 To 64.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 65 To 69.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 421
                    r.SubAreaCode = 421

                Case 70 To 77.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 422
                    r.SubAreaCode = 422

                Case 78 To 91.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 425
                    r.SubAreaCode = 425

                Case 92 To 97.99999D
                    r.SeismicRegion = 24
                    r.GeoAreaCode = 273
                    r.SubAreaCode = 273

                Case 98 To 104.99999D
                    r.SeismicRegion = 24
                    r.GeoAreaCode = 274
                    r.SubAreaCode = 274

                Case 105 To 108.99999D
                    r.SeismicRegion = 24
                    r.GeoAreaCode = 275
                    r.SubAreaCode = 275

                Case 109 To 117.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 261
                    r.SubAreaCode = 261

                Case 118 To 123.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 265
                    r.SubAreaCode = 265

                Case 124 To 126.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 269
                    r.SubAreaCode = 269

                Case 127 To 129.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 267
                    r.SubAreaCode = 267

                ' Example: Lon = 135.123456 gives 13512345.6, which floors to 13512345, so lonKey
                ' = 135.12345. That lands here, giving region 16 and code 196.
                Case 130 To 140.99999D
                    r.SeismicRegion = 16
                    r.GeoAreaCode = 196
                    r.SubAreaCode = 196

                Case 141 To 144.99999D
                    r.SeismicRegion = 16
                    r.GeoAreaCode = 198
                    r.SubAreaCode = 198

                Case 145 To 148.99999D
                    r.SeismicRegion = 16
                    r.GeoAreaCode = 199
                    r.SubAreaCode = 199

                Case 149 To 153.99999D
                    r.SeismicRegion = 15
                    r.GeoAreaCode = 190
                    r.SubAreaCode = 190

                Case 154 To 163.99999D
                    r.SeismicRegion = 15
                    r.GeoAreaCode = 191
                    r.SubAreaCode = 191

                Case 164 To 170.99999D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 632
                    r.SubAreaCode = 632

                ' This upper band is open-ended. Any lonKey from 171 upward, including 180 and
                ' values past it, gets region 39 and code 618, because no Case checks an upper
                ' limit.
                Case Is >= 171
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 618
                    r.SubAreaCode = 618

                ' Reached only when lonKey is below -180, and no field is set here. The caller
                ' then receives a RegionCodes holding whatever values a new instance starts with.
                ' A Lon so large in magnitude that Lon * 100000D exceeds the Decimal range throws
                ' OverflowException before any Case is tested.
                Case Else
            End Select
        Else
            ' With GLRegions True, GeoAreaCode is the three-digit code times 10, and SubAreaCode is that
            ' value times 10 plus 1. For example, 632 becomes 6320 and then 63201. Each band here
            ' mirrors the band with the same bounds in the GLRegions False block.
            Select Case lonKey
                ' Bounds are identical to the GLRegions False table: inclusive whole-degree starts, with
                ' ends 0.00001 short of the next start.
                Case -180 To -176.00001D
                    ' Lon = -178 lands here and gets GeoAreaCode 6320 and SubAreaCode 63201. The
                    ' same input with GLRegions False gets 632 for both.
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201

                Case -176 To -168.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6240
                    r.SubAreaCode = 62401

                Case -168 To -165.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201

                Case -165 To -153.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6200
                    r.SubAreaCode = 62001

                Case -153 To -120.00001D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201

                ' Example: Lon = -110 gives lonKey -110, which matches this band and yields region
                ' 44, GeoAreaCode 6930 and SubAreaCode 69301.
                Case -120 To -107.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 6930
                    r.SubAreaCode = 69301

                Case -107 To -100.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 6940
                    r.SubAreaCode = 69401

                Case -100 To -96.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 6950
                    r.SubAreaCode = 69501

                Case -96 To -92.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 6960
                    r.SubAreaCode = 69601

                Case -92 To -89.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 6970
                    r.SubAreaCode = 69701

                Case -89 To -86.00001D
                    r.SeismicRegion = 44
                    r.GeoAreaCode = 6960
                    r.SubAreaCode = 69601

                ' Every SubAreaCode in this table ends in 01, so each GeoAreaCode pairs with
                ' exactly one SubAreaCode. SubAreaCode adds no finer split of longitude than
                ' GeoAreaCode does.
                Case -86 To -81.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1040
                    r.SubAreaCode = 10401

                Case -81 To -80.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1050
                    r.SubAreaCode = 10501

                Case -80 To -76.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1070
                    r.SubAreaCode = 10701

                Case -76 To -75.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1100
                    r.SubAreaCode = 11001

                Case -75 To -70.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1030
                    r.SubAreaCode = 10301

                Case -70 To -62.00001D
                    r.SeismicRegion = 8
                    r.GeoAreaCode = 1130
                    r.SubAreaCode = 11301

                ' This is the only band with SeismicRegion 35. Lon = -50 returns 5280 and 52801.
                Case -62 To -45.00001D
                    r.SeismicRegion = 35
                    r.GeoAreaCode = 5280
                    r.SubAreaCode = 52801

                Case -45 To -31.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4090
                    r.SubAreaCode = 40901

                Case -31 To -18.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4060
                    r.SubAreaCode = 40601

                Case -18 To -9.00001D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4070
                    r.SubAreaCode = 40701

                ' Lon = 0 returns 4090 and 40901, the same pair as the -45 to -31 band.
                Case -9 To 8.99999D
                    r.SeismicRegion = 32
                    r.GeoAreaCode = 4090
                    r.SubAreaCode = 40901

                Case 9 To 13.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5650
                    r.SubAreaCode = 56501

                Case 14 To 17.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5660
                    r.SubAreaCode = 56601

                Case 18 To 29.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5670
                    r.SubAreaCode = 56701

                Case 30 To 30.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5680
                    r.SubAreaCode = 56801

                Case 31 To 34.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5690
                    r.SubAreaCode = 56901

                Case 35 To 40.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5700
                    r.SubAreaCode = 57001

                Case 41 To 42.99999D
                    r.SeismicRegion = 37
                    r.GeoAreaCode = 5710
                    r.SubAreaCode = 57101

                Case 43 To 64.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 65 To 69.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4210
                    r.SubAreaCode = 42101

                Case 70 To 77.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4220
                    r.SubAreaCode = 42201

                Case 78 To 91.99999D
                    r.SeismicRegion = 33
                    r.GeoAreaCode = 4250
                    r.SubAreaCode = 42501

                Case 92 To 97.99999D
                    r.SeismicRegion = 24
                    r.GeoAreaCode = 2730
                    r.SubAreaCode = 27301

                Case 98 To 104.99999D
                    r.SeismicRegion = 24
                    r.GeoAreaCode = 2740
                    r.SubAreaCode = 27401

                Case 105 To 108.99999D
                    r.SeismicRegion = 24
                    r.GeoAreaCode = 2750
                    r.SubAreaCode = 27501

                ' SeismicRegion 23 spans four bands from 109 up to 130, and the GeoAreaCodes among
                ' them are not in rising order: 2610, 2650, 2690, then 2670.
                Case 109 To 117.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 2610
                    r.SubAreaCode = 26101

                Case 118 To 123.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 2650
                    r.SubAreaCode = 26501

                Case 124 To 126.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 2690
                    r.SubAreaCode = 26901

                Case 127 To 129.99999D
                    r.SeismicRegion = 23
                    r.GeoAreaCode = 2670
                    r.SubAreaCode = 26701

                Case 130 To 140.99999D
                    r.SeismicRegion = 16
                    r.GeoAreaCode = 1960
                    r.SubAreaCode = 19601

                Case 141 To 144.99999D
                    r.SeismicRegion = 16
                    r.GeoAreaCode = 1980
                    r.SubAreaCode = 19801

                Case 145 To 148.99999D
                    r.SeismicRegion = 16
                    r.GeoAreaCode = 1990
                    r.SubAreaCode = 19901

                Case 149 To 153.99999D
                    r.SeismicRegion = 15
                    r.GeoAreaCode = 1900
                    r.SubAreaCode = 19001

                Case 154 To 163.99999D
                    r.SeismicRegion = 15
                    r.GeoAreaCode = 1910
                    r.SubAreaCode = 19101

                Case 164 To 170.99999D
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6320
                    r.SubAreaCode = 63201

                ' As in the other table, this Case has no upper bound, so Lon = 190 returns 6180
                ' and 61801 rather than falling to Case Else.
                Case Is >= 171
                    r.SeismicRegion = 39
                    r.GeoAreaCode = 6180
                    r.SubAreaCode = 61801

                ' Reached only for lonKey below -180. As in the GLRegions False table, this leaves
                ' the new RegionCodes unset.
                Case Else
            End Select
        End If

        ' A new RegionCodes is built on every call, so callers never share a result instance.
        Return r
    End Function
End Class
