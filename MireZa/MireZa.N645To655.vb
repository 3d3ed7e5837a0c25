Partial Public Class MireZa
    ''' <summary>
    ''' Maps a longitude to a seismic region, geo area and sub-area for this method's band. When GLRegions
    ''' is False it returns the basic codes, and when GLRegions is True it returns the alternate codes.
    ''' Both branches use the same longitude cut points, so a boundary changed in one branch has to
    ''' be changed in the other, or the two code sets stop describing the same bands.
    ''' </summary>
    Private Function N645To650(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes
        ' SeismicRegion is the same in both branches for every band; only GeoAreaCode and
        ' SubAreaCode differ.
        If GLRegions = False Then
            Select Case Lon
                ' Each To range includes both ends, and each upper bound stops 0.00001 short of
                ' the next lower bound. A whole-degree boundary therefore belongs to the band that
                ' starts there: -171 gives 673, while -171.00001 gives 671. Decimal literals keep
                ' these comparisons exact, with no binary rounding.
                Case -180D To -171.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
                Case -171D To -167.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 673
                    result.SubAreaCode = 673
                Case -167D To -161.00001D                 'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 676
                    result.SubAreaCode = 676
                Case -161D To -141.00001D          'SETA - GL
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 1
                    result.SubAreaCode = 1
                Case -141D To -131.00001D          'ALLTA - GL
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 18
                    result.SubAreaCode = 18
                Case -131D To -79.00001D          'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 679
                    result.SubAreaCode = 679
                Case -79D To -64.00001D           'ALLTA - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 682
                    result.SubAreaCode = 682
                Case -64D To -53.00001D           'NORTH ATLANTIC IC - GL
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 444
                    result.SubAreaCode = 444
                Case -53D To -40.00001D           'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 680
                    result.SubAreaCode = 680
                Case -40D To -30.00001D               'IRISC IC - GL
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                ' Code 637 is used again for -14 to -10.00001, with 638 in between, so GeoAreaCode
                ' alone does not identify one longitude range.
                Case -30D To -23.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                Case -23D To -14.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 638
                    result.SubAreaCode = 638
                Case -14D To -10.00001D             'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                ' This band spans zero longitude, from -10 up to 9.99999.
                Case -10D To 9.99999D               'GSSIC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 642
                    result.SubAreaCode = 642
                Case 10D To 13.99999D         'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 646
                    result.SubAreaCode = 646
                Case 14D To 22.99999D        'NEIC IC - GL
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 536
                    result.SubAreaCode = 536
                Case 23D To 28.99999D           'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 721
                    result.SubAreaCode = 721
                Case 29D To 30.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 723
                    result.SubAreaCode = 723
                Case 31D To 54.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 724
                    result.SubAreaCode = 724
                Case 55D To 64.99999D         'SERVICE REGION 29 - LSC IC - GL
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 335
                    result.SubAreaCode = 335
                Case 65D To 84.99999D         'ALLTA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 725
                    result.SubAreaCode = 725
                Case 85D To 129.99999D          'SETA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 726
                    result.SubAreaCode = 726
                ' Everything from 130 upward, including values past 180, gets the same codes as
                ' the band starting at -180, so both ends of the longitude range share 671.
                Case Is >= 130D                  'West Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
            End Select
        Else
            ' Alternate codes follow from the basic ones. GeoAreaCode is the basic code times 10,
            ' and SubAreaCode is the basic code times 100 plus 1: 671 gives 6710 and 67101, and 1
            ' gives 10 and 101. Nothing here computes them, so a new band needs both forms entered
            ' by hand.
            Select Case Lon
                Case -180D To -171.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
                Case -171D To -167.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6730
                    result.SubAreaCode = 67301
                Case -167D To -161.00001D                 'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6760
                    result.SubAreaCode = 67601
                Case -161D To -141.00001D          'SETA - GL
                    result.SeismicRegion = 1
                    result.GeoAreaCode = 10
                    result.SubAreaCode = 101
                Case -141D To -131.00001D          'ALLTA - GL
                    result.SeismicRegion = 2
                    result.GeoAreaCode = 180
                    result.SubAreaCode = 1801
                Case -131D To -79.00001D          'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6790
                    result.SubAreaCode = 67901
                Case -79D To -64.00001D           'ALLTA - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6820
                    result.SubAreaCode = 68201
                Case -64D To -53.00001D           'NORTH ATLANTIC IC - GL
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4440
                    result.SubAreaCode = 44401
                Case -53D To -40.00001D           'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6800
                    result.SubAreaCode = 68001
                Case -40D To -30.00001D               'IRISC IC - GL
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -30D To -23.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                Case -23D To -14.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6380
                    result.SubAreaCode = 63801
                Case -14D To -10.00001D             'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                Case -10D To 9.99999D               'GSSIC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6420
                    result.SubAreaCode = 64201
                Case 10D To 13.99999D         'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6460
                    result.SubAreaCode = 64601
                Case 14D To 22.99999D        'NEIC IC - GL
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5360
                    result.SubAreaCode = 53601
                Case 23D To 28.99999D           'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7210
                    result.SubAreaCode = 72101
                Case 29D To 30.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7230
                    result.SubAreaCode = 72301
                Case 31D To 54.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7240
                    result.SubAreaCode = 72401
                Case 55D To 64.99999D         'SERVICE REGION 29 - LSC IC - GL
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3350
                    result.SubAreaCode = 33501
                Case 65D To 84.99999D         'ALLTA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7250
                    result.SubAreaCode = 72501
                Case 85D To 129.99999D          'SETA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7260
                    result.SubAreaCode = 72601
                Case Is >= 130D                  'West Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
            End Select
        End If
        ' A longitude below -180 matches no case in either branch, so result is returned as newly
        ' constructed, with no field set by this method.
        Return result
    End Function
    ''' <summary>
    ''' Same lookup as N645To650 with different cut points and codes. The first three bands end at
    ''' -169 and -168, and -141 to -132.00001 returns region 42 code 677. The alternate codes follow
    ''' the same times-10 and times-100-plus-1 rule, and the same rule about whole-degree boundaries
    ''' applies.
    ''' </summary>
    Private Function N650To655(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        Dim result As New RegionCodes
        If GLRegions = False Then
            Select Case Lon
                Case -180D To -169.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
                Case -169D To -168.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 673
                    result.SubAreaCode = 673
                Case -168D To -141.00001D                 'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 676
                    result.SubAreaCode = 676
                Case -141D To -132.00001D          'SETA - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 677
                    result.SubAreaCode = 677
                Case -132D To -79.00001D          'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 679
                    result.SubAreaCode = 679
                Case -79D To -62.00001D           'ALLTA - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 682
                    result.SubAreaCode = 682
                Case -62D To -54.00001D           'NORTH ATLANTIC IC - GL
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 444
                    result.SubAreaCode = 444
                Case -54D To -40.00001D           'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 680
                    result.SubAreaCode = 680
                ' The -40 to -30 range that is one band in N645To650 is split here at -35. The
                ' western part goes to region 40 code 636, and the eastern part keeps region 32
                ' code 402.
                Case -40D To -35.00001D               'IRISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 636
                    result.SubAreaCode = 636
                Case -35D To -30.00001D               'IRISC IC - GL
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 402
                    result.SubAreaCode = 402
                Case -30D To -23.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                Case -23D To -14.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 638
                    result.SubAreaCode = 638
                Case -14D To -10.00001D             'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 637
                    result.SubAreaCode = 637
                Case -10D To 9.99999D               'GSSIC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 642
                    result.SubAreaCode = 642
                Case 10D To 13.99999D         'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 646
                    result.SubAreaCode = 646
                ' This band runs to 23.99999, one degree further than in N645To650, so 23 returns
                ' 536 here but 721 there.
                Case 14D To 23.99999D        'NEIC IC - GL
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 536
                    result.SubAreaCode = 536
                Case 24D To 28.99999D           'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 721
                    result.SubAreaCode = 721
                Case 29D To 30.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 723
                    result.SubAreaCode = 723
                Case 31D To 54.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 724
                    result.SubAreaCode = 724
                ' This band reaches 67.99999, so 65 to 67.99999 returns region 29 code 335 here,
                ' while N645To650 returns region 49 code 725 for it.
                Case 55D To 67.99999D         'SERVICE REGION 29 - LSC IC - GL
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 335
                    result.SubAreaCode = 335
                Case 68D To 84.99999D         'ALLTA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 725
                    result.SubAreaCode = 725
                Case 85D To 129.99999D          'SETA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 726
                    result.SubAreaCode = 726
                Case Is >= 130D                  'West Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 671
                    result.SubAreaCode = 671
            End Select
        Else
            ' Alternate codes for the same cut points as the branch above: 636 becomes 6360 and
            ' 63601, and 677 becomes 6770 and 67701.
            Select Case Lon
                Case -180D To -169.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
                Case -169D To -168.00001D                  'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6730
                    result.SubAreaCode = 67301
                Case -168D To -141.00001D                 'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6760
                    result.SubAreaCode = 67601
                Case -141D To -132.00001D          'SETA - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6770
                    result.SubAreaCode = 67701
                Case -132D To -79.00001D          'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6790
                    result.SubAreaCode = 67901
                Case -79D To -62.00001D           'ALLTA - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6820
                    result.SubAreaCode = 68201
                Case -62D To -54.00001D           'NORTH ATLANTIC IC - GL
                    result.SeismicRegion = 34
                    result.GeoAreaCode = 4440
                    result.SubAreaCode = 44401
                Case -54D To -40.00001D           'East Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6800
                    result.SubAreaCode = 68001
                Case -40D To -35.00001D               'IRISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6360
                    result.SubAreaCode = 63601
                Case -35D To -30.00001D               'IRISC IC - GL
                    result.SeismicRegion = 32
                    result.GeoAreaCode = 4020
                    result.SubAreaCode = 40201
                Case -30D To -23.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                Case -23D To -14.00001D               'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6380
                    result.SubAreaCode = 63801
                Case -14D To -10.00001D             'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6370
                    result.SubAreaCode = 63701
                Case -10D To 9.99999D               'GSSIC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6420
                    result.SubAreaCode = 64201
                Case 10D To 13.99999D         'SWISC IC - GL
                    result.SeismicRegion = 40
                    result.GeoAreaCode = 6460
                    result.SubAreaCode = 64601
                Case 14D To 23.99999D        'NEIC IC - GL
                    result.SeismicRegion = 36
                    result.GeoAreaCode = 5360
                    result.SubAreaCode = 53601
                Case 24D To 28.99999D           'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7210
                    result.SubAreaCode = 72101
                Case 29D To 30.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7230
                    result.SubAreaCode = 72301
                Case 31D To 54.99999D         'NRISC IC - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7240
                    result.SubAreaCode = 72401
                Case 55D To 67.99999D         'SERVICE REGION 29 - LSC IC - GL
                    result.SeismicRegion = 29
                    result.GeoAreaCode = 3350
                    result.SubAreaCode = 33501
                Case 68D To 84.99999D         'ALLTA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7250
                    result.SubAreaCode = 72501
                Case 85D To 129.99999D          'SETA - GL
                    result.SeismicRegion = 49
                    result.GeoAreaCode = 7260
                    result.SubAreaCode = 72601
                Case Is >= 130D                  'West Wing - GL
                    result.SeismicRegion = 42
                    result.GeoAreaCode = 6710
                    result.SubAreaCode = 67101
            End Select
        End If
        Return result
    End Function

End Class
