' Converts a latitude and longitude pair into a RegionCodes value by choosing one latitude band
' method and handing the longitude to it. Control runs one way. The caller's longitude is floored
' to five decimals, then one If/ElseIf chain tests the latitude from the far south to the far
' north. The first branch that matches calls its band method with the floored longitude and the
' unchanged GLRegions flag, and that method's result is returned. No fields are read or written
' here, so the only state is the local RSR and callers need no particular call order.
Option Explicit On
Partial Public Class MireZa
    ''' <summary>
    ''' Picks one latitude band table and returns whatever that table gives for Longitude. Longitude
    ''' is first floored to five decimals, so a value in a band method's 0.00001 gap falls in the
    ''' band below. GLRegions is passed on unchanged and never read here, so any other longitude rule,
    ''' and whatever GLRegions changes, lives in the band methods. Latitude is in degrees with south
    ''' negative. From -79 up to 88 the bands are half a degree wide, which makes 334 of them. One
    ''' wide table covers everything south of -79 and another covers everything from 88 north, so
    ''' 336 distinct tables are reachable. Every band includes its lower edge and excludes its upper
    ''' one, so a latitude exactly on an edge always goes to the band on its north side. For -79
    ''' &lt;= Latitude &lt; 88 the chosen band's lower edge equals Floor(Latitude * 2) / 2. For
    ''' example, -12.3 * 2 = -24.6, which floors to -25, and -25 / 2 = -12.5, so -12.3 lands in
    ''' -12.5 up to -12 and S125to120 is called. Likewise 37.25 * 2 = 74.5, which floors to 74, so
    ''' 37.25 lands in 37.0 up to 37.5 and N370To375 is called.
    ''' </summary>
    Private Function Lookup(ByVal Latitude As Decimal, ByVal Longitude As Decimal, ByVal GLRegions As Boolean) As RegionCodes
        ' This value is returned only when no branch below matches. As long as every band's upper
        ' edge is the next band's lower edge, no Decimal latitude falls through. If bands are
        ' edited and a hole opens between two edges, a latitude in that hole quietly comes back as
        ' this newly created RegionCodes and raises no error.
        Dim RSR As New RegionCodes
        ' Floor rounds toward negative infinity, not toward zero. 12.345678 becomes 1234567.8,
        ' floors to 1234567 and gives 12.34567. -12.345678 becomes -1234567.8, floors to -1234568
        ' and gives -12.34568, so a negative longitude moves down by up to 0.00001. Values with
        ' five or fewer decimals pass through unchanged. The multiply throws OverflowException
        ' once the absolute longitude passes about 7.9E23, because the product leaves Decimal's
        ' range. Nothing here limits longitude to -180 through 180.
        Longitude = Decimal.Floor(Longitude * 100000D) / 100000D

        ' Latitudes past the south pole are not rejected. A value such as -95 lands here and gets
        ' the same southern table as -85, so out-of-range input produces an answer rather than an
        ' error.
        If Latitude < -90 Then

            ' This branch and the next call the same method, so together they act as the single
            ' test Latitude < -79. Removing the split at -90 would change no result.
            RSR = S900to790(Longitude, GLRegions)

        ElseIf Latitude >= -90 And Latitude < -79 Then

            ' This one table spans from -90 up to but not including -79, which is 11 degrees, or
            ' 22 times the width of each band that follows. -79 itself fails Latitude < -79 and
            ' moves on to the next branch.
            RSR = S900to790(Longitude, GLRegions)

        ElseIf Latitude >= -79 And Latitude < -78.5D Then
            ' The D suffix makes these literals Decimal, and the Integer -79 widens to Decimal, so
            ' this test is exact Decimal arithmetic. For example, -78.6 satisfies -79 <= -78.6 <
            ' -78.5 and reads S790to785.
            RSR = S790to785(Longitude, GLRegions)

        ElseIf Latitude >= -78.5D And Latitude < -78 Then
            ' At the edge, exactly -78.5 fails the previous Latitude < -78.5D and is taken here.
            ' -78.50001 stays one band to the south.
            RSR = S785to780(Longitude, GLRegions)

        ElseIf Latitude >= -78 And Latitude < -77.5D Then
            ' When this test runs, every earlier test has already failed, so Latitude is known to
            ' be at least -78 here. The repeated lower bound only changes the outcome if branches
            ' are reordered.
            RSR = S780to775(Longitude, GLRegions)

        ElseIf Latitude >= -77.5D And Latitude < -77 Then
            ' Worked case: -77.25 * 2 = -154.5, which floors to -155, and -155 / 2 = -77.5. So
            ' -77.25 falls in -77.5 up to -77 and reads S775to770.
            RSR = S775to770(Longitude, GLRegions)

        ElseIf Latitude >= -77 And Latitude < -76.5D Then
            ' Worked case: -76.9 * 2 = -153.8, which floors to -154, and -154 / 2 = -77. So -76.9
            ' falls in -77 up to -76.5 and reads S770to765.
            RSR = S770to765(Longitude, GLRegions)

        ElseIf Latitude >= -76.5D And Latitude < -76 Then
            RSR = S765to760(Longitude, GLRegions)

        ElseIf Latitude >= -76 And Latitude < -75.5D Then
            ' The digits in each called name match the band edges in tenths of a degree, 760 and
            ' 755 here for -76.0 and -75.5. That match is the thing to check when adding or moving
            ' a band.
            RSR = S760to755(Longitude, GLRegions)

        ElseIf Latitude >= -75.5D And Latitude < -75 Then
            RSR = S755to750(Longitude, GLRegions)

        ElseIf Latitude >= -75 And Latitude < -74.5D Then
            ' A whole-degree latitude such as -75 fails the previous Latitude < -75 and is taken
            ' here, so -75 reads S750to745, not S755to750.
            RSR = S750to745(Longitude, GLRegions)

        ElseIf Latitude >= -74.5D And Latitude < -74 Then
            RSR = S745to740(Longitude, GLRegions)

        ElseIf Latitude >= -74 And Latitude < -73.5D Then
            RSR = S740to735(Longitude, GLRegions)

        ElseIf Latitude >= -73.5D And Latitude < -73 Then
            RSR = S735to730(Longitude, GLRegions)

        ElseIf Latitude >= -73 And Latitude < -72.5D Then
            ' Worked case: -72.75 * 2 = -145.5, which floors to -146, and -146 / 2 = -73. So
            ' -72.75 falls in -73 up to -72.5 and reads S730to725.
            RSR = S730to725(Longitude, GLRegions)

        ElseIf Latitude >= -72.5D And Latitude < -72 Then
            RSR = S725to720(Longitude, GLRegions)

        ElseIf Latitude >= -72 And Latitude < -71.5D Then
            RSR = S720to715(Longitude, GLRegions)

        ElseIf Latitude >= -71.5D And Latitude < -71 Then
            RSR = S715to710(Longitude, GLRegions)

        ElseIf Latitude >= -71 And Latitude < -70.5D Then
            RSR = S710to705(Longitude, GLRegions)

        ElseIf Latitude >= -70.5D And Latitude < -70 Then
            RSR = S705to700(Longitude, GLRegions)

        ElseIf Latitude >= -70 And Latitude < -69.5D Then
            ' Exactly -70 belongs to this band, because the band ending at -70 excludes it.
            ' -70.00001 still reads S705to700.
            RSR = S700to695(Longitude, GLRegions)

        ElseIf Latitude >= -69.5D And Latitude < -69 Then
            RSR = S695to690(Longitude, GLRegions)

        ElseIf Latitude >= -69 And Latitude < -68.5D Then
            RSR = S690to685(Longitude, GLRegions)

        ElseIf Latitude >= -68.5D And Latitude < -68 Then
            RSR = S685to680(Longitude, GLRegions)

        ElseIf Latitude >= -68 And Latitude < -67.5D Then
            RSR = S680to675(Longitude, GLRegions)

        ElseIf Latitude >= -67.5D And Latitude < -67 Then
            RSR = S675to670(Longitude, GLRegions)

        ElseIf Latitude >= -67 And Latitude < -66.5D Then
            ' Worked case: -66.8 * 2 = -133.6, which floors to -134, and -134 / 2 = -67. So -66.8
            ' reads S670to665, while -66.5 itself moves on to S665to660.
            RSR = S670to665(Longitude, GLRegions)

        ElseIf Latitude >= -66.5D And Latitude < -66 Then
            RSR = S665to660(Longitude, GLRegions)

        ElseIf Latitude >= -66 And Latitude < -65.5D Then
            RSR = S660to655(Longitude, GLRegions)

        ElseIf Latitude >= -65.5D And Latitude < -65 Then
            RSR = S655to650(Longitude, GLRegions)

        ElseIf Latitude >= -65 And Latitude < -64.5D Then
            RSR = S650to645(Longitude, GLRegions)

        ElseIf Latitude >= -64.5D And Latitude < -64 Then
            RSR = S645to640(Longitude, GLRegions)

        ElseIf Latitude >= -64 And Latitude < -63.5D Then
            RSR = S640to635(Longitude, GLRegions)

        ElseIf Latitude >= -63.5D And Latitude < -63 Then
            RSR = S635to630(Longitude, GLRegions)

        ElseIf Latitude >= -63 And Latitude < -62.5D Then
            RSR = S630to625(Longitude, GLRegions)

        ElseIf Latitude >= -62.5D And Latitude < -62 Then
            RSR = S625to620(Longitude, GLRegions)

        ElseIf Latitude >= -62 And Latitude < -61.5D Then
            RSR = S620to615(Longitude, GLRegions)

        ElseIf Latitude >= -61.5D And Latitude < -61 Then
            RSR = S615to610(Longitude, GLRegions)

        ElseIf Latitude >= -61 And Latitude < -60.5D Then
            RSR = S610to605(Longitude, GLRegions)

        ElseIf Latitude >= -60.5D And Latitude < -60 Then
            RSR = S605to600(Longitude, GLRegions)

        ElseIf Latitude >= -60 And Latitude < -59.5D Then
            ' -60 exactly lands here and reads S600to595. Any value from -60.5 up to -60.00001
            ' stays in the previous band.
            RSR = S600to595(Longitude, GLRegions)

        ElseIf Latitude >= -59.5D And Latitude < -59 Then
            RSR = S595to590(Longitude, GLRegions)

        ElseIf Latitude >= -59 And Latitude < -58.5D Then
            RSR = S590to585(Longitude, GLRegions)

        ElseIf Latitude >= -58.5D And Latitude < -58 Then
            RSR = S585to580(Longitude, GLRegions)

        ElseIf Latitude >= -58 And Latitude < -57.5D Then
            RSR = S580to575(Longitude, GLRegions)

        ElseIf Latitude >= -57.5D And Latitude < -57 Then
            RSR = S575to570(Longitude, GLRegions)

        ElseIf Latitude >= -57 And Latitude < -56.5D Then
            RSR = S570to565(Longitude, GLRegions)

        ElseIf Latitude >= -56.5D And Latitude < -56 Then
            RSR = S565to560(Longitude, GLRegions)

        ElseIf Latitude >= -56 And Latitude < -55.5D Then
            RSR = S560to555(Longitude, GLRegions)

        ElseIf Latitude >= -55.5D And Latitude < -55 Then
            RSR = S555to550(Longitude, GLRegions)

        ElseIf Latitude >= -55 And Latitude < -54.5D Then
            RSR = S550to545(Longitude, GLRegions)

        ElseIf Latitude >= -54.5D And Latitude < -54 Then
            RSR = S545to540(Longitude, GLRegions)

        ElseIf Latitude >= -54 And Latitude < -53.5D Then
            ' Worked case: -53.9 * 2 = -107.8, which floors to -108, and -108 / 2 = -54. So -53.9
            ' falls in -54 up to -53.5 and reads S540to535.
            RSR = S540to535(Longitude, GLRegions)

        ElseIf Latitude >= -53.5D And Latitude < -53 Then
            RSR = S535to530(Longitude, GLRegions)

        ElseIf Latitude >= -53 And Latitude < -52.5D Then
            RSR = S530to525(Longitude, GLRegions)

        ElseIf Latitude >= -52.5D And Latitude < -52 Then
            RSR = S525to520(Longitude, GLRegions)

        ElseIf Latitude >= -52 And Latitude < -51.5D Then
            RSR = S520to515(Longitude, GLRegions)

        ElseIf Latitude >= -51.5D And Latitude < -51 Then
            RSR = S515to510(Longitude, GLRegions)

        ElseIf Latitude >= -51 And Latitude < -50.5D Then
            ' Both half-degree bands of a whole-degree cell hold the same table (as S500To495 and
            ' S495To490 do), so this band reads its other half.
            RSR = S505To500(Longitude, GLRegions)

        ElseIf Latitude >= -50.5D And Latitude < -50 Then
            ' Exactly -50.5 fails the previous Latitude < -50.5D and is sent here, as is every
            ' value up to -50.00001. -50 itself goes on to S500to495.
            RSR = S505to500(Longitude, GLRegions)

        ElseIf Latitude >= -50 And Latitude < -49.5 Then
            ' From here to the equator, the half-degree bounds are written without the D suffix.
            ' That makes -49.5 a Double literal, and Latitude is converted to Double for that
            ' comparison. Half-degree edges are exact in Double, but a Decimal with more digits
            ' than Double holds, such as -49.50000000000000000001, converts to -49.5. It then
            ' fails this test and is sorted as if it sat on that edge.
            RSR = S500to495(Longitude, GLRegions)

        ElseIf Latitude >= -49.5 And Latitude < -49 Then
            ' Exactly -49.5 is taken here, in the band up to but not including -49. -49 itself, an
            ' Integer bound compared as Decimal, moves on to S490to485.
            RSR = S495to490(Longitude, GLRegions)

        ElseIf Latitude >= -49 And Latitude < -48.5 Then
            RSR = S490to485(Longitude, GLRegions)

        ElseIf Latitude >= -48.5 And Latitude < -48 Then
            RSR = S485to480(Longitude, GLRegions)

        ElseIf Latitude >= -48 And Latitude < -47.5 Then
            RSR = S480to475(Longitude, GLRegions)

        ElseIf Latitude >= -47.5 And Latitude < -47 Then
            RSR = S475to470(Longitude, GLRegions)

        ElseIf Latitude >= -47 And Latitude < -46.5 Then
            RSR = S470to465(Longitude, GLRegions)

        ElseIf Latitude >= -46.5 And Latitude < -46 Then
            RSR = S465to460(Longitude, GLRegions)

        ElseIf Latitude >= -46 And Latitude < -45.5 Then
            RSR = S460to455(Longitude, GLRegions)

        ElseIf Latitude >= -45.5 And Latitude < -45 Then
            RSR = S455to450(Longitude, GLRegions)

        ElseIf Latitude >= -45 And Latitude < -44.5 Then
            ' Worked case: -44.6 * 2 = -89.2, which floors to -90, and -90 / 2 = -45. So -44.6
            ' falls in -45 up to -44.5 and reads S450to445.
            RSR = S450to445(Longitude, GLRegions)

        ElseIf Latitude >= -44.5 And Latitude < -44 Then
            RSR = S445to440(Longitude, GLRegions)

        ElseIf Latitude >= -44 And Latitude < -43.5 Then
            RSR = S440to435(Longitude, GLRegions)

        ElseIf Latitude >= -43.5 And Latitude < -43 Then
            RSR = S435to430(Longitude, GLRegions)

        ElseIf Latitude >= -43 And Latitude < -42.5 Then
            RSR = S430to425(Longitude, GLRegions)

        ElseIf Latitude >= -42.5 And Latitude < -42 Then
            RSR = S425to420(Longitude, GLRegions)

        ElseIf Latitude >= -42 And Latitude < -41.5 Then
            RSR = S420to415(Longitude, GLRegions)

        ElseIf Latitude >= -41.5 And Latitude < -41 Then
            RSR = S415to410(Longitude, GLRegions)

        ElseIf Latitude >= -41 And Latitude < -40.5 Then
            RSR = S410to405(Longitude, GLRegions)

        ElseIf Latitude >= -40.5 And Latitude < -40 Then
            RSR = S405to400(Longitude, GLRegions)

        ElseIf Latitude >= -40 And Latitude < -39.5 Then
            ' -40 exactly fails the previous Latitude < -40 and reads S400to395. Values from -40.5
            ' up to just below -40 read S405to400.
            RSR = S400to395(Longitude, GLRegions)

        ElseIf Latitude >= -39.5 And Latitude < -39 Then
            RSR = S395to390(Longitude, GLRegions)

        ElseIf Latitude >= -39 And Latitude < -38.5 Then
            RSR = S390to385(Longitude, GLRegions)

        ElseIf Latitude >= -38.5 And Latitude < -38 Then
            RSR = S385to380(Longitude, GLRegions)

        ElseIf Latitude >= -38 And Latitude < -37.5 Then
            RSR = S380to375(Longitude, GLRegions)

        ElseIf Latitude >= -37.5 And Latitude < -37 Then
            RSR = S375to370(Longitude, GLRegions)

        ElseIf Latitude >= -37 And Latitude < -36.5 Then
            RSR = S370to365(Longitude, GLRegions)

        ElseIf Latitude >= -36.5 And Latitude < -36 Then
            RSR = S365to360(Longitude, GLRegions)

        ElseIf Latitude >= -36 And Latitude < -35.5 Then
            RSR = S360to355(Longitude, GLRegions)

        ElseIf Latitude >= -35.5 And Latitude < -35 Then
            RSR = S355to350(Longitude, GLRegions)

        ElseIf Latitude >= -35 And Latitude < -34.5 Then
            ' Worked case: -34.75 * 2 = -69.5, which floors to -70, and -70 / 2 = -35. So -34.75
            ' falls in -35 up to -34.5 and reads S350to345.
            RSR = S350to345(Longitude, GLRegions)

        ElseIf Latitude >= -34.5 And Latitude < -34 Then
            RSR = S345to340(Longitude, GLRegions)

        ElseIf Latitude >= -34 And Latitude < -33.5 Then
            RSR = S340to335(Longitude, GLRegions)

        ElseIf Latitude >= -33.5 And Latitude < -33 Then
            RSR = S335to330(Longitude, GLRegions)

        ElseIf Latitude >= -33 And Latitude < -32.5 Then
            RSR = S330to325(Longitude, GLRegions)

        ElseIf Latitude >= -32.5 And Latitude < -32 Then
            RSR = S325to320(Longitude, GLRegions)

        ElseIf Latitude >= -32 And Latitude < -31.5 Then
            RSR = S320to315(Longitude, GLRegions)

        ElseIf Latitude >= -31.5 And Latitude < -31 Then
            RSR = S315to310(Longitude, GLRegions)

        ElseIf Latitude >= -31 And Latitude < -30.5 Then
            RSR = S310to305(Longitude, GLRegions)

        ElseIf Latitude >= -30.5 And Latitude < -30 Then
            RSR = S305to300(Longitude, GLRegions)

        ElseIf Latitude >= -30 And Latitude < -29.5 Then
            RSR = S300to295(Longitude, GLRegions)

        ElseIf Latitude >= -29.5 And Latitude < -29 Then
            RSR = S295to290(Longitude, GLRegions)

        ElseIf Latitude >= -29 And Latitude < -28.5 Then
            RSR = S290to285(Longitude, GLRegions)

        ElseIf Latitude >= -28.5 And Latitude < -28 Then
            RSR = S285to280(Longitude, GLRegions)

        ElseIf Latitude >= -28 And Latitude < -27.5 Then
            RSR = S280to275(Longitude, GLRegions)

        ElseIf Latitude >= -27.5 And Latitude < -27 Then
            RSR = S275to270(Longitude, GLRegions)

        ElseIf Latitude >= -27 And Latitude < -26.5 Then
            RSR = S270to265(Longitude, GLRegions)

        ElseIf Latitude >= -26.5 And Latitude < -26 Then
            RSR = S265to260(Longitude, GLRegions)

        ElseIf Latitude >= -26 And Latitude < -25.5 Then
            RSR = S260to255(Longitude, GLRegions)

        ElseIf Latitude >= -25.5 And Latitude < -25 Then
            ' Worked case: -25.2 * 2 = -50.4, which floors to -51, and -51 / 2 = -25.5. So -25.2
            ' falls in -25.5 up to -25 and reads S255to250.
            RSR = S255to250(Longitude, GLRegions)

        ElseIf Latitude >= -25 And Latitude < -24.5 Then
            RSR = S250to245(Longitude, GLRegions)

        ElseIf Latitude >= -24.5 And Latitude < -24 Then
            ' The northern half of the cell -25 to -24 reads its southern half, as above.
            RSR = S250To245(Longitude, GLRegions)

        ElseIf Latitude >= -24 And Latitude < -23.5 Then
            ' -24 exactly is taken here and reads S240to235. So does every value up to -23.50001.
            RSR = S240to235(Longitude, GLRegions)

        ElseIf Latitude >= -23.5 And Latitude < -23 Then
            RSR = S235to230(Longitude, GLRegions)

        ElseIf Latitude >= -23 And Latitude < -22.5 Then
            RSR = S230to225(Longitude, GLRegions)

        ElseIf Latitude >= -22.5 And Latitude < -22 Then
            RSR = S225to220(Longitude, GLRegions)

        ElseIf Latitude >= -22 And Latitude < -21.5 Then
            RSR = S220to215(Longitude, GLRegions)

        ElseIf Latitude >= -21.5 And Latitude < -21 Then
            RSR = S215to210(Longitude, GLRegions)

        ElseIf Latitude >= -21 And Latitude < -20.5 Then
            RSR = S210to205(Longitude, GLRegions)

        ElseIf Latitude >= -20.5 And Latitude < -20 Then
            RSR = S205to200(Longitude, GLRegions)

        ElseIf Latitude >= -20 And Latitude < -19.5 Then
            RSR = S200to195(Longitude, GLRegions)

        ElseIf Latitude >= -19.5 And Latitude < -19 Then
            RSR = S195to190(Longitude, GLRegions)

        ElseIf Latitude >= -19 And Latitude < -18.5 Then
            RSR = S190to185(Longitude, GLRegions)

        ElseIf Latitude >= -18.5 And Latitude < -18 Then
            RSR = S185to180(Longitude, GLRegions)

        ElseIf Latitude >= -18 And Latitude < -17.5 Then
            RSR = S180to175(Longitude, GLRegions)

        ElseIf Latitude >= -17.5 And Latitude < -17 Then
            RSR = S175to170(Longitude, GLRegions)

        ElseIf Latitude >= -17 And Latitude < -16.5 Then
            RSR = S170to165(Longitude, GLRegions)

        ElseIf Latitude >= -16.5 And Latitude < -16 Then
            RSR = S165to160(Longitude, GLRegions)

        ElseIf Latitude >= -16 And Latitude < -15.5 Then
            RSR = S160to155(Longitude, GLRegions)

        ElseIf Latitude >= -15.5 And Latitude < -15 Then
            RSR = S155to150(Longitude, GLRegions)

        ElseIf Latitude >= -15 And Latitude < -14.5 Then
            ' Worked case: -14.9 * 2 = -29.8, which floors to -30, and -30 / 2 = -15. So -14.9
            ' falls in -15 up to -14.5 and reads S150to145.
            RSR = S150to145(Longitude, GLRegions)

        ElseIf Latitude >= -14.5 And Latitude < -14 Then
            RSR = S145to140(Longitude, GLRegions)

        ElseIf Latitude >= -14 And Latitude < -13.5 Then
            RSR = S140to135(Longitude, GLRegions)

        ElseIf Latitude >= -13.5 And Latitude < -13 Then
            RSR = S135to130(Longitude, GLRegions)

        ElseIf Latitude >= -13 And Latitude < -12.5 Then
            RSR = S130to125(Longitude, GLRegions)

        ElseIf Latitude >= -12.5 And Latitude < -12 Then
            RSR = S125to120(Longitude, GLRegions)

        ElseIf Latitude >= -12 And Latitude < -11.5 Then
            RSR = S120to115(Longitude, GLRegions)

        ElseIf Latitude >= -11.5 And Latitude < -11 Then
            RSR = S115to110(Longitude, GLRegions)

        ElseIf Latitude >= -11 And Latitude < -10.5 Then
            RSR = S110to105(Longitude, GLRegions)

        ElseIf Latitude >= -10.5 And Latitude < -10 Then
            RSR = S105to100(Longitude, GLRegions)

        ElseIf Latitude >= -10 And Latitude < -9.5 Then
            ' Below ten degrees the names carry a leading zero, so the band from -10 to -9.5 calls
            ' S100to095. For example, -9.75 * 2 = -19.5, which floors to -20, giving the lower
            ' edge -10.
            RSR = S100to095(Longitude, GLRegions)

        ElseIf Latitude >= -9.5 And Latitude < -9 Then
            RSR = S095to090(Longitude, GLRegions)

        ElseIf Latitude >= -9 And Latitude < -8.5 Then
            RSR = S090to085(Longitude, GLRegions)

        ElseIf Latitude >= -8.5 And Latitude < -8 Then
            RSR = S085to080(Longitude, GLRegions)

        ElseIf Latitude >= -8 And Latitude < -7.5 Then
            RSR = S080to075(Longitude, GLRegions)

        ElseIf Latitude >= -7.5 And Latitude < -7 Then
            RSR = S075to070(Longitude, GLRegions)

        ElseIf Latitude >= -7 And Latitude < -6.5 Then
            RSR = S070to065(Longitude, GLRegions)

        ElseIf Latitude >= -6.5 And Latitude < -6 Then
            RSR = S065to060(Longitude, GLRegions)

        ElseIf Latitude >= -6 And Latitude < -5.5 Then
            RSR = S060to055(Longitude, GLRegions)

        ElseIf Latitude >= -5.5 And Latitude < -5 Then
            RSR = S055to050(Longitude, GLRegions)

        ElseIf Latitude >= -5 And Latitude < -4.5 Then
            RSR = S050to045(Longitude, GLRegions)

        ElseIf Latitude >= -4.5 And Latitude < -4 Then
            RSR = S045to040(Longitude, GLRegions)

        ElseIf Latitude >= -4 And Latitude < -3.5 Then
            RSR = S040to035(Longitude, GLRegions)

        ElseIf Latitude >= -3.5 And Latitude < -3 Then
            RSR = S035to030(Longitude, GLRegions)

        ElseIf Latitude >= -3 And Latitude < -2.5 Then
            RSR = S030to025(Longitude, GLRegions)

        ElseIf Latitude >= -2.5 And Latitude < -2 Then
            RSR = S025to020(Longitude, GLRegions)

        ElseIf Latitude >= -2 And Latitude < -1.5 Then
            RSR = S020to015(Longitude, GLRegions)

        ElseIf Latitude >= -1.5 And Latitude < -1 Then
            RSR = S015to010(Longitude, GLRegions)

        ElseIf Latitude >= -1 And Latitude < -0.5 Then
            RSR = S010to005(Longitude, GLRegions)

        ElseIf Latitude >= -0.5 And Latitude < 0 Then
            ' This is the last southern band. Because the upper test is strict, any negative
            ' latitude however close to zero, such as -0.000001, lands here rather than in a
            ' northern band.
            RSR = S005to000(Longitude, GLRegions)

        ElseIf Latitude >= 0 And Latitude < 0.5 Then
            ' Zero goes north: 0 fails Latitude < 0 above and passes here. A Decimal negative zero
            ' compares equal to 0, so it also reads N000to005.
            RSR = N000to005(Longitude, GLRegions)
        ElseIf Latitude >= 0.5 And Latitude < 1 Then
            RSR = N005to010(Longitude, GLRegions)
        ElseIf Latitude >= 1 And Latitude < 1.5 Then
            RSR = N010to015(Longitude, GLRegions)
        ElseIf Latitude >= 1.5 And Latitude < 2 Then
            RSR = N015to020(Longitude, GLRegions)
        ElseIf Latitude >= 2 And Latitude < 2.5 Then
            ' Visual Basic identifiers are case-insensitive, so a call written N020To025 or
            ' N020to025 reaches the same method. The mixed To and to spelling has no effect on
            ' which method runs.
            RSR = N020To025(Longitude, GLRegions)
        ElseIf Latitude >= 2.5 And Latitude < 3 Then
            RSR = N025To030(Longitude, GLRegions)
        ElseIf Latitude >= 3 And Latitude < 3.5 Then
            RSR = N030to035(Longitude, GLRegions)
        ElseIf Latitude >= 3.5 And Latitude < 4 Then
            ' Worked case: 3.8 * 2 = 7.6, which floors to 7, and 7 / 2 = 3.5. So 3.8 falls in 3.5
            ' up to 4 and reads N035To040.
            RSR = N035To040(Longitude, GLRegions)

        ElseIf Latitude >= 4 And Latitude < 4.5 Then
            RSR = N040To045(Longitude, GLRegions)

        ElseIf Latitude >= 4.5 And Latitude < 5 Then
            RSR = N045To050(Longitude, GLRegions)

        ElseIf Latitude >= 5 And Latitude < 5.5 Then
            RSR = N050To055(Longitude, GLRegions)

        ElseIf Latitude >= 5.5 And Latitude < 6 Then
            RSR = N055To060(Longitude, GLRegions)
        ElseIf Latitude >= 6.0 And Latitude < 6.5 Then
            ' The lower bound 6.0 is a Double, while the previous band's upper bound 6 is an
            ' Integer widened to Decimal. A Decimal such as 5.99999999999999999999999 passes
            ' Latitude < 6 above and is taken there. It would also pass this test, because it
            ' converts to 6.0, so here only the branch order keeps it in the lower band.
            RSR = N060To065(Longitude, GLRegions)
        ElseIf Latitude >= 6.5 And Latitude < 7.0 Then
            RSR = N065To070(Longitude, GLRegions)
        ElseIf Latitude >= 7.0 And Latitude < 7.5 Then
            RSR = N070To075(Longitude, GLRegions)
        ElseIf Latitude >= 7.5 And Latitude < 8.0 Then
            RSR = N075To080(Longitude, GLRegions)
        ElseIf Latitude >= 8.0 And Latitude < 8.5 Then
            RSR = N080To085(Longitude, GLRegions)
        ElseIf Latitude >= 8.5 And Latitude < 9.0 Then
            RSR = N085To090(Longitude, GLRegions)
        ElseIf Latitude >= 9.0 And Latitude < 9.5 Then
            RSR = N090To095(Longitude, GLRegions)
        ElseIf Latitude >= 9.5 And Latitude < 10.0 Then
            RSR = N095To100(Longitude, GLRegions)
        ElseIf Latitude >= 10.0 And Latitude < 10.5 Then
            ' Worked case: 10.25 * 2 = 20.5, which floors to 20, and 20 / 2 = 10. So 10.25 falls
            ' in 10.0 up to 10.5 and reads N100To105.
            RSR = N100To105(Longitude, GLRegions)
        ElseIf Latitude >= 10.5 And Latitude < 11.0 Then
            RSR = N105To110(Longitude, GLRegions)
        ElseIf Latitude >= 11.0 And Latitude < 11.5 Then
            RSR = N110To115(Longitude, GLRegions)
        ElseIf Latitude >= 11.5 And Latitude < 12.0 Then
            RSR = N115To120(Longitude, GLRegions)
        ElseIf Latitude >= 12.0 And Latitude < 12.5 Then
            RSR = N120To125(Longitude, GLRegions)
        ElseIf Latitude >= 12.5 And Latitude < 13.0 Then
            RSR = N125To130(Longitude, GLRegions)

        ElseIf Latitude >= 13.0 And Latitude < 13.5 Then
            RSR = N130To135(Longitude, GLRegions)

        ElseIf Latitude >= 13.5 And Latitude < 14.0 Then
            RSR = N135To140(Longitude, GLRegions)

        ElseIf Latitude >= 14.0 And Latitude < 14.5 Then
            RSR = N140To145(Longitude, GLRegions)

        ElseIf Latitude >= 14.5 And Latitude < 15.0 Then
            RSR = N145To150(Longitude, GLRegions)

        ElseIf Latitude >= 15.0 And Latitude < 15.5 Then
            RSR = N150To155(Longitude, GLRegions)

        ElseIf Latitude >= 15.5 And Latitude < 16.0 Then
            ' Exactly 15.5 fails the previous Latitude < 15.5 and is taken here. From 6.0 north
            ' both bounds are Double, so each edge is tested the same way on both sides.
            RSR = N155To160(Longitude, GLRegions)
        ElseIf Latitude >= 16.0 And Latitude < 16.5 Then
            RSR = N160To165(Longitude, GLRegions)
        ElseIf Latitude >= 16.5 And Latitude < 17.0 Then
            RSR = N165To170(Longitude, GLRegions)

        ElseIf Latitude >= 17.0 And Latitude < 17.5 Then
            RSR = N170To175(Longitude, GLRegions)

        ElseIf Latitude >= 17.5 And Latitude < 18.0 Then
            RSR = N175To180(Longitude, GLRegions)

        ElseIf Latitude >= 18.0 And Latitude < 18.5 Then
            RSR = N180To185(Longitude, GLRegions)

        ElseIf Latitude >= 18.5 And Latitude < 19.0 Then
            RSR = N185To190(Longitude, GLRegions)

        ElseIf Latitude >= 19.0 And Latitude < 19.5 Then
            RSR = N190To195(Longitude, GLRegions)

        ElseIf Latitude >= 19.5 And Latitude < 20.0 Then
            RSR = N195To200(Longitude, GLRegions)

        ElseIf Latitude >= 20.0 And Latitude < 20.5 Then
            ' With both bounds in Double, rounding pushes edge values north.
            ' 19.99999999999999999999999 converts to 20.0, so it fails the previous Latitude <
            ' 20.0 and reads N200To205 instead of N195To200.
            RSR = N200To205(Longitude, GLRegions)

        ElseIf Latitude >= 20.5 And Latitude < 21.0 Then
            RSR = N205To210(Longitude, GLRegions)

        ElseIf Latitude >= 21.0 And Latitude < 21.5 Then
            RSR = N210To215(Longitude, GLRegions)

        ElseIf Latitude >= 21.5 And Latitude < 22.0 Then
            RSR = N215To220(Longitude, GLRegions)

        ElseIf Latitude >= 22.0 And Latitude < 22.5 Then
            RSR = N220To225(Longitude, GLRegions)

        ElseIf Latitude >= 22.5 And Latitude < 23.0 Then
            RSR = N225To230(Longitude, GLRegions)

        ElseIf Latitude >= 23.0 And Latitude < 23.5 Then
            RSR = N230To235(Longitude, GLRegions)

        ElseIf Latitude >= 23.5 And Latitude < 24.0 Then
            RSR = N235To240(Longitude, GLRegions)

        ElseIf Latitude >= 24.0 And Latitude < 24.5 Then
            RSR = N240To245(Longitude, GLRegions)

        ElseIf Latitude >= 24.5 And Latitude < 25.0 Then
            RSR = N245To250(Longitude, GLRegions)

        ElseIf Latitude >= 25.0 And Latitude < 25.5 Then
            RSR = N250To255(Longitude, GLRegions)

        ElseIf Latitude >= 25.5 And Latitude < 26.0 Then
            RSR = N255To260(Longitude, GLRegions)

        ElseIf Latitude >= 26.0 And Latitude < 26.5 Then
            RSR = N260To265(Longitude, GLRegions)

        ElseIf Latitude >= 26.5 And Latitude < 27.0 Then
            RSR = N265To270(Longitude, GLRegions)

        ElseIf Latitude >= 27.0 And Latitude < 27.5 Then
            ' Worked case: 27.3 * 2 = 54.6, which floors to 54, and 54 / 2 = 27. So 27.3 falls in
            ' 27.0 up to 27.5 and reads N270To275.
            RSR = N270To275(Longitude, GLRegions)

        ElseIf Latitude >= 27.5 And Latitude < 28.0 Then
            RSR = N275To280(Longitude, GLRegions)

        ElseIf Latitude >= 28.0 And Latitude < 28.5 Then
            RSR = N280To285(Longitude, GLRegions)

        ElseIf Latitude >= 28.5 And Latitude < 29.0 Then
            RSR = N285To290(Longitude, GLRegions)

        ElseIf Latitude >= 29.0 And Latitude < 29.5 Then
            RSR = N290To295(Longitude, GLRegions)

        ElseIf Latitude >= 29.5 And Latitude < 30.0 Then
            RSR = N295To300(Longitude, GLRegions)

        ElseIf Latitude >= 30.0 And Latitude < 30.5 Then
            RSR = N300To305(Longitude, GLRegions)

        ElseIf Latitude >= 30.5 And Latitude < 31.0 Then
            RSR = N305To310(Longitude, GLRegions)

        ElseIf Latitude >= 31.0 And Latitude < 31.5 Then
            RSR = N310To315(Longitude, GLRegions)

        ElseIf Latitude >= 31.5 And Latitude < 32.0 Then
            RSR = N315To320(Longitude, GLRegions)

        ElseIf Latitude >= 32.0 And Latitude < 32.5 Then
            RSR = N320To325(Longitude, GLRegions)

        ElseIf Latitude >= 32.5 And Latitude < 33.0 Then
            RSR = N325To330(Longitude, GLRegions)

        ElseIf Latitude >= 33.0 And Latitude < 33.5 Then
            RSR = N330To335(Longitude, GLRegions)

        ElseIf Latitude >= 33.5 And Latitude < 34.0 Then
            RSR = N335To340(Longitude, GLRegions)

        ElseIf Latitude >= 34.0 And Latitude < 34.5 Then
            RSR = N340To345(Longitude, GLRegions)

        ElseIf Latitude >= 34.5 And Latitude < 35.0 Then
            RSR = N345To350(Longitude, GLRegions)

        ElseIf Latitude >= 35.0 And Latitude < 35.5 Then
            RSR = N350To355(Longitude, GLRegions)

        ElseIf Latitude >= 35.5 And Latitude < 36.0 Then
            RSR = N355To360(Longitude, GLRegions)

        ElseIf Latitude >= 36.0 And Latitude < 36.5 Then
            RSR = N360To365(Longitude, GLRegions)

        ElseIf Latitude >= 36.5 And Latitude < 37.0 Then
            RSR = N365To370(Longitude, GLRegions)

        ElseIf Latitude >= 37.0 And Latitude < 37.5 Then
            RSR = N370To375(Longitude, GLRegions)

        ElseIf Latitude >= 37.5 And Latitude < 38.0 Then
            RSR = N375To380(Longitude, GLRegions)

        ElseIf Latitude >= 38.0 And Latitude < 38.5 Then
            RSR = N380To385(Longitude, GLRegions)

        ElseIf Latitude >= 38.5 And Latitude < 39.0 Then
            RSR = N385To390(Longitude, GLRegions)

        ElseIf Latitude >= 39.0 And Latitude < 39.5 Then
            RSR = N390To395(Longitude, GLRegions)

        ElseIf Latitude >= 39.5 And Latitude < 40.0 Then
            RSR = N395To400(Longitude, GLRegions)

        ElseIf Latitude >= 40.0 And Latitude < 40.5 Then
            RSR = N400To405(Longitude, GLRegions)

        ElseIf Latitude >= 40.5 And Latitude < 41.0 Then
            RSR = N405To410(Longitude, GLRegions)

        ElseIf Latitude >= 41.0 And Latitude < 41.5 Then
            RSR = N410To415(Longitude, GLRegions)

        ElseIf Latitude >= 41.5 And Latitude < 42.0 Then
            RSR = N415To420(Longitude, GLRegions)

        ElseIf Latitude >= 42.0 And Latitude < 42.5 Then
            RSR = N420To425(Longitude, GLRegions)

        ElseIf Latitude >= 42.5 And Latitude < 43.0 Then
            RSR = N425To430(Longitude, GLRegions)

        ElseIf Latitude >= 43.0 And Latitude < 43.5 Then
            RSR = N430To435(Longitude, GLRegions)

        ElseIf Latitude >= 43.5 And Latitude < 44.0 Then
            RSR = N435To440(Longitude, GLRegions)

        ElseIf Latitude >= 44.0 And Latitude < 44.5 Then
            RSR = N440To445(Longitude, GLRegions)

        ElseIf Latitude >= 44.5 And Latitude < 45.0 Then
            RSR = N445To450(Longitude, GLRegions)

        ElseIf Latitude >= 45.0 And Latitude < 45.5 Then
            ' Exactly 45 passes Latitude >= 45.0 here, so it reads N450To455, and 44.99999 stays
            ' in N445To450.
            RSR = N450To455(Longitude, GLRegions)

        ElseIf Latitude >= 45.5 And Latitude < 46.0 Then
            RSR = N455To460(Longitude, GLRegions)

        ElseIf Latitude >= 46.0 And Latitude < 46.5 Then
            RSR = N460To465(Longitude, GLRegions)

        ElseIf Latitude >= 46.5 And Latitude < 47.0 Then
            RSR = N465To470(Longitude, GLRegions)

        ElseIf Latitude >= 47.0 And Latitude < 47.5 Then
            RSR = N470To475(Longitude, GLRegions)

        ElseIf Latitude >= 47.5 And Latitude < 48.0 Then
            RSR = N475To480(Longitude, GLRegions)

        ElseIf Latitude >= 48.0 And Latitude < 48.5 Then
            RSR = N480To485(Longitude, GLRegions)

        ElseIf Latitude >= 48.5 And Latitude < 49.0 Then
            RSR = N485To490(Longitude, GLRegions)

        ElseIf Latitude >= 49.0 And Latitude < 49.5 Then
            RSR = N490To495(Longitude, GLRegions)

        ElseIf Latitude >= 49.5 And Latitude < 50.0 Then
            RSR = N495To500(Longitude, GLRegions)

        ElseIf Latitude >= 50.0 And Latitude < 50.5 Then
            RSR = N500To505(Longitude, GLRegions)

        ElseIf Latitude >= 50.5 And Latitude < 51.0 Then
            RSR = N505To510(Longitude, GLRegions)

        ElseIf Latitude >= 51.0 And Latitude < 51.5 Then
            RSR = N510To515(Longitude, GLRegions)

        ElseIf Latitude >= 51.5 And Latitude < 52.0 Then
            ' Exactly 51.5 fails the previous Latitude < 51.5 and is taken here, so it reads
            ' N515To520, not N510To515.
            RSR = N515To520(Longitude, GLRegions)

        ElseIf Latitude >= 52.0 And Latitude < 52.5 Then
            RSR = N520To525(Longitude, GLRegions)

        ElseIf Latitude >= 52.5 And Latitude < 53.0 Then
            RSR = N525To530(Longitude, GLRegions)

        ElseIf Latitude >= 53.0 And Latitude < 53.5 Then
            RSR = N530To535(Longitude, GLRegions)

        ElseIf Latitude >= 53.5 And Latitude < 54.0 Then
            RSR = N535To540(Longitude, GLRegions)

        ElseIf Latitude >= 54.0 And Latitude < 54.5 Then
            RSR = N540To545(Longitude, GLRegions)

        ElseIf Latitude >= 54.5 And Latitude < 55.0 Then
            RSR = N545To550(Longitude, GLRegions)

        ElseIf Latitude >= 55.0 And Latitude < 55.5 Then
            RSR = N550To555(Longitude, GLRegions)

        ElseIf Latitude >= 55.5 And Latitude < 56.0 Then
            RSR = N555To560(Longitude, GLRegions)

        ElseIf Latitude >= 56.0 And Latitude < 56.5 Then
            RSR = N560To565(Longitude, GLRegions)

        ElseIf Latitude >= 56.5 And Latitude < 57.0 Then
            RSR = N565To570(Longitude, GLRegions)

        ElseIf Latitude >= 57.0 And Latitude < 57.5 Then
            RSR = N570To575(Longitude, GLRegions)

        ElseIf Latitude >= 57.5 And Latitude < 58.0 Then
            RSR = N575To580(Longitude, GLRegions)

        ElseIf Latitude >= 58.0 And Latitude < 58.5 Then
            RSR = N580To585(Longitude, GLRegions)

        ElseIf Latitude >= 58.5 And Latitude < 59.0 Then
            RSR = N585To590(Longitude, GLRegions)

        ElseIf Latitude >= 59.0 And Latitude < 59.5 Then
            RSR = N590To595(Longitude, GLRegions)

        ElseIf Latitude >= 59.5 And Latitude < 60.0 Then
            RSR = N595To600(Longitude, GLRegions)

        ElseIf Latitude >= 60.0 And Latitude < 60.5 Then
            ' Exactly 60 starts this band and reads N600To605. The band ends just below 60.5,
            ' which goes on to N605To610.
            RSR = N600To605(Longitude, GLRegions)

        ElseIf Latitude >= 60.5 And Latitude < 61.0 Then
            RSR = N605To610(Longitude, GLRegions)

        ElseIf Latitude >= 61.0 And Latitude < 61.5 Then
            RSR = N610To615(Longitude, GLRegions)

        ElseIf Latitude >= 61.5 And Latitude < 62.0 Then
            RSR = N615To620(Longitude, GLRegions)

        ElseIf Latitude >= 62.0 And Latitude < 62.5 Then
            RSR = N620To625(Longitude, GLRegions)

        ElseIf Latitude >= 62.5 And Latitude < 63.0 Then
            RSR = N625To630(Longitude, GLRegions)

        ElseIf Latitude >= 63.0 And Latitude < 63.5 Then
            RSR = N630To635(Longitude, GLRegions)

        ElseIf Latitude >= 63.5 And Latitude < 64.0 Then
            RSR = N635To640(Longitude, GLRegions)

        ElseIf Latitude >= 64.0 And Latitude < 64.5 Then
            RSR = N640To645(Longitude, GLRegions)

        ElseIf Latitude >= 64.5 And Latitude < 65.0 Then
            RSR = N645To650(Longitude, GLRegions)

        ElseIf Latitude >= 65.0 And Latitude < 65.5 Then
            RSR = N650To655(Longitude, GLRegions)

        ElseIf Latitude >= 65.5 And Latitude < 66.0 Then
            RSR = N655To660(Longitude, GLRegions)

        ElseIf Latitude >= 66.0 And Latitude < 66.5 Then
            RSR = N660To665(Longitude, GLRegions)

        ElseIf Latitude >= 66.5 And Latitude < 67.0 Then
            ' Worked case: 66.56 * 2 = 133.12, which floors to 133, and 133 / 2 = 66.5. So 66.56
            ' falls in 66.5 up to 67 and reads N665To670.
            RSR = N665To670(Longitude, GLRegions)

        ElseIf Latitude >= 67.0 And Latitude < 67.5 Then
            RSR = N670To675(Longitude, GLRegions)

        ElseIf Latitude >= 67.5 And Latitude < 68.0 Then
            RSR = N675To680(Longitude, GLRegions)

        ElseIf Latitude >= 68.0 And Latitude < 68.5 Then
            RSR = N680To685(Longitude, GLRegions)

        ElseIf Latitude >= 68.5 And Latitude < 69.0 Then
            RSR = N685To690(Longitude, GLRegions)

        ElseIf Latitude >= 69.0 And Latitude < 69.5 Then
            RSR = N690To695(Longitude, GLRegions)

        ElseIf Latitude >= 69.5 And Latitude < 70.0 Then
            RSR = N695To700(Longitude, GLRegions)

        ElseIf Latitude >= 70.0 And Latitude < 70.5 Then
            ' Worked case: 70.2 * 2 = 140.4, which floors to 140, and 140 / 2 = 70. So 70.2 falls
            ' in 70.0 up to 70.5 and reads N700To705.
            RSR = N700To705(Longitude, GLRegions)

        ElseIf Latitude >= 70.5 And Latitude < 71.0 Then
            RSR = N705To710(Longitude, GLRegions)

        ElseIf Latitude >= 71.0 And Latitude < 71.5 Then
            RSR = N710To715(Longitude, GLRegions)

        ElseIf Latitude >= 71.5 And Latitude < 72.0 Then
            RSR = N715To720(Longitude, GLRegions)

        ElseIf Latitude >= 72.0 And Latitude < 72.5 Then
            RSR = N720To725(Longitude, GLRegions)

        ElseIf Latitude >= 72.5 And Latitude < 73.0 Then
            RSR = N725To730(Longitude, GLRegions)

        ElseIf Latitude >= 73.0 And Latitude < 73.5 Then
            RSR = N730To735(Longitude, GLRegions)

        ElseIf Latitude >= 73.5 And Latitude < 74.0 Then
            RSR = N735To740(Longitude, GLRegions)

        ElseIf Latitude >= 74.0 And Latitude < 74.5 Then
            RSR = N740To745(Longitude, GLRegions)

        ElseIf Latitude >= 74.5 And Latitude < 75.0 Then
            RSR = N745To750(Longitude, GLRegions)

        ElseIf Latitude >= 75.0 And Latitude < 75.5 Then
            RSR = N750To755(Longitude, GLRegions)

        ElseIf Latitude >= 75.5 And Latitude < 76.0 Then
            RSR = N755To760(Longitude, GLRegions)

        ElseIf Latitude >= 76.0 And Latitude < 76.5 Then
            RSR = N760To765(Longitude, GLRegions)

        ElseIf Latitude >= 76.5 And Latitude < 77.0 Then
            RSR = N765To770(Longitude, GLRegions)

        ElseIf Latitude >= 77.0 And Latitude < 77.5 Then
            RSR = N770To775(Longitude, GLRegions)

        ElseIf Latitude >= 77.5 And Latitude < 78.0 Then
            RSR = N775To780(Longitude, GLRegions)

        ElseIf Latitude >= 78.0 And Latitude < 78.5 Then
            RSR = N780To785(Longitude, GLRegions)

        ElseIf Latitude >= 78.5 And Latitude < 79.0 Then
            RSR = N785To790(Longitude, GLRegions)

        ElseIf Latitude >= 79.0 And Latitude < 79.5 Then
            ' North of 79 the bands stay half a degree wide. The south has one table below -79,
            ' but the north's single wide table only begins at 88.
            RSR = N790To795(Longitude, GLRegions)

        ElseIf Latitude >= 79.5 And Latitude < 80.0 Then
            RSR = N795To800(Longitude, GLRegions)

        ElseIf Latitude >= 80.0 And Latitude < 80.5 Then
            RSR = N800To805(Longitude, GLRegions)

        ElseIf Latitude >= 80.5 And Latitude < 81.0 Then
            RSR = N805To810(Longitude, GLRegions)

        ElseIf Latitude >= 81.0 And Latitude < 81.5 Then
            RSR = N810To815(Longitude, GLRegions)

        ElseIf Latitude >= 81.5 And Latitude < 82.0 Then
            RSR = N815To820(Longitude, GLRegions)

        ElseIf Latitude >= 82.0 And Latitude < 82.5 Then
            RSR = N820To825(Longitude, GLRegions)

        ElseIf Latitude >= 82.5 And Latitude < 83.0 Then
            RSR = N825To830(Longitude, GLRegions)

        ElseIf Latitude >= 83.0 And Latitude < 83.5 Then
            RSR = N830To835(Longitude, GLRegions)

        ElseIf Latitude >= 83.5 And Latitude < 84.0 Then
            RSR = N835To840(Longitude, GLRegions)

        ElseIf Latitude >= 84.0 And Latitude < 84.5 Then
            RSR = N840To845(Longitude, GLRegions)

        ElseIf Latitude >= 84.5 And Latitude < 85.0 Then
            RSR = N845To850(Longitude, GLRegions)

        ElseIf Latitude >= 85.0 And Latitude < 85.5 Then
            RSR = N850To855(Longitude, GLRegions)

        ElseIf Latitude >= 85.5 And Latitude < 86.0 Then
            RSR = N855To860(Longitude, GLRegions)

        ElseIf Latitude >= 86.0 And Latitude < 86.5 Then
            RSR = N860To865(Longitude, GLRegions)

        ElseIf Latitude >= 86.5 And Latitude < 87.0 Then
            RSR = N865To870(Longitude, GLRegions)

        ElseIf Latitude >= 87.0 And Latitude < 87.5 Then
            RSR = N870To875(Longitude, GLRegions)

        ElseIf Latitude >= 87.5 And Latitude < 88.0 Then
            ' Worked case: 87.9999 * 2 = 175.9998, which floors to 175, and 175 / 2 = 87.5. So it
            ' reads N875To880. This is the last latitude where Floor(Latitude * 2) / 2 gives the
            ' chosen band's lower edge.
            RSR = N875To880(Longitude, GLRegions)

        ElseIf Latitude >= 88 Then
            ' Everything from 88 upward shares one table, four half-degree bands wide up to 90.
            ' There is no upper check, so 95 or 1000 reads N880To900 too. A latitude this far
            ' north first fails every earlier test, well over three hundred comparisons, before
            ' reaching this one.
            RSR = N880To900(Longitude, GLRegions)

        End If
        ' The chosen band method's result is returned without further checks. No error handling
        ' surrounds the calls, so an exception raised in a band method reaches the caller.
        Return RSR

    End Function
End Class
