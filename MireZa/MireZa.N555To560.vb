' Converts a longitude into seismic region and area codes by testing it against a fixed list of
' inclusive Decimal bands in a single Select Case. N555To560 creates one RegionCodes object, lets
' one branch fill its three fields and returns it. It reads and writes no other state, so calls
' can come in any order. The two branches use the same band edges and the same seismic regions and
' differ only in how GeoAreaCode and SubAreaCode are written. Each detailed GeoAreaCode is the
' short code times ten, and each detailed SubAreaCode is the short code times 100 plus 1, so short
' 438 becomes 4380 and 43801.
Imports Microsoft.VisualBasic.Strings

Public Partial Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code using fixed
    ''' bands. Lon is read on a -180 to 180 scale, and GLRegions chooses between the short and the
    ''' detailed code form. Exactly one branch runs, and at most one case in it matches because the
    ''' bands do not overlap.
    ''' </summary>
    Private Function N555To560(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' RS starts as whatever New RegionCodes produces. If Lon matches no case, for example a
        ' value below -180, it is returned in that state and this method sets none of its three
        ' fields.
        Dim RS As New RegionCodes
        ' When GLRegions is False the short codes are filled in, with GeoAreaCode and SubAreaCode always
        ' equal. Otherwise the detailed branch below is used.
        If GLRegions = False Then

            ' Cases are tested in order, and To ranges include both ends. Negative bands end
            ' 0.00001 below the next band's start and positive bands end at .99999, so a
            ' whole-degree edge such as -169 or 8 belongs to the band that starts there. A value
            ' with more than five decimals that sits between one band's end and the next band's
            ' start, such as -169.000005, matches no case.
            Select Case Lon
                ' The westernmost band gives the same codes as the Is >= 170D case at the end.
                ' Longitudes from 170 east through 180 and on to just west of -169 therefore count
                ' as one area that spans the 180 meridian.
                Case -180D To -169.00001D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 3
                    RS.SubAreaCode = 3

                Case -169D To -165.00001D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 9
                    RS.SubAreaCode = 9

                Case -165D To -163.00001D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 10
                    RS.SubAreaCode = 10

                Case -163D To -157.00001D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 12
                    RS.SubAreaCode = 12

                Case -157D To -151.00001D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 17
                    RS.SubAreaCode = 17

                Case -151D To -142.00001D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 15
                    RS.SubAreaCode = 15

                ' The seismic region changes from 1 to 2 at -142. The order of the GeoAreaCode
                ' values is not the order of the bands: 20 comes before 19 going east.
                Case -142D To -135.00001D
                    RS.SeismicRegion = 2
                    RS.GeoAreaCode = 20
                    RS.SubAreaCode = 20

                Case -135D To -130.00001D
                    RS.SeismicRegion = 2
                    RS.GeoAreaCode = 19
                    RS.SubAreaCode = 19

                Case -130D To -120.00001D
                    RS.SeismicRegion = 2
                    RS.GeoAreaCode = 23
                    RS.SubAreaCode = 23

                Case -120D To -110.00001D
                    RS.SeismicRegion = 2
                    RS.GeoAreaCode = 24
                    RS.SubAreaCode = 24

                ' From -110 eastward the short codes become three-digit values, and the seismic
                ' region jumps to 34.
                Case -110D To -102.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 438
                    RS.SubAreaCode = 438

                ' Worked example: Lon = -100 is at least -102 and no more than -91.00001, so it
                ' gives seismic region 34 and code 439 in both fields.
                Case -102D To -91.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 439
                    RS.SubAreaCode = 439

                Case -91D To -86.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 441
                    RS.SubAreaCode = 441

                Case -86D To -78.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 440
                    RS.SubAreaCode = 440

                Case -78D To -64.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 443
                    RS.SubAreaCode = 443

                Case -64D To -59.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 445
                    RS.SubAreaCode = 445

                Case -59D To -52.00001D
                    RS.SeismicRegion = 34
                    RS.GeoAreaCode = 446
                    RS.SubAreaCode = 446

                Case -52D To -37.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 402
                    RS.SubAreaCode = 402

                ' Code 402 is used for two separate bands, -52 to -37.00001 and -32 to -9.00001.
                ' This 738 band lies between them, so a longitude of -35 gets 738 and not 402.
                Case -37D To -32.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 738
                    RS.SubAreaCode = 738

                Case -32D To -9.00001D
                    RS.SeismicRegion = 32
                    RS.GeoAreaCode = 402
                    RS.SubAreaCode = 402

                Case -9D To -1.00001D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 533
                    RS.SubAreaCode = 533

                ' This band crosses zero. Lon = 0, Lon = -0.5 and Lon = 7.99999 all give region 36
                ' with code 534.
                Case -1D To 7.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 534
                    RS.SubAreaCode = 534

                Case 8D To 12.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 542
                    RS.SubAreaCode = 542

                Case 13D To 14.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 536
                    RS.SubAreaCode = 536

                Case 15D To 20.99999D
                    RS.SeismicRegion = 36
                    RS.GeoAreaCode = 537
                    RS.SubAreaCode = 537

                ' A single code covers every longitude from 21 up to 54.99999. For example, Lon =
                ' 40 gives region 49 and code 724.
                Case 21D To 54.99999D
                    RS.SeismicRegion = 49
                    RS.GeoAreaCode = 724
                    RS.SubAreaCode = 724

                Case 55D To 62.99999D
                    RS.SeismicRegion = 29
                    RS.GeoAreaCode = 335
                    RS.SubAreaCode = 335

                ' This is the widest band in the table, running from 63 up to 101.99999. All of it
                ' maps to region 28 and code 326.
                Case 63D To 101.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 326
                    RS.SubAreaCode = 326

                Case 102D To 112.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 327
                    RS.SubAreaCode = 327

                Case 113D To 119.99999D
                    RS.SeismicRegion = 28
                    RS.GeoAreaCode = 328
                    RS.SubAreaCode = 328

                Case 120D To 138.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 656
                    RS.SubAreaCode = 656

                Case 139D To 154.99999D
                    RS.SeismicRegion = 41
                    RS.GeoAreaCode = 663
                    RS.SubAreaCode = 663

                Case 155D To 160.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 217
                    RS.SubAreaCode = 217

                Case 161D To 162.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 218
                    RS.SubAreaCode = 218

                ' This band is one degree wide. Lon = 163.5 lands here, but Lon = 164 moves on to
                ' the next case.
                Case 163D To 163.99999D
                    RS.SeismicRegion = 19
                    RS.GeoAreaCode = 219
                    RS.SubAreaCode = 219

                ' Between the 163 band and the final catch-all, the seismic region goes back to 1,
                ' with code 4 and not the 3 that the bands at both ends use.
                Case 164D To 169.99999D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 4
                    RS.SubAreaCode = 4

                ' Is >= 170D has no upper limit. A value above 180 lands here too and gets the
                ' same codes as 170 to 180.
                Case Is >= 170D
                    RS.SeismicRegion = 1
                    RS.GeoAreaCode = 3
                    RS.SubAreaCode = 3

            End Select
        Else

            ' Detailed branch. Its band edges and seismic regions match the short branch case for
            ' case, so any change to an edge has to be made in both Select blocks to keep the two
            ' code forms in agreement for the same longitude.
            Select Case Lon
                Case -180D To -169.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 30
                    ' Short code 3 becomes GeoAreaCode 30 and SubAreaCode 301. The rule geo =
                    ' short × 10 and sub = short × 100 + 1 holds for every case in this branch.
                    RS.SubAreaCode = 301

                Case -169D To -165.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 90
                    RS.SubAreaCode = 901

                Case -165D To -163.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 100
                    RS.SubAreaCode = 1001

                Case -163D To -157.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 120
                    RS.SubAreaCode = 1201

                Case -157D To -151.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 170
                    RS.SubAreaCode = 1701

                Case -151D To -142.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 150
                    RS.SubAreaCode = 1501

                ' As in the short branch, the seismic region changes to 2 here. Short code 20
                ' becomes 200 and 2001.
                Case -142D To -135.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 2
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 200
                    RS.SubAreaCode = 2001

                Case -135D To -130.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 2
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 190
                    RS.SubAreaCode = 1901

                Case -130D To -120.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 2
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 230
                    RS.SubAreaCode = 2301

                Case -120D To -110.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 2
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 240
                    RS.SubAreaCode = 2401

                Case -110D To -102.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4380
                    ' Worked example: Lon = -105 gives GeoAreaCode 4380 and SubAreaCode 43801
                    ' here. The short branch gives 438 in both fields for the same value.
                    RS.SubAreaCode = 43801

                Case -102D To -91.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4390
                    ' Lon = -100, traced through this case, gives region 34, 4390 and 43901. These
                    ' are the detailed forms of the short code 439.
                    RS.SubAreaCode = 43901

                Case -91D To -86.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4410
                    RS.SubAreaCode = 44101

                Case -86D To -78.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4400
                    RS.SubAreaCode = 44001

                Case -78D To -64.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4430
                    RS.SubAreaCode = 44301

                Case -64D To -59.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4450
                    RS.SubAreaCode = 44501

                Case -59D To -52.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 34
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4460
                    RS.SubAreaCode = 44601

                Case -52D To -37.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 32
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4020
                    RS.SubAreaCode = 40201

                ' This case gives the detailed form of code 738 for -37 to -32.00001. It splits
                ' the two bands that share 4020 and 40201.
                Case -37D To -32.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 32
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 7380
                    RS.SubAreaCode = 73801

                ' These are the same codes as the -52 to -37.00001 case two cases above. The 7380
                ' band separates the two.
                Case -32D To -9.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 32
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 4020
                    RS.SubAreaCode = 40201

                Case -9D To -1.00001D
                    'SEISMIC REGION
                    RS.SeismicRegion = 36
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 5330
                    RS.SubAreaCode = 53301

                ' Lon = 0 lands here and gives region 36, 5340 and 53401. These are the detailed
                ' forms of short code 534.
                Case -1D To 7.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 36
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 5340
                    RS.SubAreaCode = 53401


                Case 8D To 12.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 36
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 5420
                    RS.SubAreaCode = 54201

                Case 13D To 14.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 36
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 5360
                    RS.SubAreaCode = 53601


                Case 15D To 20.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 36
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 5370
                    RS.SubAreaCode = 53701


                ' Any longitude from 21 through 54.99999 gives 7240 and 72401. This matches short
                ' code 724 above.
                Case 21D To 54.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 49
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 7240
                    RS.SubAreaCode = 72401


                Case 55D To 62.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 29
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 3350
                    RS.SubAreaCode = 33501


                Case 63D To 101.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 28
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 3260
                    RS.SubAreaCode = 32601

                Case 102D To 112.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 28
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 3270
                    RS.SubAreaCode = 32701


                Case 113D To 119.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 28
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 3280
                    RS.SubAreaCode = 32801


                Case 120D To 138.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 41
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 6560
                    RS.SubAreaCode = 65601


                Case 139D To 154.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 41
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 6630
                    RS.SubAreaCode = 66301


                Case 155D To 160.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 19
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 2170
                    RS.SubAreaCode = 21701

                Case 161D To 162.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 19
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 2180
                    RS.SubAreaCode = 21801

                ' The one-degree band from 163 to 163.99999 gives 2190 and 21901, the detailed
                ' forms of 219.
                Case 163D To 163.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 19
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 2190
                    RS.SubAreaCode = 21901


                ' Short code 4 becomes 40 and 401 here. Region 1 returns before the final
                ' catch-all.
                Case 164D To 169.99999D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 40
                    RS.SubAreaCode = 401


                ' This catch-all matches the first case of this branch. Lon = 175 and Lon = -175
                ' both give region 1, 30 and 301, and any value above 180 does as well.
                Case Is >= 170D
                    'SEISMIC REGION
                    RS.SeismicRegion = 1
                    'GEOGRAPHICAL AREA
                    RS.GeoAreaCode = 30
                    RS.SubAreaCode = 301

            End Select
        End If
        ' There is only one return, and it is reached whether or not a case matched. The caller
        ' gets RS either way, and no exception marks an out-of-band longitude.
        Return RS
    End Function


End Class
