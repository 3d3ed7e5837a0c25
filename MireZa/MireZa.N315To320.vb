' Maps one longitude to a seismic region number plus a geographic area code and sub-area code, as
' part of the partial MireZa class. The flag picks one of two parallel Select Case tables, and the
' single case whose inclusive range holds Lon fills a RegionCodes created for this call. No class
' state is read or written, so calls need no set order. Option Explicit On means every local must
' be declared. Option Strict Off lets implicit narrowing conversions compile in the assignments
' below.
Option Strict Off
Option Explicit On

Partial Public Class MireZa

    ''' <summary>
    ''' Picks region and area codes for one longitude in this latitude band. Only Lon is tested.
    ''' When GLRegions is False, the short codes are returned. When GLRegions is True, the long codes are
    ''' returned. SeismicRegion is the same either way. Both Select blocks use identical band edges,
    ''' so a change to one band must be made in both.
    ''' </summary>
    Private Function N315To320(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' Fields are set only inside a matching Case. A Lon that matches no case comes back
        ' exactly as the constructor left it, with none of the three codes assigned.
        Dim result As New RegionCodes

        ' False selects the short-code table. True falls to the Else table, whose edges and
        ' SeismicRegion values repeat this one row for row.
        If (Not GLRegions) Then

            ' Each Case A To B is inclusive at both ends, and Select Case takes the first match
            ' from the top. The ranges do not overlap and climb eastward, so any Lon falls in at
            ' most one case and reordering the cases would not change a result.
            Select Case Lon
                ' The table starts at -180 with no case below it. A Lon such as -185 matches
                ' nothing and returns the unassigned result.
                Case -180D To -170.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 612
                    result.SubAreaCode = 612
                ' Whole-degree edges belong to the band that starts there. Lon = -170 skips the
                ' case above, whose top is -170.00001, and lands here with 611 rather than 612.
                ' The D suffix makes every edge an exact Decimal, so no binary rounding moves a
                ' value across an edge.
                Case -170D To -122.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' SeismicRegion changes from 39 to 4 here. Runs of neighbouring bands share one
                ' SeismicRegion while their area codes differ, so the seismic value is the coarser
                ' grouping.
                Case -122D To -117.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 47
                    result.SubAreaCode = 47
                Case -117D To -115.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 48
                    result.SubAreaCode = 48
                Case -115D To -113.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 49
                    result.SubAreaCode = 49
                ' This one-degree band is the only place in the table that yields SeismicRegion 3.
                ' It sits between a run of region 4 to the west and region 34 to the east.
                Case -113D To -112.00001D
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 46
                    result.SubAreaCode = 46
                ' Region 34 covers every band from here to -69.00001, ten bands in all, each with
                ' its own area code from 498 to 518. The area codes do not rise with longitude:
                ' 516, 517 and 518 come first, then 498.
                Case -112D To -109.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 516
                    result.SubAreaCode = 516
                Case -109D To -107.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 517
                    result.SubAreaCode = 517
                Case -107D To -105.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 518
                    result.SubAreaCode = 518
                Case -105D To -100.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 498
                    result.SubAreaCode = 498
                Case -100D To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 500
                    result.SubAreaCode = 500
                Case -95D To -94.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 503
                    result.SubAreaCode = 503
                Case -94D To -92.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 504
                    result.SubAreaCode = 504
                Case -92D To -88.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 505
                    result.SubAreaCode = 505
                Case -88D To -85.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 507
                    result.SubAreaCode = 507
                Case -85D To -81.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 509
                    result.SubAreaCode = 509
                Case -81D To -69.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 513
                    result.SubAreaCode = 513
                ' Area 402 is used for two separate ranges. Lon = -50 and Lon = -30 both give 402,
                ' while Lon = -40 falls in the band between them and gives 403.
                Case -69D To -44.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -44D To -34.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 403
                    result.SubAreaCode = 403
                Case -34D To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                ' SeismicRegion 31 begins here and runs through 24.99999, across several area
                ' codes.
                Case -22D To -10.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 393
                    result.SubAreaCode = 393
                Case -10D To -3.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 395
                    result.SubAreaCode = 395
                ' This band spans zero, so Lon = 0 gives 396. From here on the upper edges are
                ' written as N.99999 instead of N.00001 below a negative edge, and each band still
                ' ends just below the next whole degree.
                Case -3D To 8.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 396
                    result.SubAreaCode = 396
                Case 9D To 9.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 397
                    result.SubAreaCode = 397
                ' Area 401 is split around a single-degree band. Lon = 15 and Lon = 20 both give
                ' 401, while Lon = 18.5 gives 400.
                Case 10D To 17.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 401
                    result.SubAreaCode = 401
                Case 18D To 18.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 400
                    result.SubAreaCode = 400
                Case 19D To 24.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 401
                    result.SubAreaCode = 401
                ' SeismicRegion 37 appears only in this band, which covers 25 to just under 34.
                Case 25D To 33.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 553
                    result.SubAreaCode = 553
                Case 34D To 36.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 373
                    result.SubAreaCode = 373
                Case 37D To 40.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 374
                    result.SubAreaCode = 374
                Case 41D To 46.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 375
                    result.SubAreaCode = 375
                ' The one-degree band at 47 starts region 29, which continues through 64.99999
                ' with areas 346, 347, 348 and 350.
                Case 47D To 47.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 346
                    result.SubAreaCode = 346
                Case 48D To 49.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 347
                    result.SubAreaCode = 347
                Case 50D To 60.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 348
                    result.SubAreaCode = 348
                Case 61D To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 350
                    result.SubAreaCode = 350
                ' Region 47 covers three bands from 65 to just under 75. The third band is one
                ' degree wide and gives 712.
                Case 65D To 67.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 709
                    result.SubAreaCode = 709
                Case 68D To 73.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 710
                    result.SubAreaCode = 710
                Case 74D To 74.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 712
                    result.SubAreaCode = 712
                ' Region 26 spans 75 to just under 110. Area 308 comes before 305 in longitude
                ' order, so codes here do not follow east-west order either.
                Case 75D To 77.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 308
                    result.SubAreaCode = 308
                Case 78D To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 305
                    result.SubAreaCode = 305
                Case 80D To 98.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 306
                    result.SubAreaCode = 306
                Case 99D To 109.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 307
                    result.SubAreaCode = 307

                ' Region 41 covers two bands from 110 to just under 126, and region 20 follows
                ' with three bands up to 136.99999.
                Case 110D To 121.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 664
                    result.SubAreaCode = 664
                Case 122D To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 666
                    result.SubAreaCode = 666
                Case 126D To 128.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 234
                    result.SubAreaCode = 234
                Case 129D To 131.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 235
                    result.SubAreaCode = 235
                Case 132D To 136.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 237
                    result.SubAreaCode = 237
                ' SeismicRegion 18 appears only in this band, 137 to just under 144.
                Case 137D To 143.99999D
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 211
                    result.SubAreaCode = 211
                ' This band carries the same codes as the -170 to -122.00001 band. Area 611
                ' therefore appears on both sides of the ±180 line: Lon = 160 and Lon = -150 both
                ' give 39 and 611.
                Case 144D To 176.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 611
                    result.SubAreaCode = 611
                ' The top edge is Decimal.MaxValue, so the last band has no upper limit. Every Lon
                ' from 177 upward gets 612, including any value beyond 180. This matches the band
                ' that starts at -180, so Lon = 179 and Lon = -175 give the same codes.
                Case 177D To System.Decimal.MaxValue
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 612
                    result.SubAreaCode = 612
            End Select

        Else

            ' In the long table each GeoAreaCode is the short code times 10, and each SubAreaCode
            ' is the short code times 100 plus 1. Lon = 30 gives short 553 and 553, and long 5530
            ' and 55301, with SeismicRegion 37 in both.
            Select Case Lon
                ' As in the short table, a Lon below -180 matches no case here and the result
                ' stays unassigned.
                Case -180D To -170.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6120
                    result.SubAreaCode = 61201
                Case -170D To -122.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                Case -122D To -117.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 470
                    result.SubAreaCode = 4701
                Case -117D To -115.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 480
                    result.SubAreaCode = 4801
                Case -115D To -113.00001D
                    result.SeismicRegion = 4
                    result.GeoAreaCode = 490
                    result.SubAreaCode = 4901
                ' The long form keeps the lone region 3 band. 46 becomes 460 and 4601, following
                ' the times 10 and times 100 plus 1 pattern at small magnitudes too.
                Case -113D To -112.00001D
                    result.SeismicRegion = 3
                    result.GeoAreaCode = 460
                    result.SubAreaCode = 4601
                Case -112D To -109.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5160
                    result.SubAreaCode = 51601
                Case -109D To -107.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5170
                    result.SubAreaCode = 51701
                Case -107D To -105.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5180
                    result.SubAreaCode = 51801
                ' 498 becomes 4980 and 49801. The out-of-order sequence of area codes from the
                ' short table carries over unchanged.
                Case -105D To -100.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4980
                    result.SubAreaCode = 49801
                Case -100D To -95.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5000
                    result.SubAreaCode = 50001
                Case -95D To -94.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5030
                    result.SubAreaCode = 50301
                Case -94D To -92.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5040
                    result.SubAreaCode = 50401
                Case -92D To -88.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5050
                    result.SubAreaCode = 50501
                Case -88D To -85.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5070
                    result.SubAreaCode = 50701
                Case -85D To -81.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5090
                    result.SubAreaCode = 50901
                Case -81D To -69.00001D
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 5130
                    result.SubAreaCode = 51301
                Case -69D To -44.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -44D To -34.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4030
                    result.SubAreaCode = 40301
                ' The repeated 402 band becomes 4020 and 40201 on both sides of the 4030 band, so
                ' the split is the same in both tables.
                Case -34D To -22.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -22D To -10.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3930
                    result.SubAreaCode = 39301
                Case -10D To -3.00001D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3950
                    result.SubAreaCode = 39501
                Case -3D To 8.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3960
                    result.SubAreaCode = 39601
                Case 9D To 9.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 3970
                    result.SubAreaCode = 39701
                Case 10D To 17.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 4010
                    result.SubAreaCode = 40101
                ' The single-degree band at 18 gives 4000 and 40001, between two ranges that both
                ' give 4010 and 40101.
                Case 18D To 18.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 4000
                    result.SubAreaCode = 40001
                Case 19D To 24.99999D
                    result.SeismicRegion = 31
                    result.GeoAreaCode = 4010
                    result.SubAreaCode = 40101
                ' Lon = 30 lands here. SeismicRegion 37 is the same as in the short table, and
                ' only the two area fields are widened.
                Case 25D To 33.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5530
                    result.SubAreaCode = 55301
                Case 34D To 36.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3730
                    result.SubAreaCode = 37301
                Case 37D To 40.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3740
                    result.SubAreaCode = 37401
                Case 41D To 46.99999D
                    result.SeismicRegion = 30
                    result.GeoAreaCode = 3750
                    result.SubAreaCode = 37501
                Case 47D To 47.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3460
                    result.SubAreaCode = 34601
                Case 48D To 49.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3470
                    result.SubAreaCode = 34701
                Case 50D To 60.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3480
                    result.SubAreaCode = 34801
                Case 61D To 64.99999D
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3500
                    result.SubAreaCode = 35001
                Case 65D To 67.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7090
                    result.SubAreaCode = 70901
                Case 68D To 73.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7100
                    result.SubAreaCode = 71001
                Case 74D To 74.99999D
                    result.SeismicRegion = 47
                    result.GeoAreaCode = 7120
                    result.SubAreaCode = 71201
                Case 75D To 77.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3080
                    result.SubAreaCode = 30801
                Case 78D To 79.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3050
                    result.SubAreaCode = 30501
                ' 80 to just under 99 is the widest positive band in this table at nineteen
                ' degrees. 306 becomes 3060 and 30601.
                Case 80D To 98.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3060
                    result.SubAreaCode = 30601
                Case 99D To 109.99999D
                    result.SeismicRegion = 26
                    result.GeoAreaCode = 3070
                    result.SubAreaCode = 30701
                Case 110D To 121.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6640
                    result.SubAreaCode = 66401
                Case 122D To 125.99999D
                    result.SeismicRegion = 41
                    result.GeoAreaCode = 6660
                    result.SubAreaCode = 66601
                Case 126D To 128.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2340
                    result.SubAreaCode = 23401
                Case 129D To 131.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2350
                    result.SubAreaCode = 23501
                Case 132D To 136.99999D
                    result.SeismicRegion = 20
                    result.GeoAreaCode = 2370
                    result.SubAreaCode = 23701
                Case 137D To 143.99999D
                    result.SeismicRegion = 18
                    result.GeoAreaCode = 2110
                    result.SubAreaCode = 21101
                ' This band repeats the long codes of the -170 band, 6110 and 61101, so long codes
                ' also join across the ±180 line.
                Case 144D To 176.99999D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6110
                    result.SubAreaCode = 61101
                ' Decimal.MaxValue is the same constant written as System.Decimal.MaxValue in the
                ' short table. Any Lon from 177 up returns 6120 and 61201 here, the same as the
                ' band from -180 to -170.00001.
                Case 177D To Decimal.MaxValue
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6120
                    result.SubAreaCode = 61201
            End Select

        End If

        ' A new RegionCodes is built on each call, so the caller gets its own result. No state is kept
        ' between calls.
        Return result

    End Function

End Class
