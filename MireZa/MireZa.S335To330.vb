' Turns a longitude into a seismic region number, a geographic area code and a sub-area code by
' matching it against fixed longitude bands. The single function reads only the longitude and a
' Boolean flag that picks one of two band tables. It builds one RegionCodes object, fills its
' three properties from the band that holds the longitude, and returns it. Checked band by band,
' both tables give the same seismic region for every longitude. They differ in their area codes
' and in a few band edges. Nothing outside the function is read or written, so calls can come in
' any order.
Partial Public Class MireZa

#Region "3.30 Russian Federation Seimic Region Codes - Outside Shelf"

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, a geographic area code and a sub-area code.
    ''' Only Lon is consulted. When GLRegions is False the basic codes are returned, with SubAreaCode
    ''' always equal to GeoAreaCode. When GLRegions is True the extended codes of the alternative rule set
    ''' are returned.
    ''' </summary>
    Private Function S335To330(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

        ' A Lon below -180 matches no Case in either branch, so this object is returned as
        ' constructed, with whatever default codes RegionCodes gives it.
        Dim RetVal As New RegionCodes

        ' The flag picks the table. In the basic table GeoAreaCode and SubAreaCode are the same
        ' three-digit code. In the extended table GeoAreaCode is the basic code times ten, except
        ' for the 179 band, which is split into 1791 and 1792. SubAreaCode there is GeoAreaCode
        ' times ten plus one. For example, Lon -100 gives 686/686 here and 6860/68601 in the
        ' extended branch.
        If Not GLRegions Then

            ' Select Case takes the first Case whose range holds Lon. The bands rise in order and
            ' do not overlap, so a Lon inside a band picks only that band. Each upper bound sits
            ' 0.00001 below the start of the next band, so a whole-degree value belongs to the
            ' band that starts at it. For example, -170 falls in the second Case and gets 632, not
            ' 179.
            Select Case Lon
                ' This band has the same region 12 and area 179 as the Case Is >= 178 band, so
                ' longitudes on both sides of the 180 degree line get the same codes. For example,
                ' Lon -175 and Lon 179 both give region 12, area 179.
                Case -180 To -170.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 179
                    RetVal.SubAreaCode = 179
                Case -170 To -118.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 632
                    RetVal.SubAreaCode = 632
                Case -118 To -105.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 684
                    RetVal.SubAreaCode = 684
                Case -105 To -94.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 686
                    RetVal.SubAreaCode = 686
                Case -94 To -85.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 683
                    RetVal.SubAreaCode = 683
                Case -85 To -77.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 687
                    RetVal.SubAreaCode = 687
                ' The east edge of this band is -72, but in the extended table the matching band
                ' ends at -73. So Lon -72.5 gives area 134 here and 1350 in the extended branch.
                Case -77 To -72.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 134
                    RetVal.SubAreaCode = 134
                Case -72 To -71.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 135
                    RetVal.SubAreaCode = 135
                Case -71 To -69.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 127
                    RetVal.SubAreaCode = 127
                Case -69 To -67.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 139
                    RetVal.SubAreaCode = 139
                Case -67 To -65.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 140
                    RetVal.SubAreaCode = 140
                Case -65 To -62.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 141
                    RetVal.SubAreaCode = 141
                Case -62 To -58.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 133
                    RetVal.SubAreaCode = 133
                Case -58 To -53.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 142
                    RetVal.SubAreaCode = 142
                Case -53 To -52.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 528
                    RetVal.SubAreaCode = 528
                ' Area 409 appears twice in this table, with the 410 band from -26 to -10.00001
                ' between the two parts. So Lon -20 gives 410, while Lon -40 and Lon 0 both give
                ' 409.
                Case -52 To -26.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 409
                    RetVal.SubAreaCode = 409
                Case -26 To -10.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 410
                    RetVal.SubAreaCode = 410
                Case -10 To 14.99999D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 409
                    RetVal.SubAreaCode = 409
                ' Area 587 also comes back on both sides of one band: the 584 band runs from 17 to
                ' 28.99999. The two 587 bands are 15 to 16.99999 and 29 to 34.99999.
                Case 15 To 16.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 587
                    RetVal.SubAreaCode = 587
                ' This band ends at 28.99999, but the extended 5840 band ends at 26.99999. So Lon
                ' 27.5 gives 584 here and 5870 in the extended branch.
                Case 17 To 28.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 584
                    RetVal.SubAreaCode = 584
                Case 29 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 587
                    RetVal.SubAreaCode = 587
                ' Area 425 appears three times in this table, broken up by 428, 429 and 434. The
                ' 428 band runs from 52 to 57.99999 here, but from 49 to 55.99999 in the extended
                ' table. So Lon 50 gives 425 here and 4280 in the extended branch.
                Case 35 To 51.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 52 To 57.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 428
                    RetVal.SubAreaCode = 428
                Case 58 To 73.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 74 To 78.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 429
                    RetVal.SubAreaCode = 429
                Case 79 To 86.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 434
                    RetVal.SubAreaCode = 434
                Case 87 To 104.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 425
                    RetVal.SubAreaCode = 425
                Case 105 To 113.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 589
                    RetVal.SubAreaCode = 589
                Case 114 To 125.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 590
                    RetVal.SubAreaCode = 590
                Case 126 To 132.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 599
                    RetVal.SubAreaCode = 599
                Case 133 To 139.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 600
                    RetVal.SubAreaCode = 600
                ' This band covers only one degree, 140 to 140.99999, and gives 592 between the
                ' 600 and 601 bands. Lon 140.5 therefore gives 592.
                Case 140 To 140.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 592
                    RetVal.SubAreaCode = 592
                Case 141 To 149.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 601
                    RetVal.SubAreaCode = 601
                Case 150 To 152.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 603
                    RetVal.SubAreaCode = 603
                Case 153 To 164.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 605
                    RetVal.SubAreaCode = 605
                Case 165 To 172.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 607
                    RetVal.SubAreaCode = 607
                Case 173 To 177.99999D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 176
                    RetVal.SubAreaCode = 176
                ' There is no upper limit here, so every Lon of 178 or more gets area 179,
                ' including values above 180.
                Case Is >= 178
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 179
                    RetVal.SubAreaCode = 179
            End Select

        Else

            ' This table uses the same band edges as the basic table, apart from the split at -174
            ' and the edges at -73, 27, 49 and 56.
            Select Case Lon
                ' The basic table's single 179 band is split at -174 here. From -180 to -174.00001
                ' it gives 1791/17911, and from -174 to -170.00001 it gives 1792/17921. For
                ' example, Lon -172 gives 1792 and Lon -176 gives 1791.
                Case -180 To -174.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1791
                    RetVal.SubAreaCode = 17911
                Case -174 To -170.00001D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1792
                    RetVal.SubAreaCode = 17921
                Case -170 To -118.00001D
                    RetVal.SeismicRegion = 39
                    RetVal.GeoAreaCode = 6320
                    RetVal.SubAreaCode = 63201
                Case -118 To -105.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6840
                    RetVal.SubAreaCode = 68401
                Case -105 To -94.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6860
                    RetVal.SubAreaCode = 68601
                Case -94 To -85.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6830
                    RetVal.SubAreaCode = 68301
                Case -85 To -77.00001D
                    RetVal.SeismicRegion = 43
                    RetVal.GeoAreaCode = 6870
                    RetVal.SubAreaCode = 68701
                ' In the basic table this band ends at -72.00001. Moving the edge to -73 shifts
                ' the degree from -73 to -72 out of the 1340 band and into the 1350 band that
                ' follows.
                Case -77 To -73.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1340
                    RetVal.SubAreaCode = 13401
                Case -73 To -71.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1350
                    RetVal.SubAreaCode = 13501
                Case -71 To -69.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1270
                    RetVal.SubAreaCode = 12701
                Case -69 To -67.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1390
                    RetVal.SubAreaCode = 13901
                Case -67 To -65.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1400
                    RetVal.SubAreaCode = 14001
                Case -65 To -62.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1410
                    RetVal.SubAreaCode = 14101
                Case -62 To -58.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1330
                    RetVal.SubAreaCode = 13301
                Case -58 To -53.00001D
                    RetVal.SeismicRegion = 8
                    RetVal.GeoAreaCode = 1420
                    RetVal.SubAreaCode = 14201
                Case -53 To -52.00001D
                    RetVal.SeismicRegion = 35
                    RetVal.GeoAreaCode = 5280
                    RetVal.SubAreaCode = 52801
                Case -52 To -26.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4090
                    RetVal.SubAreaCode = 40901
                Case -26 To -10.00001D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4100
                    RetVal.SubAreaCode = 41001
                Case -10 To 14.99999D
                    RetVal.SeismicRegion = 32
                    RetVal.GeoAreaCode = 4090
                    RetVal.SubAreaCode = 40901
                Case 15 To 16.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5870
                    RetVal.SubAreaCode = 58701
                ' In the basic table the matching band runs up to 28.99999. Here the 5870 band
                ' below starts two degrees earlier, so Lon 27 to 28.99999 gives 5870 instead of
                ' 5840.
                Case 17 To 26.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5840
                    RetVal.SubAreaCode = 58401
                Case 27 To 34.99999D
                    RetVal.SeismicRegion = 37
                    RetVal.GeoAreaCode = 5870
                    RetVal.SubAreaCode = 58701
                ' This band ends three degrees before the basic table's 425 band does, at
                ' 48.99999. The 4280 band then runs from 49 to 55.99999, and 4250 starts again at
                ' 56.
                Case 35 To 48.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 49 To 55.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4280
                    RetVal.SubAreaCode = 42801
                Case 56 To 73.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 74 To 78.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4290
                    RetVal.SubAreaCode = 42901
                Case 79 To 86.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4340
                    RetVal.SubAreaCode = 43401
                Case 87 To 104.99999D
                    RetVal.SeismicRegion = 33
                    RetVal.GeoAreaCode = 4250
                    RetVal.SubAreaCode = 42501
                Case 105 To 113.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5890
                    RetVal.SubAreaCode = 58901
                Case 114 To 125.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5900
                    RetVal.SubAreaCode = 59001
                Case 126 To 132.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5990
                    RetVal.SubAreaCode = 59901
                Case 133 To 139.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6000
                    RetVal.SubAreaCode = 60001
                Case 140 To 140.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 5920
                    RetVal.SubAreaCode = 59201
                Case 141 To 149.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6010
                    RetVal.SubAreaCode = 60101
                Case 150 To 152.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6030
                    RetVal.SubAreaCode = 60301
                Case 153 To 164.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6050
                    RetVal.SubAreaCode = 60501
                Case 165 To 172.99999D
                    RetVal.SeismicRegion = 38
                    RetVal.GeoAreaCode = 6070
                    RetVal.SubAreaCode = 60701
                Case 173 To 177.99999D
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1760
                    RetVal.SubAreaCode = 17601
                ' Like the basic table's open-ended band, this matches any Lon of 178 or more. It
                ' gives 1791/17911, the same codes as the band starting at -180, not 1792.
                Case Is >= 178
                    RetVal.SeismicRegion = 12
                    RetVal.GeoAreaCode = 1791
                    RetVal.SubAreaCode = 17911
            End Select

        End If

        ' A new RegionCodes is built on each call, so the caller gets its own object. The fields
        ' hold values from a Case only when one matched. Otherwise they keep whatever RegionCodes
        ' starts them with.
        Return RetVal

    End Function

#End Region '3.30

End Class
