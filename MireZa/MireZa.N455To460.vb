' Converts a longitude in degrees into a seismic region number plus area and sub-area codes by
' testing it against fixed west-to-east bands. A single RegionCodes value is created, filled in by
' whichever Case matches and then returned. The GLRegions flag only chooses between two parallel
' Select blocks with identical band limits and identical SeismicRegion values; only the two area
' codes differ. Nothing is read from or written to shared state, so calls need no particular
' order.
Option Strict Off
Option Explicit On
Imports System.Diagnostics.Debug

Partial Public Class MireZa


#Region "N455To460"

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area code.
    ''' When GLRegions is False it returns the plain code set, and when it is True it returns the detailed
    ''' set. Both sets use the same longitude bands in the same west-to-east order.
    ''' </summary>
    Private Function N455To460(ByVal Lon As Decimal,
                           ByVal GLRegions As Boolean) As RegionCodes

        ' RSRV is the only result; every Case writes all three fields. A longitude that matches no
        ' Case, such as anything below -180, returns RSRV as New RegionCodes left it, and no
        ' exception is raised here.
        Dim RSRV As New RegionCodes
        ' With GLRegions False, SubAreaCode always equals GeoAreaCode in every band.
        If GLRegions = False Then
            ' Each "A To B" range is inclusive at both ends, and each band's upper limit sits
            ' 0.00001 below the next band's start, so an integer boundary belongs to the eastern
            ' band: -142 gives region 2, area 21, not region 1, area 17. A value strictly inside
            ' that margin, such as -142.000005, is above -142.00001 and below -142, so it matches
            ' no Case.
            Select Case Lon
                ' Western edge of the table; these codes reappear in the open-ended Case Is >= 164
                ' at the end.
                Case -180 To -165.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 16
                    RSRV.SubAreaCode = 16

                ' Worked example: Lon = -150 falls in -165 To -142.00001, giving region 1, area
                ' 17, sub-area 17.
                Case -165 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 17
                    RSRV.SubAreaCode = 17

                Case -142 To -132.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 21
                    RSRV.SubAreaCode = 21

                Case -132 To -125.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 30
                    RSRV.SubAreaCode = 30

                ' A one-degree band: -124.5 gives region 3, area 31, while -124 already moves to
                ' the next band and gives region 2, area 28.
                Case -125 To -124.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 31
                    RSRV.SubAreaCode = 31

                ' SeismicRegion is not monotonic in longitude; region 2 sits between two region 3
                ' bands, so code must not assume region numbers rise from west to east.
                Case -124 To -119.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 28
                    RSRV.SubAreaCode = 28

                Case -119 To -117.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 32
                    RSRV.SubAreaCode = 32

                Case -117 To -114.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 33
                    RSRV.SubAreaCode = 33

                ' Region 34 covers ten consecutive bands from -114 up to -59.00001, each with its
                ' own area code.
                Case -114 To -104.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 456
                    RSRV.SubAreaCode = 456

                Case -104 To -97.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 462
                    RSRV.SubAreaCode = 462

                Case -97 To -93.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 464
                    RSRV.SubAreaCode = 464

                Case -93 To -88.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 466
                    RSRV.SubAreaCode = 466

                Case -88 To -83.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 468
                    RSRV.SubAreaCode = 468

                Case -83 To -74.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 470
                    RSRV.SubAreaCode = 470

                ' Area codes are not in ascending order across bands; 447, 475, 451 and 452 follow
                ' 470 here.
                Case -74 To -71.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 447
                    RSRV.SubAreaCode = 447

                Case -71 To -67.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 475
                    RSRV.SubAreaCode = 475

                Case -67 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 451
                    RSRV.SubAreaCode = 451

                Case -65 To -59.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 452
                    RSRV.SubAreaCode = 452

                ' Area 402 is assigned to two separate bands, -59 To -35.00001 and -22 To
                ' -5.00001, with 403 between them, so an area code alone does not identify a
                ' single band.
                Case -59 To -35.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402

                Case -35 To -22.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 403
                    RSRV.SubAreaCode = 403

                Case -22 To -5.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 402
                    RSRV.SubAreaCode = 402

                ' From here the bands cross zero, and upper limits switch from the -N.00001 form
                ' to the N.99999 form, keeping the same 0.00001 margin below the next integer.
                Case -5 To -2.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 539
                    RSRV.SubAreaCode = 539

                ' Worked example: Lon = 0 lands in -2 To 6.99999 and gives region 36, area 538,
                ' sub-area 538.
                Case -2 To 6.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 538
                    RSRV.SubAreaCode = 538

                Case 7 To 13.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 545
                    RSRV.SubAreaCode = 545

                Case 14 To 20.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 383
                    RSRV.SubAreaCode = 383

                Case 21 To 27.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 358
                    RSRV.SubAreaCode = 358

                ' Area 357 appears again at 37 To 47.99999, split from this band by area 361 in
                ' between.
                Case 28 To 31.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 357
                    RSRV.SubAreaCode = 357

                Case 32 To 36.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 361
                    RSRV.SubAreaCode = 361

                Case 37 To 47.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 357
                    RSRV.SubAreaCode = 357

                Case 48 To 50.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 338
                    RSRV.SubAreaCode = 338

                Case 51 To 57.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336

                ' A single-degree band with area 339 splits area 336 into 51 To 57.99999 and 59 To
                ' 64.99999.
                Case 58 To 58.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 339
                    RSRV.SubAreaCode = 339

                Case 59 To 64.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 336
                    RSRV.SubAreaCode = 336

                ' Region 48 sits between region 29 to the west and region 28 to the east.
                Case 65 To 74.99999D
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 713
                    RSRV.SubAreaCode = 713

                Case 75 To 79.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 329
                    RSRV.SubAreaCode = 329

                Case 80 To 82.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 331
                    RSRV.SubAreaCode = 331

                Case 83 To 90.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 332
                    RSRV.SubAreaCode = 332

                Case 91 To 114.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 334
                    RSRV.SubAreaCode = 334

                ' Region 41 covers 115 through 137.99999 across three bands.
                Case 115 To 129.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 658
                    RSRV.SubAreaCode = 658

                Case 130 To 133.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 657
                    RSRV.SubAreaCode = 657

                Case 134 To 137.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 661
                    RSRV.SubAreaCode = 661

                ' Region 19 covers 138 through 163.99999, the last bounded band.
                Case 138 To 140.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 223
                    RSRV.SubAreaCode = 223

                Case 141 To 145.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 224
                    RSRV.SubAreaCode = 224

                Case 146 To 151.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 221
                    RSRV.SubAreaCode = 221

                Case 152 To 163.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 222
                    RSRV.SubAreaCode = 222

                ' No upper limit: 164, 180 and even 200 all give region 1, area 16, the same codes
                ' as the first band. The table therefore wraps across the 180-degree line, and
                ' values above 180 are not rejected.
                Case Is >= 164
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 16
                    RSRV.SubAreaCode = 16

            End Select
        Else
            ' The detailed set uses the same band limits and the same SeismicRegion values as the
            ' plain set, but GeoAreaCode is the plain code times 10 and SubAreaCode is the plain
            ' code times 100 plus 1. For example, 456 becomes 4560 and 45601. Any change to a band
            ' limit or code must be made in both Select blocks to keep that correspondence.
            Select Case Lon
                ' Worked example: Lon = -170 gives region 1, area 160, sub-area 1601.
                Case -180 To -165.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 160
                    RSRV.SubAreaCode = 1601

                Case -165 To -142.00001D
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 170
                    RSRV.SubAreaCode = 1701

                Case -142 To -132.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 210
                    RSRV.SubAreaCode = 2101

                Case -132 To -125.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 300
                    RSRV.SubAreaCode = 3001

                Case -125 To -124.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 310
                    RSRV.SubAreaCode = 3101

                Case -124 To -119.00001D
                    RSRV.SeismicRegion = 2
                    RSRV.GeoAreaCode = 280
                    RSRV.SubAreaCode = 2801

                Case -119 To -117.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 320
                    RSRV.SubAreaCode = 3201

                Case -117 To -114.00001D
                    RSRV.SeismicRegion = 3
                    RSRV.GeoAreaCode = 330
                    RSRV.SubAreaCode = 3301

                ' Plain area 456 becomes 4560 here, and sub-area 456 × 100 + 1 = 45601.
                Case -114 To -104.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4560
                    RSRV.SubAreaCode = 45601

                Case -104 To -97.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4620
                    RSRV.SubAreaCode = 46201

                Case -97 To -93.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4640
                    RSRV.SubAreaCode = 46401

                Case -93 To -88.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4660
                    RSRV.SubAreaCode = 46601

                Case -88 To -83.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4680
                    RSRV.SubAreaCode = 46801

                Case -83 To -74.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4700
                    RSRV.SubAreaCode = 47001

                Case -74 To -71.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4470
                    RSRV.SubAreaCode = 44701

                Case -71 To -67.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4750
                    RSRV.SubAreaCode = 47501

                Case -67 To -65.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4510
                    RSRV.SubAreaCode = 45101

                Case -65 To -59.00001D
                    RSRV.SeismicRegion = 34
                    RSRV.GeoAreaCode = 4520
                    RSRV.SubAreaCode = 45201

                ' As in the plain set, area 4020 / 40201 is used for two separate bands, with 4030
                ' / 40301 between them.
                Case -59 To -35.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201

                Case -35 To -22.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4030
                    RSRV.SubAreaCode = 40301

                Case -22 To -5.00001D
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4020
                    RSRV.SubAreaCode = 40201

                Case -5 To -2.00001D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5390
                    RSRV.SubAreaCode = 53901

                ' Worked example: Lon = 0 gives region 36, area 5380, sub-area 53801.
                Case -2 To 6.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5380
                    RSRV.SubAreaCode = 53801

                Case 7 To 13.99999D
                    RSRV.SeismicRegion = 36
                    RSRV.GeoAreaCode = 5450
                    RSRV.SubAreaCode = 54501

                Case 14 To 20.99999D
                    RSRV.SeismicRegion = 31
                    RSRV.GeoAreaCode = 3830
                    RSRV.SubAreaCode = 38301

                Case 21 To 27.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3580
                    RSRV.SubAreaCode = 35801

                Case 28 To 31.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3570
                    RSRV.SubAreaCode = 35701

                Case 32 To 36.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3610
                    RSRV.SubAreaCode = 36101

                Case 37 To 47.99999D
                    RSRV.SeismicRegion = 30
                    RSRV.GeoAreaCode = 3570
                    RSRV.SubAreaCode = 35701

                Case 48 To 50.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3380
                    RSRV.SubAreaCode = 33801

                Case 51 To 57.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601

                ' The narrow 58 To 58.99999 band keeps its own 3390 / 33901 pair between two 3360
                ' / 33601 bands.
                Case 58 To 58.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3390
                    RSRV.SubAreaCode = 33901

                Case 59 To 64.99999D
                    RSRV.SeismicRegion = 29
                    RSRV.GeoAreaCode = 3360
                    RSRV.SubAreaCode = 33601

                ' Region 48, from the plain area 713, becomes 7130 and 71301.
                Case 65 To 74.99999D
                    RSRV.SeismicRegion = 48
                    RSRV.GeoAreaCode = 7130
                    RSRV.SubAreaCode = 71301

                Case 75 To 79.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3290
                    RSRV.SubAreaCode = 32901

                Case 80 To 82.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3310
                    RSRV.SubAreaCode = 33101

                Case 83 To 90.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3320
                    RSRV.SubAreaCode = 33201

                Case 91 To 114.99999D
                    RSRV.SeismicRegion = 28
                    RSRV.GeoAreaCode = 3340
                    RSRV.SubAreaCode = 33401

                Case 115 To 129.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6580
                    RSRV.SubAreaCode = 65801

                Case 130 To 133.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6570
                    RSRV.SubAreaCode = 65701

                Case 134 To 137.99999D
                    RSRV.SeismicRegion = 41
                    RSRV.GeoAreaCode = 6610
                    RSRV.SubAreaCode = 66101

                Case 138 To 140.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2230
                    RSRV.SubAreaCode = 22301

                Case 141 To 145.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2240
                    RSRV.SubAreaCode = 22401

                Case 146 To 151.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2210
                    RSRV.SubAreaCode = 22101

                Case 152 To 163.99999D
                    RSRV.SeismicRegion = 19
                    RSRV.GeoAreaCode = 2220
                    RSRV.SubAreaCode = 22201

                ' Same wrap as the plain set: any value of 164 or more, including values above
                ' 180, gets the first band's detailed codes, 160 and 1601.
                Case Is >= 164
                    RSRV.SeismicRegion = 1
                    RSRV.GeoAreaCode = 160
                    RSRV.SubAreaCode = 1601
            End Select
        End If
        ' RSRV is returned whether or not a Case matched, so a longitude below -180 or inside a
        ' boundary margin comes back with the fields as New RegionCodes set them.
        Return RSRV

    End Function
#End Region

End Class
