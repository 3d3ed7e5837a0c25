Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region, area code and sub-area code for a longitude in degrees, using
    ''' the numbering scheme picked by GLRegions. The two branches use different longitude breakpoints, so
    ''' neither table can be derived from the other.
    ''' </summary>
    Private Function S300To295(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Fields that no Case assigns keep whatever New RegionCodes gives them. That is what callers
        ' receive for a longitude that matches no case.
        Dim L_RSRV As New RegionCodes
        ' False selects the three-digit codes, where GeoAreaCode and SubAreaCode are always equal.
        If GLRegions = False Then
            ' Lon is compared as a Decimal against each Case from the top, and the first range
            ' that contains it sets all three fields. No two ranges overlap, so moving a Case up
            ' or down changes nothing, but widening one would let the earlier Case take values
            ' from its neighbour.
            Select Case Lon
                ' Each Case is a closed range whose upper bound sits 0.00001 below the next
                ' integer. A longitude such as -179.000005 therefore matches neither neighbour,
                ' and anything below -180 matches nothing. Both come back as the unset RegionCodes
                ' created above. The D suffix keeps the bounds as Decimal, so they compare exactly
                ' against Lon.
                Case -180 To -179.00001D
                    ' Lon = -180 exactly matches here and gives region 12, code 177, while
                    ' -180.00001 matches no Case at all and comes back unset.
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 177
                    L_RSRV.SubAreaCode = 177
                Case -179 To -177.00001D
                    ' Code 178 covers only -179 to -177.00001 in this branch, between two
                    ' stretches that both give 177. So -178 gives 178, while -179.5 and -176 both
                    ' give 177.
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 178
                    L_RSRV.SubAreaCode = 178
                ' This is the second of three places in this branch that give 177, with the first
                ' Case and the final Case Is >= 178, so renumbering that area means editing all
                ' three. The extended branch splits this same stretch at -174 into 1770 and 1792.
                Case -177 To -170.00001D
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 177
                    L_RSRV.SubAreaCode = 177
                ' Region 39 is a single fifty-degree band with the same edges in both branches,
                ' and it appears nowhere else in either. For example, -145 gives 632 here and 6320
                ' in the extended branch.
                Case -170 To -120.00001D
                    L_RSRV.SeismicRegion = 39
                    L_RSRV.GeoAreaCode = 632
                    L_RSRV.SubAreaCode = 632
                Case -120 To -115.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 684
                    L_RSRV.SubAreaCode = 684
                Case -115 To -102.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 685
                    L_RSRV.SubAreaCode = 685
                Case -102 To -77.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 683
                    L_RSRV.SubAreaCode = 683
                Case -77 To -72.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 134
                    L_RSRV.SubAreaCode = 134
                Case -72 To -71.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 135
                    L_RSRV.SubAreaCode = 135
                ' Band edges inside region 8 differ between the branches. Lon = -70.5 gives 136
                ' here, but the extended branch has no 1360 and gives it 1270, because its 1270
                ' band starts at -71.
                Case -71 To -70.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 136
                    L_RSRV.SubAreaCode = 136
                Case -70 To -69.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 127
                    L_RSRV.SubAreaCode = 127
                ' Likewise, -67.5 gives 138 here but 1370 in the extended branch, where 1370
                ' reaches up to -67.00001 and 1380 is only one degree wide.
                Case -69 To -68.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 137
                    L_RSRV.SubAreaCode = 137
                Case -68 To -66.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 138
                    L_RSRV.SubAreaCode = 138
                ' This band has the same edges in both branches, yet it maps to 132 here and 1410
                ' there, so the extended code cannot be computed from this one.
                Case -66 To -62.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 132
                    L_RSRV.SubAreaCode = 132
                ' -57.5 gives 133 here, while the extended branch ends its 1330 band at -58.00001
                ' and gives -57.5 the code 1420 in region 8.
                Case -62 To -57.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 133
                    L_RSRV.SubAreaCode = 133
                Case -57 To -49.00001D
                    L_RSRV.SeismicRegion = 35
                    L_RSRV.GeoAreaCode = 528
                    L_RSRV.SubAreaCode = 528
                Case -49 To -18.00001D
                    L_RSRV.SeismicRegion = 32
                    L_RSRV.GeoAreaCode = 409
                    L_RSRV.SubAreaCode = 409
                ' Code 409 appears on both sides of this band. The band ends at -8.00001, one
                ' degree further east than the extended branch's 4100 band, so -8.5 gives 410 here
                ' but 4090 there.
                Case -18 To -8.00001D
                    L_RSRV.SeismicRegion = 32
                    L_RSRV.GeoAreaCode = 410
                    L_RSRV.SubAreaCode = 410
                ' Lon = 0, and any other value from -8 up to 14.99999, lands here. Together with
                ' the -49 to -18.00001 case, 409 covers two separate stretches.
                Case -8 To 14.99999D
                    L_RSRV.SeismicRegion = 32
                    L_RSRV.GeoAreaCode = 409
                    L_RSRV.SubAreaCode = 409
                ' Region 37 alternates codes 587, 584, 585, 584, 587 from west to east. Lon = 16.5
                ' gives 584 here but 5870 in the extended branch, whose first 5870 band runs to
                ' 16.99999.
                Case 15 To 15.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 587
                    L_RSRV.SubAreaCode = 587
                Case 16 To 26.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 584
                    L_RSRV.SubAreaCode = 584
                ' 585 has no extended counterpart. The extended branch folds 17 to 31.99999 into
                ' one 5840 band, so 28 gives 585 here and 5840 there.
                Case 27 To 28.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 585
                    L_RSRV.SubAreaCode = 585
                Case 29 To 31.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 584
                    L_RSRV.SubAreaCode = 584
                Case 32 To 34.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 587
                    L_RSRV.SubAreaCode = 587
                ' 425 is used for three stretches of region 33, broken by 428 and 429. The 428
                ' band sits one degree east of the extended 4280 band, so 58.5 gives 425 here but
                ' 4280 there, and 62.5 gives 428 here but 4250 there.
                Case 35 To 58.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 425
                    L_RSRV.SubAreaCode = 425
                Case 59 To 62.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 428
                    L_RSRV.SubAreaCode = 428
                Case 63 To 72.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 425
                    L_RSRV.SubAreaCode = 425
                ' This 429 band sits one degree west of the extended 4290 band, so 73.5 gives 429
                ' here but 4250 there.
                Case 73 To 77.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 429
                    L_RSRV.SubAreaCode = 429
                ' 78.5 gives 425 here but 4290 in the extended branch, whose 4290 band runs to
                ' 78.99999.
                Case 78 To 104.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 425
                    L_RSRV.SubAreaCode = 425
                Case 105 To 112.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 589
                    L_RSRV.SubAreaCode = 589
                ' 113.5 gives 590 here but 5890 in the extended branch, where 5890 ends at
                ' 113.99999 and 5900 starts at 114.
                Case 113 To 128.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 590
                    L_RSRV.SubAreaCode = 590
                Case 129 To 140.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 592
                    L_RSRV.SubAreaCode = 592
                Case 141 To 151.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 601
                    L_RSRV.SubAreaCode = 601
                Case 152 To 154.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 604
                    L_RSRV.SubAreaCode = 604
                Case 155 To 164.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 605
                    L_RSRV.SubAreaCode = 605
                ' This band has the same edges in both branches but maps to 606 here and 6070
                ' there, not 6060, so it is another code that has to be looked up rather than
                ' derived.
                Case 165 To 172.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 606
                    L_RSRV.SubAreaCode = 606
                ' Both branches step from region 38 back to region 12 at 173, and this band maps
                ' to 176 here and 1760 there.
                Case 173 To 177.99999D
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 176
                    L_RSRV.SubAreaCode = 176
                ' This case is open-ended, so values above 180 land here too. It and the first
                ' case both yield region 12 and code 177, so the legacy table wraps across the
                ' antimeridian.
                Case Is >= 178
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 177
                    L_RSRV.SubAreaCode = 177
            End Select
        Else
            ' Extended area codes have four digits, and the sub-area is always the area code times
            ' ten plus one, e.g. 1780 gives 17801. The breakpoints differ from the legacy table:
            ' -102 to -100.00001 gets its own 6860 here, while the legacy branch folds it into
            ' 683.
            Select Case Lon
                ' This single band covers what the legacy branch splits into 177 and 178. So -178
                ' gives 1780 here but 178 there, and -179.5 gives 1780 here but 177 there. No
                ' other Case in this branch yields 1780.
                Case -180 To -177.00001D
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 1780
                    L_RSRV.SubAreaCode = 17801
                ' 1770 with sub-code 17701 comes from this band and from the final Case Is >= 178,
                ' both in region 12, so the returned codes alone do not show which side of the
                ' antimeridian the longitude was on.
                Case -177 To -174.00001D
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 1770
                    L_RSRV.SubAreaCode = 17701
                ' 1792 does not end in 0 like the other codes here, yet its sub-code 17921 still
                ' follows the times-ten-plus-one rule. For example, -172 gives 1792 here and 177
                ' in the legacy branch.
                Case -174 To -170.00001D
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 1792
                    L_RSRV.SubAreaCode = 17921
                Case -170 To -120.00001D
                    L_RSRV.SeismicRegion = 39
                    L_RSRV.GeoAreaCode = 6320
                    L_RSRV.SubAreaCode = 63201
                Case -120 To -115.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 6840
                    L_RSRV.SubAreaCode = 68401
                Case -115 To -102.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 6850
                    L_RSRV.SubAreaCode = 68501
                Case -102 To -100.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 6860
                    L_RSRV.SubAreaCode = 68601
                ' Lon = -100 exactly falls here and gives 6830, not 6860, because that band stops
                ' at -100.00001. In the legacy branch both -101 and -100 give 683.
                Case -100 To -77.00001D
                    L_RSRV.SeismicRegion = 43
                    L_RSRV.GeoAreaCode = 6830
                    L_RSRV.SubAreaCode = 68301
                Case -77 To -72.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1340
                    L_RSRV.SubAreaCode = 13401
                Case -72 To -71.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1350
                    L_RSRV.SubAreaCode = 13501
                ' This two-degree band takes in the stretch the legacy branch codes as 136, so
                ' region 8 has no 1360 in this branch.
                Case -71 To -69.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1270
                    L_RSRV.SubAreaCode = 12701
                Case -69 To -67.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1370
                    L_RSRV.SubAreaCode = 13701
                Case -67 To -66.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1380
                    L_RSRV.SubAreaCode = 13801
                Case -66 To -62.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1410
                    L_RSRV.SubAreaCode = 14101
                Case -62 To -58.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1330
                    L_RSRV.SubAreaCode = 13301
                ' Seismic region boundaries also shift between the schemes: -56.5 is region 8 here
                ' but region 35 in the legacy branch.
                Case -58 To -56.00001D
                    L_RSRV.SeismicRegion = 8
                    L_RSRV.GeoAreaCode = 1420
                    L_RSRV.SubAreaCode = 14201
                Case -56 To -49.00001D
                    L_RSRV.SeismicRegion = 35
                    L_RSRV.GeoAreaCode = 5280
                    L_RSRV.SubAreaCode = 52801
                Case -49 To -18.00001D
                    L_RSRV.SeismicRegion = 32
                    L_RSRV.GeoAreaCode = 4090
                    L_RSRV.SubAreaCode = 40901
                Case -18 To -9.00001D
                    L_RSRV.SeismicRegion = 32
                    L_RSRV.GeoAreaCode = 4100
                    L_RSRV.SubAreaCode = 41001
                Case -9 To 14.99999D
                    L_RSRV.SeismicRegion = 32
                    L_RSRV.GeoAreaCode = 4090
                    L_RSRV.SubAreaCode = 40901
                Case 15 To 16.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 5870
                    L_RSRV.SubAreaCode = 58701
                ' One band from 17 to 31.99999 replaces the legacy run 584, 585, 584, so 5840 is
                ' the only region 37 code between the two 5870 bands.
                Case 17 To 31.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 5840
                    L_RSRV.SubAreaCode = 58401
                Case 32 To 34.99999D
                    L_RSRV.SeismicRegion = 37
                    L_RSRV.GeoAreaCode = 5870
                    L_RSRV.SubAreaCode = 58701
                Case 35 To 57.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 4250
                    L_RSRV.SubAreaCode = 42501
                Case 58 To 61.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 4280
                    L_RSRV.SubAreaCode = 42801
                Case 62 To 73.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 4250
                    L_RSRV.SubAreaCode = 42501
                Case 74 To 78.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 4290
                    L_RSRV.SubAreaCode = 42901
                ' 79 to 104.99999 gets 4340 here, but the legacy branch gives 425, the same code
                ' it uses for 35 to 58. So an extended code is not always the legacy code times
                ' ten.
                Case 79 To 104.99999D
                    L_RSRV.SeismicRegion = 33
                    L_RSRV.GeoAreaCode = 4340
                    L_RSRV.SubAreaCode = 43401
                Case 105 To 113.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 5890
                    L_RSRV.SubAreaCode = 58901
                Case 114 To 128.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 5900
                    L_RSRV.SubAreaCode = 59001
                Case 129 To 140.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 5920
                    L_RSRV.SubAreaCode = 59201
                Case 141 To 151.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 6010
                    L_RSRV.SubAreaCode = 60101
                Case 152 To 154.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 6040
                    L_RSRV.SubAreaCode = 60401
                Case 155 To 164.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 6050
                    L_RSRV.SubAreaCode = 60501
                Case 165 To 172.99999D
                    L_RSRV.SeismicRegion = 38
                    L_RSRV.GeoAreaCode = 6070
                    L_RSRV.SubAreaCode = 60701
                Case 173 To 177.99999D
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 1760
                    L_RSRV.SubAreaCode = 17601
                ' As in the legacy branch, this case also catches values above 180. Unlike the
                ' legacy branch, the two ends do not share a code: 178 and up gives 1770, while
                ' -180 to -177.00001 gives 1780.
                Case Is >= 178
                    ' Lon = 180 and Lon = 200 both land here. Because the previous Case ends at
                    ' 177.99999, a value such as 177.999995 matches neither Case and comes back as
                    ' the unset RegionCodes.
                    L_RSRV.SeismicRegion = 12
                    L_RSRV.GeoAreaCode = 1770
                    L_RSRV.SubAreaCode = 17701
            End Select
        End If
        ' A new instance is returned on every call, and no input value makes this method throw.
        Return L_RSRV
    End Function
End Class
