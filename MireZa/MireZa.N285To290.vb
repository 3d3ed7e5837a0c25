' Maps a longitude to a RegionCodes value holding a SeismicRegion, a GeoAreaCode and a
' SubAreaCode, using a fixed lookup over contiguous longitude bands. The longitude is first
' truncated to five decimal places. The GLRegions flag then picks one of two Select Case tables.
' Both tables share the same band bounds and the same SeismicRegion for each band, and differ only
' in the area codes: the GLRegions table stores the basic code times 10 as GeoAreaCode and the
' basic code times 100 plus 1 as SubAreaCode. The method reads and writes no shared state, so
' calls need no particular order.
Imports EGLDataContracts
Imports CalculationDataAccess
Partial Public Class MireZa


    ''' <summary>
    ''' Lon is compared against bands starting at -180, so it is expected in degrees. A value below
    ''' -180 matches no Case and keeps the defaults, while any value of 177 or more, including
    ''' values past 180, takes the last band. Lon is passed ByVal, so the truncation below changes
    ''' only the local copy. A magnitude above roughly 7.9E23 pushes the multiplication by 100000
    ''' past the Decimal range and throws OverflowException.
    ''' </summary>
    Private Function N285To290(Lon As Decimal, GLRegions As Boolean) As RegionCodes
        ' Every matching Case sets fields on this new object. When no Case matches, the object is
        ' still returned with the values New RegionCodes() gave it, so the result is never Nothing.
        N285To290 = New RegionCodes()
        ' Cut the longitude to five decimal places so that every value falls on a Case bound grid.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' When GLRegions is False, the basic codes are used and GeoAreaCode equals SubAreaCode. When GLRegions
        ' is True, the finer table in the Else branch is used. Both tables must keep the same
        ' interval bounds in the same order, or the two modes will disagree on which area a point
        ' falls in.
        If Not GLRegions Then
            ' Codes in this table are not in ascending order along the longitude axis, and several
            ' appear in more than one band. A new band must therefore be placed by its bounds, not
            ' by its code. Each Case sets all three fields, so a result never mixes values from
            ' two bands.
            Select Case Lon
                ' Each interval includes the whole degree it starts at and ends five decimal
                ' places short of the next one. So -160 falls in the next band, not this one. A
                ' value with more decimal places, such as -160.000005 or 9.999995, has been cut
                ' down to five places above, so it lands in the interval below the next whole
                ' degree. Nothing below -180 matches.
                Case -180 To -160.00001D
                    ' This band and the final Case Is >= 177 give the same 39 and 612 codes, so
                    ' the two ends of the longitude range meet in one area: -180 and 180 both
                    ' yield 612.
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 612 : N285To290.SubAreaCode = 612

                Case -160 To -121.00001D
                    ' Code 611 is also given to 145 up to 177 near the end of the table, so 611
                    ' covers two separate stretches on either side of the 612 band.
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 611 : N285To290.SubAreaCode = 611

                Case -121 To -115.00001D
                    ' SeismicRegion 4 covers four adjacent bands from -121 up to -109, each with
                    ' its own code, 47 to 50 in ascending order.
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 47 : N285To290.SubAreaCode = 47

                Case -115 To -113.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 48 : N285To290.SubAreaCode = 48

                Case -113 To -111.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 49 : N285To290.SubAreaCode = 49

                Case -111 To -109.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 50 : N285To290.SubAreaCode = 50

                Case -109 To -104.00001D
                    ' From here to -69 SeismicRegion stays 34, but the codes run 521, 522, 518,
                    ' 519, 520, 526, 514, 513, so a code number says nothing about where its band
                    ' lies.
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 521 : N285To290.SubAreaCode = 521

                Case -104 To -101.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 522 : N285To290.SubAreaCode = 522

                Case -101 To -100.00001D
                    ' A one-degree band. For example, Lon = -100.5 stays -100.5 after truncation,
                    ' is at least -101 and at most -100.00001, and so gets 518.
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 518 : N285To290.SubAreaCode = 518

                Case -100 To -98.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 519 : N285To290.SubAreaCode = 519

                Case -98 To -95.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 520 : N285To290.SubAreaCode = 520

                Case -95 To -83.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 526 : N285To290.SubAreaCode = 526

                Case -83 To -80.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 514 : N285To290.SubAreaCode = 514

                Case -80 To -69.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 513 : N285To290.SubAreaCode = 513

                Case -69 To -47.00001D
                    ' Code 402 returns two bands later for -39 up to -22, with 403 in between. A
                    ' change to 402 has to be made in both places, and in both tables.
                    N285To290.SeismicRegion = 32 : N285To290.GeoAreaCode = 402 : N285To290.SubAreaCode = 402

                Case -47 To -39.00001D
                    N285To290.SeismicRegion = 32 : N285To290.GeoAreaCode = 403 : N285To290.SubAreaCode = 403

                Case -39 To -22.00001D
                    N285To290.SeismicRegion = 32 : N285To290.GeoAreaCode = 402 : N285To290.SubAreaCode = 402
                Case -22 To -13.00001D
                    ' SeismicRegion 31 starts here and runs over three bands up to 10, with codes
                    ' 394, 395 and 396.
                    N285To290.SeismicRegion = 31 : N285To290.GeoAreaCode = 394 : N285To290.SubAreaCode = 394

                Case -13 To -7.00001D
                    N285To290.SeismicRegion = 31 : N285To290.GeoAreaCode = 395 : N285To290.SubAreaCode = 395

                Case -7 To 9.99999D
                    ' This band spans zero. Lon = 0 and Lon = 9.999999, which truncates to
                    ' 9.99999, both give 396, while exactly 10 moves on to 552.
                    N285To290.SeismicRegion = 31 : N285To290.GeoAreaCode = 396 : N285To290.SubAreaCode = 396

                Case 10 To 24.99999D
                    ' For example, Lon = 12.345678 truncates to 12.34567 and gets SeismicRegion 37
                    ' with code 552.
                    N285To290.SeismicRegion = 37 : N285To290.GeoAreaCode = 552 : N285To290.SubAreaCode = 552

                Case 25 To 34.99999D
                    N285To290.SeismicRegion = 37 : N285To290.GeoAreaCode = 553 : N285To290.SubAreaCode = 553

                Case 35 To 43.99999D
                    N285To290.SeismicRegion = 37 : N285To290.GeoAreaCode = 555 : N285To290.SubAreaCode = 555

                Case 44 To 48.99999D
                    ' SeismicRegion 29 covers four bands from 44 up to 65, with codes 351 to 354
                    ' in ascending order.
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 351 : N285To290.SubAreaCode = 351

                Case 49 To 50.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 352 : N285To290.SubAreaCode = 352

                Case 51 To 61.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 353 : N285To290.SubAreaCode = 353

                Case 62 To 64.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 354 : N285To290.SubAreaCode = 354

                Case 65 To 70.99999D
                    ' SeismicRegion 47 covers only this band and the next one, 65 up to 73.
                    N285To290.SeismicRegion = 47 : N285To290.GeoAreaCode = 710 : N285To290.SubAreaCode = 710

                Case 71 To 72.99999D
                    N285To290.SeismicRegion = 47 : N285To290.GeoAreaCode = 712 : N285To290.SubAreaCode = 712

                Case 73 To 79.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 308 : N285To290.SubAreaCode = 308

                Case 80 To 81.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 309 : N285To290.SubAreaCode = 309

                Case 82 To 85.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 310 : N285To290.SubAreaCode = 310

                Case 86 To 91.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 306 : N285To290.SubAreaCode = 306

                Case 92 To 97.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 313 : N285To290.SubAreaCode = 313

                Case 98 To 98.99999D
                    ' This single-degree band is the only one with SeismicRegion 25. Its
                    ' neighbours at 92 and 99 both use 26.
                    N285To290.SeismicRegion = 25 : N285To290.GeoAreaCode = 297 : N285To290.SubAreaCode = 297

                Case 99 To 99.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 318 : N285To290.SubAreaCode = 318

                Case 100 To 105.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 307 : N285To290.SubAreaCode = 307

                Case 106 To 107.99999D
                    ' Codes 664 and 307 interleave here: 100 up to 106 is 307, 106 up to 108 is
                    ' 664, 108 up to 109 is 307 again, and 109 up to 122 is 664 again, with
                    ' SeismicRegion switching between 26 and 41 to match.
                    N285To290.SeismicRegion = 41 : N285To290.GeoAreaCode = 664 : N285To290.SubAreaCode = 664

                Case 108 To 108.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 307 : N285To290.SubAreaCode = 307

                Case 109 To 121.99999D
                    N285To290.SeismicRegion = 41 : N285To290.GeoAreaCode = 664 : N285To290.SubAreaCode = 664

                Case 122 To 125.99999D
                    N285To290.SeismicRegion = 41 : N285To290.GeoAreaCode = 666 : N285To290.SubAreaCode = 666

                Case 126 To 127.99999D
                    ' SeismicRegion 20 covers four bands from 126 up to 137, with codes 234, 238,
                    ' 239 and 240.
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 234 : N285To290.SubAreaCode = 234

                Case 128 To 130.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 238 : N285To290.SubAreaCode = 238

                Case 131 To 131.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 239 : N285To290.SubAreaCode = 239

                Case 132 To 136.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 240 : N285To290.SubAreaCode = 240

                Case 137 To 144.99999D
                    ' This is the only band with SeismicRegion 18.
                    N285To290.SeismicRegion = 18 : N285To290.GeoAreaCode = 212 : N285To290.SubAreaCode = 212

                Case 145 To 176.99999D
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 611 : N285To290.SubAreaCode = 611

                ' Open-ended, so every value from 177 upward lands here, with no upper check at
                ' 180.
                Case Is >= 177
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 612 : N285To290.SubAreaCode = 612

            End Select
        Else
            ' Same bounds and the same SeismicRegion as the basic table. Each GeoAreaCode is the
            ' basic code times 10, and each SubAreaCode is the basic code times 100 plus 1. For
            ' example, the -180 band gives 612 for both fields in the basic table and gives 6120
            ' and 61201 here.
            Select Case Lon
                Case -180 To -160.00001D
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 6120 : N285To290.SubAreaCode = 61201

                Case -160 To -121.00001D
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 6110 : N285To290.SubAreaCode = 61101

                Case -121 To -115.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 470 : N285To290.SubAreaCode = 4701

                Case -115 To -113.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 480 : N285To290.SubAreaCode = 4801

                Case -113 To -111.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 490 : N285To290.SubAreaCode = 4901

                Case -111 To -109.00001D
                    N285To290.SeismicRegion = 4 : N285To290.GeoAreaCode = 500 : N285To290.SubAreaCode = 5001

                Case -109 To -104.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5210 : N285To290.SubAreaCode = 52101

                Case -104 To -101.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5220 : N285To290.SubAreaCode = 52201

                Case -101 To -100.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5180 : N285To290.SubAreaCode = 51801

                Case -100 To -98.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5190 : N285To290.SubAreaCode = 51901

                Case -98 To -95.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5200 : N285To290.SubAreaCode = 52001

                Case -95 To -83.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5260 : N285To290.SubAreaCode = 52601

                Case -83 To -80.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5140 : N285To290.SubAreaCode = 51401

                Case -80 To -69.00001D
                    N285To290.SeismicRegion = 34 : N285To290.GeoAreaCode = 5130 : N285To290.SubAreaCode = 51301

                Case -69 To -47.00001D
                    ' As in the basic table, 4020 and 40201 are reused for -39 up to -22, with the
                    ' 4030 band in between.
                    N285To290.SeismicRegion = 32 : N285To290.GeoAreaCode = 4020 : N285To290.SubAreaCode = 40201

                Case -47 To -39.00001D
                    N285To290.SeismicRegion = 32 : N285To290.GeoAreaCode = 4030 : N285To290.SubAreaCode = 40301

                Case -39 To -22.00001D
                    N285To290.SeismicRegion = 32 : N285To290.GeoAreaCode = 4020 : N285To290.SubAreaCode = 40201
                Case -22 To -13.00001D
                    N285To290.SeismicRegion = 31 : N285To290.GeoAreaCode = 3940 : N285To290.SubAreaCode = 39401

                Case -13 To -7.00001D
                    N285To290.SeismicRegion = 31 : N285To290.GeoAreaCode = 3950 : N285To290.SubAreaCode = 39501

                Case -7 To 9.99999D
                    ' Lon = 0 gives 3960 and 39601 here, against 396 for both fields in the basic
                    ' table.
                    N285To290.SeismicRegion = 31 : N285To290.GeoAreaCode = 3960 : N285To290.SubAreaCode = 39601

                Case 10 To 24.99999D
                    N285To290.SeismicRegion = 37 : N285To290.GeoAreaCode = 5520 : N285To290.SubAreaCode = 55201

                Case 25 To 34.99999D
                    N285To290.SeismicRegion = 37 : N285To290.GeoAreaCode = 5530 : N285To290.SubAreaCode = 55301

                Case 35 To 43.99999D
                    N285To290.SeismicRegion = 37 : N285To290.GeoAreaCode = 5550 : N285To290.SubAreaCode = 55501

                Case 44 To 48.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 3510 : N285To290.SubAreaCode = 35101

                Case 49 To 50.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 3520 : N285To290.SubAreaCode = 35201

                Case 51 To 61.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 3530 : N285To290.SubAreaCode = 35301

                Case 62 To 64.99999D
                    N285To290.SeismicRegion = 29 : N285To290.GeoAreaCode = 3540 : N285To290.SubAreaCode = 35401

                Case 65 To 70.99999D
                    N285To290.SeismicRegion = 47 : N285To290.GeoAreaCode = 7100 : N285To290.SubAreaCode = 71001

                Case 71 To 72.99999D
                    N285To290.SeismicRegion = 47 : N285To290.GeoAreaCode = 7120 : N285To290.SubAreaCode = 71201

                Case 73 To 79.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3080 : N285To290.SubAreaCode = 30801

                Case 80 To 81.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3090 : N285To290.SubAreaCode = 30901

                Case 82 To 85.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3100 : N285To290.SubAreaCode = 31001

                Case 86 To 91.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3060 : N285To290.SubAreaCode = 30601

                Case 92 To 97.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3130 : N285To290.SubAreaCode = 31301

                Case 98 To 98.99999D
                    N285To290.SeismicRegion = 25 : N285To290.GeoAreaCode = 2970 : N285To290.SubAreaCode = 29701

                Case 99 To 99.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3180 : N285To290.SubAreaCode = 31801

                Case 100 To 105.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3070 : N285To290.SubAreaCode = 30701

                Case 106 To 107.99999D
                    ' The 6640 and 3070 interleave of the basic table repeats here, so any change
                    ' to these four bands must be made in both tables.
                    N285To290.SeismicRegion = 41 : N285To290.GeoAreaCode = 6640 : N285To290.SubAreaCode = 66401

                Case 108 To 108.99999D
                    N285To290.SeismicRegion = 26 : N285To290.GeoAreaCode = 3070 : N285To290.SubAreaCode = 30701

                Case 109 To 121.99999D
                    N285To290.SeismicRegion = 41 : N285To290.GeoAreaCode = 6640 : N285To290.SubAreaCode = 66401

                Case 122 To 125.99999D
                    N285To290.SeismicRegion = 41 : N285To290.GeoAreaCode = 6660 : N285To290.SubAreaCode = 66601

                Case 126 To 127.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 2340 : N285To290.SubAreaCode = 23401

                Case 128 To 130.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 2380 : N285To290.SubAreaCode = 23801

                Case 131 To 131.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 2390 : N285To290.SubAreaCode = 23901

                Case 132 To 136.99999D
                    N285To290.SeismicRegion = 20 : N285To290.GeoAreaCode = 2400 : N285To290.SubAreaCode = 24001

                Case 137 To 144.99999D
                    ' Holds 2120 and 21201, derived from basic code 212 by the same times-10 and
                    ' times-100-plus-1 rule.
                    N285To290.SeismicRegion = 18 : N285To290.GeoAreaCode = 2120 : N285To290.SubAreaCode = 21201

                Case 145 To 176.99999D
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 6110 : N285To290.SubAreaCode = 61101

                Case Is >= 177
                    ' Same open end as the basic table, and the same codes as the first band of
                    ' this table, so -180 and 180 agree in this mode too.
                    N285To290.SeismicRegion = 39 : N285To290.GeoAreaCode = 6120 : N285To290.SubAreaCode = 61201
            End Select

        End If

    End Function
End Class
