Partial Public Class MireZa

    ''' <summary>
    ''' Maps a longitude to a seismic region, a geo-area code and a subarea code using a fixed table
    ''' of adjacent bands that starts at -180. The GLRegions flag picks the code scheme: False gives
    ''' standard codes, where GeoAreaCode and SubAreaCode are always equal, and True gives the
    ''' extended codes. Both Select blocks use the same band edges and the same SeismicRegion
    ''' values. Any change to a band in one block must be repeated in the other, or the two schemes
    ''' will disagree for the same longitude.
    ''' </summary>
    Private Function N370To375(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' A new RegionCodes is built on every call. If Lon matches no Case, no field is assigned here and
        ' the result comes back exactly as New RegionCodes left it. Any Lon below -180 is such a case,
        ' because no band reaches under -180.
        Dim result As New RegionCodes
        ' A value between a band's upper bound and the next whole degree is placed on that bound.
        If Lon - Math.Floor(Lon) > 0.99999D Then Lon = Math.Floor(Lon) + 0.99999D
        ' False takes the standard scheme. True takes the extended scheme further down, which
        ' applies a fixed arithmetic pattern to the same standard codes.
        If Not GLRegions Then
            ' VB Case ranges include both ends. Each band starts on a whole degree and stops
            ' 0.00001 below the start of the next band, so a whole-degree edge always belongs to
            ' the band it opens. Lon is Decimal, so values such as -132D - 0.00001D are exact and
            ' no binary rounding affects which band an edge value lands in. Select Case takes the
            ' first matching Case. The bands do not overlap, so their order does not change the
            ' result, but any new band at or above 148 must be placed before Case Is >= 148D or it
            ' can never match.
            Select Case Lon
                ' The upper bound works out to -132.00001. Lon = -132.00001 lands here with
                ' 39/611, while Lon = -132 goes to the next band with 3/38.
                Case -180D To -132D - 0.00001D
                    'Geoarea/Order: West Alaska (39), Admin.Area: Alaska Peninsula (611)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 39 : result.GeoAreaCode = 611 : result.SubAreaCode = 611
                Case -132D To -123D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Gulf of Alaska (38)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 38 : result.SubAreaCode = 38
                Case -123D To -119D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Alexander Archipelago (39)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 39 : result.SubAreaCode = 39
                Case -119D To -117D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Prince William Sound (40)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 40 : result.SubAreaCode = 40
                Case -117D To -114D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Kodiak (41)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 41 : result.SubAreaCode = 41
                Case -114D To -109D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Yukon Kuskokwim Sound (478)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 478 : result.SubAreaCode = 478
                Case -109D To -102D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Bristol Bay (479)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 479 : result.SubAreaCode = 479
                Case -102D To -95D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: St. Lawrence Island (480)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 480 : result.SubAreaCode = 480
                Case -95D To -94D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Norton Sound (482)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 482 : result.SubAreaCode = 482
                Case -94D To -91D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Kotzebue Sound (483)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 483 : result.SubAreaCode = 483
                Case -91D To -90D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Chukchi Sea (485)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 485 : result.SubAreaCode = 485
                Case -90D To -89D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Beaufort Sea (487)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 487 : result.SubAreaCode = 487
                Case -89D To -88D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Alaskan Arctic Ocean (488)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 488 : result.SubAreaCode = 488
                Case -88D To -83D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Brooks Range (490)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 490 : result.SubAreaCode = 490
                Case -83D To -80D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Yukon Flats (491)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 491 : result.SubAreaCode = 491
                Case -80D To -77D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Porcupine Flats (492)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 492 : result.SubAreaCode = 492
                Case -77D To -75D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Upper Yukon River (493)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 493 : result.SubAreaCode = 493
                Case -75D To -69D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Innoko River (513)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 513 : result.SubAreaCode = 513
                ' This band runs from -69 to -35.99999, which at 33 degrees is the widest band in
                ' the table. Every Lon in it gets the same codes.
                Case -69D To -36D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Yukon Basin (402)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 402 : result.SubAreaCode = 402
                Case -36D To -35D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Central Yukon Flats (403)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 403 : result.SubAreaCode = 403
                Case -35D To -31D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Tanana River (404)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 404 : result.SubAreaCode = 404
                Case -31D To -25D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Tanana Uplands (405)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 405 : result.SubAreaCode = 405
                ' Code 404 is also returned for -35 to -30.99999, and the 405 band lies between
                ' the two. One code therefore covers two separate longitude ranges, so the band
                ' cannot be recovered from the code alone.
                Case -25D To -20D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Tanana River (404)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 404 : result.SubAreaCode = 404
                Case -20D To -10D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Ambler River (739)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 739 : result.SubAreaCode = 739
                Case -10D To -7D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Lime Hills (376)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 376 : result.SubAreaCode = 376
                ' This band ends at -0.00001. Lon = 0 belongs to the next band (387), not this
                ' one.
                Case -7D To 0D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Lower Yukon Basin (377)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 377 : result.SubAreaCode = 377
                ' Lon = 0 lands here, as do values up to 8.99999. Lon = 9 moves to 397.
                Case 0D To 9D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Nulato Hills (387)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 387 : result.SubAreaCode = 387
                Case 9D To 11D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Andreafsky River (397)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 397 : result.SubAreaCode = 397
                Case 11D To 16D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Lower Yukon and Kuskokwim Rivers (398)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 398 : result.SubAreaCode = 398
                Case 16D To 21D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Kuskokwim Bay (399)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 399 : result.SubAreaCode = 399
                ' SeismicRegion changes from 31 to 30 at Lon = 21. Lon = 20.99999 returns 31/399,
                ' and Lon = 21 returns 30/368.
                Case 21D To 25D - 0.00001D
                    'Geoarea/Order: South Arctic (30), Admin Area: Kilbuck Mountains (368)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 30 : result.GeoAreaCode = 368 : result.SubAreaCode = 368
                Case 25D To 27D - 0.00001D
                    'Geoarea/Order: South Arctic (30), Admin Area: Kuskokwim Mountains (369)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 30 : result.GeoAreaCode = 369 : result.SubAreaCode = 369
                Case 27D To 44D - 0.00001D
                    'Geoarea/Order: South Arctic (30), Admin Area: Tikchik-Wood River

                    result.SeismicRegion = 30 : result.GeoAreaCode = 366 : result.SubAreaCode = 366
                Case 44D To 45D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Talkeetna (343)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 343 : result.SubAreaCode = 343
                Case 45D To 49D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Tyonek (345)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 345 : result.SubAreaCode = 345
                Case 49D To 53D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Anchorage (338)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 338 : result.SubAreaCode = 338
                Case 53D To 56D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Chugach (341)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 341 : result.SubAreaCode = 341
                Case 56D To 57D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Denali (348)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 348 : result.SubAreaCode = 348
                ' Code 341 is also returned for 53 to 55.99999, with the one-degree 348 band
                ' between the two ranges. A given code can therefore map to more than one band.
                Case 57D To 60D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Chugach (341)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 341 : result.SubAreaCode = 341
                Case 60D To 64D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Copper River (340)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 340 : result.SubAreaCode = 340
                Case 64D To 65D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Dry Lake (342)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 342 : result.SubAreaCode = 342
                Case 65D To 72D - 0.00001D
                    'Geoarea/Order: Northwest Pacific (48), Admin Area: Unimak Island (717)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 48 : result.GeoAreaCode = 717 : result.SubAreaCode = 717
                Case 72D To 74D - 0.00001D
                    'Geoarea/Order: Northwest Pacific (48), Admin Area: Bering River (715)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 48 : result.GeoAreaCode = 715 : result.SubAreaCode = 715
                Case 74D To 76D - 0.00001D
                    'Geoarea/Order: Northwest Pacific (48), Admin Area: Pennsylvania (719)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 48 : result.GeoAreaCode = 719 : result.SubAreaCode = 719
                Case 76D To 91D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Cook Inlet (321)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 321 : result.SubAreaCode = 321
                Case 91D To 102D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Susitna (325)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 325 : result.SubAreaCode = 325
                Case 102D To 104D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Minchumina (322)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 322 : result.SubAreaCode = 322
                Case 104D To 111D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Kuskokwim Delta (323)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 323 : result.SubAreaCode = 323
                Case 111D To 124D - 0.00001D
                    'Geoarea/Order: Eastern Interior (41), Admin Area: South-Central Interior (658)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 41 : result.GeoAreaCode = 658 : result.SubAreaCode = 658
                ' This band returns SeismicRegion 20, while the bands on either side return 41.
                ' Region values do not rise or fall steadily with longitude, so nothing should
                ' assume a region covers one unbroken range.
                Case 124D To 130D - 0.00001D
                    'Geoarea/Order: West Coastal (20), Admin Area: Chatanika River (231)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 20 : result.GeoAreaCode = 231 : result.SubAreaCode = 231
                Case 130D To 136D - 0.00001D
                    'Geoarea/Order: Eastern Interior (41), Admin Area: Hughes Tozitna (660)

                    result.SeismicRegion = 41 : result.GeoAreaCode = 660 : result.SubAreaCode = 660
                Case 136D To 139D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Adams Basin (226)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 226 : result.SubAreaCode = 226
                Case 139D To 141D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Doyon Highlands (227)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 227 : result.SubAreaCode = 227
                Case 141D To 142D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Alaskan Uplands (228)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 228 : result.SubAreaCode = 228
                Case 142D To 148D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Yukon Hills (229)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 229 : result.SubAreaCode = 229
                ' This Case has no upper limit, so any Lon from 148 upward matches here, including
                ' values above 180. It returns the same 39/611 as the first band (-180 to
                ' -132.00001), so both ends of the table give the same result.
                Case Is >= 148D
                    'Geoarea/Order: West Alaska (39), Admin.Area: Alaska Peninsula (611)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 39 : result.GeoAreaCode = 611 : result.SubAreaCode = 611
            End Select
        Else
            ' The extended scheme derives its values from the standard codes. GeoAreaCode is the
            ' standard code times 10, and SubAreaCode is the standard code times 100 plus 1. For
            ' example, 611 gives 6110 and 61101, and 38 gives 380 and 3801. SeismicRegion matches
            ' the standard block in every band. A band added in either block should follow this
            ' pattern so a caller can move between the schemes without a table.
            Select Case Lon
                ' Same edges as the standard block: -180 through -132.00001. Lon = -132 goes to
                ' the next band and returns 3/380/3801.
                Case -180D To -132D - 0.00001D
                    'Geoarea/Order: West Alaska (39), Admin.Area: Alaska Peninsula (611)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 39 : result.GeoAreaCode = 6110 : result.SubAreaCode = 61101
                Case -132D To -123D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Gulf of Alaska (38)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 380 : result.SubAreaCode = 3801
                Case -123D To -119D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Alexander Archipelago (39)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 390 : result.SubAreaCode = 3901
                Case -119D To -117D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Prince William Sound (40)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 400 : result.SubAreaCode = 4001
                Case -117D To -114D - 0.00001D
                    'Geoarea/Order: West Alaska (3), Admin Area: Kodiak (41)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 3 : result.GeoAreaCode = 410 : result.SubAreaCode = 4101
                Case -114D To -109D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Yukon Kuskokwim Sound (478)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4780 : result.SubAreaCode = 47801
                Case -109D To -102D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Bristol Bay (479)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4790 : result.SubAreaCode = 47901
                Case -102D To -95D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: St. Lawrence Island (480)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4800 : result.SubAreaCode = 48001
                Case -95D To -94D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Norton Sound (482)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4820 : result.SubAreaCode = 48201
                Case -94D To -91D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Kotzebue Sound (483)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4830 : result.SubAreaCode = 48301
                Case -91D To -90D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Chukchi Sea (485)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4850 : result.SubAreaCode = 48501
                Case -90D To -89D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Beaufort Sea (487)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4870 : result.SubAreaCode = 48701
                Case -89D To -88D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Alaskan Arctic Ocean (488)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4880 : result.SubAreaCode = 48801
                Case -88D To -83D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Brooks Range (490)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4900 : result.SubAreaCode = 49001
                Case -83D To -80D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Yukon Flats (491)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4910 : result.SubAreaCode = 49101
                Case -80D To -77D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Porcupine Flats (492)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4920 : result.SubAreaCode = 49201
                Case -77D To -75D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Upper Yukon River (493)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 4930 : result.SubAreaCode = 49301
                Case -75D To -69D - 0.00001D
                    'Geoarea/Order: North Arctic (34), Admin Area: Innoko River (513)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 34 : result.GeoAreaCode = 5130 : result.SubAreaCode = 51301
                Case -69D To -36D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Yukon Basin (402)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 4020 : result.SubAreaCode = 40201
                Case -36D To -35D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Central Yukon Flats (403)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 4030 : result.SubAreaCode = 40301
                Case -35D To -31D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Tanana River (404)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 4040 : result.SubAreaCode = 40401
                Case -31D To -25D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Tanana Uplands (405)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 4050 : result.SubAreaCode = 40501
                ' Returns 4040/40401 again, the same as the -35 to -30.99999 band. This mirrors
                ' the repeated 404 in the standard block.
                Case -25D To -20D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Tanana River (404)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 4040 : result.SubAreaCode = 40401
                Case -20D To -10D - 0.00001D
                    'Geoarea/Order: Central Arctic (32), Admin Area: Ambler River (739)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 32 : result.GeoAreaCode = 7390 : result.SubAreaCode = 73901
                Case -10D To -7D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Lime Hills (376)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 3760 : result.SubAreaCode = 37601
                Case -7D To 0D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Lower Yukon Basin (377)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 3770 : result.SubAreaCode = 37701
                Case 0D To 9D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Nulato Hills (387)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 3870 : result.SubAreaCode = 38701
                Case 9D To 11D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Andreafsky River (397)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 3970 : result.SubAreaCode = 39701
                Case 11D To 16D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Lower Yukon and Kuskokwim Rivers (398)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 3980 : result.SubAreaCode = 39801
                Case 16D To 21D - 0.00001D
                    'Geoarea/Order: South Arctic (31), Admin Area: Kuskokwim Bay (399)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 31 : result.GeoAreaCode = 3990 : result.SubAreaCode = 39901
                Case 21D To 25D - 0.00001D
                    'Geoarea/Order: South Arctic (30), Admin Area: Kilbuck Mountains (368)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 30 : result.GeoAreaCode = 3680 : result.SubAreaCode = 36801
                Case 25D To 27D - 0.00001D
                    'Geoarea/Order: South Arctic (30), Admin Area: Kuskokwim Mountains (369)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 30 : result.GeoAreaCode = 3690 : result.SubAreaCode = 36901
                Case 27D To 44D - 0.00001D
                    'Geoarea/Order: South Arctic (30), Admin Area: Tikchik-Wood River

                    result.SeismicRegion = 30 : result.GeoAreaCode = 3660 : result.SubAreaCode = 36601
                Case 44D To 45D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Talkeetna (343)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3430 : result.SubAreaCode = 34301
                Case 45D To 49D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Tyonek (345)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3450 : result.SubAreaCode = 34501
                Case 49D To 53D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Anchorage (338)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3380 : result.SubAreaCode = 33801
                Case 53D To 56D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Chugach (341)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3410 : result.SubAreaCode = 34101
                Case 56D To 57D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Denali (348)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3480 : result.SubAreaCode = 34801
                ' Returns 3410/34101 again, the same as the 53 to 55.99999 band. This matches the
                ' repeated 341 in the standard block.
                Case 57D To 60D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Chugach (341)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3410 : result.SubAreaCode = 34101
                Case 60D To 64D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Copper River (340)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3400 : result.SubAreaCode = 34001
                Case 64D To 65D - 0.00001D
                    'Geoarea/Order: South Central (29), Admin Area: Dry Lake (342)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 29 : result.GeoAreaCode = 3420 : result.SubAreaCode = 34201
                Case 65D To 72D - 0.00001D
                    'Geoarea/Order: Northwest Pacific (48), Admin Area: Unimak Island (717)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 48 : result.GeoAreaCode = 7170 : result.SubAreaCode = 71701
                Case 72D To 74D - 0.00001D
                    'Geoarea/Order: Northwest Pacific (48), Admin Area: Bering River (715)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 48 : result.GeoAreaCode = 7150 : result.SubAreaCode = 71501
                Case 74D To 76D - 0.00001D
                    'Geoarea/Order: Northwest Pacific (48), Admin Area: Pennsylvania (719)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 48 : result.GeoAreaCode = 7190 : result.SubAreaCode = 71901
                Case 76D To 91D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Cook Inlet (321)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 3210 : result.SubAreaCode = 32101
                Case 91D To 102D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Susitna (325)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 3250 : result.SubAreaCode = 32501
                Case 102D To 104D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Minchumina (322)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 3220 : result.SubAreaCode = 32201
                Case 104D To 111D - 0.00001D
                    'Geoarea/Order: West Central (27), Admin Area: Kuskokwim Delta (323)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 27 : result.GeoAreaCode = 3230 : result.SubAreaCode = 32301
                Case 111D To 124D - 0.00001D
                    'Geoarea/Order: Eastern Interior (41), Admin Area: South-Central Interior (658)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 41 : result.GeoAreaCode = 6580 : result.SubAreaCode = 65801
                Case 124D To 130D - 0.00001D
                    'Geoarea/Order: West Coastal (20), Admin Area: Chatanika River (231)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 20 : result.GeoAreaCode = 2310 : result.SubAreaCode = 23101
                Case 130D To 136D - 0.00001D
                    'Geoarea/Order: Eastern Interior (41), Admin Area: Hughes Tozitna (660)

                    result.SeismicRegion = 41 : result.GeoAreaCode = 6600 : result.SubAreaCode = 66001
                Case 136D To 139D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Adams Basin (226)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 2260 : result.SubAreaCode = 22601
                Case 139D To 141D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Doyon Highlands (227)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 2270 : result.SubAreaCode = 22701
                Case 141D To 142D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Alaskan Uplands (228)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 2280 : result.SubAreaCode = 22801
                Case 142D To 148D - 0.00001D
                    'Geoarea/Order: East Coastal (19), Admin Area: Yukon Hills (229)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 19 : result.GeoAreaCode = 2290 : result.SubAreaCode = 22901
                ' Same open-ended upper Case as the standard block. It repeats the first band's
                ' 39/6110/61101, so Lon = 148, Lon = 180 and Lon = 200 all give the same codes as
                ' Lon = -180.
                Case Is >= 148D
                    'Geoarea/Order: West Alaska (39), Admin.Area: Alaska Peninsula (611)
                    'Reference: AHHCP Guide Fig 870.1.1a, 870.1.1c

                    result.SeismicRegion = 39 : result.GeoAreaCode = 6110 : result.SubAreaCode = 61101
            End Select
        End If
        ' The result is never Nothing because it is created before the Select. Its fields carry
        ' lookup values only when some Case matched.
        Return result
    End Function
End Class
