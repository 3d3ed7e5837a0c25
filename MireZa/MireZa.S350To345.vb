' Maps a longitude to a RegionCodes result holding a seismic region, a geo area code and a
' sub-area code. It first floors Lon to five decimals, then one Select Case scans longitude bands
' from -180 eastward and fills all three fields from the first band that holds Lon. The Boolean
' chooses between two band tables: with False, GeoAreaCode and SubAreaCode are the same
' three-digit number; with True, the codes are longer and some bands are split differently. No
' state is kept between calls, so calls need no order, and the result depends only on the two
' arguments.
Partial Public Class MireZa

    ''' <summary>
    ''' Looks up codes from longitude alone. GLRegions picks the code set. SeismicRegion is the same in
    ''' both sets for every longitude; only the two area codes differ. Each Case is tested top to
    ''' bottom and the ranges do not overlap, so their order here does not change the result.
    ''' </summary>
    Private Function S350To345(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Starts with whatever defaults New RegionCodes gives; a matching Case overwrites all
        ' three fields, so no field from one band can leak into another.
        Dim rsrv As New RegionCodes

        ' Round down to five decimals so every Lon lands on the grid the Case bounds use.
        Lon = Math.Floor(Lon * 100000D) / 100000D

        ' Lon must already be floored here; a Decimal beyond about 7.9E+23 in magnitude overflows
        ' the multiply by 100000 above and throws OverflowException before any Case is tried.
        If GLRegions = False Then

            ' Flooring moves negative values away from zero: -170.000004 becomes -17000000.4,
            ' floors to -17000001 and returns as -170.00001, so it matches the first Case rather
            ' than the -170 Case.
            Select Case Lon

                ' Each upper bound is the next band's start minus 0.00001, which after flooring
                ' makes every band half-open: -170 itself belongs to the next Case, while
                ' -170.00001 stays here.
                Case CDec(-180) To CDec(-170) - CDec(0.00001)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 179
                    rsrv.SubAreaCode = 179

                Case CDec(-170) To CDec(-118) - CDec(0.00001)
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 632
                    rsrv.SubAreaCode = 632

                Case CDec(-118) To CDec(-105) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 684
                    rsrv.SubAreaCode = 684

                Case CDec(-105) To CDec(-94) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 686
                    rsrv.SubAreaCode = 686

                Case CDec(-94) To CDec(-85) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 683
                    rsrv.SubAreaCode = 683

                Case CDec(-85) To CDec(-77) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 687
                    rsrv.SubAreaCode = 687

                ' From -77 to -63 the bands are each 2 degrees wide except the first, which spans
                ' 4; all carry seismic region 8 and differ only in area code.
                Case CDec(-77) To CDec(-73) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 134
                    rsrv.SubAreaCode = 134

                Case CDec(-73) To CDec(-71) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 135
                    rsrv.SubAreaCode = 135

                Case CDec(-71) To CDec(-69) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 127
                    rsrv.SubAreaCode = 127

                Case CDec(-69) To CDec(-67) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 139
                    rsrv.SubAreaCode = 139

                Case CDec(-67) To CDec(-65) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 140
                    rsrv.SubAreaCode = 140

                Case CDec(-65) To CDec(-63) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 141
                    rsrv.SubAreaCode = 141

                ' A 1-degree band whose seismic region 9 interrupts the run of region 8: Lon -62.5
                ' gives 9 and 146, while Lon -62 falls into the next Case and gives 8 and 133.
                Case CDec(-63) To CDec(-62) - CDec(0.00001)
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 146
                    rsrv.SubAreaCode = 146

                Case CDec(-62) To CDec(-58) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 133
                    rsrv.SubAreaCode = 133

                Case CDec(-58) To CDec(-53) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 142
                    rsrv.SubAreaCode = 142

                Case CDec(-53) To CDec(-25) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409

                Case CDec(-25) To CDec(-16) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 410
                    rsrv.SubAreaCode = 410

                Case CDec(-16) To CDec(-6) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 411
                    rsrv.SubAreaCode = 411

                ' Area 409 is also returned for -53 to -25, so two bands that do not touch share
                ' one code; Lon -30 and Lon 0 both give 32 and 409, and the band cannot be
                ' recovered from the code alone.
                Case CDec(-6) To CDec(15) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 409
                    rsrv.SubAreaCode = 409

                Case CDec(15) To CDec(17) - CDec(0.00001)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 587
                    rsrv.SubAreaCode = 587

                Case CDec(17) To CDec(27) - CDec(0.00001)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 584
                    rsrv.SubAreaCode = 584

                ' Area 587 repeats the 15 to 17 band, leaving 17 to 27 as a separate 584 band
                ' between two 587 bands.
                Case CDec(27) To CDec(35) - CDec(0.00001)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 587
                    rsrv.SubAreaCode = 587

                Case CDec(35) To CDec(49) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425

                Case CDec(49) To CDec(56) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 428
                    rsrv.SubAreaCode = 428

                ' Area 425 covers 35 to 49, 56 to 74 and 87 to 105, with 428, 429, 434 and 435
                ' placed in the gaps.
                Case CDec(56) To CDec(74) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425

                Case CDec(74) To CDec(79) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 429
                    rsrv.SubAreaCode = 429

                Case CDec(79) To CDec(84) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 434
                    rsrv.SubAreaCode = 434

                Case CDec(84) To CDec(87) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 435
                    rsrv.SubAreaCode = 435

                Case CDec(87) To CDec(105) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 425
                    rsrv.SubAreaCode = 425

                Case CDec(105) To CDec(114) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 589
                    rsrv.SubAreaCode = 589

                Case CDec(114) To CDec(125) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 590
                    rsrv.SubAreaCode = 590

                Case CDec(125) To CDec(134) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 599
                    rsrv.SubAreaCode = 599

                Case CDec(134) To CDec(140) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 600
                    rsrv.SubAreaCode = 600

                Case CDec(140) To CDec(141) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 592
                    rsrv.SubAreaCode = 592

                Case CDec(141) To CDec(150) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 601
                    rsrv.SubAreaCode = 601

                Case CDec(150) To CDec(153) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 603
                    rsrv.SubAreaCode = 603

                Case CDec(153) To CDec(165) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 605
                    rsrv.SubAreaCode = 605

                Case CDec(165) To CDec(173) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 607
                    rsrv.SubAreaCode = 607

                ' In this table the region 11 band is 173 to 176, while the True table uses 172.5
                ' to 175: Lon 172.7 gives 38 and 607 here but 11 in the other table, and Lon 175.5
                ' gives 11 here but 12 there.
                Case CDec(173) To CDec(176) - CDec(0.00001)
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 160
                    rsrv.SubAreaCode = 160

                ' Region 12 starts at 176 here and continues through the open-ended Case below, so
                ' every Lon from 176 upward gets region 12.
                Case CDec(176) To CDec(178) - CDec(0.00001)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 176
                    rsrv.SubAreaCode = 176

                ' Open-ended, so any Lon above 180 also lands here. The codes match the -180 to
                ' -170 range, which joins 178 east across 180 to -170 as one area. A Lon below
                ' -180 matches no Case and is returned as New RegionCodes left it.
                Case Is >= CDec(178)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 179
                    rsrv.SubAreaCode = 179


            End Select

        Else
            ' Most GeoAreaCodes here are the False-table code times ten, and SubAreaCode is that
            ' value times ten plus one: 632 becomes 6320 and 63201. Bands match the False table
            ' except that -180 to -170 splits at -174 and 165 to 178 splits at 172.5 and 175.
            Select Case Lon

                ' Both bands below -170 carry region 12, but they add a digit to 179 instead of
                ' multiplying it: 1791 and 17911 here, 1792 and 17921 for -174 to -170.
                Case CDec(-180) To CDec(-174) - CDec(0.00001)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1791
                    rsrv.SubAreaCode = 17911

                Case CDec(-174) To CDec(-170) - CDec(0.00001)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1792
                    rsrv.SubAreaCode = 17921

                ' From here to 165 the band edges and seismic regions match the False table case
                ' for case; only the area codes follow the times-ten pattern.
                Case CDec(-170) To CDec(-118) - CDec(0.00001)
                    rsrv.SeismicRegion = 39
                    rsrv.GeoAreaCode = 6320
                    rsrv.SubAreaCode = 63201

                Case CDec(-118) To CDec(-105) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6840
                    rsrv.SubAreaCode = 68401

                Case CDec(-105) To CDec(-94) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6860
                    rsrv.SubAreaCode = 68601

                Case CDec(-94) To CDec(-85) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6830
                    rsrv.SubAreaCode = 68301

                Case CDec(-85) To CDec(-77) - CDec(0.00001)
                    rsrv.SeismicRegion = 43
                    rsrv.GeoAreaCode = 6870
                    rsrv.SubAreaCode = 68701

                Case CDec(-77) To CDec(-73) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1340
                    rsrv.SubAreaCode = 13401

                Case CDec(-73) To CDec(-71) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1350
                    rsrv.SubAreaCode = 13501

                Case CDec(-71) To CDec(-69) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1270
                    rsrv.SubAreaCode = 12701

                Case CDec(-69) To CDec(-67) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1390
                    rsrv.SubAreaCode = 13901

                Case CDec(-67) To CDec(-65) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1400
                    rsrv.SubAreaCode = 14001

                Case CDec(-65) To CDec(-63) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1410
                    rsrv.SubAreaCode = 14101

                Case CDec(-63) To CDec(-62) - CDec(0.00001)
                    rsrv.SeismicRegion = 9
                    rsrv.GeoAreaCode = 1460
                    rsrv.SubAreaCode = 14601

                Case CDec(-62) To CDec(-58) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1330
                    rsrv.SubAreaCode = 13301

                Case CDec(-58) To CDec(-53) - CDec(0.00001)
                    rsrv.SeismicRegion = 8
                    rsrv.GeoAreaCode = 1420
                    rsrv.SubAreaCode = 14201

                Case CDec(-53) To CDec(-25) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901

                Case CDec(-25) To CDec(-16) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4100
                    rsrv.SubAreaCode = 41001

                Case CDec(-16) To CDec(-6) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4110
                    rsrv.SubAreaCode = 41101

                Case CDec(-6) To CDec(15) - CDec(0.00001)
                    rsrv.SeismicRegion = 32
                    rsrv.GeoAreaCode = 4090
                    rsrv.SubAreaCode = 40901

                Case CDec(15) To CDec(17) - CDec(0.00001)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5870
                    rsrv.SubAreaCode = 58701

                Case CDec(17) To CDec(27) - CDec(0.00001)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5840
                    rsrv.SubAreaCode = 58401

                Case CDec(27) To CDec(35) - CDec(0.00001)
                    rsrv.SeismicRegion = 37
                    rsrv.GeoAreaCode = 5870
                    rsrv.SubAreaCode = 58701

                Case CDec(35) To CDec(49) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501

                Case CDec(49) To CDec(56) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4280
                    rsrv.SubAreaCode = 42801

                Case CDec(56) To CDec(74) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501

                Case CDec(74) To CDec(79) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4290
                    rsrv.SubAreaCode = 42901

                Case CDec(79) To CDec(84) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4340
                    rsrv.SubAreaCode = 43401

                Case CDec(84) To CDec(87) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4350
                    rsrv.SubAreaCode = 43501

                Case CDec(87) To CDec(105) - CDec(0.00001)
                    rsrv.SeismicRegion = 33
                    rsrv.GeoAreaCode = 4250
                    rsrv.SubAreaCode = 42501

                Case CDec(105) To CDec(114) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5890
                    rsrv.SubAreaCode = 58901

                Case CDec(114) To CDec(125) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5900
                    rsrv.SubAreaCode = 59001

                Case CDec(125) To CDec(134) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5990
                    rsrv.SubAreaCode = 59901

                Case CDec(134) To CDec(140) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6000
                    rsrv.SubAreaCode = 60001

                Case CDec(140) To CDec(141) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 5920
                    rsrv.SubAreaCode = 59201

                Case CDec(141) To CDec(150) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6010
                    rsrv.SubAreaCode = 60101

                Case CDec(150) To CDec(153) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6030
                    rsrv.SubAreaCode = 60301

                Case CDec(153) To CDec(165) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6050
                    rsrv.SubAreaCode = 60501

                ' The upper bound is 172.49999, so a value such as 172.499995 has to floor to
                ' 172.49999 to land here; unfloored, it would fall between this band and the next
                ' and match no Case.
                Case CDec(165) To CDec(172.5) - CDec(0.00001)
                    rsrv.SeismicRegion = 38
                    rsrv.GeoAreaCode = 6070
                    rsrv.SubAreaCode = 60701

                ' This band's codes add a digit to 160 (1601 and 16011) rather than multiplying it
                ' by ten, the same style as the 179 codes.
                Case CDec(172.5) To CDec(175) - CDec(0.00001)
                    rsrv.SeismicRegion = 11
                    rsrv.GeoAreaCode = 1601
                    rsrv.SubAreaCode = 16011

                ' Region 12 starts at 175 in this table, one degree earlier than in the False
                ' table, and 176 becomes 1760 and 17601 in the times-ten style.
                Case CDec(175) To CDec(178) - CDec(0.00001)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1760
                    rsrv.SubAreaCode = 17601

                ' Open-ended like the False table: Lon 190 is not wrapped to -170 and returns 12,
                ' 1791 and 17911.
                Case Is >= CDec(178)
                    rsrv.SeismicRegion = 12
                    rsrv.GeoAreaCode = 1791
                    ' This SubAreaCode equals the one for -180 to -174, so the area joins 178 east
                    ' across 180 only as far as -174; -174 to -170 keeps its own 17921.
                    rsrv.SubAreaCode = 17911

            End Select
        End If


        ' The returned RegionCodes is only filled when some Case matched. Callers get the values from New
        ' RegionCodes for a Lon below -180.
        Return rsrv
    End Function


End Class
