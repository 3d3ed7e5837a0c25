' Turns a longitude into seismic-region, geographic-area and sub-area codes for one latitude band,
' through a single private function of the MireZa partial class. The longitude is first cut down
' to five decimal places. Then one of two Select Case tables, chosen by the flag, is run, and the
' first matching range fills a new RegionCodes that is handed back. The function reads and writes
' no fields of the class, so its result depends only on its two arguments. Flooring has to come
' before either table, because every range ends one step of 0.00001 below where the next range
' starts.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in this latitude band to a seismic region, a geographic area code and a
    ''' sub-area code. GLRegions False gives the basic codes and GLRegions True the detailed ones. Both branches
    ''' use the same longitude bounds and the same seismic regions, so a change to a bound or a
    ''' region must be made in both Select blocks.
    ''' </summary>
    Private Function N545To550(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh instance is made on each call, so nothing set by one call carries into the next.
        ' When no Case matches, its fields keep whatever values a new RegionCodes starts with.
        Dim lRSRV As New RegionCodes
        ' Round down to the five-place step of the bounds, so every value lands in a band.
        Lon = Decimal.Floor(Lon * 100000D) / 100000D
        ' False selects the basic table, where GeoAreaCode and SubAreaCode always carry the same
        ' number.
        If GLRegions = False Then
            ' Cases are tested top to bottom with inclusive To bounds, and the first match wins.
            ' Because no two ranges overlap, their order changes no result. A new range must start
            ' exactly 0.00001 above the previous range's end, or floored values fall into a gap.
            Select Case Lon
                ' Values below -180 match no Case, since there is no lower catch-all. This range
                ' and the closing Case Is >= 175D give the same region 1 and code 3, so the codes
                ' wrap across the 180 meridian.
                Case -180D To -172.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 3
                    lRSRV.SubAreaCode = 3

                Case -172D To -165.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 9
                    lRSRV.SubAreaCode = 9
                ' -165.000001 floors to -165.00001 and falls in the range above, not this one.
                Case -165D To -163.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 10
                    lRSRV.SubAreaCode = 10
                Case -163D To -160.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 12
                    lRSRV.SubAreaCode = 12
                Case -160D To -142.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 17
                    lRSRV.SubAreaCode = 17

                Case -142D To -135.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 21
                    lRSRV.SubAreaCode = 21

                Case -135D To -131.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 22
                    lRSRV.SubAreaCode = 22

                ' This range is one degree wide, and its code 19 sits between codes 22 and 23, so
                ' area codes do not follow longitude order.
                Case -131D To -130.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 19
                    lRSRV.SubAreaCode = 19

                Case -130D To -120.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 23
                    lRSRV.SubAreaCode = 23

                Case -120D To -110.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 24
                    lRSRV.SubAreaCode = 24

                ' Here the seismic region changes from 2 to 34. A Lon of -110.000001 floors to
                ' -110.00001 and so stays in region 2.
                Case -110D To -102.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 438
                    lRSRV.SubAreaCode = 438

                Case -102D To -93.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 439
                    lRSRV.SubAreaCode = 439


                Case -93D To -81.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 441
                    lRSRV.SubAreaCode = 441

                Case -81D To -68.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 443
                    lRSRV.SubAreaCode = 443

                Case -68D To -57.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 445
                    lRSRV.SubAreaCode = 445

                Case -57D To -52.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 446
                    lRSRV.SubAreaCode = 446

                ' Code 402 covers both this range and -32 to -11.00001, with the range -37 to
                ' -32.00001 and its code 738 between them. So -40 and -20 both get 402, while -35
                ' gets 738.
                Case -52D To -37.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 402
                    lRSRV.SubAreaCode = 402

                Case -37D To -32.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 738
                    lRSRV.SubAreaCode = 738

                Case -32D To -11.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 402
                    lRSRV.SubAreaCode = 402

                Case -11D To -8.00001D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 532
                    lRSRV.SubAreaCode = 532

                ' -0.000001 floors to -0.00001 and stays here, while 0 itself goes to the next
                ' range, so the break at zero is exact.
                Case -8D To -0.00001D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 533
                    lRSRV.SubAreaCode = 533

                Case 0D To 7.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 534
                    lRSRV.SubAreaCode = 534

                Case 8D To 13.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 543
                    lRSRV.SubAreaCode = 543

                Case 14D To 15.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 537
                    lRSRV.SubAreaCode = 537

                Case 16D To 19.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 548
                    lRSRV.SubAreaCode = 548

                ' At 35 degrees this is the widest range, all of it in seismic region 49.
                Case 20D To 54.99999D
                    lRSRV.SeismicRegion = 49
                    lRSRV.GeoAreaCode = 724
                    lRSRV.SubAreaCode = 724

                Case 55D To 62.99999D
                    lRSRV.SeismicRegion = 29
                    lRSRV.GeoAreaCode = 335
                    lRSRV.SubAreaCode = 335

                ' Region 28 with code 326 appears here and again from 71 to 101.99999, with the
                ' range 65 to 70.99999 of region 48 between them.
                Case 63D To 64.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 326
                    lRSRV.SubAreaCode = 326

                Case 65D To 70.99999D
                    lRSRV.SeismicRegion = 48
                    lRSRV.GeoAreaCode = 713
                    lRSRV.SubAreaCode = 713

                Case 71D To 101.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 326
                    lRSRV.SubAreaCode = 326

                Case 102D To 112.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 327
                    lRSRV.SubAreaCode = 327

                Case 113D To 119.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 328
                    lRSRV.SubAreaCode = 328

                ' Region 41 runs from 120 to 154.99999 over four ranges, each with its own area
                ' code.
                Case 120D To 136.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 656
                    lRSRV.SubAreaCode = 656

                Case 137D To 140.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 661
                    lRSRV.SubAreaCode = 661

                Case 141D To 143.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 662
                    lRSRV.SubAreaCode = 662

                Case 144D To 154.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 663
                    lRSRV.SubAreaCode = 663

                Case 155D To 158.99999D
                    lRSRV.SeismicRegion = 19
                    lRSRV.GeoAreaCode = 217
                    lRSRV.SubAreaCode = 217

                Case 159D To 162.99999D
                    lRSRV.SeismicRegion = 19
                    lRSRV.GeoAreaCode = 218
                    lRSRV.SubAreaCode = 218

                ' This range is one degree wide, so 163.5 gets code 219 and 164 moves on to region
                ' 1.
                Case 163D To 163.99999D
                    lRSRV.SeismicRegion = 19
                    lRSRV.GeoAreaCode = 219
                    lRSRV.SubAreaCode = 219

                Case 164D To 169.99999D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 4
                    lRSRV.SubAreaCode = 4

                Case 170D To 174.99999D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 5
                    lRSRV.SubAreaCode = 5

                ' Is >= 175D has no upper limit, so any value above 180 also gets region 1 and
                ' code 3. Values below -180, by contrast, match nothing.
                Case Is >= 175D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 3
                    lRSRV.SubAreaCode = 3
            End Select
        Else

            ' True selects the detailed table. For every range, GeoAreaCode is the basic code
            ' times 10 and SubAreaCode is the basic code times 100 plus 1. So basic 3 becomes 30
            ' and 301, and basic 438 becomes 4380 and 43801. An edit in one table needs the
            ' matching edit, under this rule, in the other.
            Select Case Lon
                ' This pairs with the closing Case Is >= 175D, since both give 30 and 301, just as
                ' the basic table pairs 3 with 3.
                Case -180D To -172.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 30
                    lRSRV.SubAreaCode = 301

                Case -172D To -165.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 90
                    lRSRV.SubAreaCode = 901
                Case -165D To -163.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 100
                    lRSRV.SubAreaCode = 1001
                Case -163D To -160.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 120
                    lRSRV.SubAreaCode = 1201
                Case -160D To -142.00001D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 170
                    lRSRV.SubAreaCode = 1701

                Case -142D To -135.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 210
                    lRSRV.SubAreaCode = 2101

                Case -135D To -131.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 220
                    lRSRV.SubAreaCode = 2201

                ' 190 and 1901 keep the out-of-order placement of basic code 19 between 220 and
                ' 230.
                Case -131D To -130.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 190
                    lRSRV.SubAreaCode = 1901

                Case -130D To -120.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 230
                    lRSRV.SubAreaCode = 2301

                Case -120D To -110.00001D
                    lRSRV.SeismicRegion = 2
                    lRSRV.GeoAreaCode = 240
                    lRSRV.SubAreaCode = 2401

                ' From here the detailed codes have four and five digits. The times-10 and
                ' times-100-plus-1 rule still holds, as 4380 and 43801 show.
                Case -110D To -102.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 4380
                    lRSRV.SubAreaCode = 43801

                Case -102D To -93.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 4390
                    lRSRV.SubAreaCode = 43901

                Case -93D To -81.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 4410
                    lRSRV.SubAreaCode = 44101

                Case -81D To -68.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 4430
                    lRSRV.SubAreaCode = 44301

                Case -68D To -57.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 4450
                    lRSRV.SubAreaCode = 44501

                Case -57D To -52.00001D
                    lRSRV.SeismicRegion = 34
                    lRSRV.GeoAreaCode = 4460
                    lRSRV.SubAreaCode = 44601

                ' 4020 and 40201 repeat for the ranges on either side of -37 to -32.00001, as 402
                ' does in the basic table.
                Case -52D To -37.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 4020
                    lRSRV.SubAreaCode = 40201

                Case -37D To -32.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 7380
                    lRSRV.SubAreaCode = 73801

                Case -32D To -11.00001D
                    lRSRV.SeismicRegion = 32
                    lRSRV.GeoAreaCode = 4020
                    lRSRV.SubAreaCode = 40201

                Case -11D To -8.00001D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 5320
                    lRSRV.SubAreaCode = 53201

                ' The break at zero works as in the basic table: -0.000001 floors to -0.00001 and
                ' gets 5330, and 0 gets 5340.
                Case -8D To -0.00001D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 5330
                    lRSRV.SubAreaCode = 53301

                Case 0D To 7.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 5340
                    lRSRV.SubAreaCode = 53401

                Case 8D To 13.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 5430
                    lRSRV.SubAreaCode = 54301

                Case 14D To 15.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 5370
                    lRSRV.SubAreaCode = 53701

                Case 16D To 19.99999D
                    lRSRV.SeismicRegion = 36
                    lRSRV.GeoAreaCode = 5480
                    lRSRV.SubAreaCode = 54801

                Case 20D To 54.99999D
                    lRSRV.SeismicRegion = 49
                    lRSRV.GeoAreaCode = 7240
                    lRSRV.SubAreaCode = 72401

                Case 55D To 62.99999D
                    lRSRV.SeismicRegion = 29
                    lRSRV.GeoAreaCode = 3350
                    lRSRV.SubAreaCode = 33501

                Case 63D To 64.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 3260
                    lRSRV.SubAreaCode = 32601

                Case 65D To 70.99999D
                    lRSRV.SeismicRegion = 48
                    lRSRV.GeoAreaCode = 7130
                    lRSRV.SubAreaCode = 71301

                ' 3260 and 32601 repeat here after the region 48 range, matching the split of 326
                ' in the basic table.
                Case 71D To 101.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 3260
                    lRSRV.SubAreaCode = 32601

                Case 102D To 112.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 3270
                    lRSRV.SubAreaCode = 32701

                Case 113D To 119.99999D
                    lRSRV.SeismicRegion = 28
                    lRSRV.GeoAreaCode = 3280
                    lRSRV.SubAreaCode = 32801

                Case 120D To 136.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 6560
                    lRSRV.SubAreaCode = 65601

                Case 137D To 140.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 6610
                    lRSRV.SubAreaCode = 66101

                Case 141D To 143.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 6620
                    lRSRV.SubAreaCode = 66201

                Case 144D To 154.99999D
                    lRSRV.SeismicRegion = 41
                    lRSRV.GeoAreaCode = 6630
                    lRSRV.SubAreaCode = 66301

                Case 155D To 158.99999D
                    lRSRV.SeismicRegion = 19
                    lRSRV.GeoAreaCode = 2170
                    lRSRV.SubAreaCode = 21701

                Case 159D To 162.99999D
                    lRSRV.SeismicRegion = 19
                    lRSRV.GeoAreaCode = 2180
                    lRSRV.SubAreaCode = 21801

                ' 163.5 is unchanged by flooring and gets 2190 and 21901, while 164 gets region 1
                ' with 40 and 401.
                Case 163D To 163.99999D
                    lRSRV.SeismicRegion = 19
                    lRSRV.GeoAreaCode = 2190
                    lRSRV.SubAreaCode = 21901

                Case 164D To 169.99999D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 40
                    lRSRV.SubAreaCode = 401

                Case 170D To 174.99999D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 50
                    lRSRV.SubAreaCode = 501

                ' This case has no upper limit, like its basic counterpart, so 200 would get
                ' region 1 with 30 and 301.
                Case Is >= 175D
                    lRSRV.SeismicRegion = 1
                    lRSRV.GeoAreaCode = 30
                    lRSRV.SubAreaCode = 301
            End Select


        End If
        ' The RegionCodes is returned whether or not a Case matched. Callers cannot tell a miss from a
        ' hit except by the field values.
        Return lRSRV
    End Function
End Class
