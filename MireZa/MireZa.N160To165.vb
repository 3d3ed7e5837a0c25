' Looks up a seismic region number, a ground-motion area code and a sub-area code for a longitude
' by matching it against a fixed, ascending table of longitude bands, and returns them together in
' a RegionCodes value. The GLRegions flag picks one of two parallel tables that share every band
' edge and every region number and differ only in how the two codes are written. In the first
' table the area and sub-area codes are the same number. In the second, the area code is that
' number times ten and the sub-area code is the area code times ten plus one. The longitude is
' first truncated to five decimals, so that the bands meet with no gaps between them.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Gets Seismic Region & Ground Motion Area & Sub-Area Codes based on Longitude
    ''' </summary>
    ''' <param name="Lon">The Longitude</param>
    ''' <param name="GLRegions">Flag - GLR (True), non-GLR (False)</param>
    ''' <returns>Seismic Region - GeoAreaCode - SubAreaCode</returns>
    Private Function N160To165(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Created before either table is searched. If Lon matches no Case, which happens for
        ' anything below -180, no field is assigned and the object goes back with whatever values
        ' New RegionCodes gave it.
        Dim result As New RegionCodes

        ' Lon is cut down to five decimals, toward negative infinity, so that it lies on the same
        ' grid as the Case bounds below.
        Lon = Decimal.Floor(Lon) + Decimal.Floor((Lon - Decimal.Floor(Lon)) * 100000D) / 100000D

        ' False selects the table whose GeoAreaCode and SubAreaCode are equal. True selects the
        ' table with the longer derived codes. Both tables test Lon against the same bands in the
        ' same order, so a given longitude falls in the same band and gets the same SeismicRegion
        ' either way.
        If (GLRegions = False) Then

            ' Cases are tested from top to bottom and the first match wins. The bands rise in
            ' order, and each upper bound sits one step of 0.00001 below the next band's
            ' whole-degree lower edge. After truncation every Lon from -180 upward therefore
            ' matches exactly one Case. Example: -172.000005 floors to -173, and its fraction
            ' 0.999995 becomes 0.99999, giving -172.00001. That value lands in the first band, not
            ' the second.
            Select Case Lon

                ' -180 is the lowest edge checked in either table. A longitude such as -180.5
                ' passes every Case and leaves result unassigned.
                Case -180 To -172.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 611

                    result.SubAreaCode = 611

                Case -172 To -165.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 619

                    result.SubAreaCode = 619

                Case -165 To -150.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 612

                    result.SubAreaCode = 612

                ' Area 611 appears here, in the -180 band and in the band starting at 150. These
                ' are three separate stretches of longitude that share one code, so changing the
                ' code in one band leaves the other two unchanged.
                Case -150 To -120.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 611

                    result.SubAreaCode = 611

                ' The only band in this table with region 44. From west to east the region number
                ' runs 39, 44, 5, 7, 32, 37, 29, 33, 26, 25, 22, 20, 18 and back to 39.
                Case -120 To -115.00001

                    result.SeismicRegion = 44

                    result.GeoAreaCode = 693

                    result.SubAreaCode = 693

                Case -115 To -106.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 63

                    result.SubAreaCode = 63

                Case -106 To -103.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 64

                    result.SubAreaCode = 64

                Case -103 To -102.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 65

                    result.SubAreaCode = 65

                Case -102 To -98.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 58

                    result.SubAreaCode = 58

                Case -98 To -94.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 60

                    result.SubAreaCode = 60

                Case -94 To -92.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 61

                    result.SubAreaCode = 61

                Case -92 To -90.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 62

                    result.SubAreaCode = 62

                Case -90 To -89.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 70

                    result.SubAreaCode = 70

                Case -89 To -88.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 93

                    result.SubAreaCode = 93

                Case -88 To -81.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 731

                    result.SubAreaCode = 731

                Case -81 To -64.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 94

                    result.SubAreaCode = 94

                Case -64 To -59.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 92

                    result.SubAreaCode = 92

                ' Area 402 is assigned here and again from -43, with the 403 band between them.
                ' Both 402 bands keep region 32.
                Case -59 To -48.00001

                    result.SeismicRegion = 32

                    result.GeoAreaCode = 402

                    result.SubAreaCode = 402

                Case -48 To -43.00001

                    result.SeismicRegion = 32

                    result.GeoAreaCode = 403

                    result.SubAreaCode = 403

                Case -43 To -18.00001

                    result.SeismicRegion = 32

                    result.GeoAreaCode = 402

                    result.SubAreaCode = 402

                Case -18 To -14.00001

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 746

                    result.SubAreaCode = 746

                Case -14 To -5.00001

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 744

                    result.SubAreaCode = 744

                ' This band spans zero, and from here on the upper bounds are written as n.99999
                ' instead of -n.00001. Both forms mean one five-decimal step below the next whole
                ' degree. Example: 3.999996 truncates to 3.99999 and stays here, while 4 starts
                ' the next band.
                Case -5 To 3.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 745

                    result.SubAreaCode = 745

                Case 4 To 11.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 754

                    result.SubAreaCode = 754

                Case 12 To 23.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 556

                    result.SubAreaCode = 556

                Case 24 To 36.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 557

                    result.SubAreaCode = 557

                Case 37 To 39.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 558

                    result.SubAreaCode = 558

                Case 40 To 41.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 554

                    result.SubAreaCode = 554

                Case 42 To 47.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 555

                    result.SubAreaCode = 555

                Case 48 To 55.99999

                    result.SeismicRegion = 29

                    result.GeoAreaCode = 351

                    result.SubAreaCode = 351

                Case 56 To 60.99999

                    result.SeismicRegion = 33

                    result.GeoAreaCode = 740

                    result.SubAreaCode = 740

                Case 61 To 72.99999

                    result.SeismicRegion = 33

                    result.GeoAreaCode = 417

                    result.SubAreaCode = 417

                Case 73 To 82.99999

                    result.SeismicRegion = 26

                    result.GeoAreaCode = 314

                    result.SubAreaCode = 314

                Case 83 To 93.99999

                    result.SeismicRegion = 26

                    result.GeoAreaCode = 319

                    result.SubAreaCode = 319

                Case 94 To 98.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 298

                    result.SubAreaCode = 298

                Case 99 To 104.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 733

                    result.SubAreaCode = 733

                Case 105 To 106.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 734

                    result.SubAreaCode = 734

                Case 107 To 109.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 736

                    result.SubAreaCode = 736

                Case 110 To 116.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 301

                    result.SubAreaCode = 301

                ' Area 248 covers this band and the band from 123, with the 249 band in between.
                ' All three carry region 22.
                Case 117 To 118.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 248

                    result.SubAreaCode = 248

                Case 119 To 122.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 249

                    result.SubAreaCode = 249

                Case 123 To 125.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 248

                    result.SubAreaCode = 248

                Case 126 To 130.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 260

                    result.SubAreaCode = 260

                Case 131 To 136.99999

                    result.SeismicRegion = 20

                    result.GeoAreaCode = 241

                    result.SubAreaCode = 241

                Case 137 To 140.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 214

                    result.SubAreaCode = 214

                ' Area 215 is used here and again from 147, on either side of the 216 band. All of
                ' these are region 18.
                Case 141 To 144.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 215

                    result.SubAreaCode = 215

                Case 145 To 146.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 216

                    result.SubAreaCode = 216

                Case 147 To 149.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 215

                    result.SubAreaCode = 215

                ' The eastern end returns to region 39 and area 611, the same pair used at the
                ' western end from -180, so the table treats both sides of the antimeridian alike.
                Case 150 To 158.99999

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 611

                    result.SubAreaCode = 611

                ' This is the only open-ended Case. Every Lon of 159 or more matches it, including
                ' values above 180, because no upper limit is checked.
                Case Is >= 159

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 615

                    result.SubAreaCode = 615

            End Select

        Else

            ' This Case list repeats the bands of the other branch edge for edge, in the same
            ' order and with the same SeismicRegion values. A band edge changed in one list has to
            ' be changed in the other as well, or the two codings will put a longitude in
            ' different bands. Each code is derived from the other table's: 611 becomes
            ' GeoAreaCode 6110 and SubAreaCode 61101.
            Select Case Lon

                ' Same -180 lower edge as the other table, so values below it also return the
                ' unassigned result in this coding.
                Case -180 To -172.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 6110

                    result.SubAreaCode = 61101

                Case -172 To -165.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 6190

                    result.SubAreaCode = 61901

                Case -165 To -150.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 6120

                    result.SubAreaCode = 61201

                ' The repeated area 611 from the other table shows up here as the repeated pair
                ' 6110 and 61101, just as in the -180 band and the band from 150.
                Case -150 To -120.00001

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 6110

                    result.SubAreaCode = 61101

                Case -120 To -115.00001

                    result.SeismicRegion = 44

                    result.GeoAreaCode = 6930

                    result.SubAreaCode = 69301

                Case -115 To -106.00001

                    result.SeismicRegion = 5

                    ' Two-digit codes follow the same rule and give shorter values: 63 becomes 630
                    ' and then 6301. GeoAreaCode therefore has three or four digits and
                    ' SubAreaCode four or five, depending on the band.
                    result.GeoAreaCode = 630

                    result.SubAreaCode = 6301

                Case -106 To -103.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 640

                    result.SubAreaCode = 6401

                Case -103 To -102.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 650

                    result.SubAreaCode = 6501

                Case -102 To -98.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 580

                    result.SubAreaCode = 5801

                Case -98 To -94.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 600

                    result.SubAreaCode = 6001

                Case -94 To -92.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 610

                    result.SubAreaCode = 6101

                Case -92 To -90.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 620

                    result.SubAreaCode = 6201

                Case -90 To -89.00001

                    result.SeismicRegion = 5

                    result.GeoAreaCode = 700

                    result.SubAreaCode = 7001

                ' Region 7 starts here in both tables. Code 93 becomes 930 and 9301, while the
                ' next band's 731 becomes the five-digit 73101.
                Case -89 To -88.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 930

                    result.SubAreaCode = 9301

                Case -88 To -81.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 7310

                    result.SubAreaCode = 73101

                Case -81 To -64.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 940

                    result.SubAreaCode = 9401

                Case -64 To -59.00001

                    result.SeismicRegion = 7

                    result.GeoAreaCode = 920

                    result.SubAreaCode = 9201

                ' Mirrors the two 402 bands around 403 as 4020 and 40201 on either side of 4030
                ' and 40301.
                Case -59 To -48.00001

                    result.SeismicRegion = 32

                    result.GeoAreaCode = 4020

                    result.SubAreaCode = 40201

                Case -48 To -43.00001

                    result.SeismicRegion = 32

                    result.GeoAreaCode = 4030

                    result.SubAreaCode = 40301

                Case -43 To -18.00001

                    result.SeismicRegion = 32

                    result.GeoAreaCode = 4020

                    result.SubAreaCode = 40201

                Case -18 To -14.00001

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 7460

                    result.SubAreaCode = 74601

                Case -14 To -5.00001

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 7440

                    result.SubAreaCode = 74401

                ' Same zero-spanning band as in the other table, with the same 3.99999 upper
                ' bound. 745 becomes 7450 and 74501.
                Case -5 To 3.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 7450

                    result.SubAreaCode = 74501

                Case 4 To 11.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 7540

                    result.SubAreaCode = 75401

                Case 12 To 23.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 5560

                    result.SubAreaCode = 55601

                Case 24 To 36.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 5570

                    result.SubAreaCode = 55701

                Case 37 To 39.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 5580

                    result.SubAreaCode = 55801

                Case 40 To 41.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 5540

                    result.SubAreaCode = 55401

                Case 42 To 47.99999

                    result.SeismicRegion = 37

                    result.GeoAreaCode = 5550

                    result.SubAreaCode = 55501

                Case 48 To 55.99999

                    result.SeismicRegion = 29

                    result.GeoAreaCode = 3510

                    result.SubAreaCode = 35101

                Case 56 To 60.99999

                    result.SeismicRegion = 33

                    result.GeoAreaCode = 7400

                    result.SubAreaCode = 74001

                Case 61 To 72.99999

                    result.SeismicRegion = 33

                    result.GeoAreaCode = 4170

                    result.SubAreaCode = 41701

                Case 73 To 82.99999

                    result.SeismicRegion = 26

                    result.GeoAreaCode = 3140

                    result.SubAreaCode = 31401

                Case 83 To 93.99999

                    result.SeismicRegion = 26

                    result.GeoAreaCode = 3190

                    result.SubAreaCode = 31901

                Case 94 To 98.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 2980

                    result.SubAreaCode = 29801

                Case 99 To 104.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 7330

                    result.SubAreaCode = 73301

                Case 105 To 106.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 7340

                    result.SubAreaCode = 73401

                Case 107 To 109.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 7360

                    result.SubAreaCode = 73601

                Case 110 To 116.99999

                    result.SeismicRegion = 25

                    result.GeoAreaCode = 3010

                    result.SubAreaCode = 30101

                ' The repeated 248 and 249 pattern of the other table appears here as 2480 and
                ' 2490, with sub-area codes ending in 01.
                Case 117 To 118.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 2480

                    result.SubAreaCode = 24801

                Case 119 To 122.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 2490

                    result.SubAreaCode = 24901

                Case 123 To 125.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 2480

                    result.SubAreaCode = 24801

                Case 126 To 130.99999

                    result.SeismicRegion = 22

                    result.GeoAreaCode = 2600

                    result.SubAreaCode = 26001

                Case 131 To 136.99999

                    result.SeismicRegion = 20

                    result.GeoAreaCode = 2410

                    result.SubAreaCode = 24101

                Case 137 To 140.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 2140

                    result.SubAreaCode = 21401

                Case 141 To 144.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 2150

                    result.SubAreaCode = 21501

                Case 145 To 146.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 2160

                    result.SubAreaCode = 21601

                Case 147 To 149.99999

                    result.SeismicRegion = 18

                    result.GeoAreaCode = 2150

                    result.SubAreaCode = 21501

                ' The eastern return to region 39 uses 6110 and 61101, matching the band from -180
                ' in this table.
                Case 150 To 158.99999

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 6110

                    result.SubAreaCode = 61101

                ' Open-ended like its twin above, so any Lon of 159 or more, including values past
                ' 180, gets region 39 with 6150 and 61501, derived from 615.
                Case Is >= 159

                    result.SeismicRegion = 39

                    result.GeoAreaCode = 6150

                    result.SubAreaCode = 61501

            End Select


        End If

        ' The same instance is returned for either coding, with values taken from the branch that
        ' GLRegions selected.
        Return result

    End Function

End Class
