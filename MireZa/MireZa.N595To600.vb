' Maps a longitude in degrees to region codes by walking a fixed list of longitude bands. Each
' band sets a SeismicRegion, a GeoAreaCode and a SubAreaCode on the returned RegionCodes. A
' Boolean picks one of two lists that share the same bands and SeismicRegion values and differ
' only in how the area codes are written. Only the longitude is read. The method keeps no state
' between calls and needs no call order, and each call builds its own result.
Partial Public Class MireZa
    ''' <summary>
    ''' Returns the seismic region and area codes for a longitude in degrees. When GLRegions is False,
    ''' both codes are the standard area code. When GLRegions is True, the finer codes are used. Both
    ''' branches use the same longitude breakpoints and the same SeismicRegion values, so a change
    ''' to a range or region must be made in both.
    ''' </summary>
    Private Function N595To600(Lon As [Decimal], GLRegions As Boolean) As RegionCodes

        ' A longitude that matches no case, such as one below -180, returns R with its fields as
        ' New RegionCodes leaves them.
        Dim R As New RegionCodes
        ' In this branch GeoAreaCode and SubAreaCode always get the same number, so a caller
        ' reading either field sees the same value.
        If Not GLRegions Then
            ' Select Case tests the cases from top to bottom and takes the first range that holds
            ' Lon. An "A To B" range includes both ends, so a value of exactly -168 falls into the
            ' next band (-168 To -152.00001) and not the one above it.
            Select Case Lon
                ' Each band ends 0.00001 below the next breakpoint: -168.00001 here, and X.99999
                ' on the positive side. A new band edge should follow the same pattern so that
                ' adjacent ranges do not overlap.
                Case -180D To -168.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 3
                    R.SubAreaCode = 3
                Case -168D To -152.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 2
                    R.SubAreaCode = 2
                Case -152D To -148.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 14
                    R.SubAreaCode = 14
                Case -148D To -142.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 15
                    R.SubAreaCode = 15
                Case -142D To -134.00001D
                    R.SeismicRegion = 2
                    R.GeoAreaCode = 19
                    R.SubAreaCode = 19
                Case -134D To -120.00001D
                    R.SeismicRegion = 2
                    R.GeoAreaCode = 23
                    R.SubAreaCode = 23
                Case -120D To -110.00001D
                    R.SeismicRegion = 2
                    R.GeoAreaCode = 24
                    R.SubAreaCode = 24
                Case -110D To -102.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 438
                    R.SubAreaCode = 438
                Case -102D To -94.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 439
                    R.SubAreaCode = 439
                Case -94D To -78.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 440
                    R.SubAreaCode = 440
                ' Code 443 is used for two bands, -78 to -69.00001 and -66 to -65.00001, with 442
                ' between them. An area code therefore need not map to one unbroken longitude
                ' range. The same happens for 402 around 738, and for 671 around 663 and 217.
                Case -78D To -69.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 443
                    R.SubAreaCode = 443
                Case -69D To -66.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 442
                    R.SubAreaCode = 442
                Case -66D To -65.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 443
                    R.SubAreaCode = 443
                Case -65D To -63.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 445
                    R.SubAreaCode = 445
                Case -63D To -52.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 446
                    R.SubAreaCode = 446
                ' Example: Lon -40 misses every earlier band and lands here, returning region 32
                ' with both codes 402. Lon -30 lands in the next band and gets 738, though the
                ' region stays 32.
                Case -52D To -33.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402
                Case -33D To -28.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 738
                    R.SubAreaCode = 738
                Case -28D To -4.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 402
                    R.SubAreaCode = 402
                Case -4D To -0.00001D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 533
                    R.SubAreaCode = 533
                ' Region 36 covers the bands from -4 to 20.99999, on both sides of zero, with a
                ' different area code for each band.
                Case 0D To 3.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 534
                    R.SubAreaCode = 534
                Case 4D To 11.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 535
                    R.SubAreaCode = 535
                Case 12D To 18.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 536
                    R.SubAreaCode = 536
                Case 19D To 20.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 537
                    R.SubAreaCode = 537
                ' Example: Lon 50 matches this band and returns region 49, with GeoAreaCode and
                ' SubAreaCode both 724.
                Case 21D To 54.99999D
                    R.SeismicRegion = 49
                    R.GeoAreaCode = 724
                    R.SubAreaCode = 724
                Case 55D To 62.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 335
                    R.SubAreaCode = 335
                Case 63D To 109.99999D
                    R.SeismicRegion = 28
                    R.GeoAreaCode = 326
                    R.SubAreaCode = 326
                Case 110D To 119.99999D
                    R.SeismicRegion = 28
                    R.GeoAreaCode = 328
                    R.SubAreaCode = 328
                Case 120D To 141.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 656
                    R.SubAreaCode = 656
                ' The regions change back and forth here. The bands starting at 120, 142, 156, 160
                ' and 165 give regions 41, 42, 41, 19 and 42, so a region number alone does not
                ' mark one span of longitude.
                Case 142D To 155.99999D
                    R.SeismicRegion = 42
                    R.GeoAreaCode = 671
                    R.SubAreaCode = 671
                Case 156D To 159.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 663
                    R.SubAreaCode = 663
                Case 160D To 164.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 217
                    R.SubAreaCode = 217
                Case 165D To 170.99999D
                    R.SeismicRegion = 42
                    R.GeoAreaCode = 671
                    R.SubAreaCode = 671
                ' This case has no upper limit, so any value of 171 or more matches it. It repeats
                ' the first band's codes (region 1, code 3), so Lon 175 and Lon -175 return the
                ' same result.
                Case Is >= 171D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 3
                    R.SubAreaCode = 3
            End Select
        Else
            ' Each code in this branch follows from the standard one: GeoAreaCode is the standard
            ' code times 10, and SubAreaCode is the standard code times 100 plus 1. For example, 3
            ' becomes 30 and 301. Keeping this pattern when a band is added keeps the two branches
            ' in step.
            Select Case Lon
                Case -180D To -168.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 30
                    R.SubAreaCode = 301
                Case -168D To -152.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 20
                    R.SubAreaCode = 201
                Case -152D To -148.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 140
                    R.SubAreaCode = 1401
                Case -148D To -142.00001D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 150
                    R.SubAreaCode = 1501
                Case -142D To -134.00001D
                    R.SeismicRegion = 2
                    R.GeoAreaCode = 190
                    R.SubAreaCode = 1901
                Case -134D To -120.00001D
                    R.SeismicRegion = 2
                    R.GeoAreaCode = 230
                    R.SubAreaCode = 2301
                Case -120D To -110.00001D
                    R.SeismicRegion = 2
                    R.GeoAreaCode = 240
                    R.SubAreaCode = 2401
                Case -110D To -102.00001D
                    R.SeismicRegion = 34
                    ' Example: Lon -105 matches this band. The standard branch gives 438 for both
                    ' codes, while here GeoAreaCode is 4380 and SubAreaCode is 43801; the region
                    ' is 34 in both.
                    R.GeoAreaCode = 4380
                    R.SubAreaCode = 43801
                Case -102D To -94.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4390
                    R.SubAreaCode = 43901
                Case -94D To -78.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4400
                    R.SubAreaCode = 44001
                Case -78D To -69.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4430
                    R.SubAreaCode = 44301
                Case -69D To -66.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4420
                    R.SubAreaCode = 44201
                Case -66D To -65.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4430
                    R.SubAreaCode = 44301
                Case -65D To -63.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4450
                    R.SubAreaCode = 44501
                Case -63D To -52.00001D
                    R.SeismicRegion = 34
                    R.GeoAreaCode = 4460
                    R.SubAreaCode = 44601
                Case -52D To -33.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201
                Case -33D To -28.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 7380
                    R.SubAreaCode = 73801
                Case -28D To -4.00001D
                    R.SeismicRegion = 32
                    R.GeoAreaCode = 4020
                    R.SubAreaCode = 40201
                Case -4D To -0.00001D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 5330
                    R.SubAreaCode = 53301
                Case 0D To 3.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 5340
                    R.SubAreaCode = 53401
                Case 4D To 11.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 5350
                    R.SubAreaCode = 53501
                Case 12D To 18.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 5360
                    R.SubAreaCode = 53601
                Case 19D To 20.99999D
                    R.SeismicRegion = 36
                    R.GeoAreaCode = 5370
                    R.SubAreaCode = 53701
                ' Example: Lon 50 returns region 49, GeoAreaCode 7240 and SubAreaCode 72401, which
                ' line up with 724 from the standard branch.
                Case 21D To 54.99999D
                    R.SeismicRegion = 49
                    R.GeoAreaCode = 7240
                    R.SubAreaCode = 72401
                Case 55D To 62.99999D
                    R.SeismicRegion = 29
                    R.GeoAreaCode = 3350
                    R.SubAreaCode = 33501
                Case 63D To 109.99999D
                    R.SeismicRegion = 28
                    R.GeoAreaCode = 3260
                    R.SubAreaCode = 32601
                Case 110D To 119.99999D
                    R.SeismicRegion = 28
                    R.GeoAreaCode = 3280
                    R.SubAreaCode = 32801
                Case 120D To 141.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 6560
                    R.SubAreaCode = 65601
                Case 142D To 155.99999D
                    R.SeismicRegion = 42
                    R.GeoAreaCode = 6710
                    R.SubAreaCode = 67101
                Case 156D To 159.99999D
                    R.SeismicRegion = 41
                    R.GeoAreaCode = 6630
                    R.SubAreaCode = 66301
                Case 160D To 164.99999D
                    R.SeismicRegion = 19
                    R.GeoAreaCode = 2170
                    R.SubAreaCode = 21701
                Case 165D To 170.99999D
                    R.SeismicRegion = 42
                    R.GeoAreaCode = 6710
                    R.SubAreaCode = 67101
                ' As in the standard branch, this open-ended case takes every value from 171 up
                ' and repeats the first band's codes, 30 and 301. Both ends of the longitude range
                ' therefore give region 1.
                Case Is >= 171D
                    R.SeismicRegion = 1
                    R.GeoAreaCode = 30
                    R.SubAreaCode = 301
            End Select
        End If
        ' Every case sets all three fields together. A caller therefore gets either a full set of
        ' codes from one band or the fields as New RegionCodes left them.
        Return R

    End Function
End Class
