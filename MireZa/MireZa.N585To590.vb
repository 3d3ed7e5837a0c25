' Translates a Decimal longitude into a RegionCodes value carrying SeismicRegion, GeoAreaCode and
' SubAreaCode, using one of two fixed lookup tables picked by a Boolean flag. Each table walks the
' same ascending longitude bands from -180 upward. The first band that contains Lon sets all three
' fields of a single RegionCodes created at the start. The two tables differ only in code format:
' the detailed GeoAreaCode is ten times the simple code, and the detailed SubAreaCode is the
' simple code times 100 plus 1. Nothing is kept between calls, and each call builds and returns
' its own result.
Partial Public Class MireZa

#Region "PrivateMethods"
    ''' <summary>
    ''' Maps one longitude to a seismic region, geographic area code and sub-area code. The detailed
    ''' scheme is chosen when GLRegions is True and the simple scheme otherwise. Both schemes use the same
    ''' longitude bands and the same SeismicRegion per band.
    ''' </summary>
    Private Function N585To590(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before either branch so that a longitude matching no band still yields a
        ' RegionCodes object, with its fields left as construction set them.
        Dim output As New RegionCodes
        ' The simple scheme writes the same number to GeoAreaCode and SubAreaCode in every band,
        ' so the two fields cannot be told apart in this branch.
        If Not GLRegions Then
            ' Select Case takes the first matching Case. A longitude below -180 matches nothing,
            ' so the RegionCodes is returned exactly as New created it, with no code assigned here.
            Select Case Lon
                ' Each Case is an inclusive range whose upper end stops 0.00001 below the next
                ' band's lower bound. Any input of at least -180 with up to five decimal places
                ' therefore lands in exactly one band. A value with more digits inside that step,
                ' such as -163.000005, matches no Case and leaves output unset.
                Case -180D To -163.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 3
                    output.SubAreaCode = 3
                Case -163D To -158.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 11
                    output.SubAreaCode = 11
                Case -158D To -154.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 12
                    output.SubAreaCode = 12
                Case -154D To -151.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 13
                    output.SubAreaCode = 13
                Case -151D To -142.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 15
                    output.SubAreaCode = 15
                ' Codes do not rise with longitude: this band gives 20 while the next band,
                ' further east, gives 19, so the table cannot be replaced by arithmetic on Lon.
                Case -142D To -139.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 20
                    output.SubAreaCode = 20
                Case -139D To -133.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 19
                    output.SubAreaCode = 19
                Case -133D To -120.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 23
                    output.SubAreaCode = 23
                Case -120D To -110.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 24
                    output.SubAreaCode = 24
                ' From here to -52 the seismic region stays 34 while the area codes change at each
                ' band edge. For example, Lon = -100 falls in -102 to -93.00001 and gives 439.
                Case -110D To -102.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 438
                    output.SubAreaCode = 438
                Case -102D To -93.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 439
                    output.SubAreaCode = 439
                Case -93D To -78.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 440
                    output.SubAreaCode = 440
                Case -78D To -64.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 443
                    output.SubAreaCode = 443
                Case -64D To -62.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 445
                    output.SubAreaCode = 445
                Case -62D To -52.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 446
                    output.SubAreaCode = 446
                ' Code 402 is used for two separate bands, -52 to -35.00001 and -29 to -8.00001,
                ' split by the 738 band. Lon = -40 and Lon = -20 therefore return identical
                ' results, while Lon = -30 differs.
                Case -52D To -35.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 402
                    output.SubAreaCode = 402
                Case -35D To -29.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 738
                    output.SubAreaCode = 738
                Case -29D To -8.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 402
                    output.SubAreaCode = 402
                Case -8D To -2.00001D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 533
                    output.SubAreaCode = 533
                ' Positive-side bands end at .99999, which keeps the same 0.00001 step: 4.99999
                ' stays in code 534 and 5 starts code 535. This band also spans zero, so Lon = 0
                ' gives region 36, code 534.
                Case -2D To 4.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 534
                    output.SubAreaCode = 534
                Case 5D To 9.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 535
                    output.SubAreaCode = 535
                Case 10D To 17.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 536
                    output.SubAreaCode = 536
                Case 18D To 20.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 537
                    output.SubAreaCode = 537
                ' Bands are uneven in width: this one covers 34 degrees under the single code 724,
                ' while the 155 to 156.99999 band covers about two.
                Case 21D To 54.99999D
                    output.SeismicRegion = 49
                    output.GeoAreaCode = 724
                    output.SubAreaCode = 724
                Case 55D To 62.99999D
                    output.SeismicRegion = 29
                    output.GeoAreaCode = 335
                    output.SubAreaCode = 335
                Case 63D To 109.99999D
                    output.SeismicRegion = 28
                    output.GeoAreaCode = 326
                    output.SubAreaCode = 326
                Case 110D To 119.99999D
                    output.SeismicRegion = 28
                    output.GeoAreaCode = 328
                    output.SubAreaCode = 328
                Case 120D To 141.99999D
                    output.SeismicRegion = 41
                    output.GeoAreaCode = 656
                    output.SubAreaCode = 656
                Case 142D To 154.99999D
                    output.SeismicRegion = 42
                    output.GeoAreaCode = 671
                    output.SubAreaCode = 671
                Case 155D To 156.99999D
                    output.SeismicRegion = 41
                    output.GeoAreaCode = 663
                    output.SubAreaCode = 663
                Case 157D To 164.99999D
                    output.SeismicRegion = 19
                    output.GeoAreaCode = 217
                    output.SubAreaCode = 217
                ' Open-ended, so 180 and anything larger, including values past 180, match here.
                ' It repeats the -180 band's codes, so longitudes on either side of the
                ' antimeridian, such as 170 and -170, both map to region 1, code 3.
                Case Is >= 165D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 3
                    output.SubAreaCode = 3
            End Select
        Else
            ' Same band edges and seismic regions as the simple branch, so a band edge changed in
            ' one table must be changed in the other to keep the two schemes aligned.
            Select Case Lon
                ' Detailed codes derive from the simple ones: here simple 3 becomes GeoAreaCode 3
                ' × 10 = 30 and SubAreaCode 3 × 100 + 1 = 301. Every band in this table follows
                ' that rule, always with sub-area suffix 1.
                Case -180D To -163.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 30
                    output.SubAreaCode = 301
                Case -163D To -158.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 110
                    output.SubAreaCode = 1101
                Case -158D To -154.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 120
                    output.SubAreaCode = 1201
                Case -154D To -151.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 130
                    output.SubAreaCode = 1301
                Case -151D To -142.00001D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 150
                    output.SubAreaCode = 1501
                Case -142D To -139.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 200
                    output.SubAreaCode = 2001
                Case -139D To -133.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 190
                    output.SubAreaCode = 1901
                Case -133D To -120.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 230
                    output.SubAreaCode = 2301
                Case -120D To -110.00001D
                    output.SeismicRegion = 2
                    output.GeoAreaCode = 240
                    output.SubAreaCode = 2401
                ' Trace: Lon = -105 fails every band above and falls in -110 to -102.00001. It
                ' sets region 34, GeoAreaCode 4380 and SubAreaCode 43801, matching simple code
                ' 438.
                Case -110D To -102.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 4380
                    output.SubAreaCode = 43801
                Case -102D To -93.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 4390
                    output.SubAreaCode = 43901
                Case -93D To -78.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 4400
                    output.SubAreaCode = 44001
                Case -78D To -64.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 4430
                    output.SubAreaCode = 44301
                Case -64D To -62.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 4450
                    output.SubAreaCode = 44501
                Case -62D To -52.00001D
                    output.SeismicRegion = 34
                    output.GeoAreaCode = 4460
                    output.SubAreaCode = 44601
                Case -52D To -35.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 4020
                    output.SubAreaCode = 40201
                Case -35D To -29.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 7380
                    output.SubAreaCode = 73801
                ' As in the simple table, this band reuses the -52 to -35.00001 codes, 4020 and
                ' 40201, so -40 and -20 give the same detailed result.
                Case -29D To -8.00001D
                    output.SeismicRegion = 32
                    output.GeoAreaCode = 4020
                    output.SubAreaCode = 40201
                Case -8D To -2.00001D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 5330
                    output.SubAreaCode = 53301
                Case -2D To 4.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 5340
                    output.SubAreaCode = 53401
                Case 5D To 9.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 5350
                    output.SubAreaCode = 53501
                Case 10D To 17.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 5360
                    output.SubAreaCode = 53601
                Case 18D To 20.99999D
                    output.SeismicRegion = 36
                    output.GeoAreaCode = 5370
                    output.SubAreaCode = 53701
                Case 21D To 54.99999D
                    output.SeismicRegion = 49
                    output.GeoAreaCode = 7240
                    output.SubAreaCode = 72401
                Case 55D To 62.99999D
                    output.SeismicRegion = 29
                    output.GeoAreaCode = 3350
                    output.SubAreaCode = 33501
                Case 63D To 109.99999D
                    output.SeismicRegion = 28
                    output.GeoAreaCode = 3260
                    output.SubAreaCode = 32601
                Case 110D To 119.99999D
                    output.SeismicRegion = 28
                    output.GeoAreaCode = 3280
                    output.SubAreaCode = 32801
                Case 120D To 141.99999D
                    output.SeismicRegion = 41
                    output.GeoAreaCode = 6560
                    output.SubAreaCode = 65601
                Case 142D To 154.99999D
                    output.SeismicRegion = 42
                    output.GeoAreaCode = 6710
                    output.SubAreaCode = 67101
                Case 155D To 156.99999D
                    output.SeismicRegion = 41
                    output.GeoAreaCode = 6630
                    output.SubAreaCode = 66301
                Case 157D To 164.99999D
                    output.SeismicRegion = 19
                    output.GeoAreaCode = 2170
                    output.SubAreaCode = 21701
                ' Wraps to the -180 band's detailed codes 30 and 301, mirroring the open-ended
                ' case in the simple branch.
                Case Is >= 165D
                    output.SeismicRegion = 1
                    output.GeoAreaCode = 30
                    output.SubAreaCode = 301
            End Select
        End If
        ' A longitude below -180, or one inside a 0.00001 step between bands, reaches here with
        ' output exactly as New left it. Nothing is thrown, so callers receive those unset fields
        ' rather than an error.
        Return output
    End Function

#End Region
End Class
