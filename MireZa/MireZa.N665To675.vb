' Turns a longitude into a RegionCodes result for two adjacent latitude bands, one function per
' band, each holding a fixed table of longitude ranges read by Select Case. Both functions first
' truncate the longitude to five decimals, so that any value from -180 upward lands in exactly one
' range whose bounds step in units of 0.00001. Each function then picks either the plain table or
' the GLRegions table. The two tables in a function share the same ranges and seismic regions and
' differ only in how the area codes are written. The functions share no state and need no
' particular call order.
Imports System.Xml.Serialization

Partial Public Class MireZa


    ''' <summary>
    ''' Maps a longitude to a seismic region and area codes for this latitude band. The GLRegions flag
    ''' selects the output form: false gives the plain area code in both code fields, true gives the
    ''' finer local codes.
    ''' </summary>
    Private Function N665To670(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A fresh RegionCodes is built on each call; a longitude below -180 matches no case, so it
        ' is returned without any field assigned here.
        Dim tmp As New RegionCodes()
        ' Math.Floor on the scaled value truncates toward negative infinity at the fifth decimal,
        ' which closes the gap between an upper bound such as 10.99999 and the next lower bound of
        ' 11. Example: 10.999996 times 100000 is 1099999.6, floored to 1099999, giving 10.99999
        ' and the 642 range; unfloored it would sit between two cases and match neither. For
        ' negatives, -169.000004 becomes -169.00001 and falls in the -180 range rather than the
        ' -169 one.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' In the plain table, the same three-digit code goes into both GeoAreaCode and
        ' SubAreaCode.
        If Not GLRegions Then
            Select Case Lon
                ' The ranges are contiguous: each lower bound is the previous upper bound plus
                ' 0.00001, so after truncation they neither overlap nor leave gaps.
                Case CDec(-180) To -169.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 670 : tmp.SubAreaCode = 670
                Case CDec(-169) To -167.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 673 : tmp.SubAreaCode = 673
                Case CDec(-167) To -141.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 676 : tmp.SubAreaCode = 676
                Case CDec(-141) To -134.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 677 : tmp.SubAreaCode = 677
                Case CDec(-134) To -75.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 679 : tmp.SubAreaCode = 679
                Case CDec(-75) To -61.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 682 : tmp.SubAreaCode = 682
                ' This is the only range west of -40 outside region 42: -61 up to just under -54
                ' belongs to region 34 with code 444, while the ranges on either side stay in
                ' region 42.
                Case CDec(-61) To -54.00001D
                    tmp.SeismicRegion = 34 : tmp.GeoAreaCode = 444 : tmp.SubAreaCode = 444
                Case CDec(-54) To -40.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 680 : tmp.SubAreaCode = 680
                Case CDec(-40) To -33.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 636 : tmp.SubAreaCode = 636
                Case CDec(-33) To -30.00001D
                    tmp.SeismicRegion = 32 : tmp.GeoAreaCode = 402 : tmp.SubAreaCode = 402
                Case CDec(-30) To -10.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 637 : tmp.SubAreaCode = 637
                Case CDec(-10) To 10.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 642 : tmp.SubAreaCode = 642
                Case CDec(11) To 15.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 646 : tmp.SubAreaCode = 646
                Case CDec(16) To 23.99999D
                    tmp.SeismicRegion = 36 : tmp.GeoAreaCode = 536 : tmp.SubAreaCode = 536
                Case CDec(24) To 28.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 721 : tmp.SubAreaCode = 721
                Case CDec(29) To 29.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 723 : tmp.SubAreaCode = 723
                Case CDec(30) To 54.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 724 : tmp.SubAreaCode = 724
                Case CDec(55) To 67.99999D
                    tmp.SeismicRegion = 29 : tmp.GeoAreaCode = 335 : tmp.SubAreaCode = 335
                Case CDec(68) To 84.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 725 : tmp.SubAreaCode = 725
                Case CDec(85) To 129.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 726 : tmp.SubAreaCode = 726
                ' This open-ended case gives code 671 to any longitude of 130 or more, including
                ' values above 180; this band has no separate eastern-edge case.
                Case Is >= CDec(130)
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 671 : tmp.SubAreaCode = 671
            End Select
        Else
            ' The GLRegions table mirrors the ranges and seismic regions above: GeoAreaCode is the
            ' plain code times 10 and SubAreaCode is the plain code times 100 plus 1. Example:
            ' -56.5 gives region 34 with 444 and 444 in the plain table, but 4440 and 44401 here.
            Select Case Lon
                Case CDec(-180) To -169.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6700 : tmp.SubAreaCode = 67001
                Case CDec(-169) To -167.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6730 : tmp.SubAreaCode = 67301
                Case CDec(-167) To -141.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6760 : tmp.SubAreaCode = 67601
                Case CDec(-141) To -134.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6770 : tmp.SubAreaCode = 67701
                Case CDec(-134) To -75.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6790 : tmp.SubAreaCode = 67901
                Case CDec(-75) To -61.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6820 : tmp.SubAreaCode = 68201
                Case CDec(-61) To -54.00001D
                    tmp.SeismicRegion = 34 : tmp.GeoAreaCode = 4440 : tmp.SubAreaCode = 44401
                Case CDec(-54) To -40.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6800 : tmp.SubAreaCode = 68001
                Case CDec(-40) To -33.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6360 : tmp.SubAreaCode = 63601
                Case CDec(-33) To -30.00001D
                    tmp.SeismicRegion = 32 : tmp.GeoAreaCode = 4020 : tmp.SubAreaCode = 40201
                Case CDec(-30) To -10.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6370 : tmp.SubAreaCode = 63701
                Case CDec(-10) To 10.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6420 : tmp.SubAreaCode = 64201
                Case CDec(11) To 15.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6460 : tmp.SubAreaCode = 64601
                Case CDec(16) To 23.99999D
                    tmp.SeismicRegion = 36 : tmp.GeoAreaCode = 5360 : tmp.SubAreaCode = 53601
                Case CDec(24) To 28.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7210 : tmp.SubAreaCode = 72101
                Case CDec(29) To 29.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7230 : tmp.SubAreaCode = 72301
                Case CDec(30) To 54.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7240 : tmp.SubAreaCode = 72401
                Case CDec(55) To 67.99999D
                    tmp.SeismicRegion = 29 : tmp.GeoAreaCode = 3350 : tmp.SubAreaCode = 33501
                Case CDec(68) To 84.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7250 : tmp.SubAreaCode = 72501
                Case CDec(85) To 129.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7260 : tmp.SubAreaCode = 72601
                Case Is >= CDec(130)
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6710 : tmp.SubAreaCode = 67101
            End Select
        End If
        Return tmp
    End Function
    ''' <summary>
    ''' Follows the same scheme as N665To670 for the neighbouring latitude band, but with shifted
    ''' boundaries and an extra 672 range between -172 and -170. Its east edge, from 178 upward,
    ''' reuses the 670 codes of the westernmost range, so both ends of the longitude scale map to
    ''' the same area.
    ''' </summary>
    Private Function N670To675(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim tmp As New RegionCodes()
        ' Uses the same five-decimal truncation as N665To670; the ranges below rely on it to leave
        ' no gaps between cases.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        If Not GLRegions Then
            Select Case Lon
                ' Here the westernmost range stops at -172.00001 instead of -169.00001, making
                ' room for the 672 range that N665To670 lacks.
                Case CDec(-180) To -172.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 670 : tmp.SubAreaCode = 670
                Case CDec(-172) To -170.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 672 : tmp.SubAreaCode = 672
                Case CDec(-170) To -166.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 673 : tmp.SubAreaCode = 673
                Case CDec(-166) To -141.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 676 : tmp.SubAreaCode = 676
                Case CDec(-141) To -136.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 677 : tmp.SubAreaCode = 677
                Case CDec(-136) To -74.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 679 : tmp.SubAreaCode = 679
                Case CDec(-74) To -63.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 682 : tmp.SubAreaCode = 682
                Case CDec(-63) To -54.00001D
                    tmp.SeismicRegion = 34 : tmp.GeoAreaCode = 444 : tmp.SubAreaCode = 444
                Case CDec(-54) To -40.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 680 : tmp.SubAreaCode = 680
                Case CDec(-40) To -30.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 636 : tmp.SubAreaCode = 636
                Case CDec(-30) To -10.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 637 : tmp.SubAreaCode = 637
                ' The -10 range reaches 11.99999 here instead of 10.99999, which moves the start
                ' of the 646 and 536 ranges one degree east compared with N665To670.
                Case CDec(-10) To 11.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 642 : tmp.SubAreaCode = 642
                Case CDec(12) To 16.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 646 : tmp.SubAreaCode = 646
                Case CDec(17) To 23.99999D
                    tmp.SeismicRegion = 36 : tmp.GeoAreaCode = 536 : tmp.SubAreaCode = 536
                Case CDec(24) To 28.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 721 : tmp.SubAreaCode = 721
                Case CDec(29) To 29.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 723 : tmp.SubAreaCode = 723
                ' The 724 range runs up to 60.99999 here, against 54.99999 in N665To670, so the
                ' 335 range in region 29 is narrower in this band.
                Case CDec(30) To 60.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 724 : tmp.SubAreaCode = 724
                Case CDec(61) To 67.99999D
                    tmp.SeismicRegion = 29 : tmp.GeoAreaCode = 335 : tmp.SubAreaCode = 335
                Case CDec(68) To 84.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 725 : tmp.SubAreaCode = 725
                Case CDec(85) To 129.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 726 : tmp.SubAreaCode = 726
                ' Unlike N665To670, the 671 range ends just under 178, so the eastern edge can be
                ' split off.
                Case CDec(130) To 177.99999D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 671 : tmp.SubAreaCode = 671
                ' Longitudes of 178 and beyond, including any above 180, get the same codes as the
                ' range from -180 to -172.00001.
                Case Is >= CDec(178)
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 670 : tmp.SubAreaCode = 670
            End Select
        Else
            ' The GLRegions table for this band derives its codes from the plain ones in the same
            ' way as in N665To670; for example, 672 becomes 6720 and 67201.
            Select Case Lon
                Case CDec(-180) To -172.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6700 : tmp.SubAreaCode = 67001
                Case CDec(-172) To -170.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6720 : tmp.SubAreaCode = 67201
                Case CDec(-170) To -166.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6730 : tmp.SubAreaCode = 67301
                Case CDec(-166) To -141.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6760 : tmp.SubAreaCode = 67601
                Case CDec(-141) To -136.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6770 : tmp.SubAreaCode = 67701
                Case CDec(-136) To -74.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6790 : tmp.SubAreaCode = 67901
                Case CDec(-74) To -63.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6820 : tmp.SubAreaCode = 68201
                Case CDec(-63) To -54.00001D
                    tmp.SeismicRegion = 34 : tmp.GeoAreaCode = 4440 : tmp.SubAreaCode = 44401
                Case CDec(-54) To -40.00001D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6800 : tmp.SubAreaCode = 68001
                Case CDec(-40) To -30.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6360 : tmp.SubAreaCode = 63601
                Case CDec(-30) To -10.00001D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6370 : tmp.SubAreaCode = 63701
                Case CDec(-10) To 11.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6420 : tmp.SubAreaCode = 64201
                Case CDec(12) To 16.99999D
                    tmp.SeismicRegion = 40 : tmp.GeoAreaCode = 6460 : tmp.SubAreaCode = 64601
                Case CDec(17) To 23.99999D
                    tmp.SeismicRegion = 36 : tmp.GeoAreaCode = 5360 : tmp.SubAreaCode = 53601
                Case CDec(24) To 28.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7210 : tmp.SubAreaCode = 72101
                Case CDec(29) To 29.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7230 : tmp.SubAreaCode = 72301
                Case CDec(30) To 60.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7240 : tmp.SubAreaCode = 72401
                Case CDec(61) To 67.99999D
                    tmp.SeismicRegion = 29 : tmp.GeoAreaCode = 3350 : tmp.SubAreaCode = 33501
                Case CDec(68) To 84.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7250 : tmp.SubAreaCode = 72501
                Case CDec(85) To 129.99999D
                    tmp.SeismicRegion = 49 : tmp.GeoAreaCode = 7260 : tmp.SubAreaCode = 72601
                Case CDec(130) To 177.99999D
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6710 : tmp.SubAreaCode = 67101
                ' This mirrors the plain table's wrap: 6700 and 67001 match the westernmost
                ' GLRegions range.
                Case Is >= CDec(178)
                    tmp.SeismicRegion = 42 : tmp.GeoAreaCode = 6700 : tmp.SubAreaCode = 67001
            End Select
        End If
        Return tmp
    End Function

End Class
