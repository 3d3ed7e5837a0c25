Partial Public Class MireZa

    ''' <summary>
    ''' Returns the codes for a longitude in degrees, from -180 upward. When GLRegions is False, the plain
    ''' codes are used. When GLRegions is True, the extended set is used. In the extended set, each
    ''' GeoAreaCode is the plain code times ten and each SubAreaCode is the plain code times one
    ''' hundred plus one, so plain 632 becomes 6320 and 63201. SeismicRegion is the same in both
    ''' sets.
    ''' </summary>
    Private Function S270To265(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' This is returned as constructed when no band matches. That happens only below -180.
        Dim result As New RegionCodes
        ' Both branches classify Math.Floor(Lon * 100000D) / 100000D rather than Lon itself.
        ' Decimal keeps this exact, so a Lon with five or fewer decimal places comes through
        ' unchanged. A Lon larger in size than about 7.9E23 overflows the multiply by 100000 and
        ' throws OverflowException before any Case is tried, so such input never reaches the
        ' empty-result path.
        If GLRegions = False Then
            ' Bands are listed in ascending order and never overlap, so at most one Case can
            ' match. VB Select Case takes the first matching Case and never falls through to the
            ' next.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Each band is a closed range that stops five decimal places short of where the
                ' next band starts. Lon is first rounded down to five decimal places, so a
                ' longitude in between, such as -176.000005, falls in the lower band.
                Case -180D To -176.00001D
                    ' The To bounds are inclusive, so exactly -180 lands here. For example, Lon =
                    ' -178.5 is already at five places, stays -178.5, and gets region 12 with 171
                    ' in both area fields. Every Case in this plain branch writes the same number
                    ' to GeoAreaCode and SubAreaCode.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 171
                    result.SubAreaCode = 171
                    Exit Select
                Case -176D To -170.00001D
                    ' Math.Floor rounds toward negative infinity, which for a negative Lon moves
                    ' it away from zero and still into the band below. Lon = -176.000001 gives
                    ' -17600000.1, which floors to -17600001 and so to -176.00001. That value
                    ' takes the first band, not this one, which starts at exactly -176.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 175
                    result.SubAreaCode = 175
                    Exit Select
                Case -170D To -124.00001D
                    ' A typical value, Lon = -150, falls in this widest band and gives region 39
                    ' with area 632. No other band in the table uses region 39.
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 632
                    result.SubAreaCode = 632
                    Exit Select
                Case -124D To -115.00001D
                    ' Region 43 holds three consecutive bands from -124 to -77, with areas 684,
                    ' 685 and 683. Area numbers do not rise with longitude, so their order cannot
                    ' be used to find a band.
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 684
                    result.SubAreaCode = 684
                    Exit Select
                Case -115D To -102.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 685
                    result.SubAreaCode = 685
                    Exit Select
                Case -102D To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 683
                    result.SubAreaCode = 683
                    Exit Select
                Case -77D To -71.00001D
                    ' Region 8 runs through nine consecutive bands from -77 up to -54, ending with
                    ' 126 after 133, so here too the area numbers do not follow longitude.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 121
                    result.SubAreaCode = 121
                    Exit Select
                Case -71D To -70.00001D
                    ' This band and the next two are one degree wide. Lon = -70.5 stays -70.5
                    ' after flooring and lands here with area 122, while -70 exactly moves on to
                    ' 123.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 122
                    result.SubAreaCode = 122
                    Exit Select
                Case -70D To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 123
                    result.SubAreaCode = 123
                    Exit Select
                Case -69D To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 127
                    result.SubAreaCode = 127
                    Exit Select
                Case -68D To -66.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 130
                    result.SubAreaCode = 130
                    Exit Select
                Case -66D To -64.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 131
                    result.SubAreaCode = 131
                    Exit Select
                Case -64D To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 132
                    result.SubAreaCode = 132
                    Exit Select
                Case -62D To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 133
                    result.SubAreaCode = 133
                    Exit Select
                ' This Case has no Exit Select. VB never falls into the next Case, so the result
                ' is the same as with one.
                Case -58D To -54.00001D
                    ' Lon = -55 ends up here with region 8 and area 126, while -54 exactly belongs
                    ' to the next band and region 35.
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 126
                    result.SubAreaCode = 126
                Case -54D To -48.00001D
                    ' Region 35 appears only in this one band, -54 to -48, with area 528.
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 528
                    result.SubAreaCode = 528
                    Exit Select
                ' Code 409 is used for two separate bands, -48 to -18 and -9 to 14, with 410
                ' between them. Editing one of these bands leaves the other as it is.
                Case -48D To -18.00001D
                    ' Lon = -30 gives region 32 and area 409. The two 409 bands return identical
                    ' results, so the fields show only whether a value fell in 410, not which side
                    ' of it.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                    Exit Select
                Case -18D To -9.00001D
                    result.SeismicRegion = 32
                    ' Lon = -10 lands here with area 410, while -9 exactly moves to the next band
                    ' and back to 409.
                    result.GeoAreaCode = 410
                    result.SubAreaCode = 410
                    Exit Select
                ' This band spans zero. Past its top, 13.999995 is rounded down into it.
                Case -9D To 13.99999D
                    ' Lon = 0 gives region 32 and area 409. A value just above -9, such as
                    ' -8.999995, gives -899999.5, which floors to -900000 and so to -9, keeping it
                    ' in this band.
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 409
                    result.SubAreaCode = 409
                    Exit Select
                Case 14D To 19.99999D
                    ' Region 37 covers seven bands from 14 up to 35, with areas 578, 584, 579,
                    ' 584, 586, 581 and 587.
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 578
                    result.SubAreaCode = 578
                    Exit Select
                ' Code 584 covers both 20 to 21 and 22 to 31, with 579 for the single degree
                ' between them.
                Case 20D To 20.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 584
                    result.SubAreaCode = 584
                    Exit Select
                Case 21D To 21.99999D
                    result.SeismicRegion = 37
                    ' Lon = 21.5 gives area 579. Lon = 21.999999 floors to 21.99999 and still
                    ' belongs here, and 22 exactly returns to 584.
                    result.GeoAreaCode = 579
                    result.SubAreaCode = 579
                    Exit Select
                Case 22D To 30.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 584
                    result.SubAreaCode = 584
                    Exit Select
                Case 31D To 31.99999D
                    result.SeismicRegion = 37
                    ' Both 31 and 32 are single-degree bands with their own area, 586 and 581,
                    ' before 587 closes region 37 at 35.
                    result.GeoAreaCode = 586
                    result.SubAreaCode = 586
                    Exit Select
                Case 32D To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 581
                    result.SubAreaCode = 581
                    Exit Select
                Case 33D To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 587
                    result.SubAreaCode = 587
                    Exit Select
                ' Code 425 recurs for 77 to 105, with 428, 741 and 429 in the bands between.
                Case 35D To 61.99999D
                    ' Region 33 spans five bands from 35 to 105. Lon = 50 gives area 425, and so
                    ' does Lon = 90 in the later 77 to 105 band.
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                    Exit Select
                Case 62D To 65.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 428
                    result.SubAreaCode = 428
                    Exit Select
                Case 66D To 70.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 741
                    result.SubAreaCode = 741
                    Exit Select
                Case 71D To 76.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 429
                    result.SubAreaCode = 429
                    Exit Select
                Case 77D To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 425
                    result.SubAreaCode = 425
                    Exit Select
                Case 105D To 111.99999D
                    ' Region 38 covers eight bands from 105 to 173, with areas 589, 590, 592, 594,
                    ' 604, 605, 597 and 606. For example, Lon = 120 gives 590.
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 589
                    result.SubAreaCode = 589
                    Exit Select
                Case 112D To 128.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 590
                    result.SubAreaCode = 590
                    Exit Select
                Case 129D To 140.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 592
                    result.SubAreaCode = 592
                    Exit Select
                Case 141D To 151.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 594
                    result.SubAreaCode = 594
                    Exit Select
                Case 152D To 154.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 604
                    result.SubAreaCode = 604
                    Exit Select
                Case 155D To 161.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 605
                    result.SubAreaCode = 605
                    Exit Select
                Case 162D To 168.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 597
                    result.SubAreaCode = 597
                    Exit Select
                Case 169D To 172.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 606
                    result.SubAreaCode = 606
                    Exit Select
                Case 173D To 174.99999D
                    ' Region 14 appears only in this two-degree band, 173 to 175, with area 189.
                    ' Lon = 174.999999 gives 17499999.9, which floors to 17499999 and so stays
                    ' here at 174.99999.
                    result.SeismicRegion = 14
                    result.GeoAreaCode = 189
                    result.SubAreaCode = 189
                    Exit Select
                ' This upper band is open-ended. Anything from 175 up, including values past 180,
                ' gets the same codes as the -180 to -176 band, so the two ends of the table meet
                ' across 180.
                Case Is >= 175D
                    ' Lon = 179.5, 180 and 360 all return region 12 with 171. A value such as
                    ' 174.999995 is floored into the previous band, so this Case begins at exactly
                    ' 175.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 171
                    result.SubAreaCode = 171
                    Exit Select
            End Select
        Else
            ' The band edges here are the same as in the plain branch. An edge must be changed in
            ' both branches, or the two code sets will place the same longitude in different
            ' areas.
            Select Case Math.Floor(Lon * 100000D) / 100000D
                ' Lon = -178.5 here gives region 12 with 1710 and 17101, against 171 in both area
                ' fields from the plain branch for the same longitude.
                Case -180D To -176.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1710
                    result.SubAreaCode = 17101
                    Exit Select
                Case -176D To -170.00001D
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1750
                    result.SubAreaCode = 17501
                    Exit Select
                Case -170D To -124.00001D
                    result.SeismicRegion = 39
                    result.GeoAreaCode = 6320
                    result.SubAreaCode = 63201
                    Exit Select
                Case -124D To -115.00001D
                    result.SeismicRegion = 43
                    ' Lon = -120 gives region 43 with 6840 and 68401 here, where the plain branch
                    ' gives 684 for both area fields.
                    result.GeoAreaCode = 6840
                    result.SubAreaCode = 68401
                    Exit Select
                Case -115D To -102.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6850
                    result.SubAreaCode = 68501
                    Exit Select
                Case -102D To -77.00001D
                    result.SeismicRegion = 43
                    result.GeoAreaCode = 6830
                    result.SubAreaCode = 68301
                    Exit Select
                Case -77D To -71.00001D
                    result.SeismicRegion = 8
                    ' Region 8's extended area codes run from 1210 to 1330 and end with 1260. This
                    ' is the same out-of-order run as 121 to 126 in the plain branch.
                    result.GeoAreaCode = 1210
                    result.SubAreaCode = 12101
                    Exit Select
                Case -71D To -70.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1220
                    result.SubAreaCode = 12201
                    Exit Select
                Case -70D To -69.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1230
                    result.SubAreaCode = 12301
                    Exit Select
                Case -69D To -68.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1270
                    result.SubAreaCode = 12701
                    Exit Select
                Case -68D To -66.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1300
                    result.SubAreaCode = 13001
                    Exit Select
                Case -66D To -64.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1310
                    result.SubAreaCode = 13101
                    Exit Select
                Case -64D To -62.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1320
                    result.SubAreaCode = 13201
                    Exit Select
                Case -62D To -58.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1330
                    result.SubAreaCode = 13301
                    Exit Select
                ' There is no Exit Select here either, and as in the plain branch this changes
                ' nothing.
                Case -58D To -54.00001D
                    result.SeismicRegion = 8
                    result.GeoAreaCode = 1260
                    result.SubAreaCode = 12601
                Case -54D To -48.00001D
                    result.SeismicRegion = 35
                    result.GeoAreaCode = 5280
                    result.SubAreaCode = 52801
                    Exit Select
                Case -48D To -18.00001D
                    result.SeismicRegion = 32
                    ' Codes 4090 and 40901 come back in the -9 to 14 band, so a GeoAreaCode of
                    ' 4090 alone cannot say which side of 4100 a longitude lay on.
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                    Exit Select
                Case -18D To -9.00001D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4100
                    result.SubAreaCode = 41001
                    Exit Select
                Case -9D To 13.99999D
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4090
                    result.SubAreaCode = 40901
                    Exit Select
                Case 14D To 19.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5780
                    result.SubAreaCode = 57801
                    Exit Select
                Case 20D To 20.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5840
                    result.SubAreaCode = 58401
                    Exit Select
                Case 21D To 21.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5790
                    ' Lon = 21.5 gives 5790 and 57901 here, matching area 579 from the plain
                    ' branch for the same value.
                    result.SubAreaCode = 57901
                    Exit Select
                Case 22D To 30.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5840
                    result.SubAreaCode = 58401
                    Exit Select
                Case 31D To 31.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5860
                    result.SubAreaCode = 58601
                    Exit Select
                Case 32D To 32.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5810
                    result.SubAreaCode = 58101
                    Exit Select
                Case 33D To 34.99999D
                    result.SeismicRegion = 37
                    result.GeoAreaCode = 5870
                    result.SubAreaCode = 58701
                    Exit Select
                Case 35D To 61.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                    Exit Select
                Case 62D To 65.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4280
                    result.SubAreaCode = 42801
                    Exit Select
                Case 66D To 70.99999D
                    result.SeismicRegion = 33
                    ' Lon = 68 lands here with 7410 and 74101. Every extended SubAreaCode in this
                    ' table ends in 01, so integer division by 100 gives back the plain code, here
                    ' 741.
                    result.GeoAreaCode = 7410
                    result.SubAreaCode = 74101
                    Exit Select
                Case 71D To 76.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4290
                    result.SubAreaCode = 42901
                    Exit Select
                Case 77D To 104.99999D
                    result.SeismicRegion = 33
                    result.GeoAreaCode = 4250
                    result.SubAreaCode = 42501
                    Exit Select
                Case 105D To 111.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5890
                    result.SubAreaCode = 58901
                    Exit Select
                Case 112D To 128.99999D
                    result.SeismicRegion = 38
                    ' Lon = 120 gives 5900 and 59001. Every GeoAreaCode in this branch is a
                    ' multiple of ten, so dividing it by ten recovers the plain code, here 590.
                    result.GeoAreaCode = 5900
                    result.SubAreaCode = 59001
                    Exit Select
                Case 129D To 140.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5920
                    result.SubAreaCode = 59201
                    Exit Select
                Case 141D To 151.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5940
                    result.SubAreaCode = 59401
                    Exit Select
                Case 152D To 154.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6040
                    result.SubAreaCode = 60401
                    Exit Select
                Case 155D To 161.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6050
                    result.SubAreaCode = 60501
                    Exit Select
                Case 162D To 168.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 5970
                    result.SubAreaCode = 59701
                    Exit Select
                Case 169D To 172.99999D
                    result.SeismicRegion = 38
                    result.GeoAreaCode = 6060
                    result.SubAreaCode = 60601
                    Exit Select
                Case 173D To 174.99999D
                    result.SeismicRegion = 14
                    ' Region 14 keeps its single band here too, giving 1890 and 18901 for any Lon
                    ' that floors to a value from 173 to 174.99999.
                    result.GeoAreaCode = 1890
                    result.SubAreaCode = 18901
                    Exit Select
                ' As in the plain branch, values from 175 upward take the -180 band's codes, here
                ' 1710 and 17101.
                Case Is >= 175D
                    ' Lon = 180 returns 12, 1710 and 17101 here, the same three values as Lon =
                    ' -180, so both ends of the range give one result in each code set.
                    result.SeismicRegion = 12
                    result.GeoAreaCode = 1710
                    result.SubAreaCode = 17101
                    Exit Select
            End Select

        End If

        ' A caller can tell a miss from a match only by the fields still holding what a new RegionCodes
        ' holds.
        Return result

    End Function
End Class
