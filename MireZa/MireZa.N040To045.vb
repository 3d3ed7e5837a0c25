Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude in this band to a seismic region, a geographic area code and a sub-area
    ''' code. GLRegions picks the code form: False gives the short codes and True gives the long codes.
    ''' Both forms use the same longitude bounds and the same seismic region for each range, so a
    ''' bound must be changed in both Select blocks or the two forms will disagree.
    ''' </summary>
    Private Function N040To045(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        'Determine the Seismic Region, Geographical Code and Sub-Area Codes
        Dim MyRSRV As New RegionCodes
        ' Round down to five decimal places so a value just below a whole degree lands in the case west of it.
        Lon = Math.Floor(Lon * 100000D) / 100000D
        If Not GLRegions Then
            ' Each case runs from a whole degree, inclusive, up to 0.00001 below the next case's
            ' start. A whole-degree boundary therefore belongs to the range east of it: -165 falls
            ' in the Gulf of Alaska case, not the one before. The D suffix makes the bounds
            ' Decimal, so 0.00001 steps compare exactly with no binary rounding.
            Select Case Lon
                ' No case accepts a value below -180, so such input leaves every field unset.
                Case -180D To -165.00001D                                               'Alaskan Peninsula
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 611
                    MyRSRV.SubAreaCode = 611
                ' Code 620 covers two separate ranges, -165 to -161 and -156 to -153, with 622
                ' between them. A code does not map back to a single longitude span.
                Case -165D To -161.00001D                                               'Gulf of Alaska
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 620
                    MyRSRV.SubAreaCode = 620
                ' In the short form, SubAreaCode always equals GeoAreaCode.
                Case -161D To -156.00001D                                               'N. Chain and Central Aleutian Islands
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 622
                    MyRSRV.SubAreaCode = 622
                Case -156D To -153.00001D                                               'Gulf of Alaska
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 620
                    MyRSRV.SubAreaCode = 620
                Case -153D To -120.00001D                                               'Alaskan Peninsula
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 611
                    MyRSRV.SubAreaCode = 611
                Case -120D To -106.00001D                                               'Easter Alaska
                    MyRSRV.SeismicRegion = 44
                    MyRSRV.GeoAreaCode = 693
                    MyRSRV.SubAreaCode = 693
                Case -106D To -100.00001D                                               'Northern Alaska
                    MyRSRV.SeismicRegion = 44
                    MyRSRV.GeoAreaCode = 757
                    MyRSRV.SubAreaCode = 757
                Case -100D To -89.00001D                                                'Eastern Alaska
                    MyRSRV.SeismicRegion = 44
                    MyRSRV.GeoAreaCode = 693
                    MyRSRV.SubAreaCode = 693
                ' Region 6 carries two-digit codes here (76, 83) rather than three. The long form
                ' still follows the same rule: 76 becomes 760 and 7601.
                Case -89D To -83.00001D                                                 'Northern Canada
                    MyRSRV.SeismicRegion = 6
                    MyRSRV.GeoAreaCode = 76
                    MyRSRV.SubAreaCode = 76
                Case -83D To -78.00001D                                                 'Hudson Strait
                    MyRSRV.SeismicRegion = 6
                    MyRSRV.GeoAreaCode = 83
                    MyRSRV.SubAreaCode = 83
                Case -78D To -77.00001D                                                 'Hudson Bay East of 85 W
                    MyRSRV.SeismicRegion = 8
                    MyRSRV.GeoAreaCode = 102
                    MyRSRV.SubAreaCode = 102
                Case -77D To -68.00001D                                                'Labrador Coast, Davis Strait
                    MyRSRV.SeismicRegion = 8
                    MyRSRV.GeoAreaCode = 103
                    MyRSRV.SubAreaCode = 103
                Case -68D To -61.00001D                                                'Greenland Nuuk (Godthab) to Nordre Stromfjord
                    MyRSRV.SeismicRegion = 7
                    MyRSRV.GeoAreaCode = 101
                    MyRSRV.SubAreaCode = 101
                Case -61D To -60.00001D                                                'Prince Christian Sund to Cape Farewell
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 528
                    MyRSRV.SubAreaCode = 528
                Case -60D To -58.00001D                                                'Denmark Strait,Denmark Strait to Blosseville Coast
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 529
                    MyRSRV.SubAreaCode = 529
                Case -58D To -54.00001D                                                'Defkianitsoq to Kap Morris Jesup
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 530
                    MyRSRV.SubAreaCode = 530
                Case -54D To -50.00001D                                                'Kap Morris Jesup to Kap Bismark
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 531
                    MyRSRV.SubAreaCode = 531
                Case -50D To -36.00001D                                                'Greenland west coast South of 72N Latitude
                    MyRSRV.SeismicRegion = 32
                    MyRSRV.GeoAreaCode = 402
                    MyRSRV.SubAreaCode = 402
                Case -36D To -28.00001D                                                'Northern Iceland and the Molor Minhav ward Sea
                    MyRSRV.SeismicRegion = 32
                    MyRSRV.GeoAreaCode = 406
                    MyRSRV.SubAreaCode = 406
                Case -28D To -18.00001D                                                'Eastern Iceland to Shetland Islands West of -10 degrees longitude
                    MyRSRV.SeismicRegion = 32
                    MyRSRV.GeoAreaCode = 402
                    MyRSRV.SubAreaCode = 402
                Case -18D To -13.00001D                                                'Shetland Islands, West Coast of Scotland, Wales, Ireland incl Bristol Channel
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 561
                    MyRSRV.SubAreaCode = 561
                Case -13D To -7.00001D                                                 'English Channel, North Sea and Barents Sea West of 45 East
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 749
                    MyRSRV.SubAreaCode = 749
                Case -7D To -3.00001D                                                  'Strat of Gilbraltar, West Mediteranean Sea
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 750
                    MyRSRV.SubAreaCode = 750
                ' This range crosses zero, so Lon = 0 and small negative values down to -3 all get
                ' code 752.
                Case -3D To 0.99999D                                                   'N Spain, S France  Monaco, Italiy to 47.5N
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 752
                    MyRSRV.SubAreaCode = 752
                Case 1D To 2.99999D                                                    'Tyrrhenia, Sicily, Southern Sardinia
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 753
                    MyRSRV.SubAreaCode = 753
                Case 3D To 9.99999D                                                    'Azzare, Algeria and Tunision Coast to 10.5E
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 755
                    MyRSRV.SubAreaCode = 755
                Case 10D To 14.99999D                                                  'Coast of Norway to 65N
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 562
                    MyRSRV.SubAreaCode = 562
                ' Codes 564 and 567 alternate across 15 to 28 East, with single-degree and short
                ' ranges in between. Adjacent ranges can share a region but not a code.
                Case 15D To 18.99999D                                                  'Coast of Norway to 65N , Kattegatt and Baltic Proper
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 564
                    MyRSRV.SubAreaCode = 564
                Case 19D To 19.99999D                                                  'North and East Iceland, North to Fridjof and Heley Hansen Fjord on Spitzbergen
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 567
                    MyRSRV.SubAreaCode = 567
                Case 20D To 22.99999D                                                  'Coast of Norway to 65N , Skagerrak and Kattegat
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 564
                    MyRSRV.SubAreaCode = 564
                Case 23D To 27.99999D                                                  'North and East Iceland, North West and West Coast of Spitzbergen
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 567
                    MyRSRV.SubAreaCode = 567
                Case 28D To 34.99999D                                                  'North West and West Coast of Spitzbergen, Greenland to Mys Flinders, Franz Josef Land, Victoria and Northbrooke Islands
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 557
                    MyRSRV.SubAreaCode = 557
                ' Single-degree ranges like this one hold exactly the values from 35 through
                ' 35.99999.
                Case 35D To 35.99999D                                                  'Novaja Zemlja to 82.5N
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 570
                    MyRSRV.SubAreaCode = 570
                Case 36D To 42.99999D                                                  'Spitzbergan, Hopen, Bear Island
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 558
                    MyRSRV.SubAreaCode = 558
                Case 43D To 46.99999D                                                  'Southern Barents Sea
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 571
                    MyRSRV.SubAreaCode = 571
                Case 47D To 48.99999D                                                  'Western Caucasus near Batumi
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 419
                    MyRSRV.SubAreaCode = 419
                ' Code 420 appears for three separate ranges: 49 to 58, 68 to 70 and 80 to 90
                ' East.
                Case 49D To 57.99999D                                                  's Iran iraq Kazvin Sanandaj Tadmor Meditaranean Sea to the North and East
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 420
                    MyRSRV.SubAreaCode = 420
                Case 58D To 67.99999D                                                  'Bander Pahleavi Jask Sea of Hormuz Quatar Straight of Hormuz Jiddat Alhawuz Masirah Kuhan Gafat Shabwa Wadi Hadhramawt
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 421
                    MyRSRV.SubAreaCode = 421
                Case 68D To 69.99999D                                                  'Musandan Quatar West to Kuwait Aden Gulf to 12.5N 45E
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 420
                    MyRSRV.SubAreaCode = 420
                Case 70D To 74.99999D                                                  'Ash Tan, Iranian Highlands, Northern Arabian Sea, Central India
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 422
                    MyRSRV.SubAreaCode = 422
                Case 75D To 79.99999D                                                  'Northern Pakistan, Himalayas of Nepal, Northernmost India and Ttibet to 31N Latitude
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 423
                    MyRSRV.SubAreaCode = 423
                Case 80D To 89.99999D                                                  'Arkaa, Western and Northern Bay of Bengal
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 420
                    MyRSRV.SubAreaCode = 420
                Case 90D To 94.99999D                                                  'Western and Central lower Burma to 25N
                    MyRSRV.SeismicRegion = 46
                    MyRSRV.GeoAreaCode = 705
                    MyRSRV.SubAreaCode = 705
                Case 95D To 99.99999D                                                  'Upper Burma and Yunnan
                    MyRSRV.SeismicRegion = 46
                    MyRSRV.GeoAreaCode = 706
                    MyRSRV.SubAreaCode = 706
                Case 100D To 103.99999D                                                'S Tibet, Yunnan, Kwangsi
                    MyRSRV.SeismicRegion = 46
                    MyRSRV.GeoAreaCode = 707
                    MyRSRV.SubAreaCode = 707
                Case 104D To 113.99999D                                                'Central Ryukyu Islands
                    MyRSRV.SeismicRegion = 25
                    MyRSRV.GeoAreaCode = 301
                    MyRSRV.SubAreaCode = 301
                Case 114D To 118.99999D                                                'Taiwan to 20N Latitude
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 261
                    MyRSRV.SubAreaCode = 261
                ' Region 22 sits only between 119 and 121 East, splitting region 23 into two
                ' pieces on either side.
                Case 119D To 120.99999D                                                'Taiwan to 24N Latitude
                    MyRSRV.SeismicRegion = 22
                    MyRSRV.GeoAreaCode = 258
                    MyRSRV.SubAreaCode = 258
                Case 121D To 124.99999D                                                'Taiwan North to 26N latitude
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 262
                    MyRSRV.SubAreaCode = 262
                Case 125D To 127.99999D                                                'Around South Korea to 33N and 126 E
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 263
                    MyRSRV.SubAreaCode = 263
                Case 128D To 130.99999D                                                'Around South Korea and Takeshima to 130 E
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 264
                    MyRSRV.SubAreaCode = 264
                Case 131D To 141.99999D                                                'Honshu to 144 E
                    MyRSRV.SeismicRegion = 17
                    MyRSRV.GeoAreaCode = 209
                    MyRSRV.SubAreaCode = 209
                ' Region 39 appears at both ends of the axis: from -180 to -120 and again from 142
                ' East onward. A region number does not mark one contiguous strip.
                Case 142D To 164.99999D                                                'Kanchatka Pennis Aleutians to 172.5 W
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 614
                    MyRSRV.SubAreaCode = 614
                Case 165D To 170.99999D                                                'Aleutians to 180.0 W and 27.5 N
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 615
                    MyRSRV.SubAreaCode = 615
                ' This case has no upper bound. Every Lon from 171 up, including values above 180,
                ' gets code 618.
                Case Is >= 171D                                                        'Aleutians to 180 E and 27.5 N
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 618
                    MyRSRV.SubAreaCode = 618
            End Select
        Else
            ' Long form. GeoAreaCode is the short code times 10, and SubAreaCode is that value
            ' times 10 plus 1. Example: short 611 gives 6110 and 61101.
            Select Case Lon
                Case -180D To -165.00001D                                               'Alaskan Peninsula
                    MyRSRV.SeismicRegion = 39
                    ' 611 × 10 = 6110; 6110 × 10 + 1 = 61101.
                    MyRSRV.GeoAreaCode = 6110
                    MyRSRV.SubAreaCode = 61101
                Case -165D To -161.00001D                                               'Gulf of Alaska
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6200
                    MyRSRV.SubAreaCode = 62001
                Case -161D To -156.00001D                                               'N. Chain and Central Aleutian Islands
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6220
                    MyRSRV.SubAreaCode = 62201
                Case -156D To -153.00001D                                               'Gulf of Alaska
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6200
                    MyRSRV.SubAreaCode = 62001
                Case -153D To -120.00001D                                               'Alaskan Peninsula
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6110
                    MyRSRV.SubAreaCode = 61101
                Case -120D To -106.00001D                                               'Easter Alaska
                    MyRSRV.SeismicRegion = 44
                    MyRSRV.GeoAreaCode = 6930
                    MyRSRV.SubAreaCode = 69301
                Case -106D To -100.00001D                                               'Northern Alaska
                    MyRSRV.SeismicRegion = 44
                    MyRSRV.GeoAreaCode = 7570
                    MyRSRV.SubAreaCode = 75701
                Case -100D To -89.00001D                                                'Eastern Alaska
                    MyRSRV.SeismicRegion = 44
                    MyRSRV.GeoAreaCode = 6930
                    MyRSRV.SubAreaCode = 69301
                Case -89D To -83.00001D                                                 'Northern Canada
                    MyRSRV.SeismicRegion = 6
                    ' Here the rule starts from the two-digit short code: 76 × 10 = 760, and 760 ×
                    ' 10 + 1 = 7601, four digits rather than five.
                    MyRSRV.GeoAreaCode = 760
                    MyRSRV.SubAreaCode = 7601
                Case -83D To -78.00001D                                                 'Hudson Strait
                    MyRSRV.SeismicRegion = 6
                    MyRSRV.GeoAreaCode = 830
                    MyRSRV.SubAreaCode = 8301
                Case -78D To -77.00001D                                                 'Hudson Bay East of 85 W
                    MyRSRV.SeismicRegion = 8
                    ' 102 × 10 = 1020; 1020 × 10 + 1 = 10201.
                    MyRSRV.GeoAreaCode = 1020
                    MyRSRV.SubAreaCode = 10201
                Case -77D To -68.00001D                                                 'Labrador Coast, Davis Strait
                    MyRSRV.SeismicRegion = 8
                    MyRSRV.GeoAreaCode = 1030
                    MyRSRV.SubAreaCode = 10301
                Case -68D To -61.00001D                                                 'Greenland Nuuk (Godthab) to Nordre Stromfjord
                    MyRSRV.SeismicRegion = 7
                    MyRSRV.GeoAreaCode = 1010
                    MyRSRV.SubAreaCode = 10101
                Case -61D To -60.00001D                                                'Prince Christian Sund to Cape Farewell
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 5280
                    MyRSRV.SubAreaCode = 52801
                Case -60D To -58.00001D                                                'Denmark Strait,Denmark Strait to Blosseville Coast
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 5290
                    MyRSRV.SubAreaCode = 52901
                Case -58D To -54.00001D                                                'Defkianitsoq to Kap Morris Jesup
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 5300
                    MyRSRV.SubAreaCode = 53001
                Case -54D To -50.00001D                                                'Kap Morris Jesup to Kap Bismark
                    MyRSRV.SeismicRegion = 35
                    MyRSRV.GeoAreaCode = 5310
                    MyRSRV.SubAreaCode = 53101
                Case -50D To -36.00001D                                                'Greenland west coast South of 72N Latitude
                    MyRSRV.SeismicRegion = 32
                    MyRSRV.GeoAreaCode = 4020
                    MyRSRV.SubAreaCode = 40201
                Case -36D To -28.00001D                                                'Northern Iceland and the Molor Minhav ward Sea
                    MyRSRV.SeismicRegion = 32
                    MyRSRV.GeoAreaCode = 4060
                    MyRSRV.SubAreaCode = 40601
                Case -28D To -18.00001D                                                'Eastern Iceland to Shetland Islands West of -10 degrees longitude
                    MyRSRV.SeismicRegion = 32
                    MyRSRV.GeoAreaCode = 4020
                    MyRSRV.SubAreaCode = 40201
                Case -18D To -13.00001D                                                'Shetland Islands, West Coast of Scotland, Wales, Ireland incl Bristol Channel
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5610
                    MyRSRV.SubAreaCode = 56101
                Case -13D To -7.00001D                                                 'English Channel, North Sea and Barents Sea West of 45 East
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 7490
                    MyRSRV.SubAreaCode = 74901
                Case -7D To -3.00001D                                                  'Strat of Gilbraltar, West Mediteranean Sea
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 7500
                    MyRSRV.SubAreaCode = 75001
                ' As in the short form, this range spans zero, so 0 itself maps to 7520 and 75201.
                Case -3D To 0.99999D                                                   'N Spain, S France  Monaco, Italiy to 47.5N
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 7520
                    MyRSRV.SubAreaCode = 75201
                Case 1D To 2.99999D                                                    'Tyrrhenia, Sicily, Southern Sardinia
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 7530
                    MyRSRV.SubAreaCode = 75301
                Case 3D To 9.99999D                                                    'Azzare, Algeria and Tunision Coast to 10.5E
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 7550
                    MyRSRV.SubAreaCode = 75501
                Case 10D To 14.99999D                                                  'Coast of Norway to 65N
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5620
                    MyRSRV.SubAreaCode = 56201
                Case 15D To 18.99999D                                                  'Coast of Norway to 65N , Kattegatt and Baltic Proper
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5640
                    MyRSRV.SubAreaCode = 56401
                Case 19D To 19.99999D                                                  'North and East Iceland, North to Fridjof and Heley Hansen Fjord on Spitzbergen
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5670
                    MyRSRV.SubAreaCode = 56701
                Case 20D To 22.99999D                                                  'Coast of Norway to 65N , Skagerrak and Kattegat
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5640
                    MyRSRV.SubAreaCode = 56401
                Case 23D To 27.99999D                                                  'North and East Iceland, North West and West Coast of Spitzbergen
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5670
                    MyRSRV.SubAreaCode = 56701
                Case 28D To 34.99999D                                                  'North West and West Coast of Spitzbergen, Greenland to Mys Flinders, Franz Josef Land, Victoria and Northbrooke Islands
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5570
                    MyRSRV.SubAreaCode = 55701
                Case 35D To 35.99999D                                                  'Novaja Zemlja to 82.5N
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5700
                    MyRSRV.SubAreaCode = 57001
                Case 36D To 42.99999D                                                  'Spitzbergan, Hopen, Bear Island
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5580
                    MyRSRV.SubAreaCode = 55801
                Case 43D To 46.99999D                                                  'Southern Barents Sea
                    MyRSRV.SeismicRegion = 37
                    MyRSRV.GeoAreaCode = 5710
                    MyRSRV.SubAreaCode = 57101
                Case 47D To 48.99999D                                                  'Western Caucasus near Batumi
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4190
                    MyRSRV.SubAreaCode = 41901
                Case 49D To 57.99999D                                                  's Iran iraq Kazvin Sanandaj Tadmor Meditaranean Sea to the North and East
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4200
                    MyRSRV.SubAreaCode = 42001
                Case 58D To 67.99999D                                                  'Bander Pahleavi Jask Sea of Hormuz Quatar Straight of Hormuz Jiddat Alhawuz Masirah Kuhan Gafat Shabwa Wadi Hadhramawt
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4210
                    MyRSRV.SubAreaCode = 42101
                Case 68D To 69.99999D                                                  'Musandan Quatar West to Kuwait Aden Gulf to 12.5N 45E
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4200
                    MyRSRV.SubAreaCode = 42001
                Case 70D To 74.99999D                                                  'Ash Tan, Iranian Highlands, Northern Arabian Sea, Central India
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4220
                    MyRSRV.SubAreaCode = 42201
                Case 75D To 79.99999D                                                  'Northern Pakistan, Himalayas of Nepal, Northernmost India and Ttibet to 31N Latitude
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4230
                    MyRSRV.SubAreaCode = 42301
                Case 80D To 89.99999D                                                  'Arkaa, Western and Northern Bay of Bengal
                    MyRSRV.SeismicRegion = 33
                    MyRSRV.GeoAreaCode = 4200
                    MyRSRV.SubAreaCode = 42001
                Case 90D To 94.99999D                                                  'Western and Central lower Burma to 25N
                    MyRSRV.SeismicRegion = 46
                    MyRSRV.GeoAreaCode = 7050
                    MyRSRV.SubAreaCode = 70501
                Case 95D To 99.99999D                                                  'Upper Burma and Yunnan
                    MyRSRV.SeismicRegion = 46
                    MyRSRV.GeoAreaCode = 7060
                    MyRSRV.SubAreaCode = 70601
                Case 100D To 103.99999D                                                'S Tibet, Yunnan, Kwangsi
                    MyRSRV.SeismicRegion = 46
                    MyRSRV.GeoAreaCode = 7070
                    MyRSRV.SubAreaCode = 70701
                Case 104D To 113.99999D                                                'Central Ryukyu Islands
                    MyRSRV.SeismicRegion = 25
                    MyRSRV.GeoAreaCode = 3010
                    MyRSRV.SubAreaCode = 30101
                Case 114D To 118.99999D                                                'Taiwan to 20N Latitude
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 2610
                    MyRSRV.SubAreaCode = 26101
                Case 119D To 120.99999D                                                'Taiwan to 24N Latitude
                    MyRSRV.SeismicRegion = 22
                    MyRSRV.GeoAreaCode = 2580
                    MyRSRV.SubAreaCode = 25801
                Case 121D To 124.99999D                                                'Taiwan North to 26N latitude
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 2620
                    MyRSRV.SubAreaCode = 26201
                Case 125D To 127.99999D                                                'Around South Korea to 33N and 126 E
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 2630
                    MyRSRV.SubAreaCode = 26301
                Case 128D To 130.99999D                                                'Around South Korea and Takeshima to 130 E
                    MyRSRV.SeismicRegion = 23
                    MyRSRV.GeoAreaCode = 2640
                    MyRSRV.SubAreaCode = 26401
                Case 131D To 141.99999D                                                'Honshu to 144 E
                    MyRSRV.SeismicRegion = 17
                    MyRSRV.GeoAreaCode = 2090
                    MyRSRV.SubAreaCode = 20901
                Case 142D To 164.99999D                                                'Kanchatka Pennis Aleutians to 172.5 W
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6140
                    MyRSRV.SubAreaCode = 61401
                Case 165D To 170.99999D                                                'Aleutians to 180.0 W and 27.5 N
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6150
                    MyRSRV.SubAreaCode = 61501
                ' As in the short form, there is no upper bound. Lon above 180 still gets 6180 and
                ' 61801, and Lon below -180 matches nothing in this block either.
                Case Is >= 171D                                                        'Aleutians to 180 E and 27.5 N
                    MyRSRV.SeismicRegion = 39
                    MyRSRV.GeoAreaCode = 6180
                    MyRSRV.SubAreaCode = 61801
            End Select
        End If
        ' The caller gets the same object whichever branch ran. Only the field values tell the
        ' code forms apart.
        Return MyRSRV
    End Function
End Class
