' Maps a longitude to a set of region codes for the MireZa partial class. One private function
' checks the longitude against a fixed list of bands, from west to east. A Boolean picks between
' two parallel tables. The tables share the same band edges and the same SeismicRegion values, and
' differ only in how the area codes are written. Each call builds and returns a new RegionCodes
' object, and no shared state is read or written, so calls can come in any order.
Imports System.Xml.Serialization
Imports MireZa.Query

Partial Public Class MireZa
#Region "Private Methods"

    ''' <summary>
    ''' Lon is tested against closed ranges in ascending order, because Select Case with To includes
    ''' both ends, and the first match fills all three fields. Lon is Decimal and the bounds are
    ''' Decimal literals, so the comparisons are exact. For example, 139 lands in 139 To 139.99999
    ''' and yields SeismicRegion 19 with area 226, or 2260 and 22601 when GLRegions is True. By
    ''' contrast, 138.99999 stays in the band before it, with area 223.
    ''' </summary>
    Private Function N405To410(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Fields are set only when a Case matches. A Lon that matches no Case comes back in this
        ' object with whatever values RegionCodes starts with. That covers anything below -180 and
        ' anything in the slivers between bands, such as -132.000005 or 0.999995.
        Dim ret As New RegionCodes
        ' The two branches repeat the same band edges and SeismicRegion values, literal for
        ' literal. Nothing links them except those matching literals, so a band edge or region
        ' changed in one branch has to be copied into the other to keep the tables parallel.
        If Not GLRegions Then
            ' In this table GeoAreaCode and SubAreaCode receive the same number in every Case.
            ' Bands below -7 stop at .00001 short of the next whole degree, and bands from -7
            ' upward stop at .99999. Either way, each whole-degree edge belongs to the band that
            ' starts at it.
            Select Case Lon
                ' The lowest bound is exactly -180, and -180 itself matches here. These codes, 39
                ' and 611, are repeated in the last Case, so longitudes on both sides of the 180
                ' meridian get the same result.
                Case -180 To -132.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ret.SubAreaCode = 611
                ' SeismicRegion 3 covers four adjacent bands from -132 through -114.00001, with
                ' area codes 34 to 37 rising eastward. For example, Lon -130 gives 3 and 34, and
                ' Lon -124 gives 3 and 36.
                Case -132 To -125.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 34
                    ret.SubAreaCode = 34
                Case -125 To -124.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 35
                    ret.SubAreaCode = 35
                Case -124 To -120.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 36
                    ret.SubAreaCode = 36
                Case -120 To -114.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 37
                    ret.SubAreaCode = 37
                ' SeismicRegion 34 covers twelve bands from -114 through -69.00001. Along this
                ' stretch the area codes go 478, 479, 463, 465, 481 and so on, not in numeric
                ' order. A code therefore cannot be computed from Lon arithmetically; this Case
                ' list is the only mapping.
                Case -114 To -109.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 478
                    ret.SubAreaCode = 478
                Case -109 To -102.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 479
                    ret.SubAreaCode = 479
                Case -102 To -96.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 463
                    ret.SubAreaCode = 463
                ' This band is one degree wide. Lon -95.5 gives 465, but Lon -95 falls into the
                ' next Case and gives 481, because the lower bound of each band is inclusive.
                Case -96 To -95.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 465
                    ret.SubAreaCode = 465
                Case -95 To -91.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 481
                    ret.SubAreaCode = 481
                Case -91 To -87.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 467
                    ret.SubAreaCode = 467
                Case -87 To -85.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 469
                    ret.SubAreaCode = 469
                Case -85 To -81.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 471
                    ret.SubAreaCode = 471
                Case -81 To -75.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 473
                    ret.SubAreaCode = 473
                Case -75 To -74.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 494
                    ret.SubAreaCode = 494
                Case -74 To -72.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 472
                    ret.SubAreaCode = 472
                Case -72 To -69.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 513
                    ret.SubAreaCode = 513
                ' SeismicRegion 32 spans three bands, and area 402 is used for both the outer two,
                ' with 404 between them. For example, -50 gives 402, -25 gives 404 and -15 gives
                ' 402 again. An area code therefore does not identify a single longitude range.
                Case -69 To -35.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                Case -35 To -20.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 404
                    ret.SubAreaCode = 404
                Case -20 To -10.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 402
                    ret.SubAreaCode = 402
                ' SeismicRegion 31 runs from -10 through 20.99999, across eleven bands.
                Case -10 To -7.00001D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 376
                    ret.SubAreaCode = 376
                ' This band crosses zero. Lon 0, Lon -6.5 and Lon 0.99999 all give 31 and 377, and
                ' this is also the band where the upper-bound style changes from .00001 below to
                ' .99999.
                Case -7 To 0.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 377
                    ret.SubAreaCode = 377
                Case 1 To 4.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 386
                    ret.SubAreaCode = 386
                Case 5 To 7.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 387
                    ret.SubAreaCode = 387
                Case 8 To 9.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 388
                    ret.SubAreaCode = 388
                Case 10 To 13.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 389
                    ret.SubAreaCode = 389
                Case 14 To 17.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 390
                    ret.SubAreaCode = 390
                ' The bands at 18, 19 and 20 are each one degree wide. Their codes, 382, 391 and
                ' 392, skip out of order, so 382 sits west of 391 even though its number is
                ' smaller than the codes of the bands on either side.
                Case 18 To 18.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 382
                    ret.SubAreaCode = 382
                Case 19 To 19.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 391
                    ret.SubAreaCode = 391
                Case 20 To 20.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 392
                    ret.SubAreaCode = 392
                ' SeismicRegion 30 covers 21 through 44.99999. The 26 To 42.99999 band is its
                ' widest, so for example Lon 35 gives 366.
                Case 21 To 23.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 364
                    ret.SubAreaCode = 364
                Case 24 To 25.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 365
                    ret.SubAreaCode = 365
                Case 26 To 42.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 366
                    ret.SubAreaCode = 366
                Case 43 To 44.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 367
                    ret.SubAreaCode = 367
                ' SeismicRegion 29 covers 45 through 64.99999, with codes 337, 338, 340 and 339 in
                ' that order. The plain 340 here has the same value as the GeoAreaCode the
                ' GLRegions table gives the -132 band. The numbers alone cannot tell the two
                ' tables apart, so a caller must know which flag was used.
                Case 45 To 49.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 337
                    ret.SubAreaCode = 337
                Case 50 To 51.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 338
                    ret.SubAreaCode = 338
                Case 52 To 61.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 340
                    ret.SubAreaCode = 340
                Case 62 To 64.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 339
                    ret.SubAreaCode = 339
                ' SeismicRegion 48 covers 65 through 73.99999, in three bands with codes 714 to
                ' 716 rising eastward.
                Case 65 To 68.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 714
                    ret.SubAreaCode = 714
                Case 69 To 71.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 715
                    ret.SubAreaCode = 715
                Case 72 To 73.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 716
                    ret.SubAreaCode = 716
                ' SeismicRegion 27 covers 74 through 110.99999. The 78 To 93.99999 band is sixteen
                ' degrees wide, so Lon 80 and Lon 93.5 both give 321.
                Case 74 To 77.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 320
                    ret.SubAreaCode = 320
                Case 78 To 93.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 321
                    ret.SubAreaCode = 321
                Case 94 To 97.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 322
                    ret.SubAreaCode = 322
                Case 98 To 110.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 323
                    ret.SubAreaCode = 323
                ' SeismicRegion 41 covers 111 through 135.99999, in three bands with codes 658 to
                ' 660.
                Case 111 To 124.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 658
                    ret.SubAreaCode = 658
                Case 125 To 129.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 659
                    ret.SubAreaCode = 659
                Case 130 To 135.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 660
                    ret.SubAreaCode = 660
                ' SeismicRegion 19 covers 136 through 147.99999. Its two middle bands are only one
                ' degree wide, for example Lon 140.5 gives 227.
                Case 136 To 138.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 223
                    ret.SubAreaCode = 223
                Case 139 To 139.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 226
                    ret.SubAreaCode = 226
                Case 140 To 140.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 227
                    ret.SubAreaCode = 227
                Case 141 To 142.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 228
                    ret.SubAreaCode = 228
                Case 143 To 147.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 229
                    ret.SubAreaCode = 229
                ' Unlike the first Case, this one has no upper bound. Lon 148, 180 and even 200
                ' all return 39 and 611. Values strictly between 147.99999 and 148 match neither
                ' this Case nor the one before it.
                Case Is >= 148
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 611
                    ret.SubAreaCode = 611
            End Select
        Else
            ' In this table each GeoAreaCode is the matching plain code times ten, and each
            ' SubAreaCode is that value times ten plus one. For example, plain 478 becomes 4780
            ' and 47801, and plain 390 becomes 3900 and 39001. This holds for every Case below,
            ' and SeismicRegion stays unchanged.
            Select Case Lon
                ' For example, Lon -150 gives 39, 6110 and 61101, and Lon 150 gives the same three
                ' values through the last Case.
                Case -180 To -132.00001D
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101
                ' Both 3401 here and the 34001 used later for the 52 To 61.99999 band come from
                ' short codes that begin with 34. One is built as 340 plus a final 1, the other as
                ' 3400 plus a final 1, so their digit counts differ.
                Case -132 To -125.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 340
                    ret.SubAreaCode = 3401
                Case -125 To -124.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 350
                    ret.SubAreaCode = 3501
                Case -124 To -120.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 360
                    ret.SubAreaCode = 3601
                Case -120 To -114.00001D
                    ret.SeismicRegion = 3
                    ret.GeoAreaCode = 370
                    ret.SubAreaCode = 3701
                Case -114 To -109.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4780
                    ret.SubAreaCode = 47801
                Case -109 To -102.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4790
                    ret.SubAreaCode = 47901
                Case -102 To -96.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4630
                    ret.SubAreaCode = 46301
                Case -96 To -95.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4650
                    ret.SubAreaCode = 46501
                Case -95 To -91.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4810
                    ret.SubAreaCode = 48101
                Case -91 To -87.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4670
                    ret.SubAreaCode = 46701
                Case -87 To -85.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4690
                    ret.SubAreaCode = 46901
                Case -85 To -81.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4710
                    ret.SubAreaCode = 47101
                Case -81 To -75.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4730
                    ret.SubAreaCode = 47301
                Case -75 To -74.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4940
                    ret.SubAreaCode = 49401
                Case -74 To -72.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 4720
                    ret.SubAreaCode = 47201
                Case -72 To -69.00001D
                    ret.SeismicRegion = 34
                    ret.GeoAreaCode = 5130
                    ret.SubAreaCode = 51301
                ' 4020 and 40201 are also returned for -20 To -10.00001. This matches the plain
                ' table, where area 402 appears on both sides of the 404 band.
                Case -69 To -35.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -35 To -20.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4040
                    ret.SubAreaCode = 40401
                Case -20 To -10.00001D
                    ret.SeismicRegion = 32
                    ret.GeoAreaCode = 4020
                    ret.SubAreaCode = 40201
                Case -10 To -7.00001D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3760
                    ret.SubAreaCode = 37601
                ' The zero-crossing band here gives 3770 and 37701. Lon 0 and Lon -3 therefore
                ' share codes, just as they share 377 in the plain table.
                Case -7 To 0.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3770
                    ret.SubAreaCode = 37701
                Case 1 To 4.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3860
                    ret.SubAreaCode = 38601
                Case 5 To 7.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3870
                    ret.SubAreaCode = 38701
                Case 8 To 9.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3880
                    ret.SubAreaCode = 38801
                Case 10 To 13.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3890
                    ret.SubAreaCode = 38901
                Case 14 To 17.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3900
                    ret.SubAreaCode = 39001
                Case 18 To 18.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3820
                    ret.SubAreaCode = 38201
                Case 19 To 19.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3910
                    ret.SubAreaCode = 39101
                Case 20 To 20.99999D
                    ret.SeismicRegion = 31
                    ret.GeoAreaCode = 3920
                    ret.SubAreaCode = 39201
                Case 21 To 23.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3640
                    ret.SubAreaCode = 36401
                Case 24 To 25.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3650
                    ret.SubAreaCode = 36501
                Case 26 To 42.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3660
                    ret.SubAreaCode = 36601
                Case 43 To 44.99999D
                    ret.SeismicRegion = 30
                    ret.GeoAreaCode = 3670
                    ret.SubAreaCode = 36701
                Case 45 To 49.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3370
                    ret.SubAreaCode = 33701
                Case 50 To 51.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3380
                    ret.SubAreaCode = 33801
                ' 3400 comes before 3390 here, keeping the plain table's order of 340 then 339
                ' along the longitude.
                Case 52 To 61.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3400
                    ret.SubAreaCode = 34001
                Case 62 To 64.99999D
                    ret.SeismicRegion = 29
                    ret.GeoAreaCode = 3390
                    ret.SubAreaCode = 33901
                Case 65 To 68.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7140
                    ret.SubAreaCode = 71401
                Case 69 To 71.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7150
                    ret.SubAreaCode = 71501
                Case 72 To 73.99999D
                    ret.SeismicRegion = 48
                    ret.GeoAreaCode = 7160
                    ret.SubAreaCode = 71601
                Case 74 To 77.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3200
                    ret.SubAreaCode = 32001
                Case 78 To 93.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3210
                    ret.SubAreaCode = 32101
                Case 94 To 97.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3220
                    ret.SubAreaCode = 32201
                Case 98 To 110.99999D
                    ret.SeismicRegion = 27
                    ret.GeoAreaCode = 3230
                    ret.SubAreaCode = 32301
                Case 111 To 124.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6580
                    ret.SubAreaCode = 65801
                Case 125 To 129.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6590
                    ret.SubAreaCode = 65901
                Case 130 To 135.99999D
                    ret.SeismicRegion = 41
                    ret.GeoAreaCode = 6600
                    ret.SubAreaCode = 66001
                Case 136 To 138.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2230
                    ret.SubAreaCode = 22301
                Case 139 To 139.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2260
                    ret.SubAreaCode = 22601
                Case 140 To 140.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2270
                    ret.SubAreaCode = 22701
                Case 141 To 142.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2280
                    ret.SubAreaCode = 22801
                Case 143 To 147.99999D
                    ret.SeismicRegion = 19
                    ret.GeoAreaCode = 2290
                    ret.SubAreaCode = 22901
                ' As in the plain table, the lower bound alone decides this Case. Any Lon of 148
                ' or more, with no upper limit, gives 39, 6110 and 61101.
                Case Is >= 148
                    ret.SeismicRegion = 39
                    ret.GeoAreaCode = 6110
                    ret.SubAreaCode = 61101
            End Select
        End If
        ' ret is a new object on every call, so a caller can change its fields without affecting
        ' later lookups.
        Return ret
    End Function
#End Region

End Class
