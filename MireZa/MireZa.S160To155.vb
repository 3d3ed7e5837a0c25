' Maps a value in the -180 to 180 range, such as a longitude, to three region codes by looking it
' up in one of two fixed tables of bands. S160To155 picks the table from its GLRegions flag. It
' then uses a Select Case to find the band that holds Lon and fills a new RegionCodes with that
' band's SeismicRegion, GeoAreaCode and SubAreaCode. Both tables use the same band edges and the
' same SeismicRegion for each band; they differ only in how the area codes are written. No state
' is kept between calls, so calls can come in any order.
Option Strict Off
Imports System.Math

Partial Public Class MireZa


    ''' <summary>
    ''' Returns the codes for the band that holds Lon. Band edges are whole numbers, and each band
    ''' runs from its starting whole number to five decimal places short of the next band's start. A
    ''' whole number that starts a band, such as -176 or 11, therefore belongs to that band and not
    ''' to the one ending beside it. For example, Lon = -75.5 falls in the -76 band and gives
    ''' SeismicRegion 8 with area code 115, or 1150 and 11501 when GLRegions is True.
    ''' </summary>
    Private Function S160To155(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is made on each call, so nothing is shared between calls. Every Case
        ' in both tables assigns all three fields, so a matched result never mixes values from
        ' different bands.
        Dim ReturnValue As New RegionCodes

        ' GLRegions False gives the short code set, where GeoAreaCode and SubAreaCode are always equal.
        If GLRegions = False Then
            ' Select Case tests the Cases from top to bottom and runs only the first match. The
            ' bands ascend and none overlap, so at most one can match, and reordering the Cases
            ' would not change any result. Decimal keeps edges such as -176.00001 exact, with no
            ' binary rounding at the limits.
            Select Case Lon
                ' The lowest band starts at -180 inclusive, so a Lon below -180 matches no Case in
                ' this table. Region 13 with code 181 also appears at the top end, from 173 to
                ' 176.99999, so both sides of the 180 line share these codes, apart from the band
                ' from 177 up.
                Case -180 To -176.00001D
                    ReturnValue.SeismicRegion = 13
                    ReturnValue.GeoAreaCode = 181
                    ReturnValue.SubAreaCode = 181
                ' -176 itself lands here and not in the band above, which stops at -176.00001.
                Case -176 To -173.00001D
                    ReturnValue.SeismicRegion = 12
                    ReturnValue.GeoAreaCode = 173
                    ReturnValue.SubAreaCode = 173
                Case -173 To -165.00001D
                    ReturnValue.SeismicRegion = 12
                    ReturnValue.GeoAreaCode = 169
                    ReturnValue.SubAreaCode = 169
                Case -165 To -157.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 627
                    ReturnValue.SubAreaCode = 627
                Case -157 To -149.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 628
                    ReturnValue.SubAreaCode = 628
                Case -149 To -133.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 631
                    ReturnValue.SubAreaCode = 631
                Case -133 To -120.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 632
                    ReturnValue.SubAreaCode = 632
                ' This band gives 684 and the next gives 683, so the codes do not rise with Lon,
                ' and sorting by code does not follow sorting by longitude.
                Case -120 To -107.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 684
                    ReturnValue.SubAreaCode = 684
                Case -107 To -80.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 683
                    ReturnValue.SubAreaCode = 683
                ' Five narrow bands, from -80 to -60.00001, all keep SeismicRegion 8 while the
                ' area code steps through 114, 115, 117, 118 and 120. A band can be as narrow as
                ' one degree, as -70 to -69.00001 shows.
                Case -80 To -76.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 114
                    ReturnValue.SubAreaCode = 114
                Case -76 To -74.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 115
                    ReturnValue.SubAreaCode = 115
                Case -74 To -70.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 117
                    ReturnValue.SubAreaCode = 117
                Case -70 To -69.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 118
                    ReturnValue.SubAreaCode = 118
                Case -69 To -60.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 120
                    ReturnValue.SubAreaCode = 120
                Case -60 To -38.00001D
                    ReturnValue.SeismicRegion = 35
                    ReturnValue.GeoAreaCode = 528
                    ReturnValue.SubAreaCode = 528
                ' Code 409 covers two bands, -38 to -18.00001 and -10 to 10.99999, with 410
                ' between them. A code is not unique to one band, so a caller cannot turn a code
                ' back into a single range of Lon.
                Case -38 To -18.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 409
                    ReturnValue.SubAreaCode = 409
                Case -18 To -10.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 410
                    ReturnValue.SubAreaCode = 410
                ' This band spans zero, and it is where the style of the upper edges switches.
                ' Below it, edges end .00001 short of a negative whole number; above it, they end
                ' .99999 short of a positive one. Both styles keep each starting whole number in
                ' its own band: 10.99999 gives 409 and 11 gives 575.
                Case -10 To 10.99999D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 409
                    ReturnValue.SubAreaCode = 409
                Case 11 To 21.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 575
                    ReturnValue.SubAreaCode = 575
                Case 22 To 29.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 576
                    ReturnValue.SubAreaCode = 576
                ' Code 581 returns in the 36 to 40.99999 band with 577 between, the same split as
                ' 409 and 425 show.
                Case 30 To 33.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 581
                    ReturnValue.SubAreaCode = 581
                Case 34 To 35.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 577
                    ReturnValue.SubAreaCode = 577
                Case 36 To 40.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 581
                    ReturnValue.SubAreaCode = 581
                Case 41 To 44.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 582
                    ReturnValue.SubAreaCode = 582
                Case 45 To 50.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 583
                    ReturnValue.SubAreaCode = 583
                ' Code 425 likewise covers 51 to 63.99999 and 70 to 104.99999, with 429 in
                ' between.
                Case 51 To 63.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 425
                    ReturnValue.SubAreaCode = 425
                Case 64 To 69.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 429
                    ReturnValue.SubAreaCode = 429
                Case 70 To 104.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 425
                    ReturnValue.SubAreaCode = 425
                Case 105 To 122.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 588
                    ReturnValue.SubAreaCode = 588
                Case 123 To 128.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 590
                    ReturnValue.SubAreaCode = 590
                Case 129 To 137.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 591
                    ReturnValue.SubAreaCode = 591
                Case 138 To 140.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 593
                    ReturnValue.SubAreaCode = 593
                Case 141 To 146.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 594
                    ReturnValue.SubAreaCode = 594
                ' Traced at the edge: 155.99999 gives 595 and 156 gives 596, both in SeismicRegion
                ' 38.
                Case 147 To 155.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 595
                    ReturnValue.SubAreaCode = 595
                Case 156 To 161.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 596
                    ReturnValue.SubAreaCode = 596
                Case 162 To 164.99999D
                    ReturnValue.SeismicRegion = 14
                    ReturnValue.GeoAreaCode = 185
                    ReturnValue.SubAreaCode = 185
                Case 165 To 169.99999D
                    ReturnValue.SeismicRegion = 14
                    ReturnValue.GeoAreaCode = 186
                    ReturnValue.SubAreaCode = 186
                ' Code 185 is used again from 170 to 172.99999, with 186 in between.
                Case 170 To 172.99999D
                    ReturnValue.SeismicRegion = 14
                    ReturnValue.GeoAreaCode = 185
                    ReturnValue.SubAreaCode = 185
                Case 173 To 176.99999D
                    ReturnValue.SeismicRegion = 13
                    ReturnValue.GeoAreaCode = 181
                    ReturnValue.SubAreaCode = 181
                ' The last band has no upper limit, so 180 and any larger Lon get SeismicRegion 13
                ' with code 182. Unlike the lower end, nothing above the top edge goes unmatched.
                Case Is >= 177
                    ReturnValue.SeismicRegion = 13
                    ReturnValue.GeoAreaCode = 182
                    ReturnValue.SubAreaCode = 182
            End Select
        Else
            ' The long-code table repeats the short table band for band, with the same
            ' SeismicRegion values. Each GeoAreaCode is the short code times 10, and each
            ' SubAreaCode is the short code times 100 plus 1; for example, short code 627 becomes
            ' 6270 and 62701. A change to a band edge or a code must be made in both tables to
            ' keep them in step.
            Select Case Lon
                ' The same -180 lower limit holds here, so a Lon below -180 also matches nothing
                ' in this table.
                Case -180 To -176.00001D
                    ReturnValue.SeismicRegion = 13
                    ReturnValue.GeoAreaCode = 1810
                    ReturnValue.SubAreaCode = 18101
                Case -176 To -173.00001D
                    ReturnValue.SeismicRegion = 12
                    ReturnValue.GeoAreaCode = 1730
                    ReturnValue.SubAreaCode = 17301
                Case -173 To -165.00001D
                    ReturnValue.SeismicRegion = 12
                    ReturnValue.GeoAreaCode = 1690
                    ReturnValue.SubAreaCode = 16901
                Case -165 To -157.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 6270
                    ReturnValue.SubAreaCode = 62701
                Case -157 To -149.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 6280
                    ReturnValue.SubAreaCode = 62801
                Case -149 To -133.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 6310
                    ReturnValue.SubAreaCode = 63101
                Case -133 To -120.00001D
                    ReturnValue.SeismicRegion = 39
                    ReturnValue.GeoAreaCode = 6320
                    ReturnValue.SubAreaCode = 63201
                Case -120 To -107.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6840
                    ReturnValue.SubAreaCode = 68401
                Case -107 To -80.00001D
                    ReturnValue.SeismicRegion = 43
                    ReturnValue.GeoAreaCode = 6830
                    ReturnValue.SubAreaCode = 68301
                Case -80 To -76.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1140
                    ReturnValue.SubAreaCode = 11401
                Case -76 To -74.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1150
                    ReturnValue.SubAreaCode = 11501
                Case -74 To -70.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1170
                    ReturnValue.SubAreaCode = 11701
                ' The one-degree band from -70 to -69.00001 maps to 1180 and 11801, matching short
                ' code 118.
                Case -70 To -69.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1180
                    ReturnValue.SubAreaCode = 11801
                Case -69 To -60.00001D
                    ReturnValue.SeismicRegion = 8
                    ReturnValue.GeoAreaCode = 1200
                    ReturnValue.SubAreaCode = 12001
                Case -60 To -38.00001D
                    ReturnValue.SeismicRegion = 35
                    ReturnValue.GeoAreaCode = 5280
                    ReturnValue.SubAreaCode = 52801
                Case -38 To -18.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4090
                    ReturnValue.SubAreaCode = 40901
                Case -18 To -10.00001D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4100
                    ReturnValue.SubAreaCode = 41001
                ' As in the short table, 4090 and 40901 serve both this band and the band from -38
                ' to -18.00001, with 4100 and 41001 between them.
                Case -10 To 10.99999D
                    ReturnValue.SeismicRegion = 32
                    ReturnValue.GeoAreaCode = 4090
                    ReturnValue.SubAreaCode = 40901
                Case 11 To 21.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5750
                    ReturnValue.SubAreaCode = 57501
                Case 22 To 29.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5760
                    ReturnValue.SubAreaCode = 57601
                Case 30 To 33.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5810
                    ReturnValue.SubAreaCode = 58101
                Case 34 To 35.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5770
                    ReturnValue.SubAreaCode = 57701
                Case 36 To 40.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5810
                    ReturnValue.SubAreaCode = 58101
                Case 41 To 44.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5820
                    ReturnValue.SubAreaCode = 58201
                Case 45 To 50.99999D
                    ReturnValue.SeismicRegion = 37
                    ReturnValue.GeoAreaCode = 5830
                    ReturnValue.SubAreaCode = 58301
                Case 51 To 63.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4250
                    ReturnValue.SubAreaCode = 42501
                Case 64 To 69.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4290
                    ReturnValue.SubAreaCode = 42901
                ' 4250 and 42501 repeat from the band from 51 to 63.99999, mirroring the short
                ' table's 425.
                Case 70 To 104.99999D
                    ReturnValue.SeismicRegion = 33
                    ReturnValue.GeoAreaCode = 4250
                    ReturnValue.SubAreaCode = 42501
                Case 105 To 122.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5880
                    ReturnValue.SubAreaCode = 58801
                Case 123 To 128.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5900
                    ReturnValue.SubAreaCode = 59001
                Case 129 To 137.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5910
                    ReturnValue.SubAreaCode = 59101
                Case 138 To 140.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5930
                    ReturnValue.SubAreaCode = 59301
                Case 141 To 146.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5940
                    ReturnValue.SubAreaCode = 59401
                Case 147 To 155.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5950
                    ReturnValue.SubAreaCode = 59501
                Case 156 To 161.99999D
                    ReturnValue.SeismicRegion = 38
                    ReturnValue.GeoAreaCode = 5960
                    ReturnValue.SubAreaCode = 59601
                Case 162 To 164.99999D
                    ReturnValue.SeismicRegion = 14
                    ReturnValue.GeoAreaCode = 1850
                    ReturnValue.SubAreaCode = 18501
                Case 165 To 169.99999D
                    ReturnValue.SeismicRegion = 14
                    ReturnValue.GeoAreaCode = 1860
                    ReturnValue.SubAreaCode = 18601
                Case 170 To 172.99999D
                    ReturnValue.SeismicRegion = 14
                    ReturnValue.GeoAreaCode = 1850
                    ReturnValue.SubAreaCode = 18501
                ' Like the first band of this table, this gives 1810 and 18101, so both sides of
                ' the 180 line share them.
                Case 173 To 176.99999D
                    ReturnValue.SeismicRegion = 13
                    ReturnValue.GeoAreaCode = 1810
                    ReturnValue.SubAreaCode = 18101
                ' Open-ended as in the short table: 180 gives SeismicRegion 13 with 1820 and
                ' 18201.
                Case Is >= 177
                    ReturnValue.SeismicRegion = 13
                    ReturnValue.GeoAreaCode = 1820
                    ReturnValue.SubAreaCode = 18201
            End Select
        End If

        ' The same RegionCodes is returned whether or not a Case matched. A caller cannot tell an
        ' unmatched Lon from a match unless the fields' initial values differ from every code
        ' above.
        Return ReturnValue
    End Function

End Class
