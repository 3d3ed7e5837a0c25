' Looks up a longitude in a fixed table of longitude bands and returns a RegionCodes record
' holding a seismic region number, a geographic area code and a sub-area code. S105To100 keeps two
' parallel Select Case tables that share the same band edges and the same SeismicRegion values,
' and its Boolean argument decides which table fills in the area codes. In the first table both
' area codes are equal. In the second, each GeoAreaCode is that band's first-table code times ten,
' and each SubAreaCode is that code times one hundred plus one. No state is kept between calls, so
' the order of calls does not matter, and each call builds a new result record.
Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region plus area codes. Latitude is not a parameter, so the
    ''' result is only meaningful for longitudes the caller has already placed in the band this
    ''' table covers. GLRegions picks between the basic numbers and the detailed code set.
    ''' </summary>
    Private Function S105To100(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Returned as-is if no case matches, for example any Lon below -180, which no case
        ' catches. The three fields are then whatever New RegionCodes leaves them as.
        Dim rsrvRec As New RegionCodes

        ' The two branches have to be edited together. They share every band edge and every
        ' SeismicRegion value, and only the area-code columns differ. If a band is added or moved
        ' in one branch but not the other, the same longitude would land in different regions
        ' depending on the flag.
        If (GLRegions = False) Then
            ' Bands run west to east from -180. Each upper limit stops five decimal places short
            ' of the next band's whole-degree start, so a whole-degree boundary always falls into
            ' the band on its east side: -165 matches the -165 To -157.00001 case, not the one
            ' above it. Decimal comparison keeps these limits exact, with no floating-point
            ' rounding at the edges.
            Select Case Lon
                ' This is the westmost band. Its codes (13, 180, 180) equal those of the
                ' open-ended last case, so longitudes on either side of the 180 degree line, such
                ' as -179 and 179, give the same result.
                Case -180D To -176.00001D
                    rsrvRec.SeismicRegion = 13 : rsrvRec.GeoAreaCode = 180 : rsrvRec.SubAreaCode = 180
                Case -176D To -165.00001D
                    rsrvRec.SeismicRegion = 12 : rsrvRec.GeoAreaCode = 169 : rsrvRec.SubAreaCode = 169
                ' Worked example: Lon = -160 is not below -165 and not above -157.00001, so it
                ' takes this case and returns 39, 626, 626.
                Case -165D To -157.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 626 : rsrvRec.SubAreaCode = 626
                Case -157D To -148.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 620 : rsrvRec.SubAreaCode = 620
                Case -148D To -144.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 632 : rsrvRec.SubAreaCode = 632
                Case -144D To -134.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 630 : rsrvRec.SubAreaCode = 630
                ' Area code 632 appears here and again two bands west, with 630 between them. An
                ' area code can therefore belong to several separate longitude bands and cannot be
                ' mapped back to a single range.
                Case -134D To -120.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 632 : rsrvRec.SubAreaCode = 632
                ' SeismicRegion changes from 39 to 44 at exactly -120. Within a run of
                ' neighbouring bands the region stays fixed while the area codes change from band
                ' to band.
                Case -120D To -115.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 693 : rsrvRec.SubAreaCode = 693
                Case -115D To -104.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 694 : rsrvRec.SubAreaCode = 694
                Case -104D To -92.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 698 : rsrvRec.SubAreaCode = 698
                Case -92D To -83.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 699 : rsrvRec.SubAreaCode = 699
                ' Region 8 covers -83 up to just below -62 in seven narrow bands. Code 113 occurs
                ' at -70 and again at -65, with 119 between them.
                Case -83D To -79.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 114 : rsrvRec.SubAreaCode = 114
                Case -79D To -77.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 115 : rsrvRec.SubAreaCode = 115
                Case -77D To -73.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 116 : rsrvRec.SubAreaCode = 116
                Case -73D To -70.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 112 : rsrvRec.SubAreaCode = 112
                Case -70D To -68.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 113 : rsrvRec.SubAreaCode = 113
                Case -68D To -65.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 119 : rsrvRec.SubAreaCode = 119
                Case -65D To -62.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 113 : rsrvRec.SubAreaCode = 113
                ' This is the widest band: 27 degrees, from -62 to just below -35, all mapped to
                ' one area code.
                Case -62D To -35.00001D
                    rsrvRec.SeismicRegion = 35 : rsrvRec.GeoAreaCode = 528 : rsrvRec.SubAreaCode = 528
                Case -35D To -18.00001D
                    rsrvRec.SeismicRegion = 32 : rsrvRec.GeoAreaCode = 409 : rsrvRec.SubAreaCode = 409
                ' Area 408 is a nine-degree strip inside region 32, with 409 on both sides of it.
                Case -18D To -9.00001D
                    rsrvRec.SeismicRegion = 32 : rsrvRec.GeoAreaCode = 408 : rsrvRec.SubAreaCode = 408
                ' This band spans zero, so Lon = 0 and small values of either sign all resolve to
                ' 409. From here the upper limits are written as .99999 below a positive whole
                ' number instead of .00001 past a negative one. The rule is the same: each band
                ' starts at a whole degree and stops just before the next.
                Case -9D To 12.99999D
                    rsrvRec.SeismicRegion = 32 : rsrvRec.GeoAreaCode = 409 : rsrvRec.SubAreaCode = 409
                Case 13D To 21.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 575 : rsrvRec.SubAreaCode = 575
                Case 22D To 28.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 567 : rsrvRec.SubAreaCode = 567
                Case 29D To 32.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 576 : rsrvRec.SubAreaCode = 576
                Case 33D To 34.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 577 : rsrvRec.SubAreaCode = 577
                Case 35D To 40.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 573 : rsrvRec.SubAreaCode = 573
                Case 41D To 50.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 574 : rsrvRec.SubAreaCode = 574
                Case 51D To 64.99999D
                    rsrvRec.SeismicRegion = 33 : rsrvRec.GeoAreaCode = 425 : rsrvRec.SubAreaCode = 425
                ' Area 429 sits between two runs of 425, the same split pattern seen with 632 and
                ' 113 further west.
                Case 65D To 71.99999D
                    rsrvRec.SeismicRegion = 33 : rsrvRec.GeoAreaCode = 429 : rsrvRec.SubAreaCode = 429
                Case 72D To 97.99999D
                    rsrvRec.SeismicRegion = 33 : rsrvRec.GeoAreaCode = 425 : rsrvRec.SubAreaCode = 425
                ' Region 24 is cut into eight bands from 98 to just below 132, several of them
                ' only two degrees wide.
                Case 98D To 104.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 273 : rsrvRec.SubAreaCode = 273
                Case 105D To 113.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 282 : rsrvRec.SubAreaCode = 282
                Case 114D To 115.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 284 : rsrvRec.SubAreaCode = 284
                Case 116D To 118.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 291 : rsrvRec.SubAreaCode = 291
                Case 119D To 120.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 287 : rsrvRec.SubAreaCode = 287
                Case 121D To 122.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 288 : rsrvRec.SubAreaCode = 288
                Case 123D To 124.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 289 : rsrvRec.SubAreaCode = 289
                Case 125D To 131.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 290 : rsrvRec.SubAreaCode = 290
                Case 132D To 140.99999D
                    rsrvRec.SeismicRegion = 16 : rsrvRec.GeoAreaCode = 208 : rsrvRec.SubAreaCode = 208
                ' Region 38 splits region 16 between 141 and just below 147. SeismicRegion, like
                ' the area codes, is therefore not contiguous in longitude.
                Case 141D To 143.99999D
                    rsrvRec.SeismicRegion = 38 : rsrvRec.GeoAreaCode = 594 : rsrvRec.SubAreaCode = 594
                Case 144D To 146.99999D
                    rsrvRec.SeismicRegion = 38 : rsrvRec.GeoAreaCode = 595 : rsrvRec.SubAreaCode = 595
                Case 147D To 150.99999D
                    rsrvRec.SeismicRegion = 16 : rsrvRec.GeoAreaCode = 207 : rsrvRec.SubAreaCode = 207
                Case 151D To 155.99999D
                    rsrvRec.SeismicRegion = 15 : rsrvRec.GeoAreaCode = 194 : rsrvRec.SubAreaCode = 194
                Case 156D To 157.99999D
                    rsrvRec.SeismicRegion = 15 : rsrvRec.GeoAreaCode = 195 : rsrvRec.SubAreaCode = 195
                Case 158D To 163.99999D
                    rsrvRec.SeismicRegion = 15 : rsrvRec.GeoAreaCode = 193 : rsrvRec.SubAreaCode = 193
                ' This is the narrowest band, one degree wide. Code 183 occurs again after the 184
                ' band.
                Case 164D To 164.99999D
                    rsrvRec.SeismicRegion = 14 : rsrvRec.GeoAreaCode = 183 : rsrvRec.SubAreaCode = 183
                Case 165D To 167.99999D
                    rsrvRec.SeismicRegion = 14 : rsrvRec.GeoAreaCode = 184 : rsrvRec.SubAreaCode = 184
                Case 168D To 172.99999D
                    rsrvRec.SeismicRegion = 14 : rsrvRec.GeoAreaCode = 183 : rsrvRec.SubAreaCode = 183
                ' This case has no upper limit, so any Lon of 173 or more lands here. That
                ' includes values above 180, which get the westmost band's codes instead of
                ' matching no case.
                Case Is >= 173D
                    rsrvRec.SeismicRegion = 13 : rsrvRec.GeoAreaCode = 180 : rsrvRec.SubAreaCode = 180
            End Select
        Else
            ' This branch runs when GLRegions is True. Each Case line mirrors the basic-table line
            ' in the same position, so a band can be checked by comparing the two lines side by
            ' side.
            Select Case Lon
                Case -180D To -176.00001D
                    rsrvRec.SeismicRegion = 13 : rsrvRec.GeoAreaCode = 1800 : rsrvRec.SubAreaCode = 18001
                Case -176D To -165.00001D
                    rsrvRec.SeismicRegion = 12 : rsrvRec.GeoAreaCode = 1690 : rsrvRec.SubAreaCode = 16901
                Case -165D To -157.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 6260 : rsrvRec.SubAreaCode = 62601
                Case -157D To -148.00001D
                    ' Worked example: Lon = -150 takes this case. The basic table gives 620 and
                    ' 620, so here GeoAreaCode is 620 × 10 = 6200 and SubAreaCode is 620 × 100 + 1
                    ' = 62001.
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 6200 : rsrvRec.SubAreaCode = 62001
                Case -148D To -144.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 6320 : rsrvRec.SubAreaCode = 63201
                Case -144D To -134.00001D
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 6300 : rsrvRec.SubAreaCode = 63001
                Case -134D To -120.00001D
                    ' 6320 and 63201 repeat the values of the -148 band because the basic code 632
                    ' repeats there.
                    rsrvRec.SeismicRegion = 39 : rsrvRec.GeoAreaCode = 6320 : rsrvRec.SubAreaCode = 63201
                Case -120D To -115.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 6930 : rsrvRec.SubAreaCode = 69301
                Case -115D To -104.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 6940 : rsrvRec.SubAreaCode = 69401
                Case -104D To -92.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 6980 : rsrvRec.SubAreaCode = 69801
                Case -92D To -83.00001D
                    rsrvRec.SeismicRegion = 44 : rsrvRec.GeoAreaCode = 6990 : rsrvRec.SubAreaCode = 69901
                Case -83D To -79.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1140 : rsrvRec.SubAreaCode = 11401
                Case -79D To -77.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1150 : rsrvRec.SubAreaCode = 11501
                Case -77D To -73.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1160 : rsrvRec.SubAreaCode = 11601
                Case -73D To -70.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1120 : rsrvRec.SubAreaCode = 11201
                Case -70D To -68.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1130 : rsrvRec.SubAreaCode = 11301
                Case -68D To -65.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1190 : rsrvRec.SubAreaCode = 11901
                Case -65D To -62.00001D
                    rsrvRec.SeismicRegion = 8 : rsrvRec.GeoAreaCode = 1130 : rsrvRec.SubAreaCode = 11301
                Case -62D To -35.00001D
                    rsrvRec.SeismicRegion = 35 : rsrvRec.GeoAreaCode = 5280 : rsrvRec.SubAreaCode = 52801
                Case -35D To -18.00001D
                    rsrvRec.SeismicRegion = 32 : rsrvRec.GeoAreaCode = 4090 : rsrvRec.SubAreaCode = 40901
                Case -18D To -9.00001D
                    rsrvRec.SeismicRegion = 32 : rsrvRec.GeoAreaCode = 4080 : rsrvRec.SubAreaCode = 40801
                Case -9D To 12.99999D
                    ' Lon = 0 lands here and returns 32, 4090, 40901.
                    rsrvRec.SeismicRegion = 32 : rsrvRec.GeoAreaCode = 4090 : rsrvRec.SubAreaCode = 40901
                Case 13D To 21.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 5750 : rsrvRec.SubAreaCode = 57501
                Case 22D To 28.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 5670 : rsrvRec.SubAreaCode = 56701
                Case 29D To 32.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 5760 : rsrvRec.SubAreaCode = 57601
                Case 33D To 34.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 5770 : rsrvRec.SubAreaCode = 57701
                Case 35D To 40.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 5730 : rsrvRec.SubAreaCode = 57301
                Case 41D To 50.99999D
                    rsrvRec.SeismicRegion = 37 : rsrvRec.GeoAreaCode = 5740 : rsrvRec.SubAreaCode = 57401
                Case 51D To 64.99999D
                    rsrvRec.SeismicRegion = 33 : rsrvRec.GeoAreaCode = 4250 : rsrvRec.SubAreaCode = 42501
                Case 65D To 71.99999D
                    rsrvRec.SeismicRegion = 33 : rsrvRec.GeoAreaCode = 4290 : rsrvRec.SubAreaCode = 42901
                Case 72D To 97.99999D
                    rsrvRec.SeismicRegion = 33 : rsrvRec.GeoAreaCode = 4250 : rsrvRec.SubAreaCode = 42501
                Case 98D To 104.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2730 : rsrvRec.SubAreaCode = 27301
                Case 105D To 113.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2820 : rsrvRec.SubAreaCode = 28201
                Case 114D To 115.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2840 : rsrvRec.SubAreaCode = 28401
                Case 116D To 118.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2910 : rsrvRec.SubAreaCode = 29101
                Case 119D To 120.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2870 : rsrvRec.SubAreaCode = 28701
                Case 121D To 122.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2880 : rsrvRec.SubAreaCode = 28801
                Case 123D To 124.99999D
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2890 : rsrvRec.SubAreaCode = 28901
                Case 125D To 131.99999D
                    ' Every SubAreaCode in this table ends in 01, and no GeoAreaCode is paired
                    ' with two different sub-areas. Each GeoAreaCode therefore goes with exactly
                    ' one SubAreaCode.
                    rsrvRec.SeismicRegion = 24 : rsrvRec.GeoAreaCode = 2900 : rsrvRec.SubAreaCode = 29001
                Case 132D To 140.99999D
                    rsrvRec.SeismicRegion = 16 : rsrvRec.GeoAreaCode = 2080 : rsrvRec.SubAreaCode = 20801
                Case 141D To 143.99999D
                    rsrvRec.SeismicRegion = 38 : rsrvRec.GeoAreaCode = 5940 : rsrvRec.SubAreaCode = 59401
                Case 144D To 146.99999D
                    rsrvRec.SeismicRegion = 38 : rsrvRec.GeoAreaCode = 5950 : rsrvRec.SubAreaCode = 59501
                Case 147D To 150.99999D
                    rsrvRec.SeismicRegion = 16 : rsrvRec.GeoAreaCode = 2070 : rsrvRec.SubAreaCode = 20701
                Case 151D To 155.99999D
                    rsrvRec.SeismicRegion = 15 : rsrvRec.GeoAreaCode = 1940 : rsrvRec.SubAreaCode = 19401
                Case 156D To 157.99999D
                    rsrvRec.SeismicRegion = 15 : rsrvRec.GeoAreaCode = 1950 : rsrvRec.SubAreaCode = 19501
                Case 158D To 163.99999D
                    rsrvRec.SeismicRegion = 15 : rsrvRec.GeoAreaCode = 1930 : rsrvRec.SubAreaCode = 19301
                Case 164D To 164.99999D
                    rsrvRec.SeismicRegion = 14 : rsrvRec.GeoAreaCode = 1830 : rsrvRec.SubAreaCode = 18301
                Case 165D To 167.99999D
                    rsrvRec.SeismicRegion = 14 : rsrvRec.GeoAreaCode = 1840 : rsrvRec.SubAreaCode = 18401
                Case 168D To 172.99999D
                    rsrvRec.SeismicRegion = 14 : rsrvRec.GeoAreaCode = 1830 : rsrvRec.SubAreaCode = 18301
                ' As in the basic table, this case has no upper limit and gives the same codes as
                ' the westmost band, so both ends of the longitude range agree.
                Case Is >= 173D
                    rsrvRec.SeismicRegion = 13 : rsrvRec.GeoAreaCode = 1800 : rsrvRec.SubAreaCode = 18001
            End Select
        End If

        ' Assigning to the function name sets the value returned when the function ends. This is
        ' the only exit point, so every path passes here, whether or not a case matched.
        S105To100 = rsrvRec
    End Function
End Class
