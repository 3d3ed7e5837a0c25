' Maps a longitude to three region codes, a seismic region number, an area code and a sub-area
' code, and returns them together in a RegionCodes object. S150To145 first truncates the longitude
' to five decimal places. It then walks one of two parallel Select Case tables of contiguous
' longitude bands, chosen by the GLRegions flag. Both tables share the same band bounds and
' seismic regions and differ only in how the area and sub-area codes are written. No class state
' is read or written, so calls can be made in any order.
Partial Public Class MireZa

    ''' <summary>
    ''' Returns a new RegionCodes on every call, filled from the band that contains Lon. Lon is
    ''' passed ByVal, so the truncation below changes only the local copy and leaves the caller's
    ''' value untouched. A value below -180 after truncation matches no case. Every value at or
    ''' above 173 lands in the last band, so inputs above 180 are not rejected.
    ''' </summary>
    Private Function S150To145(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' Created before the Select so a Lon that matches no case still returns an object, with
        ' its fields left as the RegionCodes constructor sets them.
        Dim RSRV As New RegionCodes
        ' Truncates toward negative infinity at five decimal places, so every input lands on the
        ' same 0.00001 grid as the case bounds and nothing falls between one band's upper bound
        ' and the next band's lower bound. For example, 11.999995 becomes 1199999.5, floors to
        ' 1199999 and gives 11.99999, which is in the -10 band; untruncated it would match
        ' nothing. On negatives the floor moves away from zero: -176.000005 becomes -176.00001,
        ' the first band. Magnitudes above about 7.9E23 overflow Decimal in the multiplication.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        ' With GLRegions False each band's sub-area code equals its area code. With GLRegions True both come
        ' from the same basic code: area code is basic times 10, sub-area code is basic times 100
        ' plus 1. For example, 181 becomes 1810 and 18101.
        If Not GLRegions Then
            ' Cases are tested top to bottom and the first match wins. Each band's upper bound is
            ' the next band's lower bound minus 0.00001, so after truncation the bands tile upward
            ' from -180 without gaps or overlaps. Changing that precision, or one bound without
            ' its neighbour, would open a gap or make a later case unreachable.
            Select Case Lon
                ' This band and the open-ended last band both give region 13 and code 181, so the
                ' area wraps across the -180/180 seam. A Lon of exactly -180 matches here, while
                ' -180.00001 matches no case.
                Case -180 To -176.00001D
                    'Anaktuvuk Pass/Seward Pen
                    '8.0 60 MB
                    '13.0 40 MB
                    RSRV.SeismicRegion = 13
                    RSRV.GeoAreaCode = 181
                    RSRV.SubAreaCode = 181

                ' Code 169 is reached from two separate bands, this one and the -168 band, with
                ' the 170 band between them, so one code does not map back to one contiguous
                ' range.
                Case -176 To -173.00001D
                    'Arctic Alaska/Copper River to Yukon River
                    '8.0 60 MB
                    '12.0 40 MB
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 169
                    RSRV.SubAreaCode = 169

                Case -173 To -168.00001D
                    '12.0 40 MB
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 170
                    RSRV.SubAreaCode = 170

                Case -168 To -165.00001D
                    'Arctic Alaska/Copper River to Yukon River
                    '12.0 40 MB
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 169
                    RSRV.SubAreaCode = 169
                ' The four bands from -165 to -120 share seismic region 39, but each has its own
                ' area code: 626, 628, 631 and 632.
                Case -165 To -157.00001D
                    'Saipan
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 626
                    RSRV.SubAreaCode = 626

                ' For example, a Lon of -150.5 is unchanged by truncation, fails the earlier
                ' ranges and matches here, giving region 39 and code 628.
                Case -157 To -149.00001D
                    'Guam
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 628
                    RSRV.SubAreaCode = 628

                Case -149 To -133.00001D
                    'Palau
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 631
                    RSRV.SubAreaCode = 631

                Case -133 To -120.00001D
                    'Eniwetok
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 632
                    RSRV.SubAreaCode = 632

                ' At one degree wide, this is the narrowest band. The four bands from -120 to -81
                ' all give seismic region 44.
                Case -120 To -119.00001D
                    'Southern LA Basin (No subareas)
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 693
                    RSRV.SubAreaCode = 693
                Case -119 To -107.00001D
                    'Southern LA Basin (No Subareas)
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 694
                    RSRV.SubAreaCode = 694
                Case -107 To -92.00001D
                    'Central LA Basin (No Subareas)
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 698
                    RSRV.SubAreaCode = 698
                Case -92 To -81.00001D
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 699
                    RSRV.SubAreaCode = 699

                ' Region 8 covers the five bands from -81 to -60, each with a distinct code: 114,
                ' 115, 116, 118 and 120.
                Case -81 To -77.00001D
                    'Northwestern Florida
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 114
                    RSRV.SubAreaCode = 114

                Case -77 To -75.00001D
                    'Northeastern Florida
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 115
                    RSRV.SubAreaCode = 115

                Case -75 To -70.00001D
                    'Southeastern Florida
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 116
                    RSRV.SubAreaCode = 116
                Case -70 To -68.00001D
                    'Eastern Coastal North Carolina
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 118
                    RSRV.SubAreaCode = 118
                Case -68 To -60.00001D
                    'Northeastern Maine
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 120
                    RSRV.SubAreaCode = 120

                Case -60 To -38.00001D
                    'Puerto Rico
                    '35.0 60 MB
                    RSRV.SeismicRegion = 35
                    RSRV.GeoAreaCode = 528
                    RSRV.SubAreaCode = 528

                ' Code 409 appears on both sides of the 410 band, here for -38 to -18 and again
                ' for -10 to 12, all under seismic region 32.
                Case -38 To -18.00001D
                    'Canal Zone
                    '32.0 60 MB
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 409
                    RSRV.SubAreaCode = 409

                Case -18 To -10.00001D
                    'Panama
                    '32.0 60 MB
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 410
                    RSRV.SubAreaCode = 410
                ' Zero and small negatives land here after truncation. For example, -0.000004
                ' becomes -0.4 after scaling, floors to -1 and gives -0.00001, which is inside
                ' this band, so the result is code 409.
                Case -10 To 11.99999D
                    'Canal Zone
                    '32.0 60 MB
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 409
                    RSRV.SubAreaCode = 409

                Case 12 To 21.99999D
                    'Canary Islands
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 575
                    RSRV.SubAreaCode = 575
                Case 22 To 31.99999D
                    'Spanish North Africa
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 576
                    RSRV.SubAreaCode = 576

                ' Code 581 is split the same way, around the 577 band from 34 to 36.
                Case 32 To 33.99999D
                    'Egypt
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 581
                    RSRV.SubAreaCode = 581

                Case 34 To 35.99999D
                    'Ethiopia
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 577
                    RSRV.SubAreaCode = 577

                Case 36 To 40.99999D
                    'Egypt
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 581
                    RSRV.SubAreaCode = 581

                Case 41 To 45.99999D
                    'Saudi Arabia
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 582
                    RSRV.SubAreaCode = 582

                Case 46 To 50.99999D
                    'Pakistan
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 583
                    RSRV.SubAreaCode = 583

                ' Code 425 likewise covers two bands, 51 to 64 and 70 to 105, with the 429 band
                ' between them.
                Case 51 To 63.99999D
                    'India
                    '33.0 60 MB
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425
                Case 64 To 69.99999D
                    'Bangladesh
                    '33.0 60 MB
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 429
                    RSRV.SubAreaCode = 429

                Case 70 To 104.99999D
                    'India
                    '33.0 60 MB
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 425
                    RSRV.SubAreaCode = 425

                ' Region 38 covers the six bands from 105 to 156, with codes 588, 590, 591, 593,
                ' 594 and 595.
                Case 105 To 123.99999D
                    'Thailand
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 588
                    RSRV.SubAreaCode = 588

                Case 124 To 128.99999D
                    'South Vietnam
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 590
                    RSRV.SubAreaCode = 590
                Case 129 To 136.99999D
                    'Cambodia
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 591
                    RSRV.SubAreaCode = 591

                Case 137 To 140.99999D
                    'Indonesia
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 593
                    RSRV.SubAreaCode = 593

                Case 141 To 146.99999D
                    'Kalimantan
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 594
                    RSRV.SubAreaCode = 594

                Case 147 To 155.99999D
                    'Malaysia (Peninsula)
                    '38.0 60 MB
                    '39.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 595
                    RSRV.SubAreaCode = 595

                ' Seismic region 15 comes from this band alone.
                Case 156 To 161.99999D
                    'New Britain
                    '15.0 60 MB
                    RSRV.SeismicRegion = 15
                    RSRV.GeoAreaCode = 195
                    RSRV.SubAreaCode = 195

                ' Code 185 sits on both sides of the 186 band, here for 162 to 165 and again for
                ' 170 to 173.
                Case 162 To 164.99999D
                    '14.0 60 MB
                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 185
                    RSRV.SubAreaCode = 185

                Case 165 To 169.99999D
                    'Northern New Ireland
                    '14.0 60 MB
                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 186
                    RSRV.SubAreaCode = 186

                Case 170 To 172.99999D
                    '14.0 60 MB
                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 185
                    RSRV.SubAreaCode = 185

                ' This is the only case with no upper bound. Every truncated Lon of 173 or more,
                ' including values above 180, ends here with the same codes as the first band.
                Case Is >= 173
                    'Anaktuvuk Pass/Seward Pen
                    '13.0 60 MB
                    RSRV.SeismicRegion = 13
                    RSRV.GeoAreaCode = 181
                    RSRV.SubAreaCode = 181

            End Select
        Else
            ' This branch must mirror the bounds and regions of the basic branch line for line. A
            ' band edited in one branch alone would give a different region depending on GLRegions.
            Select Case Lon
                ' In this table every sub-area code is its area code times 10 plus 1, so it always
                ' ends in 01 and each area yields a single sub-area value.
                Case -180 To -176.00001D
                    'Anaktuvuk Pass/Seward Pen
                    '8.0 60 MB
                    '13.0 40 MB
                    RSRV.SeismicRegion = 13
                    RSRV.GeoAreaCode = 1810
                    RSRV.SubAreaCode = 18101

                ' As in the basic table, 1690 and 16901 are reached from two separate bands, -176
                ' to -173 and -168 to -165.
                Case -176 To -173.00001D
                    'Arctic Alaska/Copper River to Yukon River
                    '8.0 60 MB
                    '12.0 40 MB
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1690
                    RSRV.SubAreaCode = 16901

                Case -173 To -168.00001D
                    '12.0 40 MB
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1700
                    RSRV.SubAreaCode = 17001

                Case -168 To -165.00001D
                    'Arctic Alaska/Copper River to Yukon River
                    '12.0 40 MB
                    RSRV.SeismicRegion = 12
                    RSRV.GeoAreaCode = 1690
                    RSRV.SubAreaCode = 16901
                Case -165 To -157.00001D
                    'Saipan
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6260
                    RSRV.SubAreaCode = 62601

                Case -157 To -149.00001D
                    'Guam
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6280
                    RSRV.SubAreaCode = 62801

                Case -149 To -133.00001D
                    'Palau
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6310
                    RSRV.SubAreaCode = 63101

                Case -133 To -120.00001D
                    'Eniwetok
                    '39.0 60 MB
                    RSRV.SeismicRegion = 39
                    RSRV.GeoAreaCode = 6320
                    RSRV.SubAreaCode = 63201

                ' The four region 44 bands give 6930, 6940, 6980 and 6990, each paired with its 01
                ' sub-area code.
                Case -120 To -119.00001D
                    'Southern LA Basin (No subareas)
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6930
                    RSRV.SubAreaCode = 69301
                Case -119 To -107.00001D
                    'Southern LA Basin (No Subareas)
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6940
                    RSRV.SubAreaCode = 69401
                Case -107 To -92.00001D
                    'Central LA Basin (No Subareas)
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6980
                    RSRV.SubAreaCode = 69801
                Case -92 To -81.00001D
                    '44.0 40 MB
                    RSRV.SeismicRegion = 44
                    RSRV.GeoAreaCode = 6990
                    RSRV.SubAreaCode = 69901

                Case -81 To -77.00001D
                    'Northwestern Florida
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1140
                    RSRV.SubAreaCode = 11401

                Case -77 To -75.00001D
                    'Northeastern Florida
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1150
                    RSRV.SubAreaCode = 11501

                Case -75 To -70.00001D
                    'Southeastern Florida
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1160
                    RSRV.SubAreaCode = 11601
                Case -70 To -68.00001D
                    'Eastern Coastal North Carolina
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1180
                    RSRV.SubAreaCode = 11801
                Case -68 To -60.00001D
                    'Northeastern Maine
                    '8.0 60 MB
                    RSRV.SeismicRegion = 8
                    RSRV.GeoAreaCode = 1200
                    RSRV.SubAreaCode = 12001

                Case -60 To -38.00001D
                    'Puerto Rico
                    '35.0 60 MB
                    RSRV.SeismicRegion = 35
                    RSRV.GeoAreaCode = 5280
                    RSRV.SubAreaCode = 52801

                ' The pair 4090 and 40901 again covers both -38 to -18 and -10 to 12, on either
                ' side of 4100.
                Case -38 To -18.00001D
                    'Canal Zone
                    '32.0 60 MB
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4090
                    RSRV.SubAreaCode = 40901

                Case -18 To -10.00001D
                    'Panama
                    '32.0 60 MB
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4100
                    RSRV.SubAreaCode = 41001
                Case -10 To 11.99999D
                    'Canal Zone
                    '32.0 60 MB
                    RSRV.SeismicRegion = 32
                    RSRV.GeoAreaCode = 4090
                    RSRV.SubAreaCode = 40901

                Case 12 To 21.99999D
                    'Canary Islands
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5750
                    RSRV.SubAreaCode = 57501
                Case 22 To 31.99999D
                    'Spanish North Africa
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5760
                    RSRV.SubAreaCode = 57601

                Case 32 To 33.99999D
                    'Egypt
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5810
                    RSRV.SubAreaCode = 58101

                Case 34 To 35.99999D
                    'Ethiopia
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5770
                    RSRV.SubAreaCode = 57701

                ' A Lon of 40.5 reaches this case and gets 5810 and 58101, the same pair as the 32
                ' to 34 band.
                Case 36 To 40.99999D
                    'Egypt
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5810
                    RSRV.SubAreaCode = 58101

                Case 41 To 45.99999D
                    'Saudi Arabia
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5820
                    RSRV.SubAreaCode = 58201

                Case 46 To 50.99999D
                    'Pakistan
                    '37.0 60 MB
                    RSRV.SeismicRegion = 37
                    RSRV.GeoAreaCode = 5830
                    RSRV.SubAreaCode = 58301

                Case 51 To 63.99999D
                    'India
                    '33.0 60 MB
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4250
                    RSRV.SubAreaCode = 42501
                Case 64 To 69.99999D
                    'Bangladesh
                    '33.0 60 MB
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4290
                    RSRV.SubAreaCode = 42901

                ' A Lon of 100 gets 4250 and 42501 here, the same pair as the 51 to 64 band.
                Case 70 To 104.99999D
                    'India
                    '33.0 60 MB
                    RSRV.SeismicRegion = 33
                    RSRV.GeoAreaCode = 4250
                    RSRV.SubAreaCode = 42501

                Case 105 To 123.99999D
                    'Thailand
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5880
                    RSRV.SubAreaCode = 58801

                Case 124 To 128.99999D
                    'South Vietnam
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5900
                    RSRV.SubAreaCode = 59001
                Case 129 To 136.99999D
                    'Cambodia
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5910
                    RSRV.SubAreaCode = 59101

                Case 137 To 140.99999D
                    'Indonesia
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5930
                    RSRV.SubAreaCode = 59301

                Case 141 To 146.99999D
                    'Kalimantan
                    '38.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5940
                    RSRV.SubAreaCode = 59401

                Case 147 To 155.99999D
                    'Malaysia (Peninsula)
                    '38.0 60 MB
                    '39.0 60 MB
                    RSRV.SeismicRegion = 38
                    RSRV.GeoAreaCode = 5950
                    RSRV.SubAreaCode = 59501

                Case 156 To 161.99999D
                    'New Britain
                    '15.0 60 MB
                    RSRV.SeismicRegion = 15
                    RSRV.GeoAreaCode = 1950
                    RSRV.SubAreaCode = 19501

                ' The pair 1850 and 18501 is shared with the 170 to 173 band below.
                Case 162 To 164.99999D
                    '14.0 60 MB
                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1850
                    RSRV.SubAreaCode = 18501

                Case 165 To 169.99999D
                    'Northern New Ireland
                    '14.0 60 MB
                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1860
                    RSRV.SubAreaCode = 18601

                Case 170 To 172.99999D
                    '14.0 60 MB
                    RSRV.SeismicRegion = 14
                    RSRV.GeoAreaCode = 1850
                    RSRV.SubAreaCode = 18501

                ' Like the last case of the basic table, this case is open-ended, so longitudes
                ' above 180 still return 1810 and 18101 rather than the constructor values.
                Case Is >= 173
                    'Anaktuvuk Pass/Seward Pen
                    '13.0 60 MB
                    RSRV.SeismicRegion = 13
                    RSRV.GeoAreaCode = 1810
                    RSRV.SubAreaCode = 18101

            End Select
        End If
        ' RSRV is returned whether or not a case matched. Only a truncated Lon below -180 leaves
        ' the constructor values in place, and a caller can spot that only by comparing against
        ' those values.
        Return RSRV
    End Function

End Class
