Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Data.SqlClient


Imports MireZa.MireZa.EUtilities
Imports MireZa.MireZa.EUDTFunctions
Imports MireZa.MireZa.DUtilities
Imports MireZa.MireZa.DUDTFunctions

Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude in degrees to a seismic region, geographic area and sub-area for one
    ''' latitude band. The caller chooses the band. Each branch holds a table of consecutive
    ''' longitude ranges.
    ''' </summary>
    Private Function N715To720(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RS is created before the mode test so every path, including a longitude that matches no
        ' range, has an object to return, and each matching branch writes all three of its fields.
        Dim RS As New RegionCodes
        ' DecTmp7 holds the longitude under test; it is set from Lon at the start of each mode,
        ' and nothing changes it before the tests.
        Dim DecTmp7 As Decimal

        ' When GLRegions is False, the three-digit codes are returned and GeoAreaCode always equals
        ' SubAreaCode. When GLRegions is True, the extended codes are returned for the same ranges.
        If GLRegions = False Then

            ' Because Lon is passed ByVal, this copy cannot affect the caller. The ElseIf chain
            ' then walks the table from -180 eastward, and the first range that contains the value
            ' wins. The ranges do not overlap, so reordering them would not change any result, but
            ' keeping them sorted makes gaps easy to see.
            DecTmp7 = Lon
            ' Each upper bound is 0.00001 below the next lower bound, so the ranges meet only at
            ' five-decimal resolution. A value in between, such as -177.000005, or a value below
            ' -180, matches no branch. The @ suffix makes every bound a Decimal, so the tests are
            ' exact and not rounded like Double.
            If DecTmp7 >= -180.0@ And DecTmp7 <= -177.00001@ Then
                ' Area 670 covers three separate ranges in this table: -180 to -177.00001, 130 to
                ' 158.99999, and 178 upward. So one area wraps across the antimeridian, with 669
                ' set between its two eastern parts.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 670
                RS.SubAreaCode = 670
            ElseIf DecTmp7 >= -177.0@ And DecTmp7 <= -166.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 672
                RS.SubAreaCode = 672
            ElseIf DecTmp7 >= -166.0@ And DecTmp7 <= -158.00001@ Then
                ' Worked example: Lon = -160 fails the first range because -160 is above
                ' -177.00001, and fails the second because it is above -166.00001. It then falls
                ' in -166 to -158.00001, giving region 42 and area 675.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 675
                RS.SubAreaCode = 675
            ElseIf DecTmp7 >= -158.0@ And DecTmp7 <= -154.00001@ Then
                ' Area 676 lies only from -158 to just below -154, between two separate 675
                ' ranges. Moving either of its bounds also moves the edge of the 675 range next to
                ' it.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 676
                RS.SubAreaCode = 676
            ElseIf DecTmp7 >= -154.0@ And DecTmp7 <= -127.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 675
                RS.SubAreaCode = 675
            ElseIf DecTmp7 >= -127.0@ And DecTmp7 <= -90.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 679
                RS.SubAreaCode = 679
            ElseIf DecTmp7 >= -90.0@ And DecTmp7 <= -71.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 682
                RS.SubAreaCode = 682
            ElseIf DecTmp7 >= -71.0@ And DecTmp7 <= -56.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 681
                RS.SubAreaCode = 681
            ElseIf DecTmp7 >= -56.0@ And DecTmp7 <= -40.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 680
                RS.SubAreaCode = 680
            ElseIf DecTmp7 >= -40.0@ And DecTmp7 <= -20.00001@ Then
                ' The seismic region changes from 42 to 40 at -40. Region 40 runs to 65.99999,
                ' then region 49 covers 66 to 129.99999, and region 42 resumes from 130.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 636
                RS.SubAreaCode = 636
            ElseIf DecTmp7 >= -20.0@ And DecTmp7 <= -0.00001@ Then
                ' -0.00001 is the last value this range accepts and 0.0 is the first value of the
                ' next, so a longitude of exactly zero gets 642, not 639.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 639
                RS.SubAreaCode = 639
            ElseIf DecTmp7 >= 0.0@ And DecTmp7 <= 19.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 642
                RS.SubAreaCode = 642
            ElseIf DecTmp7 >= 20.0@ And DecTmp7 <= 22.99999@ Then
                ' Area 647 is split in two by 646, which covers 23 to 28.99999. So 25 gives 646,
                ' while 21 and 30 both give 647.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 647
                RS.SubAreaCode = 647
            ElseIf DecTmp7 >= 23.0@ And DecTmp7 <= 28.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 646
                RS.SubAreaCode = 646
            ElseIf DecTmp7 >= 29.0@ And DecTmp7 <= 49.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 647
                RS.SubAreaCode = 647
            ElseIf DecTmp7 >= 50.0@ And DecTmp7 <= 58.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 648
                RS.SubAreaCode = 648
            ElseIf DecTmp7 >= 59.0@ And DecTmp7 <= 65.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 649
                RS.SubAreaCode = 649
            ElseIf DecTmp7 >= 66.0@ And DecTmp7 <= 84.99999@ Then
                ' Worked example: Lon = 75 lands here, giving region 49 and area 725. N720To725
                ' sends the same longitude to region 40 and area 650.
                RS.SeismicRegion = 49
                RS.GeoAreaCode = 725
                RS.SubAreaCode = 725
            ElseIf DecTmp7 >= 85.0@ And DecTmp7 <= 129.99999@ Then
                RS.SeismicRegion = 49
                RS.GeoAreaCode = 726
                RS.SubAreaCode = 726
            ElseIf DecTmp7 >= 130.0@ And DecTmp7 <= 158.99999@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 670
                RS.SubAreaCode = 670
            ElseIf DecTmp7 >= 159.0@ And DecTmp7 <= 177.99999@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 669
                RS.SubAreaCode = 669
            ElseIf DecTmp7 >= 178.0@ Then
                ' This last test has no upper bound, so any longitude from 178 up, including
                ' values above 180, gets region 42 and area 670. Values below -180 get no matching
                ' treatment and match nothing.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 670
                RS.SubAreaCode = 670
            End If
        Else

            ' Each extended code is built from the coarse code. GeoAreaCode is the coarse code
            ' times 10, and SubAreaCode is the coarse code times 100 plus 1. For example, 670
            ' gives 6700 and 67001. The bounds must match the GLRegions = False table line for line, or
            ' the two modes will disagree for the same longitude.
            DecTmp7 = Lon
            ' SeismicRegion takes the same value as in the coarse table for every range. Only the
            ' two area codes are scaled.
            If DecTmp7 >= -180.0@ And DecTmp7 <= -177.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6700
                RS.SubAreaCode = 67001
            ElseIf DecTmp7 >= -177.0@ And DecTmp7 <= -166.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6720
                RS.SubAreaCode = 67201
            ElseIf DecTmp7 >= -166.0@ And DecTmp7 <= -158.00001@ Then
                ' Worked example: Lon = -160 takes the same third range as in the coarse table and
                ' returns region 42, GeoAreaCode 6750 and SubAreaCode 67501.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6750
                RS.SubAreaCode = 67501
            ElseIf DecTmp7 >= -158.0@ And DecTmp7 <= -154.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6760
                RS.SubAreaCode = 67601
            ElseIf DecTmp7 >= -154.0@ And DecTmp7 <= -127.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6750
                RS.SubAreaCode = 67501
            ElseIf DecTmp7 >= -127.0@ And DecTmp7 <= -90.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6790
                RS.SubAreaCode = 67901
            ElseIf DecTmp7 >= -90.0@ And DecTmp7 <= -71.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6820
                RS.SubAreaCode = 68201
            ElseIf DecTmp7 >= -71.0@ And DecTmp7 <= -56.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6810
                RS.SubAreaCode = 68101
            ElseIf DecTmp7 >= -56.0@ And DecTmp7 <= -40.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6800
                RS.SubAreaCode = 68001
            ElseIf DecTmp7 >= -40.0@ And DecTmp7 <= -20.00001@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6360
                RS.SubAreaCode = 63601
            ElseIf DecTmp7 >= -20.0@ And DecTmp7 <= -0.00001@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6390
                RS.SubAreaCode = 63901
            ElseIf DecTmp7 >= 0.0@ And DecTmp7 <= 19.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6420
                RS.SubAreaCode = 64201
            ElseIf DecTmp7 >= 20.0@ And DecTmp7 <= 22.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6470
                RS.SubAreaCode = 64701
            ElseIf DecTmp7 >= 23.0@ And DecTmp7 <= 28.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6460
                RS.SubAreaCode = 64601
            ElseIf DecTmp7 >= 29.0@ And DecTmp7 <= 49.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6470
                RS.SubAreaCode = 64701
            ElseIf DecTmp7 >= 50.0@ And DecTmp7 <= 58.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6480
                RS.SubAreaCode = 64801
            ElseIf DecTmp7 >= 59.0@ And DecTmp7 <= 65.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6490
                RS.SubAreaCode = 64901
            ElseIf DecTmp7 >= 66.0@ And DecTmp7 <= 84.99999@ Then
                ' The region-49 span from 66 to 129.99999 splits into 7250 and 7260 at 85, the
                ' same split point as in the coarse table.
                RS.SeismicRegion = 49
                RS.GeoAreaCode = 7250
                RS.SubAreaCode = 72501
            ElseIf DecTmp7 >= 85.0@ And DecTmp7 <= 129.99999@ Then
                RS.SeismicRegion = 49
                RS.GeoAreaCode = 7260
                RS.SubAreaCode = 72601
            ElseIf DecTmp7 >= 130.0@ And DecTmp7 <= 158.99999@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6700
                RS.SubAreaCode = 67001
            ElseIf DecTmp7 >= 159.0@ And DecTmp7 <= 177.99999@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6690
                RS.SubAreaCode = 66901
            ElseIf DecTmp7 >= 178.0@ Then
                ' Like its coarse counterpart, this open-ended range also takes every value above
                ' 180 and returns 6700 and 67001.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6700
                RS.SubAreaCode = 67001
            End If
        End If

        ' If no range matched, RS is returned exactly as New RegionCodes left it, with no field set here.
        Return (RS)

    End Function

    ''' <summary>
    ''' Same layout and rules as N715To720, with the bounds and codes of the neighbouring band. The
    ''' boundaries differ, for example -74/-57 instead of -71/-56, so the two tables cannot be
    ''' merged.
    ''' </summary>
    Private Function N720To725(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' RS is the only result object, and each matched branch writes all three fields, so no
        ' field keeps a value from another range.
        Dim RS As New RegionCodes
        ' DecTmp8 plays the same role here as DecTmp7 does in N715To720: a per-call copy of Lon
        ' that the chain tests.
        Dim DecTmp8 As Decimal

        ' Each mode has 17 ranges here, against 22 in N715To720, because several neighbouring
        ' areas of that band are merged into one range in this one.
        If GLRegions = False Then

            ' Both modes copy Lon first and then walk their table from -180 eastward. The first
            ' range that contains the value sets RS.
            DecTmp8 = Lon
            ' Area 669 is used both here, up to -166.00001, and in the open-ended range from 151.
            ' This wraps the area across the antimeridian.
            If DecTmp8 >= -180.0@ And DecTmp8 <= -166.00001@ Then
                ' This single range replaces the separate 670 and 672 ranges that N715To720 uses
                ' west of -166. For Lon = -170, that function returns 672, while this one returns
                ' 669.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 669
                RS.SubAreaCode = 669
            ElseIf DecTmp8 >= -166.0@ And DecTmp8 <= -127.00001@ Then
                ' One range for area 675 spans -166 to -127.00001. The 676 strip between two 675
                ' ranges in N715To720 has no counterpart here.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 675
                RS.SubAreaCode = 675
            ElseIf DecTmp8 >= -127.0@ And DecTmp8 <= -90.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 679
                RS.SubAreaCode = 679
            ElseIf DecTmp8 >= -90.0@ And DecTmp8 <= -74.00001@ Then
                ' Area 682 ends at -74.00001 here, not -71.00001, and 681 and 680 shift with it.
                ' So Lon = -72 gives 682 in N715To720 but 681 here.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 682
                RS.SubAreaCode = 682
            ElseIf DecTmp8 >= -74.0@ And DecTmp8 <= -57.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 681
                RS.SubAreaCode = 681
            ElseIf DecTmp8 >= -57.0@ And DecTmp8 <= -40.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 680
                RS.SubAreaCode = 680
            ElseIf DecTmp8 >= -40.0@ And DecTmp8 <= -20.00001@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 636
                RS.SubAreaCode = 636
            ElseIf DecTmp8 >= -20.0@ And DecTmp8 <= -0.00001@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 639
                RS.SubAreaCode = 639
            ElseIf DecTmp8 >= 0.0@ And DecTmp8 <= 19.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 642
                RS.SubAreaCode = 642
            ElseIf DecTmp8 >= 20.0@ And DecTmp8 <= 49.99999@ Then
                ' Area 646 does not occur in this band, so 20 to 49.99999 is one range for area
                ' 647.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 647
                RS.SubAreaCode = 647
            ElseIf DecTmp8 >= 50.0@ And DecTmp8 <= 58.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 648
                RS.SubAreaCode = 648
            ElseIf DecTmp8 >= 59.0@ And DecTmp8 <= 67.99999@ Then
                ' Area 649 reaches 67.99999 here, two degrees further than in N715To720. Area 650
                ' then fills 68 to 84.99999 with region 40, where the other band uses region 49
                ' and area 725.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 649
                RS.SubAreaCode = 649
            ElseIf DecTmp8 >= 68.0@ And DecTmp8 <= 84.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 650
                RS.SubAreaCode = 650
            ElseIf DecTmp8 >= 85.0@ And DecTmp8 <= 129.99999@ Then
                RS.SeismicRegion = 49
                RS.GeoAreaCode = 726
                RS.SubAreaCode = 726
            ElseIf DecTmp8 >= 130.0@ And DecTmp8 <= 138.99999@ Then
                ' Region 40 reappears here for area 655, with region 49 to the west and region 42
                ' from 139 eastward.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 655
                RS.SubAreaCode = 655
            ElseIf DecTmp8 >= 139.0@ And DecTmp8 <= 150.99999@ Then
                ' Worked example: Lon = 140 fails every earlier range and lands here, giving
                ' region 42 and area 670. In the extended mode, the same longitude gives 6700 and
                ' 67001.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 670
                RS.SubAreaCode = 670
            ElseIf DecTmp8 >= 151.0@ Then
                ' This range is open-ended like the last range of N715To720, so every value from
                ' 151 upward, including values above 180, returns 669.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 669
                RS.SubAreaCode = 669
            End If
        Else

            ' Extended codes follow the same rule as the coarse ones: the coarse code times 10,
            ' and the coarse code times 100 plus 1. For example, 669 gives 6690 and 66901. The
            ' bounds must match the GLRegions = False table above.
            DecTmp8 = Lon
            If DecTmp8 >= -180.0@ And DecTmp8 <= -166.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6690
                RS.SubAreaCode = 66901
            ElseIf DecTmp8 >= -166.0@ And DecTmp8 <= -127.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6750
                RS.SubAreaCode = 67501
            ElseIf DecTmp8 >= -127.0@ And DecTmp8 <= -90.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6790
                RS.SubAreaCode = 67901
            ElseIf DecTmp8 >= -90.0@ And DecTmp8 <= -74.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6820
                RS.SubAreaCode = 68201
            ElseIf DecTmp8 >= -74.0@ And DecTmp8 <= -57.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6810
                RS.SubAreaCode = 68101
            ElseIf DecTmp8 >= -57.0@ And DecTmp8 <= -40.00001@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6800
                RS.SubAreaCode = 68001
            ElseIf DecTmp8 >= -40.0@ And DecTmp8 <= -20.00001@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6360
                RS.SubAreaCode = 63601
            ElseIf DecTmp8 >= -20.0@ And DecTmp8 <= -0.00001@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6390
                RS.SubAreaCode = 63901
            ElseIf DecTmp8 >= 0.0@ And DecTmp8 <= 19.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6420
                RS.SubAreaCode = 64201
            ElseIf DecTmp8 >= 20.0@ And DecTmp8 <= 49.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6470
                RS.SubAreaCode = 64701
            ElseIf DecTmp8 >= 50.0@ And DecTmp8 <= 58.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6480
                RS.SubAreaCode = 64801
            ElseIf DecTmp8 >= 59.0@ And DecTmp8 <= 67.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6490
                RS.SubAreaCode = 64901
            ElseIf DecTmp8 >= 68.0@ And DecTmp8 <= 84.99999@ Then
                ' Areas 650 and 655, scaled here to 6500 and 6550, are the two areas of this band
                ' that do not appear in either table of N715To720.
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6500
                RS.SubAreaCode = 65001
            ElseIf DecTmp8 >= 85.0@ And DecTmp8 <= 129.99999@ Then
                ' Region 49 covers only 85 to 129.99999 in this band, so 7260 is the only
                ' region-49 code produced. The 7250 code of N715To720 does not occur here.
                RS.SeismicRegion = 49
                RS.GeoAreaCode = 7260
                RS.SubAreaCode = 72601
            ElseIf DecTmp8 >= 130.0@ And DecTmp8 <= 138.99999@ Then
                RS.SeismicRegion = 40
                RS.GeoAreaCode = 6550
                RS.SubAreaCode = 65501
            ElseIf DecTmp8 >= 139.0@ And DecTmp8 <= 150.99999@ Then
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6700
                RS.SubAreaCode = 67001
            ElseIf DecTmp8 >= 151.0@ Then
                ' Lon = 170 lands here and returns 6690 and 66901, the same codes N715To720 gives
                ' for 170 through its 159 to 177.99999 range.
                RS.SeismicRegion = 42
                RS.GeoAreaCode = 6690
                RS.SubAreaCode = 66901
            End If
        End If

        ' A longitude below -180, or one falling in a gap narrower than 0.00001 between ranges,
        ' returns RS with no field set by this function.
        Return (RS)

    End Function

End Class
