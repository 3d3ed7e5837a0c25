Partial Public Class MireZa

     ''' <summary>
     ''' Maps a longitude to a seismic region, a geographic area code and a sub-area code. GLRegions False
     ''' selects the basic code set and GLRegions True selects the extended set. Both branches use the
     ''' same longitude boundaries and the same SeismicRegion value for each range, so a change to a
     ''' boundary or region must be made in both Select blocks to keep the two code sets in step.
     ''' </summary>
     Private Function N180To185(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A single RegionCodes is built per call, and every matching case sets all three fields on
        ' it, so the three values returned always come from the same range.
        Dim retVal As New RegionCodes

        ' Basic code set. In every range here, SubAreaCode holds the same value as GeoAreaCode.
        If Not GLRegions Then
            ' The Select expression is evaluated once and then compared with each Case in turn
            ' until one matches. Multiplying by 100000, flooring and dividing back truncates Lon
            ' toward negative infinity at the fifth decimal, which is the precision of every bound
            ' below. For example, -150.000005 becomes -15000000.5, floors to -15000001 and divides
            ' back to -150.00001, landing in the 612 range. Likewise 3.999995 becomes 3.99999 and
            ' lands in 745. Without the floor, such values would sit between one range's top and
            ' the next range's bottom and match nothing.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Each lower bound is inclusive, and each upper bound stops just short of the next
                ' range's lower bound. A whole-degree boundary such as -150 therefore falls in the
                ' range to its east, so -150 gets 611, not 612. The first range starts at -180, so
                ' a smaller Lon matches no case here.
                Case -180D To -150.00001D
                    ' Region 39 is shared by this range, the next one and the open-ended case at
                    ' the end, so SeismicRegion alone cannot tell -170 from 160.
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 612
                    retVal.SubAreaCode = 612

                ' Lon -150 floors to itself and fails the first case because it is above
                ' -150.00001, so it matches here with 611. Lon -150.00001 stays in the first case
                ' with 612.
                Case -150D To -120.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 611
                    retVal.SubAreaCode = 611

                ' Region 44 appears only in this five-degree range, in both code sets.
                Case -120D To -115.00001D
                    retVal.SeismicRegion = 44
                    retVal.GeoAreaCode = 693
                    retVal.SubAreaCode = 693

                ' Region 5 runs through six consecutive ranges from -115 to -99.00001, with codes
                ' 53, 54, 55, 56, 57 and 59.
                Case -115D To -108.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 53
                    retVal.SubAreaCode = 53

                Case -108D To -105.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 54
                    retVal.SubAreaCode = 54

                ' The next three ranges are each one degree wide. Lon -104.5 is unchanged by
                ' truncation and falls here, giving 55, while Lon -104 itself goes to the next
                ' range and gets 56.
                Case -105D To -104.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 55
                    retVal.SubAreaCode = 55

                Case -104D To -103.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 56
                    retVal.SubAreaCode = 56

                Case -103D To -102.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 57
                    retVal.SubAreaCode = 57

                Case -102D To -99.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 59
                    retVal.SubAreaCode = 59

                ' Region 34 covers -99 to -91.00001 with codes 523, 525 and 527, each two or four
                ' degrees wide.
                Case -99D To -97.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 523
                    retVal.SubAreaCode = 523

                Case -97D To -95.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 525
                    retVal.SubAreaCode = 525

                Case -95D To -91.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 527
                    retVal.SubAreaCode = 527

                ' Region 7 begins here and continues through ten ranges up to -60.00001, with
                ' codes 84, 731 and then 86 to 92.
                Case -91D To -87.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 84
                    retVal.SubAreaCode = 84

                Case -87D To -79.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 731
                    retVal.SubAreaCode = 731

                Case -79D To -75.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 86
                    retVal.SubAreaCode = 86

                Case -75D To -72.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 87
                    retVal.SubAreaCode = 87

                Case -72D To -69.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 88
                    retVal.SubAreaCode = 88

                Case -69D To -67.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 89
                    retVal.SubAreaCode = 89

                Case -67D To -65.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 90
                    retVal.SubAreaCode = 90

                Case -65D To -64.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 91
                    retVal.SubAreaCode = 91

                ' Lon -60 does not match here because -60 is above -60.00001, so it moves on to
                ' region 32 with code 402.
                Case -64D To -60.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 92
                    retVal.SubAreaCode = 92

                ' Code 402 covers two ranges that do not touch: -60 to -48.00001 and -43 to
                ' -18.00001, with 403 between them. The mapping from longitude to code is
                ' many-to-one, so the same code appearing twice is expected.
                Case -60D To -48.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 402
                    retVal.SubAreaCode = 402

                ' Only this narrow range returns 403. Lon -45 truncates to -45 and lands here,
                ' while Lon -43 goes back to 402.
                Case -48D To -43.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 403
                    retVal.SubAreaCode = 403

                Case -43D To -18.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 402
                    retVal.SubAreaCode = 402

                ' Region 37 starts here and runs to 47.99999 across seven codes, the longest
                ' stretch of longitude held by one region in this table.
                Case -18D To -6.00001D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 744
                    retVal.SubAreaCode = 744

                ' This range crosses zero, so everything from -6 up to 3.99999 gets 745. From here
                ' on, upper bounds end in .99999 instead of .00001 below the next bound. The
                ' effect is the same: the next whole degree starts the next range.
                Case -6D To 3.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 745
                    retVal.SubAreaCode = 745

                ' Lon 3.999999 becomes 399999.9 after the multiply, floors to 399999 and comes
                ' back as 3.99999, so it stays in 745. Lon 4 begins this range with 754.
                Case 4D To 11.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 754
                    retVal.SubAreaCode = 754

                Case 12D To 23.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 556
                    retVal.SubAreaCode = 556

                Case 24D To 38.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 557
                    retVal.SubAreaCode = 557

                Case 39D To 40.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 554
                    retVal.SubAreaCode = 554

                Case 41D To 47.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 555
                    retVal.SubAreaCode = 555

                ' Region 29 is used only here, for the ten degrees from 48 to 57.99999.
                Case 48D To 57.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 351
                    retVal.SubAreaCode = 351

                ' Region 33 covers two ranges: 58 to 61.99999 with 740, and 62 to 71.99999 with
                ' 417.
                Case 58D To 61.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 740
                    retVal.SubAreaCode = 740

                Case 62D To 71.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 417
                    retVal.SubAreaCode = 417

                ' From here east the code does not rise with longitude. For example, 314 at 72 is
                ' followed by 296 at 93 and 733 at 98, so a range cannot be found by searching in
                ' code order.
                Case 72D To 84.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 314
                    retVal.SubAreaCode = 314

                Case 85D To 92.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 319
                    retVal.SubAreaCode = 319

                ' Region 25 runs through seven ranges from 93 to 116.99999, with codes 296, 733,
                ' 734, 736, 737, 300 and 301.
                Case 93D To 97.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 296
                    retVal.SubAreaCode = 296

                Case 98D To 100.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 733
                    retVal.SubAreaCode = 733

                Case 101D To 104.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 734
                    retVal.SubAreaCode = 734

                Case 105D To 106.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 736
                    retVal.SubAreaCode = 736

                ' This range is exactly one degree wide. Lon 107.5 gives 737, and Lon 108 moves on
                ' to 300.
                Case 107D To 107.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 737
                    retVal.SubAreaCode = 737

                Case 108D To 111.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 300
                    retVal.SubAreaCode = 300

                Case 112D To 116.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 301
                    retVal.SubAreaCode = 301

                ' Code 248 is used again for 123 to 125.99999, with 249 in between. Both entries
                ' must change together if 248 is reassigned.
                Case 117D To 119.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 248
                    retVal.SubAreaCode = 248

                Case 120D To 122.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 249
                    retVal.SubAreaCode = 249

                Case 123D To 125.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 248
                    retVal.SubAreaCode = 248

                ' Region 22 ends with this range, and Lon 131 starts region 20 with 241.
                Case 126D To 130.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 260
                    retVal.SubAreaCode = 260

                Case 131D To 136.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 241
                    retVal.SubAreaCode = 241

                ' Region 18 spans the four ranges from 137 to 149.99999 and uses only codes 214,
                ' 215 and 216.
                Case 137D To 140.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 214
                    retVal.SubAreaCode = 214

                ' Code 215 is used again for 147 to 149.99999, with 216 in between.
                Case 141D To 143.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 215
                    retVal.SubAreaCode = 215

                Case 144D To 146.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 216
                    retVal.SubAreaCode = 216

                Case 147D To 149.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 215
                    retVal.SubAreaCode = 215

                ' This case has no upper bound. Any Lon of 150 or more, including values above
                ' 180, gets region 39 and code 611. These are the same codes as the -150 to
                ' -120.00001 range.
                Case Is >= 150D
                    ' Lon 180 reaches this case and gets 611, while Lon -180 matches the first
                    ' case and gets 612, so the two ends of the date line return different codes.
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 611
                    retVal.SubAreaCode = 611

            End Select
        Else
            ' Extended code set. Every range here derives from the basic branch: GeoAreaCode is
            ' the basic code times 10, and SubAreaCode is the basic code times 100 plus 1. For
            ' example, basic 53 becomes 530 and 5301, and basic 612 becomes 6120 and 61201. Keep
            ' that relation when adding or editing a range in either branch.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Boundaries here match the basic branch case for case. -150 and other
                ' whole-degree bounds still belong to the range to the east.
                Case -180D To -150.00001D
                    ' The floor step behaves the same way as in the basic branch. Lon -180.000001
                    ' becomes -18000000.1, floors to -18000001 and returns as -180.00001, which is
                    ' below this case's lower bound and so matches nothing here.
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6120
                    retVal.SubAreaCode = 61201

                ' Lon -150 lands here, as in the basic branch, because Math.Floor leaves a whole
                ' number unchanged after the multiply.
                Case -150D To -120.00001D
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6110
                    retVal.SubAreaCode = 61101

                Case -120D To -115.00001D
                    retVal.SeismicRegion = 44
                    retVal.GeoAreaCode = 6930
                    retVal.SubAreaCode = 69301

                Case -115D To -108.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 530
                    retVal.SubAreaCode = 5301

                Case -108D To -105.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 540
                    retVal.SubAreaCode = 5401

                Case -105D To -104.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 550
                    retVal.SubAreaCode = 5501

                Case -104D To -103.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 560
                    retVal.SubAreaCode = 5601

                Case -103D To -102.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 570
                    retVal.SubAreaCode = 5701

                ' Basic 59 maps to 590 and 5901. Two-digit basic codes therefore give three-digit
                ' GeoAreaCode values and four-digit SubAreaCode values.
                Case -102D To -99.00001D
                    retVal.SeismicRegion = 5
                    retVal.GeoAreaCode = 590
                    retVal.SubAreaCode = 5901

                Case -99D To -97.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5230
                    retVal.SubAreaCode = 52301

                Case -97D To -95.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5250
                    retVal.SubAreaCode = 52501

                Case -95D To -91.00001D
                    retVal.SeismicRegion = 34
                    retVal.GeoAreaCode = 5270
                    retVal.SubAreaCode = 52701

                ' Here 84 becomes 840 and 8401, while the next range's 731 becomes 7310 and 73101,
                ' so extended codes of different lengths sit side by side.
                Case -91D To -87.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 840
                    retVal.SubAreaCode = 8401

                Case -87D To -79.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 7310
                    retVal.SubAreaCode = 73101

                Case -79D To -75.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 860
                    retVal.SubAreaCode = 8601

                Case -75D To -72.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 870
                    retVal.SubAreaCode = 8701

                Case -72D To -69.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 880
                    retVal.SubAreaCode = 8801

                Case -69D To -67.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 890
                    retVal.SubAreaCode = 8901

                Case -67D To -65.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 900
                    retVal.SubAreaCode = 9001

                Case -65D To -64.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 910
                    retVal.SubAreaCode = 9101

                Case -64D To -60.00001D
                    retVal.SeismicRegion = 7
                    retVal.GeoAreaCode = 920
                    retVal.SubAreaCode = 9201

                ' 4020 and 40201 recur for -43 to -18.00001, split by 4030 and 40301, just as 402
                ' recurs in the basic branch.
                Case -60D To -48.00001D
                    ' A lookup by 4020 finds two separate longitude ranges, -60 to -48.00001 and
                    ' -43 to -18.00001.
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4020
                    retVal.SubAreaCode = 40201

                Case -48D To -43.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4030
                    retVal.SubAreaCode = 40301

                ' Lon -20 truncates unchanged and lands here with 4020 and 40201, the same pair as
                ' Lon -55.
                Case -43D To -18.00001D
                    retVal.SeismicRegion = 32
                    retVal.GeoAreaCode = 4020
                    retVal.SubAreaCode = 40201

                Case -18D To -6.00001D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 7440
                    retVal.SubAreaCode = 74401

                ' Lon -0.5 falls here with 7450 and 74501. Because the floor rounds negatives away
                ' from zero, -0.000001 becomes -0.00001, which is still inside this range.
                Case -6D To 3.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 7450
                    retVal.SubAreaCode = 74501

                Case 4D To 11.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 7540
                    retVal.SubAreaCode = 75401

                ' Codes drop from 7540 to 5560 at 12, so extended code order does not follow
                ' longitude either.
                Case 12D To 23.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5560
                    retVal.SubAreaCode = 55601

                Case 24D To 38.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5570
                    retVal.SubAreaCode = 55701

                Case 39D To 40.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5540
                    retVal.SubAreaCode = 55401

                Case 41D To 47.99999D
                    retVal.SeismicRegion = 37
                    retVal.GeoAreaCode = 5550
                    retVal.SubAreaCode = 55501

                ' Region 29 keeps the same value as in the basic branch, and only the area codes
                ' change, to 3510 and 35101.
                Case 48D To 57.99999D
                    retVal.SeismicRegion = 29
                    retVal.GeoAreaCode = 3510
                    retVal.SubAreaCode = 35101

                Case 58D To 61.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 7400
                    retVal.SubAreaCode = 74001

                Case 62D To 71.99999D
                    retVal.SeismicRegion = 33
                    retVal.GeoAreaCode = 4170
                    retVal.SubAreaCode = 41701

                Case 72D To 84.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 3140
                    retVal.SubAreaCode = 31401

                Case 85D To 92.99999D
                    retVal.SeismicRegion = 26
                    retVal.GeoAreaCode = 3190
                    retVal.SubAreaCode = 31901

                Case 93D To 97.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 2960
                    retVal.SubAreaCode = 29601

                Case 98D To 100.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 7330
                    retVal.SubAreaCode = 73301

                Case 101D To 104.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 7340
                    retVal.SubAreaCode = 73401

                Case 105D To 106.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 7360
                    retVal.SubAreaCode = 73601

                ' This is the one-degree range again: 107.99999 gives 7370, and 108 starts the
                ' 3000 range.
                Case 107D To 107.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 7370
                    retVal.SubAreaCode = 73701

                Case 108D To 111.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 3000
                    retVal.SubAreaCode = 30001

                Case 112D To 116.99999D
                    retVal.SeismicRegion = 25
                    retVal.GeoAreaCode = 3010
                    retVal.SubAreaCode = 30101

                Case 117D To 119.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 2480
                    retVal.SubAreaCode = 24801

                Case 120D To 122.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 2490
                    retVal.SubAreaCode = 24901

                ' 2480 and 24801 repeat the 117 to 119.99999 codes, matching the reuse of 248 in
                ' the basic branch.
                Case 123D To 125.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 2480
                    retVal.SubAreaCode = 24801

                ' Basic 260 becomes 2600 and 26001, and region 22 stays the same as in the basic
                ' branch.
                Case 126D To 130.99999D
                    retVal.SeismicRegion = 22
                    retVal.GeoAreaCode = 2600
                    retVal.SubAreaCode = 26001

                Case 131D To 136.99999D
                    retVal.SeismicRegion = 20
                    retVal.GeoAreaCode = 2410
                    retVal.SubAreaCode = 24101

                ' Region 18 keeps its four ranges here, with 2140, 2150, 2160 and then 2150 again.
                Case 137D To 140.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 2140
                    retVal.SubAreaCode = 21401

                Case 141D To 143.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 2150
                    retVal.SubAreaCode = 21501

                Case 144D To 146.99999D
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 2160
                    retVal.SubAreaCode = 21601

                ' 2150 and 21501 repeat the 141 to 143.99999 codes, matching the reuse of 215 in
                ' the basic branch.
                Case 147D To 149.99999D
                    ' Lon 148.25 truncates unchanged and lands here with 2150 and 21501, the same
                    ' pair Lon 142 receives from the 141 range.
                    retVal.SeismicRegion = 18
                    retVal.GeoAreaCode = 2150
                    retVal.SubAreaCode = 21501

                ' Open-ended like its basic counterpart. Lon of 150 or more, including above 180,
                ' gets 6110 and 61101, the extended form of 611.
                Case Is >= 150D
                    ' Decimal multiplication raises an OverflowException before any Case is tested
                    ' if Lon times 100000 goes beyond the Decimal range. Only magnitudes far past
                    ' any real longitude can do that, and every ordinary large value arrives here.
                    retVal.SeismicRegion = 39
                    retVal.GeoAreaCode = 6110
                    retVal.SubAreaCode = 61101

            End Select
        End If
        ' When Lon matches no case, for example below -180, no field is assigned. retVal is then
        ' returned exactly as New RegionCodes left it, in either code set.
        Return retVal
    End Function

End Class
