' Maps a longitude to a seismic region number and two area codes by matching it against a fixed
' list of contiguous longitude bands that run west to east from -180. The function picks one of
' two parallel Select Case tables from a flag, truncates the longitude to five decimal places, and
' fills the three fields of a new RegionCodes from the first matching band. The two tables share
' every band edge and seismic region. The second table writes each geo area code as the plain code
' times ten, and each sub-area code as the plain code times one hundred plus one. Option Strict
' Off permits implicit narrowing conversions in this file, while Option Explicit On still requires
' every variable to be declared.
Option Strict Off
Option Explicit On


Partial Public Class MireZa

    ''' <summary>
    ''' Looks up one longitude in fixed bands and returns its seismic region, geo area code and
    ''' sub-area code. When GLRegions is False the plain scheme is used. Otherwise the extended scheme is
    ''' used, with the same band edges and regions but wider codes. Example: a band coded 438 in the
    ''' plain scheme becomes 4380 and 43801.
    ''' </summary>
    Private Function N535To540(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Any longitude that matches no Case is returned in the state New RegionCodes leaves it, because
        ' no field is assigned. This includes values below -180.
        Dim rv As New RegionCodes

        ' Both Select blocks must keep the same band edges and seismic regions in the same order.
        ' A band changed in only one branch makes the result depend on GLRegions beyond the code format.
        If GLRegions = False Then
            ' Truncating toward negative infinity at the fifth decimal place closes the gap
            ' between one band's upper edge and the next band's lower edge. For 0.999995,
            ' multiplying gives 99999.5, Math.Floor gives 99999 and dividing gives 0.99999, which
            ' lands in the -6 band instead of falling between 0.99999 and 1 and matching nothing.
            ' For -172.000005 the result is -172.00001, the top of the first band. Lon * 100000D
            ' throws OverflowException if the product leaves the Decimal range.
            Select Case Math.Floor(Lon * 100000D) / 100000D

                ' Case ranges written with To include both ends, and the first matching Case wins.
                ' The bands are listed in ascending order and do not overlap, so one band applies
                ' to any truncated value from -180 up. Exactly -180 falls here, but -180.000001
                ' truncates to -180.00001 and matches nothing.
                Case -180D To -172.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 7
                    rv.SubAreaCode = 7

                Case -172D To -165.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 9
                    rv.SubAreaCode = 9

                Case -165D To -163.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 10
                    rv.SubAreaCode = 10

                Case -163D To -142.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 17
                    rv.SubAreaCode = 17

                Case -142D To -135.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 21
                    rv.SubAreaCode = 21

                Case -135D To -130.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 22
                    rv.SubAreaCode = 22

                Case -130D To -120.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 23
                    rv.SubAreaCode = 23

                Case -120D To -110.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 24
                    rv.SubAreaCode = 24

                ' Seismic region 34 covers six consecutive bands from -110 to -52.00001, each with
                ' its own geo area code.
                Case -110D To -102.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 438
                    rv.SubAreaCode = 438

                Case -102D To -95.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 439
                    rv.SubAreaCode = 439

                Case -95D To -81.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 441
                    rv.SubAreaCode = 441

                Case -81D To -68.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 443
                    rv.SubAreaCode = 443

                Case -68D To -55.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 445
                    rv.SubAreaCode = 445

                Case -55D To -52.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 446
                    rv.SubAreaCode = 446

                ' This band and the one starting at -25 both yield code 402, so two separate
                ' stretches of longitude share a code, with the 738 and 403 bands lying between
                ' them.
                Case -52D To -37.00001D
                    'no sub areas
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 402
                    rv.SubAreaCode = 402

                Case -37D To -32.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 738
                    rv.SubAreaCode = 738

                Case -32D To -25.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 403
                    rv.SubAreaCode = 403

                ' Returns the same 402 as the -52 band, so a caller cannot tell the two stretches
                ' apart from the result alone.
                Case -25D To -11.00001D
                    'no sub areas
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 402
                    rv.SubAreaCode = 402

                Case -11D To -6.00001D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 532
                    rv.SubAreaCode = 532

                ' This is the only band that spans zero longitude; 0 itself and every value up to
                ' 0.99999 after truncation return 533.
                Case -6D To 0.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 533
                    rv.SubAreaCode = 533

                Case 1D To 4.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 534
                    rv.SubAreaCode = 534

                Case 5D To 6.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 540
                    rv.SubAreaCode = 540

                Case 7D To 13.99999D
                    'no sub areas
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 543
                    rv.SubAreaCode = 543

                Case 14D To 23.99999D
                    'no sub areas
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 548
                    rv.SubAreaCode = 548

                ' At 31 degrees this is the widest band with a finite upper edge; any longitude
                ' from 24 up to 54.99999 after truncation maps to region 49.
                Case 24D To 54.99999D
                    rv.SeismicRegion = 49
                    rv.GeoAreaCode = 724
                    rv.SubAreaCode = 724

                Case 55D To 60.99999D
                    'no sub areas
                    rv.SeismicRegion = 29
                    rv.GeoAreaCode = 335
                    rv.SubAreaCode = 335

                Case 61D To 64.99999D
                    'no sub areas
                    rv.SeismicRegion = 29
                    rv.GeoAreaCode = 336
                    rv.SubAreaCode = 336

                Case 65D To 74.99999D
                    'no sub areas
                    rv.SeismicRegion = 48
                    rv.GeoAreaCode = 713
                    rv.SubAreaCode = 713

                Case 75D To 77.99999D
                    'no sub areas
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 329
                    rv.SubAreaCode = 329

                ' Region 28 spans four bands from 75 to 118.99999, and this 24-degree band is the
                ' widest of them.
                Case 78D To 101.99999D
                    'no sub areas
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 326
                    rv.SubAreaCode = 326

                Case 102D To 112.99999D
                    'no sub areas
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 327
                    rv.SubAreaCode = 327

                Case 113D To 118.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 328
                    rv.SubAreaCode = 328

                Case 119D To 126.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 657
                    rv.SubAreaCode = 657

                Case 127D To 136.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 656
                    rv.SubAreaCode = 656

                Case 137D To 140.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 661
                    rv.SubAreaCode = 661

                Case 141D To 143.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 662
                    rv.SubAreaCode = 662

                Case 144D To 154.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 663
                    rv.SubAreaCode = 663

                ' Region 19 consists of three three-degree bands from 155 to 163.99999.
                Case 155D To 157.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 217
                    rv.SubAreaCode = 217

                Case 158D To 160.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 218
                    rv.SubAreaCode = 218

                Case 161D To 163.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 219
                    rv.SubAreaCode = 219

                ' Seismic region 1 resumes here, so it sits at both ends of the scale: from -180
                ' to -142.00001 and from 164 upward, covering both sides of the 180 meridian.
                Case 164D To 169.99999D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 4
                    rv.SubAreaCode = 4

                Case 170D To 174.99999D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 5
                    rv.SubAreaCode = 5

                ' This Case is open-ended, so any value of 175 or more, including longitudes above
                ' 180, gets code 6. The low end behaves differently, because values below -180
                ' match nothing.
                Case Is >= 175D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 6
                    rv.SubAreaCode = 6

            End Select

        Else

            ' The same truncation is repeated so that both schemes place a given longitude in the
            ' same band. Example: plain 532 becomes geo code 5320 and sub-area code 53201 here.
            Select Case Math.Floor(Lon * 100000D) / 100000D

                ' Example: -175 truncates to -175, matches this band and returns region 1 with geo
                ' code 70 and sub-area code 701, compared with 7 and 7 in the plain table.
                Case -180D To -172.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 70
                    rv.SubAreaCode = 701

                Case -172D To -165.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 90
                    rv.SubAreaCode = 901

                Case -165D To -163.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 100
                    rv.SubAreaCode = 1001

                Case -163D To -142.00001D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 170
                    rv.SubAreaCode = 1701

                Case -142D To -135.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 210
                    rv.SubAreaCode = 2101

                Case -135D To -130.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 220
                    rv.SubAreaCode = 2201
                Case -130D To -120.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 230
                    rv.SubAreaCode = 2301

                Case -120D To -110.00001D
                    rv.SeismicRegion = 2
                    rv.GeoAreaCode = 240
                    rv.SubAreaCode = 2401

                ' Example: -105.5 is already exact at five decimals, so it matches here unchanged
                ' and gives region 34, as it does in the plain table.
                Case -110D To -102.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4380
                    rv.SubAreaCode = 43801

                Case -102D To -95.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4390
                    rv.SubAreaCode = 43901

                Case -95D To -81.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4410
                    rv.SubAreaCode = 44101

                Case -81D To -68.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4430
                    rv.SubAreaCode = 44301

                Case -68D To -55.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4450
                    rv.SubAreaCode = 44501

                Case -55D To -52.00001D
                    rv.SeismicRegion = 34
                    rv.GeoAreaCode = 4460
                    rv.SubAreaCode = 44601

                ' As in the plain table, this band and the -25 band both produce 4020 and 40201.
                Case -52D To -37.00001D
                    'no sub areas
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4020
                    rv.SubAreaCode = 40201

                Case -37D To -32.00001D
                    'no sub areas
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 7380
                    rv.SubAreaCode = 73801

                Case -32D To -25.00001D
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4030
                    rv.SubAreaCode = 40301

                ' Same codes as the -52 band; only the band between -37 and -25.00001 separates
                ' them.
                Case -25D To -11.00001D
                    'no sub areas
                    rv.SeismicRegion = 32
                    rv.GeoAreaCode = 4020
                    rv.SubAreaCode = 40201

                Case -11D To -6.00001D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5320
                    rv.SubAreaCode = 53201

                Case -6D To 0.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5330
                    rv.SubAreaCode = 53301

                Case 1D To 4.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5340
                    rv.SubAreaCode = 53401

                Case 5D To 6.99999D
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5400
                    rv.SubAreaCode = 54001

                Case 7D To 13.99999D
                    'no sub areas
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5430
                    rv.SubAreaCode = 54301

                Case 14D To 23.99999D
                    'no sub areas
                    rv.SeismicRegion = 36
                    rv.GeoAreaCode = 5480
                    rv.SubAreaCode = 54801

                ' The widest finite band again; 24 up to 54.99999 gives region 49 with 7240 and
                ' 72401.
                Case 24D To 54.99999D
                    rv.SeismicRegion = 49
                    rv.GeoAreaCode = 7240
                    rv.SubAreaCode = 72401

                Case 55D To 60.99999D
                    'no sub areas
                    rv.SeismicRegion = 29
                    rv.GeoAreaCode = 3350
                    rv.SubAreaCode = 33501

                Case 61D To 64.99999D
                    'no sub areas
                    rv.SeismicRegion = 29
                    rv.GeoAreaCode = 3360
                    rv.SubAreaCode = 33601

                Case 65D To 74.99999D
                    'no sub areas
                    rv.SeismicRegion = 48
                    rv.GeoAreaCode = 7130
                    rv.SubAreaCode = 71301

                Case 75D To 77.99999D
                    'no sub areas
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3290
                    rv.SubAreaCode = 32901

                Case 78D To 101.99999D
                    'no sub areas
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3260
                    rv.SubAreaCode = 32601

                Case 102D To 112.99999D
                    'no sub areas
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3270
                    rv.SubAreaCode = 32701

                Case 113D To 118.99999D
                    rv.SeismicRegion = 28
                    rv.GeoAreaCode = 3280
                    rv.SubAreaCode = 32801

                Case 119D To 126.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6570
                    rv.SubAreaCode = 65701

                Case 127D To 136.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6560
                    rv.SubAreaCode = 65601

                Case 137D To 140.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6610
                    rv.SubAreaCode = 66101

                Case 141D To 143.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6620
                    rv.SubAreaCode = 66201

                Case 144D To 154.99999D
                    'no sub areas
                    rv.SeismicRegion = 41
                    rv.GeoAreaCode = 6630
                    rv.SubAreaCode = 66301

                Case 155D To 157.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 2170
                    rv.SubAreaCode = 21701

                Case 158D To 160.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 2180
                    rv.SubAreaCode = 21801

                Case 161D To 163.99999D
                    rv.SeismicRegion = 19
                    rv.GeoAreaCode = 2190
                    rv.SubAreaCode = 21901

                ' Region 1 resumes as in the plain table; codes 40, 50 and 60 follow the times-ten
                ' rule from 4, 5 and 6.
                Case 164D To 169.99999D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 40
                    rv.SubAreaCode = 401

                Case 170D To 174.99999D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 50
                    rv.SubAreaCode = 501

                ' This Case is also open-ended, so values above 180 get 60 and 601.
                Case Is >= 175D
                    rv.SeismicRegion = 1
                    rv.GeoAreaCode = 60
                    rv.SubAreaCode = 601

            End Select

        End If

        ' rv is created fresh on each call, so no result carries over between calls or between the
        ' two schemes.
        Return rv

    End Function


End Class
