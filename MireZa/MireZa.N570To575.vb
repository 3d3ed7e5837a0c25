Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to its seismic region, area code and sub-area code within this one latitude
    ''' band. When GLRegions is False the area and sub-area codes are equal. When GLRegions is True each uses
    ''' the extended form of the same base code. Both branches split longitude at the same
    ''' boundaries, so a change to one boundary must be made in both Select blocks.
    ''' </summary>
    Private Function N570To575(ByVal Lon As System.Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If Lon matches no case, this object is returned without any field being set here. That
        ' happens for Lon below -180, and for a value lying between a band's upper bound and the
        ' next band's start.
        Dim RSRV1 As New RegionCodes
        If Not GLRegions Then
            Select Case Lon
                ' Each upper bound is written 1E-5 below the next band's start, so a whole-degree
                ' boundary such as -172 falls in the band to its east. A Lon with more than five
                ' decimal places can fall in the gap, for example -172.000005. That value matches
                ' no case.
                Case -180 To -172.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 3
                    RSRV1.SubAreaCode = 3

                ' Select Case takes the first matching case, but these ranges do not overlap, so
                ' reordering the cases does not change any result.
                Case -172 To -167.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 8
                    RSRV1.SubAreaCode = 8

                Case -167 To -163.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 3
                    RSRV1.SubAreaCode = 3

                Case -163 To -159.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 11
                    RSRV1.SubAreaCode = 11

                Case -159 To -155.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 12
                    RSRV1.SubAreaCode = 12

                Case -155 To -151.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 13
                    RSRV1.SubAreaCode = 13

                Case -151 To -142.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 15
                    RSRV1.SubAreaCode = 15

                Case -142 To -137.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 20
                    RSRV1.SubAreaCode = 20

                Case -137 To -132.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 19
                    RSRV1.SubAreaCode = 19

                Case -132 To -120.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 23
                    RSRV1.SubAreaCode = 23

                Case -120 To -110.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 24
                    RSRV1.SubAreaCode = 24

                Case -110 To -102.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 438
                    RSRV1.SubAreaCode = 438

                Case -102 To -90.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 439
                    RSRV1.SubAreaCode = 439

                Case -90 To -78.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 440
                    RSRV1.SubAreaCode = 440

                ' For negative longitudes the trailing .00001 makes the bound more negative:
                ' -64.00001 stops just short of -64, which starts the next band.
                Case -78 To -64.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 443
                    RSRV1.SubAreaCode = 443

                Case -64 To -61.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 445
                    RSRV1.SubAreaCode = 445

                Case -61 To -52.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 446
                    RSRV1.SubAreaCode = 446

                ' Area 402 is also used for -30 to -8, with 738 between them. A code can belong to
                ' more than one range, so it does not identify a single longitude span.
                Case -52 To -37.00001D 'Seismic region 32; good to -x1E-5
                    RSRV1.SeismicRegion = 32
                    RSRV1.GeoAreaCode = 402
                    RSRV1.SubAreaCode = 402

                Case -37 To -30.00001D 'Seismic region 32; good to -x1E-5
                    RSRV1.SeismicRegion = 32
                    RSRV1.GeoAreaCode = 738
                    RSRV1.SubAreaCode = 738

                Case -30 To -8.00001D 'Seismic region 32; good to -x1E-5
                    RSRV1.SeismicRegion = 32
                    RSRV1.GeoAreaCode = 402
                    RSRV1.SubAreaCode = 402

                Case -8 To -1.00001D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 533
                    RSRV1.SubAreaCode = 533

                ' This band crosses zero. -1 through 7.99999 all give area 534, so the sign of Lon
                ' does not change the result here.
                Case -1 To 7.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 534
                    RSRV1.SubAreaCode = 534

                ' From here on the bounds are positive, so they end in .99999 rather than .00001.
                ' The effect is the same: 10.99999 ends just before 11.
                Case 8 To 10.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 542
                    RSRV1.SubAreaCode = 542

                Case 11 To 16.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 536
                    RSRV1.SubAreaCode = 536

                Case 17 To 20.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 537
                    RSRV1.SubAreaCode = 537

                Case 21 To 54.99999D 'Seismic region 49; good to -x1E-5
                    RSRV1.SeismicRegion = 49
                    RSRV1.GeoAreaCode = 724
                    RSRV1.SubAreaCode = 724

                Case 55 To 62.99999D 'Seismic region 29; good to -x1E-5
                    RSRV1.SeismicRegion = 29
                    RSRV1.GeoAreaCode = 335
                    RSRV1.SubAreaCode = 335

                Case 63 To 101.99999D 'Seismic region 28; good to -x1E-5
                    RSRV1.SeismicRegion = 28
                    RSRV1.GeoAreaCode = 326
                    RSRV1.SubAreaCode = 326

                Case 102 To 112.99999D 'Seismic region 28; good to -x1E-5
                    RSRV1.SeismicRegion = 28
                    RSRV1.GeoAreaCode = 327
                    RSRV1.SubAreaCode = 327

                Case 113 To 119.99999D 'Seismic region 28; good to -x1E-5
                    RSRV1.SeismicRegion = 28
                    RSRV1.GeoAreaCode = 328
                    RSRV1.SubAreaCode = 328

                Case 120 To 140.99999D 'Seismic region 41; good to -x1E-5
                    RSRV1.SeismicRegion = 41
                    RSRV1.GeoAreaCode = 656
                    RSRV1.SubAreaCode = 656

                Case 141 To 155.99999D 'Seismic region 41; good to -x1E-5
                    RSRV1.SeismicRegion = 41
                    RSRV1.GeoAreaCode = 663
                    RSRV1.SubAreaCode = 663

                Case 156 To 161.99999D 'Seismic region 19; good to -x1E-5
                    RSRV1.SeismicRegion = 19
                    RSRV1.GeoAreaCode = 217
                    RSRV1.SubAreaCode = 217

                Case 162 To 163.99999D 'Seismic region 19; good to -x1E-5
                    RSRV1.SeismicRegion = 19
                    RSRV1.GeoAreaCode = 218
                    RSRV1.SubAreaCode = 218

                ' This case has no upper bound, so any Lon of 164 or more lands here, including
                ' values above 180. It gives the same codes as -180 to -172.00001D. Points on
                ' either side of the 180 meridian therefore get region 1, area 3.
                Case Is >= 164 'Seismic region 1; good from x0.0
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 3
                    RSRV1.SubAreaCode = 3
            End Select
        Else
            ' The extended branch keeps every region and boundary from the basic branch.
            ' GeoAreaCode becomes the basic code times 10. SubAreaCode becomes the basic code
            ' times 100 plus 1. For example, basic 438 gives 4380 and 43801, and basic 3 gives 30
            ' and 301.
            Select Case Lon
                ' Uses the same wrap-around as the basic branch. This range and Case Is >= 164
                ' both return 30 / 301.
                Case -180 To -172.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 30
                    RSRV1.SubAreaCode = 301

                Case -172 To -167.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 80
                    RSRV1.SubAreaCode = 801

                Case -167 To -163.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 30
                    RSRV1.SubAreaCode = 301

                Case -163 To -159.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 110
                    RSRV1.SubAreaCode = 1101

                Case -159 To -155.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 120
                    RSRV1.SubAreaCode = 1201

                Case -155 To -151.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 130
                    RSRV1.SubAreaCode = 1301

                Case -151 To -142.00001D 'Seismic region 1; good to -x1E-5
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 150
                    RSRV1.SubAreaCode = 1501

                Case -142 To -137.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 200
                    RSRV1.SubAreaCode = 2001

                Case -137 To -132.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 190
                    RSRV1.SubAreaCode = 1901

                Case -132 To -120.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 230
                    RSRV1.SubAreaCode = 2301

                Case -120 To -110.00001D 'Seismic region 2; good to -x1E-5
                    RSRV1.SeismicRegion = 2
                    RSRV1.GeoAreaCode = 240
                    RSRV1.SubAreaCode = 2401

                Case -110 To -102.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 4380
                    RSRV1.SubAreaCode = 43801

                Case -102 To -90.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 4390
                    RSRV1.SubAreaCode = 43901

                Case -90 To -78.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 4400
                    RSRV1.SubAreaCode = 44001

                Case -78 To -64.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 4430
                    RSRV1.SubAreaCode = 44301

                Case -64 To -61.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 4450
                    RSRV1.SubAreaCode = 44501

                Case -61 To -52.00001D 'Seismic region 34; good to -x1E-5
                    RSRV1.SeismicRegion = 34
                    RSRV1.GeoAreaCode = 4460
                    RSRV1.SubAreaCode = 44601

                ' 4020 / 40201 appears here and again for -30 to -8.00001D, matching the two uses
                ' of 402 in the basic branch.
                Case -52 To -37.00001D 'Seismic region 32; good to -x1E-5
                    RSRV1.SeismicRegion = 32
                    RSRV1.GeoAreaCode = 4020
                    RSRV1.SubAreaCode = 40201

                Case -37 To -30.00001D 'Seismic region 32; good to -x1E-5
                    RSRV1.SeismicRegion = 32
                    RSRV1.GeoAreaCode = 7380
                    RSRV1.SubAreaCode = 73801

                Case -30 To -8.00001D 'Seismic region 32; good to -x1E-5
                    RSRV1.SeismicRegion = 32
                    RSRV1.GeoAreaCode = 4020
                    RSRV1.SubAreaCode = 40201

                Case -8 To -1.00001D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 5330
                    RSRV1.SubAreaCode = 53301

                Case -1 To 7.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 5340
                    RSRV1.SubAreaCode = 53401

                Case 8 To 10.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 5420
                    RSRV1.SubAreaCode = 54201

                Case 11 To 16.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 5360
                    RSRV1.SubAreaCode = 53601

                Case 17 To 20.99999D 'Seismic region 36; good to -x1E-5
                    RSRV1.SeismicRegion = 36
                    RSRV1.GeoAreaCode = 5370
                    RSRV1.SubAreaCode = 53701

                Case 21 To 54.99999D 'Seismic region 49; good to -x1E-5
                    RSRV1.SeismicRegion = 49
                    RSRV1.GeoAreaCode = 7240
                    RSRV1.SubAreaCode = 72401

                Case 55 To 62.99999D 'Seismic region 29; good to -x1E-5
                    RSRV1.SeismicRegion = 29
                    RSRV1.GeoAreaCode = 3350
                    RSRV1.SubAreaCode = 33501

                Case 63 To 101.99999D 'Seismic region 28; good to -x1E-5
                    RSRV1.SeismicRegion = 28
                    RSRV1.GeoAreaCode = 3260
                    RSRV1.SubAreaCode = 32601

                Case 102 To 112.99999D 'Seismic region 28; good to -x1E-5
                    RSRV1.SeismicRegion = 28
                    RSRV1.GeoAreaCode = 3270
                    RSRV1.SubAreaCode = 32701

                Case 113 To 119.99999D 'Seismic region 28; good to -x1E-5
                    RSRV1.SeismicRegion = 28
                    RSRV1.GeoAreaCode = 3280
                    RSRV1.SubAreaCode = 32801

                Case 120 To 140.99999D 'Seismic region 41; good to -x1E-5
                    RSRV1.SeismicRegion = 41
                    RSRV1.GeoAreaCode = 6560
                    RSRV1.SubAreaCode = 65601

                Case 141 To 155.99999D 'Seismic region 41; good to -x1E-5
                    RSRV1.SeismicRegion = 41
                    RSRV1.GeoAreaCode = 6630
                    RSRV1.SubAreaCode = 66301

                Case 156 To 161.99999D 'Seismic region 19; good to -x1E-5
                    RSRV1.SeismicRegion = 19
                    RSRV1.GeoAreaCode = 2170
                    RSRV1.SubAreaCode = 21701

                Case 162 To 163.99999D 'Seismic region 19; good to -x1E-5
                    RSRV1.SeismicRegion = 19
                    RSRV1.GeoAreaCode = 2180
                    RSRV1.SubAreaCode = 21801

                ' This case is open-ended like the one in the basic branch, so Lon above 180 also
                ' returns region 1 here.
                Case Is >= 164 'Seismic region 1; good from x0.0
                    RSRV1.SeismicRegion = 1
                    RSRV1.GeoAreaCode = 30
                    RSRV1.SubAreaCode = 301
            End Select
        End If
        ' A new RegionCodes is built on every call, so callers can change the returned object without
        ' affecting later lookups.
        Return RSRV1
    End Function

End Class
