' Maps a longitude value (Lon) to three region codes by finding which fixed longitude band
' contains it. The single function builds a fresh RegionCodes object and uses the GLRegions flag
' to pick one of two parallel tables. It then fills SeismicRegion, GeoAreaCode and SubAreaCode
' from the band that matches. Both tables share the same band edges and the same SeismicRegion for
' each band; they differ only in how the two area codes are written. No state outside the returned
' object is read or changed, so calls need no particular order.
Imports COMMON.CommonRoutines
Imports COMMON.MTBL_Global_Variables
Imports COMMON.Textbox_Validation_routines

Partial Public Class MireZa

    ''' <summary>
    ''' Returns a RegionCodes whose fields come from the band containing Lon. GLRegions only chooses
    ''' the code format; it never changes which band is picked. Because Lon is Decimal, literal
    ''' bounds such as -176.00001D compare exactly, with no binary rounding. A Lon below -180
    ''' matches no Case in either table, so the caller gets the object as its constructor left it.
    ''' </summary>
    Private Function S195To190(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A new object on each call means callers never share a result. Any field that no Case
        ' assigns keeps whatever RegionCodes sets by default.
        Dim Result As RegionCodes = New RegionCodes

        ' False selects the short codes, where GeoAreaCode and SubAreaCode hold the same
        ' three-digit number; True selects the longer form in the Else branch.
        If Not GLRegions Then
            ' Each band starts at a whole degree, inclusive because VB To ranges include both
            ' ends, and stops just below the next whole degree, so a whole-degree value always
            ' opens a new band. Select Case takes the first matching Case, and adjacent bands do
            ' not overlap. For example, Lon = -70 fails -71 To -70.00001 and lands in -70 To
            ' -69.00001, giving region 8 and code 123.
            Select Case Lon
                ' -180 itself is included; anything smaller falls through every Case.
                Case -180D To -176.00001D
                    Result.SeismicRegion = 13
                    Result.GeoAreaCode = 181
                    Result.SubAreaCode = 181
                Case -176D To -173.00001D
                    Result.SeismicRegion = 12
                    Result.GeoAreaCode = 173
                    Result.SubAreaCode = 173
                Case -173D To -166.00001D
                    Result.SeismicRegion = 12
                    Result.GeoAreaCode = 174
                    Result.SubAreaCode = 174
                Case -166D To -156.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 627
                    Result.SubAreaCode = 627
                Case -156D To -147.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 628
                    Result.SubAreaCode = 628
                Case -147D To -133.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 631
                    Result.SubAreaCode = 631
                Case -133D To -124.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 632
                    Result.SubAreaCode = 632
                Case -124D To -107.00001D
                    Result.SeismicRegion = 43
                    Result.GeoAreaCode = 684
                    Result.SubAreaCode = 684
                Case -107D To -77.00001D
                    Result.SeismicRegion = 43
                    Result.GeoAreaCode = 683
                    Result.SubAreaCode = 683
                Case -77D To -71.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 121
                    Result.SubAreaCode = 121
                ' From -71 up to -58 most bands are one degree wide, each with its own code in
                ' region 8. The -59 band maps to 120, below the 121 used for -77 to -71, so codes
                ' do not rise steadily with Lon.
                Case -71D To -70.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 122
                    Result.SubAreaCode = 122
                Case -70D To -69.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 123
                    Result.SubAreaCode = 123
                Case -69D To -68.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 124
                    Result.SubAreaCode = 124
                Case -68D To -60.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 125
                    Result.SubAreaCode = 125
                Case -60D To -59.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 126
                    Result.SubAreaCode = 126
                Case -59D To -58.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 120
                    Result.SubAreaCode = 120
                Case -58D To -39.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 528
                    Result.SubAreaCode = 528
                ' Code 409 is used for two separate bands, -39 to just below -18 and -10 to just
                ' below 12, with 410 between them; editing one Case does not change the other.
                Case -39D To -18.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 409
                    Result.SubAreaCode = 409
                Case -18D To -10.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 410
                    Result.SubAreaCode = 410
                ' This is the only band that crosses zero, so Lon = 0 and a value like -5.5 both
                ' give region 32, code 409. Its upper bound uses the .99999 form of the positive
                ' bands, so Lon = 12 belongs to the next band, not this one.
                Case -10D To 11.99999D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 409
                    Result.SubAreaCode = 409
                Case 12D To 20.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 578
                    Result.SubAreaCode = 578
                Case 21D To 25.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 579
                    Result.SubAreaCode = 579
                Case 26D To 32.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 580
                    Result.SubAreaCode = 580
                Case 33D To 35.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 581
                    Result.SubAreaCode = 581
                Case 36D To 42.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 582
                    Result.SubAreaCode = 582
                Case 43D To 49.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 583
                    Result.SubAreaCode = 583
                ' Code 425 likewise covers two bands, 50 to 52.99999 and 70 to 104.99999, with 427
                ' and 429 between them.
                Case 50D To 52.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 425
                    Result.SubAreaCode = 425
                Case 53D To 66.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 427
                    Result.SubAreaCode = 427
                Case 67D To 69.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 429
                    Result.SubAreaCode = 429
                Case 70D To 104.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 425
                    Result.SubAreaCode = 425
                Case 105D To 116.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 588
                    Result.SubAreaCode = 588
                Case 117D To 128.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 590
                    Result.SubAreaCode = 590
                Case 129D To 137.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 591
                    Result.SubAreaCode = 591
                ' Worked case: Lon = 140.5 is at least 138 and at most 149.99999, so the result is
                ' region 38 with code 594 in both area fields.
                Case 138D To 149.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 594
                    Result.SubAreaCode = 594
                Case 150D To 158.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 605
                    Result.SubAreaCode = 605
                Case 159D To 161.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 597
                    Result.SubAreaCode = 597
                ' Region 14 runs from 162 to just below 175. Code 185 appears on both sides of the
                ' 168 to 170.99999 band, which is coded 186.
                Case 162D To 164.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 187
                    Result.SubAreaCode = 187
                Case 165D To 167.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 185
                    Result.SubAreaCode = 185
                Case 168D To 170.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 186
                    Result.SubAreaCode = 186
                Case 171D To 174.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 185
                    Result.SubAreaCode = 185
                ' This last case has no upper limit, so any Lon of 175 or more, including values
                ' past 180, gives region 12 and code 171.
                Case Is >= 175D
                    Result.SeismicRegion = 12
                    Result.GeoAreaCode = 171
                    Result.SubAreaCode = 171
            End Select
        Else
            ' This table repeats every band edge and SeismicRegion of the first; only the codes
            ' change. GeoAreaCode is the short code times 10, and SubAreaCode is that value times
            ' 10 plus 1, so 181 becomes 1810 and 18101. Both tables are kept in step by hand: a
            ' band edited in one must be edited in the other, or the two modes will disagree for
            ' the same Lon.
            Select Case Lon
                Case -180D To -176.00001D
                    Result.SeismicRegion = 13
                    Result.GeoAreaCode = 1810
                    Result.SubAreaCode = 18101
                Case -176D To -173.00001D
                    Result.SeismicRegion = 12
                    Result.GeoAreaCode = 1730
                    Result.SubAreaCode = 17301
                Case -173D To -166.00001D
                    Result.SeismicRegion = 12
                    Result.GeoAreaCode = 1740
                    Result.SubAreaCode = 17401
                Case -166D To -156.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6270
                    Result.SubAreaCode = 62701
                Case -156D To -147.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6280
                    Result.SubAreaCode = 62801
                Case -147D To -133.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6310
                    Result.SubAreaCode = 63101
                Case -133D To -124.00001D
                    Result.SeismicRegion = 39
                    Result.GeoAreaCode = 6320
                    Result.SubAreaCode = 63201
                Case -124D To -107.00001D
                    Result.SeismicRegion = 43
                    Result.GeoAreaCode = 6840
                    Result.SubAreaCode = 68401
                Case -107D To -77.00001D
                    Result.SeismicRegion = 43
                    Result.GeoAreaCode = 6830
                    Result.SubAreaCode = 68301
                Case -77D To -71.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1210
                    Result.SubAreaCode = 12101
                Case -71D To -70.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1220
                    Result.SubAreaCode = 12201
                Case -70D To -69.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1230
                    Result.SubAreaCode = 12301
                Case -69D To -68.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1240
                    Result.SubAreaCode = 12401
                Case -68D To -60.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1250
                    Result.SubAreaCode = 12501
                Case -60D To -59.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1260
                    Result.SubAreaCode = 12601
                Case -59D To -58.00001D
                    Result.SeismicRegion = 8
                    Result.GeoAreaCode = 1200
                    Result.SubAreaCode = 12001
                Case -58D To -39.00001D
                    Result.SeismicRegion = 35
                    Result.GeoAreaCode = 5280
                    Result.SubAreaCode = 52801
                Case -39D To -18.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4090
                    Result.SubAreaCode = 40901
                Case -18D To -10.00001D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4100
                    Result.SubAreaCode = 41001
                ' This is the same cross-zero band as in the first table: Lon = 0 gives region 32,
                ' GeoAreaCode 4090 and SubAreaCode 40901.
                Case -10D To 11.99999D
                    Result.SeismicRegion = 32
                    Result.GeoAreaCode = 4090
                    Result.SubAreaCode = 40901
                Case 12D To 20.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5780
                    Result.SubAreaCode = 57801
                Case 21D To 25.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5790
                    Result.SubAreaCode = 57901
                Case 26D To 32.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5800
                    Result.SubAreaCode = 58001
                Case 33D To 35.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5810
                    Result.SubAreaCode = 58101
                Case 36D To 42.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5820
                    Result.SubAreaCode = 58201
                Case 43D To 49.99999D
                    Result.SeismicRegion = 37
                    Result.GeoAreaCode = 5830
                    Result.SubAreaCode = 58301
                Case 50D To 52.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4250
                    Result.SubAreaCode = 42501
                Case 53D To 66.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4270
                    Result.SubAreaCode = 42701
                Case 67D To 69.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4290
                    Result.SubAreaCode = 42901
                Case 70D To 104.99999D
                    Result.SeismicRegion = 33
                    Result.GeoAreaCode = 4250
                    Result.SubAreaCode = 42501
                Case 105D To 116.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 5880
                    Result.SubAreaCode = 58801
                Case 117D To 128.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 5900
                    Result.SubAreaCode = 59001
                Case 129D To 137.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 5910
                    Result.SubAreaCode = 59101
                ' Lon = 140.5 here gives region 38, GeoAreaCode 5940 and SubAreaCode 59401. These
                ' match code 594 from the first table under the times-10 and times-100-plus-1
                ' rule.
                Case 138D To 149.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 5940
                    Result.SubAreaCode = 59401
                Case 150D To 158.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 6050
                    Result.SubAreaCode = 60501
                Case 159D To 161.99999D
                    Result.SeismicRegion = 38
                    Result.GeoAreaCode = 5970
                    Result.SubAreaCode = 59701
                Case 162D To 164.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 1870
                    Result.SubAreaCode = 18701
                Case 165D To 167.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 1850
                    Result.SubAreaCode = 18501
                Case 168D To 170.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 1860
                    Result.SubAreaCode = 18601
                Case 171D To 174.99999D
                    Result.SeismicRegion = 14
                    Result.GeoAreaCode = 1850
                    Result.SubAreaCode = 18501
                ' As in the first table, this open-ended case catches every Lon of 175 or more,
                ' giving 1710 and 17101.
                Case Is >= 175D
                    Result.SeismicRegion = 12
                    Result.GeoAreaCode = 1710
                    Result.SubAreaCode = 17101
            End Select
        End If

        ' The object is returned whether or not a Case matched, and no branch here throws for an
        ' out-of-range Lon. A caller that must know whether a band was found has to compare the
        ' fields with the RegionCodes defaults.
        Return Result

    End Function

End Class
