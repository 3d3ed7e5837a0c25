' Maps a longitude to a RegionCodes value (SeismicRegion, GeoAreaCode and SubAreaCode) through a
' family of private functions, each of which splits the longitude range into fixed bands with a
' Select Case. Each function takes the same two arguments and builds its result on its own, so no
' state is shared and the functions can be called in any order. All but S900to790 first truncate
' Lon to five decimals with Decimal.Floor, so the 0.00001-wide gaps between one band's upper bound
' and the next band's start can never be reached; a Lon beyond about 7.9E+23 in size would make
' that multiplication overflow and throw. GLRegions picks between two parallel tables: the basic
' codes, and extended ones in which the area code is the basic code times ten and the sub-area
' code is the basic code times one hundred plus one, so 729 becomes 7290 and 72901.
Partial Public Class MireZa

#Region "State, Country Emulate Territories/Counties"

    ''' <summary>
    ''' Lon is never read here, so every longitude gets the same codes and only GLRegions changes the
    ''' result. With GLRegions False the basic three-digit codes are returned; with GLRegions True the extended
    ''' ones are.
    ''' </summary>
    Private Function S900to790(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL1(OPR?)
        '******************************

        If GLRegions = False Then

            'TN - BL(R)

            S900to790 = New RegionCodes(50, 729, 729)

        Else

            ' The extended pair follows the same rule as every other table here: basic 729 becomes
            ' area code 7290 and sub-area code 72901, while SeismicRegion stays 50.
            S900to790 = New RegionCodes(50, 7290, 72901)

        End If

    End Function

    ''' <summary>
    ''' The Select below only fills the RegionCodes created on the next line. A Lon that matches no Case,
    ''' such as anything below -180, comes back with whatever a new RegionCodes holds.
    ''' </summary>
    Private Function S790to785(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - OPR
        S790to785 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            ' Lon is Decimal, so bounds such as 154.99999D compare exactly, with no binary
            ' rounding. The bands don't overlap, because each upper bound stops 0.00001 below the
            ' next band's start. Lon is first cut down to five decimals, so a value inside such a
            ' step, like 154.999995, falls in the lower band.
            Select Case Lon

                ' The first and last bands give the same 729 codes, so the only longitudes that
                ' get 727 are 155 up to just under 170.
                Case -180 To 154.99999D

                    'TN - BL(R)

                    S790to785.SeismicRegion = 50
                    ' In the basic table GeoAreaCode and SubAreaCode are always set to the same
                    ' number; only the extended table gives them different values.
                    S790to785.GeoAreaCode = 729
                    S790to785.SubAreaCode = 729

                Case 155 To 169.99999D

                    's mars

                    S790to785.SeismicRegion = 50
                    S790to785.GeoAreaCode = 727
                    S790to785.SubAreaCode = 727

                ' With no upper bound, this case also takes any value past 180, which still gets
                ' 729.
                Case Is >= 170D

                    'TN - BL(R)

                    S790to785.SeismicRegion = 50
                    S790to785.GeoAreaCode = 729
                    S790to785.SubAreaCode = 729

            End Select

        Else

            ' The extended Select repeats the same three bounds with the longer codes; a change to
            ' a bound must be made in both Selects to keep the two tables aligned.
            Select Case Lon

                Case -180 To 154.99999D

                    ' SeismicRegion is not widened in the extended table: it stays 50 here, as in
                    ' the basic one.
                    S790to785.SeismicRegion = 50
                    S790to785.GeoAreaCode = 7290
                    S790to785.SubAreaCode = 72901

                Case 155 To 169.99999D

                    S790to785.SeismicRegion = 50
                    S790to785.GeoAreaCode = 7270
                    S790to785.SubAreaCode = 72701

                Case Is >= 170D

                    S790to785.SeismicRegion = 50
                    S790to785.GeoAreaCode = 7290
                    S790to785.SubAreaCode = 72901

            End Select

        End If

    End Function

    ''' <summary>
    ''' Bands and codes match S790to785 in both branches: 155 up to just under 170 gets 727, or 7270
    ''' and 72701 when extended; every other longitude from -180 up gets 729, or 7290 and 72901;
    ''' anything below -180 gets a new RegionCodes with no field set.
    ''' </summary>
    Private Function S785to780(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL3
        S785to780 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            ' Every case sets all three fields, so the only way default field values reach the
            ' caller is a Lon below -180 that matches no case.
            Select Case Lon

                Case -180 To 154.99999D

                    'TN - BL(R)

                    S785to780.SeismicRegion = 50
                    S785to780.GeoAreaCode = 729
                    S785to780.SubAreaCode = 729

                Case 155 To 169.99999D

                    's mars

                    S785to780.SeismicRegion = 50
                    S785to780.GeoAreaCode = 727
                    S785to780.SubAreaCode = 727

                Case Is >= 170D

                    'TN - BL(R)

                    S785to780.SeismicRegion = 50
                    S785to780.GeoAreaCode = 729
                    S785to780.SubAreaCode = 729

            End Select

        Else

            Select Case Lon

                Case -180 To 154.99999D

                    S785to780.SeismicRegion = 50
                    S785to780.GeoAreaCode = 7290
                    S785to780.SubAreaCode = 72901

                Case 155 To 169.99999D

                    S785to780.SeismicRegion = 50
                    S785to780.GeoAreaCode = 7270
                    S785to780.SubAreaCode = 72701

                Case Is >= 170D

                    S785to780.SeismicRegion = 50
                    S785to780.GeoAreaCode = 7290
                    S785to780.SubAreaCode = 72901

            End Select

        End If

    End Function

    ''' <summary>
    ''' Adds a fourth code, 728, at both ends of the longitude range: from -180 to just under -162
    ''' and from 178 upward. Between them the layout of S790to785 holds, except that the eastern 729
    ''' band now ends just under 178. Decimal.Floor rounds toward negative infinity, so Lon =
    ''' -162.000005 becomes -162.00001 and lands in the 728 band, not the band that starts at -162.
    ''' </summary>
    Private Function S780to775(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL4
        S780to775 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            Select Case Lon

                Case -180 To -162.00001D

                    'PR - HI

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 728
                    S780to775.SubAreaCode = 728

                ' With the flooring, -162 itself and -161.99999 belong here, while -162.000001 is
                ' floored to -162.00001 and goes to the 728 band above.
                Case -162 To 154.99999D

                    'TN - BL(R)

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 729
                    S780to775.SubAreaCode = 729

                Case 155 To 169.99999D

                    's mars

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 727
                    S780to775.SubAreaCode = 727

                ' A Lon of 177.999999 is floored to 177.99999 and stays in this 729 band; 178
                ' exactly moves on to the 728 band.
                Case 170 To 177.99999D

                    'TN - BL(R)

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 729
                    S780to775.SubAreaCode = 729

                ' Having no upper bound, this case also takes any value beyond 180, giving it the
                ' 728 codes.
                Case Is >= 178D

                    'PR - HI

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 728
                    S780to775.SubAreaCode = 728

            End Select

        Else

            ' This table must keep the same bounds as the basic Select above; only the codes
            ' differ, 728 becoming 7280 and 72801.
            Select Case Lon

                Case -180 To -162.00001D

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 7280
                    S780to775.SubAreaCode = 72801

                Case -162 To 154.99999D

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 7290
                    S780to775.SubAreaCode = 72901

                Case 155 To 169.99999D

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 7270
                    S780to775.SubAreaCode = 72701

                Case 170 To 177.99999D

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 7290
                    S780to775.SubAreaCode = 72901

                Case Is >= 178D

                    S780to775.SeismicRegion = 50
                    S780to775.GeoAreaCode = 7280
                    S780to775.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Bands and codes match S780to775 in both branches, with bounds at -162, 155, 170 and 178.
    ''' </summary>
    Private Function S775to770(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL5
        S775to770 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            ' Worked cases: Lon = 160 falls in the 155 band and gets 727, Lon = 175 falls in the
            ' 170 band and gets 729, and Lon = 179 gets 728.
            Select Case Lon

                Case -180 To -162.00001D

                    'PR - HI

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 728
                    S775to770.SubAreaCode = 728

                Case -162 To 154.99999D

                    'TN - BL(R)

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 729
                    S775to770.SubAreaCode = 729

                Case 155 To 169.99999D

                    's mars

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 727
                    S775to770.SubAreaCode = 727

                Case 170 To 177.99999D

                    'TN - BL(R)

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 729
                    S775to770.SubAreaCode = 729

                Case Is >= 178D

                    'PR - HI

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 728
                    S775to770.SubAreaCode = 728

            End Select

        Else

            Select Case Lon

                Case -180 To -162.00001D

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 7280
                    S775to770.SubAreaCode = 72801

                Case -162 To 154.99999D

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 7290
                    S775to770.SubAreaCode = 72901

                Case 155 To 169.99999D

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 7270
                    S775to770.SubAreaCode = 72701

                Case 170 To 177.99999D

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 7290
                    S775to770.SubAreaCode = 72901

                Case Is >= 178D

                    S775to770.SeismicRegion = 50
                    S775to770.GeoAreaCode = 7280
                    S775to770.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Splits the range into six bands and is the first here to return SeismicRegion 10: longitudes
    ''' from -50 to just under -32 get area 157, or 1570 and 15701 in the extended branch. The
    ''' western 728 band now ends just under -152 and the eastern one starts at 164, so the 727 band
    ''' narrows to 155 up to just under 164.
    ''' </summary>
    Private Function S770to765(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL6
        S770to765 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            Select Case Lon

                ' This western 728 band is ten degrees narrower than in S780to775, ending just
                ' under -152 instead of -162.
                Case -180 To -152.00001D

                    'PR - HI

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 728
                    S770to765.SubAreaCode = 728

                Case -152 To -50.00001D

                    'TN - BL(R)

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 729
                    S770to765.SubAreaCode = 729

                ' Lon = -40 is at least -50 and below -32.00001, so it gets SeismicRegion 10 with
                ' 157, while -32 itself falls to the next case and gets 50 with 729.
                Case -50 To -32.00001D

                    'Asia

                    S770to765.SeismicRegion = 10
                    S770to765.GeoAreaCode = 157
                    S770to765.SubAreaCode = 157

                Case -32 To 154.99999D

                    'TN - BL(R)

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 729
                    S770to765.SubAreaCode = 729

                Case 155 To 163.99999D

                    's mars

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 727
                    S770to765.SubAreaCode = 727

                Case Is >= 164D

                    'PR - HI

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 728
                    S770to765.SubAreaCode = 728

            End Select

        Else

            Select Case Lon

                Case -180 To -152.00001D

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 7280
                    S770to765.SubAreaCode = 72801

                Case -152 To -50.00001D

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 7290
                    S770to765.SubAreaCode = 72901

                ' This is the only band of S770to765 whose extended codes come from 157, giving
                ' 1570 and 15701, and its SeismicRegion stays 10.
                Case -50 To -32.00001D

                    S770to765.SeismicRegion = 10
                    S770to765.GeoAreaCode = 1570
                    S770to765.SubAreaCode = 15701

                Case -32 To 154.99999D

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 7290
                    S770to765.SubAreaCode = 72901

                Case 155 To 163.99999D

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 7270
                    S770to765.SubAreaCode = 72701

                Case Is >= 164D

                    S770to765.SeismicRegion = 50
                    S770to765.GeoAreaCode = 7280
                    S770to765.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Bands and codes match S770to765 exactly in both branches, with bounds at -152, -50, -32, 155
    ''' and 164.
    ''' </summary>
    Private Function S765to760(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL7
        S765to760 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            Select Case Lon

                Case -180 To -152.00001D

                    'PR - HI

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 728
                    S765to760.SubAreaCode = 728

                Case -152 To -50.00001D

                    'TN - BL(R)

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 729
                    S765to760.SubAreaCode = 729

                Case -50 To -32.00001D

                    'Asia

                    S765to760.SeismicRegion = 10
                    S765to760.GeoAreaCode = 157
                    S765to760.SubAreaCode = 157

                Case -32 To 154.99999D

                    'TN - BL(R)

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 729
                    S765to760.SubAreaCode = 729

                Case 155 To 163.99999D

                    's mars

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 727
                    S765to760.SubAreaCode = 727

                ' From 164 onward, including anything beyond 180, the result is 728; 163.999999 is
                ' floored to 163.99999 and still gets 727.
                Case Is >= 164D

                    'PR - HI

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 728
                    S765to760.SubAreaCode = 728

            End Select

        Else

            Select Case Lon

                Case -180 To -152.00001D

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 7280
                    S765to760.SubAreaCode = 72801

                Case -152 To -50.00001D

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 7290
                    S765to760.SubAreaCode = 72901

                Case -50 To -32.00001D

                    S765to760.SeismicRegion = 10
                    S765to760.GeoAreaCode = 1570
                    S765to760.SubAreaCode = 15701

                Case -32 To 154.99999D

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 7290
                    S765to760.SubAreaCode = 72901

                Case 155 To 163.99999D

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 7270
                    S765to760.SubAreaCode = 72701

                Case Is >= 164D

                    S765to760.SeismicRegion = 50
                    S765to760.GeoAreaCode = 7280
                    S765to760.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Keeps the six-band layout of S770to765 but moves three bounds: the western 728 band ends
    ''' just under -147 and the 157 band widens to -56 up to just under -27, while the bounds at 155
    ''' and 164 stay put.
    ''' </summary>
    Private Function S760to755(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL8

        S760to755 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            ' Lon = -30 now falls in the 157 band, since that band runs to just under -27, whereas
            ' S770to765 gives the same value 729.
            Select Case Lon

                Case -180 To -147.00001D

                    'PR - HI

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 728
                    S760to755.SubAreaCode = 728

                Case -147 To -56.00001D

                    'TN - BL(R)

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 729
                    S760to755.SubAreaCode = 729

                Case -56 To -27.00001D

                    'Asia

                    S760to755.SeismicRegion = 10
                    S760to755.GeoAreaCode = 157
                    S760to755.SubAreaCode = 157

                Case -27 To 154.99999D

                    'TN - BL(R)

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 729
                    S760to755.SubAreaCode = 729

                Case 155 To 163.99999D

                    's mars

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 727
                    S760to755.SubAreaCode = 727

                Case Is >= 164D

                    'PR - HI

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 728
                    S760to755.SubAreaCode = 728

            End Select

        Else

            Select Case Lon

                Case -180 To -147.00001D

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 7280
                    S760to755.SubAreaCode = 72801

                Case -147 To -56.00001D

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 7290
                    S760to755.SubAreaCode = 72901

                Case -56 To -27.00001D

                    S760to755.SeismicRegion = 10
                    S760to755.GeoAreaCode = 1570
                    S760to755.SubAreaCode = 15701

                Case -27 To 154.99999D

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 7290
                    S760to755.SubAreaCode = 72901

                Case 155 To 163.99999D

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 7270
                    S760to755.SubAreaCode = 72701

                Case Is >= 164D

                    S760to755.SeismicRegion = 50
                    S760to755.GeoAreaCode = 7280
                    S760to755.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Bands and codes match S760to755 in both branches, with bounds at -147, -56, -27, 155 and
    ''' 164.
    ''' </summary>
    Private Function S755to750(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BL9
        S755to750 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            ' Lon = -150 still gets 728 here because the western band reaches -147.00001; in
            ' S770to765 the same value is already in the 729 band.
            Select Case Lon

                Case -180 To -147.00001D

                    'PR - HI

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 728
                    S755to750.SubAreaCode = 728

                Case -147 To -56.00001D

                    'TN - BL(R)

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 729
                    S755to750.SubAreaCode = 729

                Case -56 To -27.00001D

                    'Asia

                    S755to750.SeismicRegion = 10
                    S755to750.GeoAreaCode = 157
                    S755to750.SubAreaCode = 157

                Case -27 To 154.99999D

                    'TN - BL(R)

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 729
                    S755to750.SubAreaCode = 729

                Case 155 To 163.99999D

                    's mars

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 727
                    S755to750.SubAreaCode = 727

                Case Is >= 164D

                    'PR - HI

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 728
                    S755to750.SubAreaCode = 728

            End Select

        Else

            ' The extended Select duplicates the basic one bound for bound, so both must be edited
            ' together.
            Select Case Lon

                Case -180 To -147.00001D

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 7280
                    S755to750.SubAreaCode = 72801

                Case -147 To -56.00001D

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 7290
                    S755to750.SubAreaCode = 72901

                Case -56 To -27.00001D

                    S755to750.SeismicRegion = 10
                    S755to750.GeoAreaCode = 1570
                    S755to750.SubAreaCode = 15701

                Case -27 To 154.99999D

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 7290
                    S755to750.SubAreaCode = 72901

                Case 155 To 163.99999D

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 7270
                    S755to750.SubAreaCode = 72701

                Case Is >= 164D

                    S755to750.SeismicRegion = 50
                    S755to750.GeoAreaCode = 7280
                    S755to750.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Splits the range into seven bands, adding area code 155 with SeismicRegion 10 from -66 to
    ''' just under -60, directly west of the 157 band, which now runs from -60 to just under -24.
    ''' The western 728 band ends just under -141, the 727 band runs from 155 to just under 167, and
    ''' 728 resumes from 167 upward.
    ''' </summary>
    Private Function S750to745(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BLA
        S750to745 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            Select Case Lon

                ' Lon = -143 still gets 728 here because the western band now reaches -141.00001,
                ' six degrees further east than in S755to750, where -143 gets 729.
                Case -180 To -141.00001D

                    'PR - HI

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 728
                    S750to745.SubAreaCode = 728

                Case -141 To -66.00001D

                    'TN - BL(R)

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 729
                    S750to745.SubAreaCode = 729

                ' Lon = -63.5 falls here and gets 155; -60 exactly passes to the next case and
                ' gets 157.
                Case -66 To -60.00001D

                    'Alaska

                    S750to745.SeismicRegion = 10
                    S750to745.GeoAreaCode = 155
                    S750to745.SubAreaCode = 155

                Case -60 To -24.00001D

                    'Asia

                    S750to745.SeismicRegion = 10
                    S750to745.GeoAreaCode = 157
                    S750to745.SubAreaCode = 157

                Case -24 To 154.99999D

                    'TN - BL(R)

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 729
                    S750to745.SubAreaCode = 729

                Case 155 To 166.99999D

                    's mars

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 727
                    S750to745.SubAreaCode = 727

                Case Is >= 167D

                    'PR - HI

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 728
                    S750to745.SubAreaCode = 728

            End Select

        Else

            Select Case Lon

                Case -180 To -141.00001D

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 7280
                    S750to745.SubAreaCode = 72801

                Case -141 To -66.00001D

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 7290
                    S750to745.SubAreaCode = 72901

                ' Extended codes for the 155 band are 1550 and 15501, by the same times-ten and
                ' times-one-hundred-plus-one rule.
                Case -66 To -60.00001D

                    S750to745.SeismicRegion = 10
                    S750to745.GeoAreaCode = 1550
                    S750to745.SubAreaCode = 15501

                Case -60 To -24.00001D

                    S750to745.SeismicRegion = 10
                    S750to745.GeoAreaCode = 1570
                    S750to745.SubAreaCode = 15701

                Case -24 To 154.99999D

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 7290
                    S750to745.SubAreaCode = 72901

                Case 155 To 166.99999D

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 7270
                    S750to745.SubAreaCode = 72701

                Case Is >= 167D

                    S750to745.SeismicRegion = 50
                    S750to745.GeoAreaCode = 7280
                    S750to745.SubAreaCode = 72801

            End Select

        End If

    End Function

    ''' <summary>
    ''' Bands and codes match S750to745 in both branches, with bounds at -141, -66, -60, -24, 155
    ''' and 167.
    ''' </summary>
    Private Function S745to740(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'For grids: BLR - BLB
        S745to740 = New RegionCodes
        '******************************
        Lon = Decimal.Floor(Lon * 100000D) / 100000D

        If GLRegions = False Then

            ' Lon = -24 exactly starts the 729 band, while -24.000001 is floored to -24.00001 and
            ' gets 157.
            Select Case Lon

                Case -180 To -141.00001D

                    'PR - HI

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 728
                    S745to740.SubAreaCode = 728

                Case -141 To -66.00001D

                    'TN - BL(R)

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 729
                    S745to740.SubAreaCode = 729

                Case -66 To -60.00001D

                    'Alaska

                    S745to740.SeismicRegion = 10
                    S745to740.GeoAreaCode = 155
                    S745to740.SubAreaCode = 155

                Case -60 To -24.00001D

                    'Asia

                    S745to740.SeismicRegion = 10
                    S745to740.GeoAreaCode = 157
                    S745to740.SubAreaCode = 157

                Case -24 To 154.99999D

                    'TN - BL(R)

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 729
                    S745to740.SubAreaCode = 729

                Case 155 To 166.99999D

                    's mars

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 727
                    S745to740.SubAreaCode = 727

                ' Without an upper bound, 180 and anything above it get 728.
                Case Is >= 167D

                    'PR - HI

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 728
                    S745to740.SubAreaCode = 728

            End Select

        Else

            Select Case Lon

                Case -180 To -141.00001D

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 7280
                    S745to740.SubAreaCode = 72801

                Case -141 To -66.00001D

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 7290
                    S745to740.SubAreaCode = 72901

                Case -66 To -60.00001D

                    S745to740.SeismicRegion = 10
                    S745to740.GeoAreaCode = 1550
                    S745to740.SubAreaCode = 15501

                Case -60 To -24.00001D

                    S745to740.SeismicRegion = 10
                    S745to740.GeoAreaCode = 1570
                    S745to740.SubAreaCode = 15701

                Case -24 To 154.99999D

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 7290
                    S745to740.SubAreaCode = 72901

                Case 155 To 166.99999D

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 7270
                    S745to740.SubAreaCode = 72701

                ' In the extended table the same eastern band gives 7280 and 72801, with
                ' SeismicRegion still 50.
                Case Is >= 167D

                    S745to740.SeismicRegion = 50
                    S745to740.GeoAreaCode = 7280
                    S745to740.SubAreaCode = 72801

            End Select

        End If

    End Function

#End Region
End Class
