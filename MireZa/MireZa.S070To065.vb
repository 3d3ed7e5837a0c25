' Maps a longitude in decimal degrees to a seismic region number, a geographic area code and a
' subarea code, using a fixed list of longitude bands that run west to east from -180. The one
' function first floors the longitude to five decimal places, then reads one of two parallel
' Select Case blocks chosen by the Boolean flag. Both blocks share the same band edges and region
' numbers and differ only in how long the area codes are. The three values are set on a new
' RegionCodes object, and no state is kept between calls, so calls need no set order.
Partial Public Class MireZa
    ''' <summary>
    ''' 960-S-070-฿฿฿฿  Determine Seismic Region - CONUS ONLY, 6 or 7 Factor Request
    ''' </summary>
    ''' <param name="Lon">Longitude using ͟L͟o͟n͟_͟I͟r͟v͟D͟e͟g͟r͟e͟e͟+͟L͟o͟n͟_͟I͟r͟v͟M͟i͟n͟u͟t͟e͟/͟6͟0͟.͟0͟+͟L͟o͟n͟_͟I͟r͟v͟S͟e͟c͟o͟n͟d͟/͟3͟6͟0͟0͟.͟0͟</param>
    ''' <param name="GLRegions">Geoarea Length Request Boolean</param>
    ''' <returns>PL_Seismic_region, PL_Geoarea, PL_Subarea Values</returns>
    ''' <remarks>The object of this subroutine is to select the correct Geographical Identification based on the longitude 
    ''' of the location. Unless otherwise specified in the appropriate program documentation, a request will be serviced using a 
    ''' Longitude Range corresponding to the first occurrence of a qualified state to contain the 
    ''' Location being searched starting from the East-most point of the United States.</remarks>
    Private Function S070To065(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on each call and returned even when no band matches, so the caller
        ' always receives an object rather than Nothing.
        Dim Temp As New RegionCodes
        ' Lon is floored to five decimal places so it always lands on the grid of the band edges.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' The flag only picks the code format. When it is False, each band sets GeoAreaCode and
        ' SubAreaCode to the same three-digit number; when it is True, the second block supplies
        ' the longer codes. Because a Boolean is either True or False, one of the two blocks
        ' always runs.
        If GLRegions = False Then
            ' Select Case takes the first Case whose range holds Lon. The bands do not overlap,
            ' and on the five-decimal grid they leave no value uncovered from -180 upward, so
            ' exactly one Case matches any floored Lon of at least -180 and their order does not
            ' change the result. Example: 118° 30' W passed as -118.5 is unchanged by flooring,
            ' lies in -120 To -113.00001 and yields region 44 with codes 693 and 693. Input larger
            ' than about 7.9E+23 in magnitude never gets here, because the earlier multiply by
            ' 100000D throws OverflowException.
            Select Case Lon
                ' Each band is a closed range whose upper edge stops 0.00001 short of the next
                ' band's lower edge. Because Lon is floored to five decimals above, a value inside
                ' that sliver, such as -176.000005, falls into the lower band. A Lon below -180
                ' still matches nothing.
                Case -180D To -176.00001D
                    ' Region 39 covers the seven bands from -180 up to -120.00001 and the two
                    ' easternmost bands from 164 upward. Every other region number occupies one
                    ' unbroken run of neighbouring bands. Inside the western run the area code
                    ' alternates, and 632 is repeated in five separate bands, so changing the
                    ' codes of one of those bands leaves the others untouched.
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 632
                    Temp.SubAreaCode = 632
                ' Example: 168° 30' W gives -168.5, which is below -168 and so belongs to this
                ' band, returning 624. An exact -168 falls to the next band instead, since this
                ' one stops at -168.00001.
                Case -176D To -168.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 624
                    Temp.SubAreaCode = 624
                Case -168D To -165.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 632
                    Temp.SubAreaCode = 632
                ' Example: -160.25 lies between -165 and -153.00001 and returns region 39 with
                ' codes 620.
                Case -165D To -153.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 620
                    Temp.SubAreaCode = 620
                Case -153D To -144.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 632
                    Temp.SubAreaCode = 632
                Case -144D To -134.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 630
                    Temp.SubAreaCode = 630
                Case -134D To -120.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 632
                    Temp.SubAreaCode = 632
                ' An exact -120 falls here and not in the band before, because that band ends at
                ' -120.00001; the same whole-degree rule sets where every later band begins. From
                ' this band through -86.00001 the region is 44.
                Case -120D To -113.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 693
                    Temp.SubAreaCode = 693
                Case -113D To -100.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 694
                    Temp.SubAreaCode = 694
                Case -100D To -92.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 698
                    Temp.SubAreaCode = 698
                Case -92D To -86.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 699
                    Temp.SubAreaCode = 699
                ' Region 8 spans the five bands from -86 through -62.00001, and each of them has
                ' its own area code.
                Case -86D To -82.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 108
                    Temp.SubAreaCode = 108
                Case -82D To -79.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 109
                    Temp.SubAreaCode = 109
                Case -79D To -75.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 111
                    Temp.SubAreaCode = 111
                Case -75D To -72.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 112
                    Temp.SubAreaCode = 112
                Case -72D To -62.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 113
                    Temp.SubAreaCode = 113
                ' At 28 degrees this is the widest band bounded on both sides, and it is the only
                ' band carrying region 35.
                Case -62D To -34.00001D
                    Temp.SeismicRegion = 35
                    Temp.GeoAreaCode = 528
                    Temp.SubAreaCode = 528
                ' Region 32 holds the three bands from -34 through 11.99999. Code 409 is used
                ' twice, here and in the band from -9, with 408 between them, so the two 409 bands
                ' are edited separately.
                Case -34D To -18.00001D
                    Temp.SeismicRegion = 32
                    Temp.GeoAreaCode = 409
                    Temp.SubAreaCode = 409
                Case -18D To -9.00001D
                    Temp.SeismicRegion = 32
                    Temp.GeoAreaCode = 408
                    Temp.SubAreaCode = 408
                ' This band spans the prime meridian, so a Lon of 0 returns region 32 with code
                ' 409.
                Case -9D To 11.99999D
                    Temp.SeismicRegion = 32
                    Temp.GeoAreaCode = 409
                    Temp.SubAreaCode = 409
                ' On the east side the bands likewise end at .99999; values such as 11.999995 are
                ' floored to 11.99999 and stay in the lower band. Whole seconds cannot land there, because the nearest value below
                ' 12 is 11 + 59/60 + 59/3600 ≈ 11.99972. A fractional second can: 11° 59' 59.99"
                ' gives about 11.9999972.
                Case 12D To 16.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 575
                    Temp.SubAreaCode = 575
                Case 17D To 27.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 567
                    Temp.SubAreaCode = 567
                Case 28D To 31.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 572
                    Temp.SubAreaCode = 572
                Case 32D To 39.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 573
                    Temp.SubAreaCode = 573
                Case 40D To 46.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 574
                    Temp.SubAreaCode = 574
                ' Region 33 spans 47 through 93.99999. Code 425 appears here and again from 78, on
                ' either side of the one-degree band at 67 with 421 and the band from 68 with 426.
                Case 47D To 66.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 425
                    Temp.SubAreaCode = 425
                ' Only values that floor to between 67 and 67.99999 reach this band; 66.99999
                ' stays in the band before, and 68 starts the next.
                Case 67D To 67.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 421
                    Temp.SubAreaCode = 421
                Case 68D To 77.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 426
                    Temp.SubAreaCode = 426
                Case 78D To 93.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 425
                    Temp.SubAreaCode = 425
                ' Region 24 runs through the seven bands from 94 to 132.99999, with a different
                ' area code in each.
                Case 94D To 103.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 273
                    Temp.SubAreaCode = 273
                Case 104D To 105.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 276
                    Temp.SubAreaCode = 276
                Case 106D To 113.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 277
                    Temp.SubAreaCode = 277
                Case 114D To 117.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 278
                    Temp.SubAreaCode = 278
                Case 118D To 122.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 279
                    Temp.SubAreaCode = 279
                Case 123D To 130.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 280
                    Temp.SubAreaCode = 280
                Case 131D To 132.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 281
                    Temp.SubAreaCode = 281
                ' Region 16 runs through the six bands from 133 to 147.99999. The one-degree band
                ' at 138 takes only values from 138 up to 138.99999.
                Case 133D To 135.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 204
                    Temp.SubAreaCode = 204
                Case 136D To 137.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 196
                    Temp.SubAreaCode = 196
                Case 138D To 138.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 205
                    Temp.SubAreaCode = 205
                Case 139D To 140.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 201
                    Temp.SubAreaCode = 201
                Case 141D To 145.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 202
                    Temp.SubAreaCode = 202
                Case 146D To 147.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 207
                    Temp.SubAreaCode = 207
                ' Region 15 covers the three bands from 148 to 163.99999.
                Case 148D To 153.99999D
                    Temp.SeismicRegion = 15
                    Temp.GeoAreaCode = 192
                    Temp.SubAreaCode = 192
                Case 154D To 161.99999D
                    Temp.SeismicRegion = 15
                    Temp.GeoAreaCode = 193
                    Temp.SubAreaCode = 193
                Case 162D To 163.99999D
                    Temp.SeismicRegion = 15
                    Temp.GeoAreaCode = 191
                    Temp.SubAreaCode = 191
                ' From 164 the region goes back to 39 and the code to 632, the same values used in
                ' the western bands.
                Case 164D To 174.99999D
                    Temp.SeismicRegion = 39
                    Temp.GeoAreaCode = 632
                    Temp.SubAreaCode = 632
                ' This is the only band without an upper edge: any floored Lon of 175 or more,
                ' including values past 180 such as 200, returns region 39 with code 623. The
                ' western end has no matching catch-all.
                Case Is >= 175D
                    Temp.SeismicRegion = 39
                    Temp.GeoAreaCode = 623
                    Temp.SubAreaCode = 623
            End Select
        ElseIf GLRegions = True Then
            ' This branch runs for GLRegions True. It uses the same band edges with four-digit area
            ' codes and five-digit subarea codes.
            Select Case Lon
                ' Each code in this block derives from the three-digit code of the same band.
                ' GeoAreaCode is that code times ten, and SubAreaCode is GeoAreaCode times ten
                ' plus one, so 632 becomes 6320 and 63201. A change to a band's edges or codes has
                ' to be made in both blocks to keep them in step.
                Case -180D To -176.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6320
                    Temp.SubAreaCode = 63201
                Case -176D To -168.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6240
                    Temp.SubAreaCode = 62401
                Case -168D To -165.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6320
                    Temp.SubAreaCode = 63201
                Case -165D To -153.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6200
                    Temp.SubAreaCode = 62001
                Case -153D To -144.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6320
                    Temp.SubAreaCode = 63201
                Case -144D To -134.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6300
                    Temp.SubAreaCode = 63001
                Case -134D To -120.00001D
                    Temp.SeismicRegion = 39   'N FED AVIATION ADM INFR ONLY
                    Temp.GeoAreaCode = 6320
                    Temp.SubAreaCode = 63201
                ' Example with the flag True: -118.5 lands here and returns region 44 with 6930
                ' and 69301, the long form of 693.
                Case -120D To -113.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 6930
                    Temp.SubAreaCode = 69301
                Case -113D To -100.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 6940
                    Temp.SubAreaCode = 69401
                Case -100D To -92.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 6980
                    Temp.SubAreaCode = 69801
                Case -92D To -86.00001D
                    Temp.SeismicRegion = 44
                    Temp.GeoAreaCode = 6990
                    Temp.SubAreaCode = 69901
                Case -86D To -82.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 1080
                    Temp.SubAreaCode = 10801
                Case -82D To -79.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 1090
                    Temp.SubAreaCode = 10901
                Case -79D To -75.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 1110
                    Temp.SubAreaCode = 11101
                Case -75D To -72.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 1120
                    Temp.SubAreaCode = 11201
                Case -72D To -62.00001D
                    Temp.SeismicRegion = 8
                    Temp.GeoAreaCode = 1130
                    Temp.SubAreaCode = 11301
                Case -62D To -34.00001D
                    Temp.SeismicRegion = 35
                    Temp.GeoAreaCode = 5280
                    Temp.SubAreaCode = 52801
                Case -34D To -18.00001D
                    Temp.SeismicRegion = 32
                    Temp.GeoAreaCode = 4090
                    Temp.SubAreaCode = 40901
                Case -18D To -9.00001D
                    Temp.SeismicRegion = 32
                    Temp.GeoAreaCode = 4080
                    Temp.SubAreaCode = 40801
                ' The prime-meridian band again returns region 32; with the flag True, a Lon of 0
                ' gives 4090 and 40901.
                Case -9D To 11.99999D
                    Temp.SeismicRegion = 32
                    Temp.GeoAreaCode = 4090
                    Temp.SubAreaCode = 40901
                Case 12D To 16.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 5750
                    Temp.SubAreaCode = 57501
                Case 17D To 27.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 5670
                    Temp.SubAreaCode = 56701
                Case 28D To 31.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 5720
                    Temp.SubAreaCode = 57201
                Case 32D To 39.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 5730
                    Temp.SubAreaCode = 57301
                Case 40D To 46.99999D
                    Temp.SeismicRegion = 37
                    Temp.GeoAreaCode = 5740
                    Temp.SubAreaCode = 57401
                Case 47D To 66.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 4250
                    Temp.SubAreaCode = 42501
                Case 67D To 67.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 4210
                    Temp.SubAreaCode = 42101
                Case 68D To 77.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 4260
                    Temp.SubAreaCode = 42601
                Case 78D To 93.99999D
                    Temp.SeismicRegion = 33
                    Temp.GeoAreaCode = 4250
                    Temp.SubAreaCode = 42501
                ' The region 24 bands map the short codes 273 through 281 to 2730 through 2810,
                ' and each subarea code ends in 01.
                Case 94D To 103.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2730
                    Temp.SubAreaCode = 27301
                Case 104D To 105.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2760
                    Temp.SubAreaCode = 27601
                Case 106D To 113.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2770
                    Temp.SubAreaCode = 27701
                Case 114D To 117.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2780
                    Temp.SubAreaCode = 27801
                Case 118D To 122.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2790
                    Temp.SubAreaCode = 27901
                Case 123D To 130.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2800
                    Temp.SubAreaCode = 28001
                Case 131D To 132.99999D
                    Temp.SeismicRegion = 24
                    Temp.GeoAreaCode = 2810
                    Temp.SubAreaCode = 28101
                ' Example: 135.5 falls in 133 To 135.99999 and returns region 16 with 2040 and
                ' 20401.
                Case 133D To 135.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 2040
                    Temp.SubAreaCode = 20401
                Case 136D To 137.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 1960
                    Temp.SubAreaCode = 19601
                Case 138D To 138.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 2050
                    Temp.SubAreaCode = 20501
                Case 139D To 140.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 2010
                    Temp.SubAreaCode = 20101
                Case 141D To 145.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 2020
                    Temp.SubAreaCode = 20201
                Case 146D To 147.99999D
                    Temp.SeismicRegion = 16
                    Temp.GeoAreaCode = 2070
                    Temp.SubAreaCode = 20701
                Case 148D To 153.99999D
                    Temp.SeismicRegion = 15
                    Temp.GeoAreaCode = 1920
                    Temp.SubAreaCode = 19201
                Case 154D To 161.99999D
                    Temp.SeismicRegion = 15
                    Temp.GeoAreaCode = 1930
                    Temp.SubAreaCode = 19301
                Case 162D To 163.99999D
                    Temp.SeismicRegion = 15
                    Temp.GeoAreaCode = 1910
                    Temp.SubAreaCode = 19101
                ' As in the other block, the run from 164 reuses 632, here in its long form 6320
                ' with 63201.
                Case 164D To 174.99999D
                    Temp.SeismicRegion = 39
                    Temp.GeoAreaCode = 6320
                    Temp.SubAreaCode = 63201
                ' The catch-all works the same way here: anything that floors to 175 or more
                ' returns region 39 with 6230 and 62301.
                Case Is >= 175D
                    Temp.SeismicRegion = 39
                    Temp.GeoAreaCode = 6230
                    Temp.SubAreaCode = 62301
            End Select
        End If
        ' Only the fields of the matched band are set. Nothing is validated before the lookup;
        ' Lon is only floored to five decimal places before it is compared.
        Return Temp
    End Function
End Class
