' Maps a longitude in one latitude band to a RegionCodes holding a seismic region, a geographic
' area code and a sub-area code. A single flag picks one of two Select Case tables that use the
' same longitude ranges and seismic regions. The basic table puts one number in both area fields.
' The detailed table uses that number times ten for the area, and times one hundred plus one for
' the sub-area. Each call fills only its own local result, and longitudes from 165 upward get the
' same codes as the range that starts at -180.
Imports EGL = EGLLookup.EGLLookup
Imports nec = NBDLookup.NBDCodes
Partial Public Class MireZa

    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in this one latitude band. GLRegions
    ''' False selects the basic codes and True selects the detailed scheme. Both branches must keep
    ''' the same longitude breakpoints and seismic regions, so a boundary change has to be made in
    ''' both.
    ''' </summary>
    Private Function N580To585(ByVal Lon As Decimal _
                               , ByVal GLRegions As Boolean) As RegionCodes
        ' This is the only object the function writes. Every Case in both tables sets all three of
        ' SeismicRegion, GeoAreaCode and SubAreaCode, so a matched Case never leaves a field half
        ' set.
        Dim nfj As New RegionCodes
        ' The flag selects one whole table, and the two tables share no Case. A range added to
        ' only one table changes nothing for calls made with the other flag value.
        If GLRegions = False Then
            ' Select Case runs only the first Case whose range holds Lon. Each range starts at a
            ' whole degree, so a Lon of exactly -163 goes to the range that begins at -163, not
            ' the one that ends just below it.
            Select Case Lon
                ' A Lon below -180 matches no Case. The returned RegionCodes then keeps whatever values
                ' New RegionCodes gave it.
                Case -180 To -163.00001
                    ' SeismicRegion 1 covers the five ranges from -180 up to just under -142, and
                    ' each of those ranges has its own area code.
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 3
                    nfj.SubAreaCode = 3
                Case -163 To -158.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 11
                    nfj.SubAreaCode = 11
                Case -158 To -154.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 12
                    nfj.SubAreaCode = 12
                Case -154 To -151.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 13
                    nfj.SubAreaCode = 13
                Case -151 To -142.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 15
                    nfj.SubAreaCode = 15
                Case -142 To -139.00001
                    ' From -142 up to just under -110, the seismic region is 2. The area codes do
                    ' not rise with longitude here, since 20 comes before 19 and then 23.
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 20
                    nfj.SubAreaCode = 20
                Case -139 To -133.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 19
                    nfj.SubAreaCode = 19
                Case -133 To -120.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 23
                    nfj.SubAreaCode = 23
                Case -120 To -110.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 24
                    nfj.SubAreaCode = 24
                Case -110 To -102.00001
                    ' Region 34 covers six ranges, from -110 up to just under -52. For example,
                    ' Lon -105 gives region 34 and area 438 in both fields.
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 438
                    nfj.SubAreaCode = 438
                Case -102 To -93.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 439
                    nfj.SubAreaCode = 439
                Case -93 To -78.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 440
                    nfj.SubAreaCode = 440
                Case -78 To -64.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 443
                    nfj.SubAreaCode = 443
                Case -64 To -62.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 445
                    nfj.SubAreaCode = 445
                Case -62 To -52.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 446
                    nfj.SubAreaCode = 446
                Case -52 To -35.00001
                    nfj.SeismicRegion = 32
                    nfj.GeoAreaCode = 402
                    nfj.SubAreaCode = 402
                ' Area 402 sits on both sides of this range. Lon -40 and Lon -10 both give 402,
                ' while Lon -30 lands here and gives 738, and all three stay in region 32.
                Case -35 To -29.00001
                    nfj.SeismicRegion = 32
                    nfj.GeoAreaCode = 738
                    nfj.SubAreaCode = 738
                Case -29 To -8.00001
                    nfj.SeismicRegion = 32
                    nfj.GeoAreaCode = 402
                    nfj.SubAreaCode = 402
                Case -8 To -2.00001
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 533
                    nfj.SubAreaCode = 533
                Case -2 To 4.99999
                    ' Lon 0 lands in this range and gives region 36 with 534 in both area fields.
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 534
                    nfj.SubAreaCode = 534
                Case 5 To 9.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 535
                    nfj.SubAreaCode = 535
                Case 10 To 17.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 536
                    nfj.SubAreaCode = 536
                Case 18 To 20.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 537
                    nfj.SubAreaCode = 537
                Case 21 To 54.99999
                    ' This single range is the widest one in the table, running from 21 up to just
                    ' under 55 with one area code.
                    nfj.SeismicRegion = 49
                    nfj.GeoAreaCode = 724
                    nfj.SubAreaCode = 724
                Case 55 To 62.99999
                    nfj.SeismicRegion = 29
                    nfj.GeoAreaCode = 335
                    nfj.SubAreaCode = 335
                Case 63 To 109.99999
                    nfj.SeismicRegion = 28
                    nfj.GeoAreaCode = 326
                    nfj.SubAreaCode = 326
                Case 110 To 119.99999
                    nfj.SeismicRegion = 28
                    nfj.GeoAreaCode = 328
                    nfj.SubAreaCode = 328
                Case 120 To 141.99999
                    nfj.SeismicRegion = 41
                    nfj.GeoAreaCode = 656
                    nfj.SubAreaCode = 656
                Case 142 To 154.99999
                    ' Region 42 splits region 41 in two. Lon 130 gives 41 and 656, Lon 150 gives
                    ' 42 and 671, and Lon 156 gives 41 again but with area 663.
                    nfj.SeismicRegion = 42
                    nfj.GeoAreaCode = 671
                    nfj.SubAreaCode = 671
                Case 155 To 156.99999
                    nfj.SeismicRegion = 41
                    nfj.GeoAreaCode = 663
                    nfj.SubAreaCode = 663
                Case 157 To 164.99999
                    nfj.SeismicRegion = 19
                    nfj.GeoAreaCode = 217
                    nfj.SubAreaCode = 217
                ' Is >= 165 has no upper bound, so any Lon from 165 upward, including values above
                ' 180, gets region 1 and area 3. Those are the same codes as the first Case, so
                ' the two ranges together span the 180th meridian.
                Case Is >= 165
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 3
                    nfj.SubAreaCode = 3
            End Select
        Else
            ' In every detailed Case, GeoAreaCode is the basic code times ten and SubAreaCode is
            ' the basic code times one hundred plus one. For example, basic 3 becomes 30 and 301,
            ' and basic 438 becomes 4380 and 43801. A new detailed pair can be derived from its
            ' basic code the same way.
            Select Case Lon
                Case -180 To -163.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 30
                    nfj.SubAreaCode = 301
                Case -163 To -158.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 110
                    nfj.SubAreaCode = 1101
                Case -158 To -154.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 120
                    nfj.SubAreaCode = 1201
                Case -154 To -151.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 130
                    nfj.SubAreaCode = 1301
                Case -151 To -142.00001
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 150
                    nfj.SubAreaCode = 1501
                Case -142 To -139.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 200
                    nfj.SubAreaCode = 2001
                Case -139 To -133.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 190
                    nfj.SubAreaCode = 1901
                Case -133 To -120.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 230
                    nfj.SubAreaCode = 2301
                Case -120 To -110.00001
                    nfj.SeismicRegion = 2
                    nfj.GeoAreaCode = 240
                    nfj.SubAreaCode = 2401
                ' Lon -105 gives region 34, area 4380 and sub-area 43801 here, while the basic
                ' table gives 438 for both area fields.
                Case -110 To -102.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 4380
                    nfj.SubAreaCode = 43801
                Case -102 To -93.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 4390
                    nfj.SubAreaCode = 43901
                Case -93 To -78.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 4400
                    nfj.SubAreaCode = 44001
                Case -78 To -64.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 4430
                    nfj.SubAreaCode = 44301
                Case -64 To -62.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 4450
                    nfj.SubAreaCode = 44501
                Case -62 To -52.00001
                    nfj.SeismicRegion = 34
                    nfj.GeoAreaCode = 4460
                    nfj.SubAreaCode = 44601
                Case -52 To -35.00001
                    nfj.SeismicRegion = 32
                    nfj.GeoAreaCode = 4020
                    nfj.SubAreaCode = 40201
                ' This mirrors the basic split. Lon -30 gives 7380 and 73801, while Lon -40 and
                ' Lon -10 fall in the ranges on either side and give 4020 and 40201.
                Case -35 To -29.00001
                    nfj.SeismicRegion = 32
                    nfj.GeoAreaCode = 7380
                    nfj.SubAreaCode = 73801
                Case -29 To -8.00001
                    nfj.SeismicRegion = 32
                    nfj.GeoAreaCode = 4020
                    nfj.SubAreaCode = 40201
                Case -8 To -2.00001
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 5330
                    nfj.SubAreaCode = 53301
                ' Lon 0 gives region 36, area 5340 and sub-area 53401 here, where the basic table
                ' gives 534 for both.
                Case -2 To 4.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 5340
                    nfj.SubAreaCode = 53401
                Case 5 To 9.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 5350
                    nfj.SubAreaCode = 53501
                Case 10 To 17.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 5360
                    nfj.SubAreaCode = 53601
                Case 18 To 20.99999
                    nfj.SeismicRegion = 36
                    nfj.GeoAreaCode = 5370
                    nfj.SubAreaCode = 53701
                Case 21 To 54.99999
                    nfj.SeismicRegion = 49
                    nfj.GeoAreaCode = 7240
                    nfj.SubAreaCode = 72401
                Case 55 To 62.99999
                    nfj.SeismicRegion = 29
                    nfj.GeoAreaCode = 3350
                    nfj.SubAreaCode = 33501
                Case 63 To 109.99999
                    nfj.SeismicRegion = 28
                    nfj.GeoAreaCode = 3260
                    nfj.SubAreaCode = 32601
                Case 110 To 119.99999
                    nfj.SeismicRegion = 28
                    nfj.GeoAreaCode = 3280
                    nfj.SubAreaCode = 32801
                Case 120 To 141.99999
                    nfj.SeismicRegion = 41
                    nfj.GeoAreaCode = 6560
                    nfj.SubAreaCode = 65601
                Case 142 To 154.99999
                    ' The split of region 41 by region 42 is the same as in the basic table. Lon
                    ' 150 gives 42, 6710 and 67101, and Lon 156 gives 41, 6630 and 66301.
                    nfj.SeismicRegion = 42
                    nfj.GeoAreaCode = 6710
                    nfj.SubAreaCode = 67101
                Case 155 To 156.99999
                    nfj.SeismicRegion = 41
                    nfj.GeoAreaCode = 6630
                    nfj.SubAreaCode = 66301
                Case 157 To 164.99999
                    nfj.SeismicRegion = 19
                    nfj.GeoAreaCode = 2170
                    nfj.SubAreaCode = 21701
                ' These are the same codes as the first detailed Case, 30 and 301, so longitudes
                ' on both sides of the 180th meridian share them. As in the basic table, there is
                ' no upper limit on Lon here.
                Case Is >= 165
                    nfj.SeismicRegion = 1
                    nfj.GeoAreaCode = 30
                    nfj.SubAreaCode = 301
            End Select
        End If
        ' A new RegionCodes is built on every call, so callers may change the result without affecting
        ' later lookups.
        Return nfj
    End Function
End Class
