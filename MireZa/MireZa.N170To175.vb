Partial Public Class MireZa

#Region "ZipCode"

    ''' <summary>
    ''' Maps a longitude in degrees, from -180 up, to a seismic region, a geographic area code and a
    ''' sub-area code. GLRegions switches to the extended code set; SeismicRegion comes out the same in
    ''' both sets.
    ''' </summary>
    Private Function N170To175(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' If no Case matches, o is returned exactly as New RegionCodes left it, so out-of-band input
        ' gives no error and no set fields.
        Dim o As New RegionCodes

        ' Both branches list the same longitude bands in the same order. If a band edge moves in
        ' one branch, move it in the other too, or the plain and extended lookups will give
        ' different regions for the same point.
        If Not GLRegions Then

            ' Lon is Decimal and the bounds are D literals, so the edge tests are exact. Both ends
            ' of each To range are inclusive, and each band stops 0.00001 below where the next one
            ' starts. A longitude with five or fewer decimal places falls in exactly one band. A
            ' value between a stop and the next start, such as -150.000005 or 3.999995, matches no
            ' Case, and neither does anything below -180.
            Select Case Lon
                ' In the plain set GeoAreaCode and SubAreaCode always hold the same number.
                Case -180D To -150.00001D
                    ' Example: Lon = -165 satisfies -180 <= Lon <= -150.00001, so this arm sets
                    ' region 39 and area 612. One arm covers all thirty degrees here, whereas
                    ' N165To170 splits the same span into 611, 619 and 612.
                    o.SeismicRegion = 39
                    o.GeoAreaCode = 612
                    o.SubAreaCode = 612

                ' Region 39 covers the first two arms, so SeismicRegion stays 39 from -180 to
                ' -120.00001 while the area changes from 612 to 611.
                Case -150D To -120.00001D
                    o.SeismicRegion = 39
                    o.GeoAreaCode = 611
                    o.SubAreaCode = 611

                ' Region 44 is set only by this five-degree arm.
                Case -120D To -115.00001D
                    o.SeismicRegion = 44
                    o.GeoAreaCode = 693
                    o.SubAreaCode = 693

                ' Region 5 holds from -115 to -89.00001 across nine arms, whose areas run 53, 54,
                ' 64, 56, 58, 59, 60, 61 and 62. The sequence is not in numeric order, so each
                ' arm's code has to be read as written.
                Case -115D To -108.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 53
                    o.SubAreaCode = 53

                ' Example: Lon = -106.5 lies in -108 to -105.00001 and gives area 54. Lon = -105
                ' goes to the next arm and gives 64.
                Case -108D To -105.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 54
                    o.SubAreaCode = 54

                ' This arm is one degree wide: only values from -105 up to -104.00001 map to 64.
                Case -105D To -104.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 64
                    o.SubAreaCode = 64

                Case -104D To -102.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 56
                    o.SubAreaCode = 56

                ' -102 to -101.00001 is also one degree wide. -101 itself belongs to the arm that
                ' gives 59.
                Case -102D To -101.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 58
                    o.SubAreaCode = 58

                Case -101D To -98.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 59
                    o.SubAreaCode = 59

                Case -98D To -95.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 60
                    o.SubAreaCode = 60

                Case -95D To -92.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 61
                    o.SubAreaCode = 61

                ' Example: Lon = -90 falls here and gets region 5, area 62. Lon = -89 is the first
                ' value that gets region 7.
                Case -92D To -89.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 62
                    o.SubAreaCode = 62

                ' Region 7 covers -89 to -59.00001 in nine arms, whose widths are 1, 9, 4, 3, 3,
                ' 2, 2, 1 and 5 degrees.
                Case -89D To -88.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 93
                    o.SubAreaCode = 93

                Case -88D To -79.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 731
                    o.SubAreaCode = 731

                ' From -79 the areas 86 through 92 rise by one per arm until -59.00001.
                Case -79D To -75.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 86
                    o.SubAreaCode = 86

                Case -75D To -72.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 87
                    o.SubAreaCode = 87

                Case -72D To -69.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 88
                    o.SubAreaCode = 88

                Case -69D To -67.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 89
                    o.SubAreaCode = 89

                ' Example: Lon = -66 gives area 90, and -65 itself gives 91.
                Case -67D To -65.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 90
                    o.SubAreaCode = 90

                Case -65D To -64.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 91
                    o.SubAreaCode = 91

                Case -64D To -59.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 92
                    o.SubAreaCode = 92

                ' Code 402 is used on both sides of the -48 to -43 band (403), so one code covers
                ' two separate spans. A change to 402 has to be made in both places.
                Case -59D To -48.00001D
                    o.SeismicRegion = 32
                    o.GeoAreaCode = 402
                    o.SubAreaCode = 402

                ' Example: Lon = -45 gives 403, and Lon = -43 moves on to 402.
                Case -48D To -43.00001D
                    o.SeismicRegion = 32
                    o.GeoAreaCode = 403
                    o.SubAreaCode = 403

                ' Same codes as the -59 to -48 band; only the 403 band lies between them.
                Case -43D To -18.00001D
                    o.SeismicRegion = 32
                    o.GeoAreaCode = 402
                    o.SubAreaCode = 402

                ' Region 37 begins at -18 and holds through 47.99999 across eight arms.
                Case -18D To -6.00001D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 744
                    o.SubAreaCode = 744

                ' This arm straddles the prime meridian, so Lon = 0 and Lon = -3 both give region
                ' 37, area 745.
                Case -6D To 3.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 745
                    o.SubAreaCode = 745

                Case 4D To 11.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 754
                    o.SubAreaCode = 754

                Case 12D To 23.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 556
                    o.SubAreaCode = 556

                ' 24 to 37.99999 is fourteen degrees wide, and the arm after it is one degree
                ' wide. So 37.5 gives 557 and 38.5 gives 558.
                Case 24D To 37.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 557
                    o.SubAreaCode = 557

                Case 38D To 38.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 558
                    o.SubAreaCode = 558

                ' Area 554 comes after 558 in longitude even though it is the lower number. The
                ' order of the codes does not follow the order of the longitudes.
                Case 39D To 40.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 554
                    o.SubAreaCode = 554

                Case 41D To 47.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 555
                    o.SubAreaCode = 555

                ' At 48 the region becomes 29 for one arm. It then becomes 33 at 57, 26 at 72, 25
                ' at 94, 22 at 117, 20 at 131 and 18 at 137, and returns to 39 at 150.
                Case 48D To 56.99999D
                    o.SeismicRegion = 29
                    o.GeoAreaCode = 351
                    o.SubAreaCode = 351

                Case 57D To 61.99999D
                    o.SeismicRegion = 33
                    o.GeoAreaCode = 740
                    o.SubAreaCode = 740

                Case 62D To 71.99999D
                    o.SeismicRegion = 33
                    o.GeoAreaCode = 417
                    o.SubAreaCode = 417

                ' Example: Lon = 72 gives region 26, area 314, while 71.99999 still gives region
                ' 33, area 417.
                Case 72D To 83.99999D
                    o.SeismicRegion = 26
                    o.GeoAreaCode = 314
                    o.SubAreaCode = 314

                Case 84D To 93.99999D
                    o.SeismicRegion = 26
                    o.GeoAreaCode = 319
                    o.SubAreaCode = 319

                ' Region 25 holds from 94 to 116.99999 across six arms: 296, 733, 734, 736, 737
                ' and 301.
                Case 94D To 97.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 296
                    o.SubAreaCode = 296

                Case 98D To 104.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 733
                    o.SubAreaCode = 733

                ' 105 to 105.99999 and 106 to 106.99999 are each one degree wide. So 105.5 gives
                ' 734, 106.5 gives 736 and 107 gives 737.
                Case 105D To 105.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 734
                    o.SubAreaCode = 734

                Case 106D To 106.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 736
                    o.SubAreaCode = 736

                Case 107D To 109.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 737
                    o.SubAreaCode = 737

                Case 110D To 116.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 301
                    o.SubAreaCode = 301

                ' Code 248 also appears at 123 to 125.99999, with 249 between; both spans must be
                ' kept in step.
                Case 117D To 119.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 248
                    o.SubAreaCode = 248

                Case 120D To 122.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 249
                    o.SubAreaCode = 249

                Case 123D To 125.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 248
                    o.SubAreaCode = 248

                ' 126 to 130.99999 is the last region-22 arm, and 131 starts region 20.
                Case 126D To 130.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 260
                    o.SubAreaCode = 260

                ' Region 20 is set only by this arm.
                Case 131D To 136.99999D
                    o.SeismicRegion = 20
                    o.GeoAreaCode = 241
                    o.SubAreaCode = 241

                Case 137D To 140.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 214
                    o.SubAreaCode = 214

                ' Code 215 also appears at 147 to 149.99999, with 216 between; both spans must be
                ' kept in step.
                Case 141D To 144.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 215
                    o.SubAreaCode = 215

                Case 145D To 146.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 216
                    o.SubAreaCode = 216

                Case 147D To 149.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 215
                    o.SubAreaCode = 215

                ' This case has no upper bound, so any value of 150 or more, including values
                ' above 180, gets region 39 and area 611. Those are the same codes as the -150 to
                ' -120 band.
                Case Is >= 150D
                    o.SeismicRegion = 39
                    o.GeoAreaCode = 611
                    o.SubAreaCode = 611
            End Select

        Else

            ' Each extended code comes from the plain one. GeoAreaCode is the plain code times 10,
            ' and SubAreaCode is the plain code times 100 plus 1. For example, 612 gives 6120 and
            ' 61201, and 53 gives 530 and 5301. Keep this pattern when adding or changing a band.
            Select Case Lon

                ' Example: Lon = -165 gives 6120 and 61201, built from plain 612 by the times-10
                ' and times-100-plus-1 rule.
                Case -180D To -150.00001D
                    o.SeismicRegion = 39
                    o.GeoAreaCode = 6120
                    o.SubAreaCode = 61201

                Case -150D To -120.00001D
                    o.SeismicRegion = 39
                    o.GeoAreaCode = 6110
                    o.SubAreaCode = 61101

                ' Region numbers are copied unchanged from the plain branch; only the two area
                ' fields are widened.
                Case -120D To -115.00001D
                    o.SeismicRegion = 44
                    o.GeoAreaCode = 6930
                    o.SubAreaCode = 69301

                ' Example: Lon = -110 gives region 5 with 530 and 5301, so plain 53 becomes a
                ' three-digit area and a four-digit sub-area.
                Case -115D To -108.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 530
                    o.SubAreaCode = 5301

                Case -108D To -105.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 540
                    o.SubAreaCode = 5401

                ' 640 and 6401 come from plain 64, which sits between 54 and 56 in longitude here
                ' just as in the plain branch.
                Case -105D To -104.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 640
                    o.SubAreaCode = 6401

                Case -104D To -102.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 560
                    o.SubAreaCode = 5601

                Case -102D To -101.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 580
                    o.SubAreaCode = 5801

                Case -101D To -98.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 590
                    o.SubAreaCode = 5901

                Case -98D To -95.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 600
                    o.SubAreaCode = 6001

                Case -95D To -92.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 610
                    o.SubAreaCode = 6101

                Case -92D To -89.00001D
                    o.SeismicRegion = 5
                    o.GeoAreaCode = 620
                    o.SubAreaCode = 6201

                Case -89D To -88.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 930
                    o.SubAreaCode = 9301

                ' Plain 731 becomes 7310 and 73101, one digit longer in each field than the
                ' surrounding region-7 codes such as 930 and 860.
                Case -88D To -79.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 7310
                    o.SubAreaCode = 73101

                Case -79D To -75.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 860
                    o.SubAreaCode = 8601

                Case -75D To -72.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 870
                    o.SubAreaCode = 8701

                Case -72D To -69.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 880
                    o.SubAreaCode = 8801

                Case -69D To -67.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 890
                    o.SubAreaCode = 8901

                Case -67D To -65.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 900
                    o.SubAreaCode = 9001

                Case -65D To -64.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 910
                    o.SubAreaCode = 9101

                Case -64D To -59.00001D
                    o.SeismicRegion = 7
                    o.GeoAreaCode = 920
                    o.SubAreaCode = 9201

                Case -59D To -48.00001D
                    o.SeismicRegion = 32
                    o.GeoAreaCode = 4020
                    o.SubAreaCode = 40201

                ' Example: Lon = -45 gives 4030 and 40301.
                Case -48D To -43.00001D
                    o.SeismicRegion = 32
                    o.GeoAreaCode = 4030
                    o.SubAreaCode = 40301

                ' Same codes as the -59 to -48 band, matching the plain set.
                Case -43D To -18.00001D
                    o.SeismicRegion = 32
                    o.GeoAreaCode = 4020
                    o.SubAreaCode = 40201

                Case -18D To -6.00001D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 7440
                    o.SubAreaCode = 74401

                ' Example: Lon = 0 gives 7450 and 74501.
                Case -6D To 3.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 7450
                    o.SubAreaCode = 74501

                Case 4D To 11.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 7540
                    o.SubAreaCode = 75401

                Case 12D To 23.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 5560
                    o.SubAreaCode = 55601

                Case 24D To 37.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 5570
                    o.SubAreaCode = 55701

                ' This one-degree arm gives 5580 and 55801, from plain 558.
                Case 38D To 38.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 5580
                    o.SubAreaCode = 55801

                Case 39D To 40.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 5540
                    o.SubAreaCode = 55401

                Case 41D To 47.99999D
                    o.SeismicRegion = 37
                    o.GeoAreaCode = 5550
                    o.SubAreaCode = 55501

                Case 48D To 56.99999D
                    o.SeismicRegion = 29
                    o.GeoAreaCode = 3510
                    o.SubAreaCode = 35101

                Case 57D To 61.99999D
                    o.SeismicRegion = 33
                    o.GeoAreaCode = 7400
                    o.SubAreaCode = 74001

                Case 62D To 71.99999D
                    o.SeismicRegion = 33
                    o.GeoAreaCode = 4170
                    o.SubAreaCode = 41701

                Case 72D To 83.99999D
                    o.SeismicRegion = 26
                    o.GeoAreaCode = 3140
                    o.SubAreaCode = 31401

                Case 84D To 93.99999D
                    o.SeismicRegion = 26
                    o.GeoAreaCode = 3190
                    o.SubAreaCode = 31901

                ' Plain 296 becomes 2960 and 29601 for 94 to 97.99999.
                Case 94D To 97.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 2960
                    o.SubAreaCode = 29601

                Case 98D To 104.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 7330
                    o.SubAreaCode = 73301

                Case 105D To 105.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 7340
                    o.SubAreaCode = 73401

                Case 106D To 106.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 7360
                    o.SubAreaCode = 73601

                ' 107 to 109.99999 gives 7370 and 73701, from plain 737.
                Case 107D To 109.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 7370
                    o.SubAreaCode = 73701

                Case 110D To 116.99999D
                    o.SeismicRegion = 25
                    o.GeoAreaCode = 3010
                    o.SubAreaCode = 30101

                ' 2480 and 24801 are set at 117 and again at 123, on either side of 2490 and
                ' 24901, matching the two plain 248 spans.
                Case 117D To 119.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 2480
                    o.SubAreaCode = 24801

                Case 120D To 122.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 2490
                    o.SubAreaCode = 24901

                Case 123D To 125.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 2480
                    o.SubAreaCode = 24801

                Case 126D To 130.99999D
                    o.SeismicRegion = 22
                    o.GeoAreaCode = 2600
                    o.SubAreaCode = 26001

                Case 131D To 136.99999D
                    o.SeismicRegion = 20
                    o.GeoAreaCode = 2410
                    o.SubAreaCode = 24101

                Case 137D To 140.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 2140
                    o.SubAreaCode = 21401

                ' 2150 and 21501 repeat at 141 and 147, on either side of 2160 for 145 to
                ' 146.99999.
                Case 141D To 144.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 2150
                    o.SubAreaCode = 21501

                Case 145D To 146.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 2160
                    o.SubAreaCode = 21601

                Case 147D To 149.99999D
                    o.SeismicRegion = 18
                    o.GeoAreaCode = 2150
                    o.SubAreaCode = 21501

                ' Same open upper bound as the plain set: 150 and above, including values past
                ' 180, gives 6110 and 61101.
                Case Is >= 150D
                    o.SeismicRegion = 39
                    o.GeoAreaCode = 6110
                    o.SubAreaCode = 61101

            End Select

        End If

        ' A new RegionCodes is built on every call, so a caller that changes the result does not affect
        ' later lookups.
        Return o
    End Function

#End Region

End Class
