' Turns one Decimal longitude into a RegionCodes value for a single latitude band by walking an
' ordered ladder of Select Case ranges from the -180 edge eastward. The Boolean flag only decides
' which of two parallel ladders runs, each with 43 cases, and only one ladder is evaluated per
' call. The function reads no class fields and keeps no state between calls, so callers may use it
' in any order. The newer ladder's area codes follow a fixed pattern from the older ones, so the
' two can be checked against each other row by row.
Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code for one
    ''' latitude band. GLRegions picks the table: False gives the older codes and True the newer ones.
    ''' Both branches use the same band edges and the same SeismicRegion for each band, so any
    ''' change to an edge or a region must be made in both.
    ''' </summary>
    Private Function N495To500(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A longitude below -180 matches no case, so this object comes back holding only the
        ' values New RegionCodes gives it.
        Dim Result As New RegionCodes


        ' The two ladders sit in separate arms of this If, so each matching case sets the three
        ' Result fields once and no value from one table can leak into the other.
        If GLRegions = False Then

        ' Select Case tests its clauses top to bottom and stops at the first match, so bands must
        ' stay in ascending order without overlap. Each upper bound stops 0.00001 short of the
        ' next band's whole-degree edge, so an edge such as -165 belongs only to the band east of
        ' it.
        Select Case Lon
            ' Worked example: Lon = -170D is at least -180 and at most -165.00001, so this case
            ' matches and gives region 1 with both codes 16. In this older table GeoAreaCode and
            ' SubAreaCode carry the same number in every case.
            Case -180 To -165.00001D
                Result.SeismicRegion = 1
                Result.GeoAreaCode = 16
                Result.SubAreaCode = 16

            Case -165 To -142.00001D
                Result.SeismicRegion = 1
                Result.GeoAreaCode = 17
                Result.SubAreaCode = 17

            Case -142 To -132.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 21
                Result.SubAreaCode = 21

            Case -132 To -123.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 25
                Result.SubAreaCode = 25

            Case -123 To -114.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 23
                Result.SubAreaCode = 23

            Case -114 To -110.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 24
                Result.SubAreaCode = 24

            ' At -110 the SeismicRegion changes from 2 to 34 and stays 34 through the band ending
            ' at -52.00001, so region boundaries fall on band edges and never inside a band.
            Case -110 To -102.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 438
                Result.SubAreaCode = 438

            Case -102 To -95.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 439
                Result.SubAreaCode = 439

            Case -95 To -79.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 441
                Result.SubAreaCode = 441

            Case -79 To -67.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 447
                Result.SubAreaCode = 447

            Case -67 To -65.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 448
                Result.SubAreaCode = 448

            Case -65 To -61.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 450
                Result.SubAreaCode = 450

            Case -61 To -59.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 454
                Result.SubAreaCode = 454

            Case -59 To -53.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 455
                Result.SubAreaCode = 455

            ' This band is only one degree wide, and its code 446 is lower than the 454 and 455 to
            ' its west, so codes do not rise with longitude and cannot be found by arithmetic on
            ' Lon.
            Case -53 To -52.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 446
                Result.SubAreaCode = 446

            Case -52 To -34.00001D
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 402
                Result.SubAreaCode = 402

            Case -34 To -24.00001D
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 403
                Result.SubAreaCode = 403

            ' Code 402 repeats here after the 403 band, so it covers two separate ranges, -52 to
            ' -34.00001 and -24 to -3.00001; a change meant for 402 has to be made in both cases.
            Case -24 To -3.00001D
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 402
                Result.SubAreaCode = 402

            ' From here on the upper bounds are written as .99999 below a positive edge instead of
            ' .00001 past a negative one; both forms leave the same 0.00001 step before the next
            ' whole degree.
            Case -3 To 5.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 538
                Result.SubAreaCode = 538

            Case 6 To 12.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 543
                Result.SubAreaCode = 543

            Case 13 To 18.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 547
                Result.SubAreaCode = 547

            Case 19 To 22.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 548
                Result.SubAreaCode = 548

            ' At 24 degrees wide, 23 to 46.99999 is the widest closed band in the ladder and the
            ' only one for region 30.
            Case 23 To 46.99999D
                Result.SeismicRegion = 30
                Result.GeoAreaCode = 357
                Result.SubAreaCode = 357

            Case 47 To 64.99999D
                Result.SeismicRegion = 29
                Result.GeoAreaCode = 336
                Result.SubAreaCode = 336

            ' Region 48 holds just this one band, between region 29 to the west and region 28 to
            ' the east.
            Case 65 To 74.99999D
                Result.SeismicRegion = 48
                Result.GeoAreaCode = 713
                Result.SubAreaCode = 713

            Case 75 To 85.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 329
                Result.SubAreaCode = 329

            Case 86 To 87.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 331
                Result.SubAreaCode = 331

            ' From 86 to 116.99999 the codes run 331, 333, 334, 333, 334, 333, so 333 and 334 each
            ' span several disjoint ranges inside region 28. Example: Lon = 100 matches the 99 to
            ' 106.99999 case and gets 334, while Lon = 95 gets 333.
            Case 88 To 90.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 333
                Result.SubAreaCode = 333

            Case 91 To 93.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 334
                Result.SubAreaCode = 334

            Case 94 To 98.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 333
                Result.SubAreaCode = 333

            Case 99 To 106.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 334
                Result.SubAreaCode = 334

            Case 107 To 116.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 333
                Result.SubAreaCode = 333

            Case 117 To 119.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 657
                Result.SubAreaCode = 657

            Case 120 To 125.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 658
                Result.SubAreaCode = 658

            ' Code 657 returns here after the 658 band, covering both 117 to 119.99999 and 126 to
            ' 130.99999.
            Case 126 To 130.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 657
                Result.SubAreaCode = 657

            Case 131 To 136.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 656
                Result.SubAreaCode = 656

            Case 137 To 140.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 661
                Result.SubAreaCode = 661

            Case 141 To 144.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 662
                Result.SubAreaCode = 662

            Case 145 To 147.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 663
                Result.SubAreaCode = 663

            ' Region 19 covers three consecutive bands from 148 up to 163.99999, the last region
            ' before the ladder wraps back to region 1.
            Case 148 To 152.99999D
                Result.SeismicRegion = 19
                Result.GeoAreaCode = 220
                Result.SubAreaCode = 220

            Case 153 To 156.99999D
                Result.SeismicRegion = 19
                Result.GeoAreaCode = 221
                Result.SubAreaCode = 221

            Case 157 To 163.99999D
                Result.SeismicRegion = 19
                Result.GeoAreaCode = 222
                Result.SubAreaCode = 222

            ' Is >= 164 has no upper limit, so 164 through 180 and any larger value all get the
            ' same codes as the band starting at -180. Example: Lon = 179.5 and Lon = 200 both
            ' land here with region 1 and codes 16.
            Case Is >= 164
                Result.SeismicRegion = 1
                Result.GeoAreaCode = 16
                Result.SubAreaCode = 16

        End Select

        Else 'New GLR Table look up

            ' This ladder keeps the older ladder's order and bounds case for case, so the
            ' first-match rule picks the same band for any Lon in either table.
            Select Case Lon

            ' Each newer GeoAreaCode is the older code times 10, and each SubAreaCode is the older
            ' code times 100 plus 1: for Lon = -170 the older 16 becomes 160 and 1601. Unlike the
            ' older table, the two fields never hold the same number here.
            Case -180 To -165.00001D
                Result.SeismicRegion = 1
                Result.GeoAreaCode = 160
                Result.SubAreaCode = 1601

            Case -165 To -142.00001D
                Result.SeismicRegion = 1
                Result.GeoAreaCode = 170
                Result.SubAreaCode = 1701

            Case -142 To -132.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 210
                Result.SubAreaCode = 2101

            Case -132 To -123.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 250
                Result.SubAreaCode = 2501

            Case -123 To -114.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 230
                Result.SubAreaCode = 2301

            Case -114 To -110.00001D
                Result.SeismicRegion = 2
                Result.GeoAreaCode = 240
                Result.SubAreaCode = 2401

            ' The same rule holds for three-digit codes: older 438 gives 438 × 10 = 4380 and 438 ×
            ' 100 + 1 = 43801, so SubAreaCode reaches five digits in this table.
            Case -110 To -102.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4380
                Result.SubAreaCode = 43801

            Case -102 To -95.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4390
                Result.SubAreaCode = 43901

            Case -95 To -79.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4410
                Result.SubAreaCode = 44101

            Case -79 To -67.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4470
                Result.SubAreaCode = 44701

            Case -67 To -65.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4480
                Result.SubAreaCode = 44801

            Case -65 To -61.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4500
                Result.SubAreaCode = 45001

            Case -61 To -59.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4540
                Result.SubAreaCode = 45401

            Case -59 To -53.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4550
                Result.SubAreaCode = 45501

            Case -53 To -52.00001D
                Result.SeismicRegion = 34
                Result.GeoAreaCode = 4460
                Result.SubAreaCode = 44601

            Case -52 To -34.00001D
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 4020
                Result.SubAreaCode = 40201

            Case -34 To -24.00001D
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 4030
                Result.SubAreaCode = 40301

            ' As in the older table, 4020 with 40201 covers two separate ranges on either side of
            ' the 4030 band.
            Case -24 To -3.00001D
                Result.SeismicRegion = 32
                Result.GeoAreaCode = 4020
                Result.SubAreaCode = 40201

            Case -3 To 5.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 5380
                Result.SubAreaCode = 53801

            Case 6 To 12.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 5430
                Result.SubAreaCode = 54301

            Case 13 To 18.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 5470
                Result.SubAreaCode = 54701

            Case 19 To 22.99999D
                Result.SeismicRegion = 36
                Result.GeoAreaCode = 5480
                Result.SubAreaCode = 54801

            Case 23 To 46.99999D
                Result.SeismicRegion = 30
                Result.GeoAreaCode = 3570
                Result.SubAreaCode = 35701

            Case 47 To 64.99999D
                Result.SeismicRegion = 29
                Result.GeoAreaCode = 3360
                Result.SubAreaCode = 33601

            Case 65 To 74.99999D
                Result.SeismicRegion = 48
                Result.GeoAreaCode = 7130
                Result.SubAreaCode = 71301

            Case 75 To 85.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3290
                Result.SubAreaCode = 32901
            ' Example: Lon = 87.5 is at least 86 and at most 87.99999, so it matches here and gets
            ' 3310 and 33101, derived from the older 331.
            Case 86 To 87.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3310
                Result.SubAreaCode = 33101

            Case 88 To 90.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3330
                Result.SubAreaCode = 33301

            Case 91 To 93.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3340
                Result.SubAreaCode = 33401

            ' The 3330 and 3340 pairs alternate over the same ranges as 333 and 334 in the older
            ' ladder, so both must change together.
            Case 94 To 98.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3330
                Result.SubAreaCode = 33301

            Case 99 To 106.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3340
                Result.SubAreaCode = 33401

            Case 107 To 116.99999D
                Result.SeismicRegion = 28
                Result.GeoAreaCode = 3330
                Result.SubAreaCode = 33301

            Case 117 To 119.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6570
                Result.SubAreaCode = 65701

            Case 120 To 125.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6580
                Result.SubAreaCode = 65801

            ' 6570 with 65701 repeats the codes of the 117 band, mirroring the older 657 split
            ' around the 658 band.
            Case 126 To 130.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6570
                Result.SubAreaCode = 65701

            Case 131 To 136.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6560
                Result.SubAreaCode = 65601

            Case 137 To 140.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6610
                Result.SubAreaCode = 66101

            Case 141 To 144.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6620
                Result.SubAreaCode = 66201

            Case 145 To 147.99999D
                Result.SeismicRegion = 41
                Result.GeoAreaCode = 6630
                Result.SubAreaCode = 66301

            Case 148 To 152.99999D
                Result.SeismicRegion = 19
                Result.GeoAreaCode = 2200
                Result.SubAreaCode = 22001

            Case 153 To 156.99999D
                Result.SeismicRegion = 19
                Result.GeoAreaCode = 2210
                Result.SubAreaCode = 22101

            Case 157 To 163.99999D
                Result.SeismicRegion = 19
                Result.GeoAreaCode = 2220
                Result.SubAreaCode = 22201

            ' As in the older ladder, every value from 164 upward wraps to the codes of the band
            ' starting at -180, here 160 and 1601.
            Case Is >= 164
                Result.SeismicRegion = 1
                Result.GeoAreaCode = 160
                Result.SubAreaCode = 1601
            End Select
        End If

        ' Both arms fall through to this single return, so the caller gets the object whether or
        ' not a case set its fields.
        Return Result
    End Function

End Class
