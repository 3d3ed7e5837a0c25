' Seeds a SQL Server Compact database with default rows: web menu links, hashed replacement names,
' region filter words and rectangular area shapes, and it also hands a realtime station fill to
' MGeneral. Each loader appends literal values to a shared column prefix to build a list of
' complete INSERT statements. It then opens its own connection from DatabaseConnection() and runs
' the statements one at a time through one reused SqlCeCommand. A failing statement ends that
' loader's loop, clears the module-level m_bSuccess flag and shows a message box, but the
' exception is not rethrown, so callers learn of the failure only through m_bSuccess. No
' transaction is opened, so rows inserted before a failure stay in the table.
Imports System.ServiceProcess
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Threading
Imports QVSInformation
Imports QVSConfiguration
Imports QVSCommonRoutines

Partial Module MConfigCreate

#Region "Create Initial Configuration File"
    ''' <summary>
    ''' Inserts one WebMenuTags row per menu identifier, grouped under the heading comments below.
    ''' Every row stores empty strings for MenuDetail and MenuIcon, 1 for IconScaled and 0 for
    ''' Substituted. Only MenuURL and Suspended vary from row to row. Identifiers are written as
    ''' quoted text, so each one must be unique only if the table enforces it; this method does not
    ''' check for duplicates.
    ''' </summary>
    Private Sub CreateWebMenuTags()
        Dim strTable As String = ""
        Dim colItems As New List(Of String)
        ' Declared at method scope because the For Each below reuses this variable as its loop
        ' control. After an exception it still holds the statement that failed, and the error
        ' message prints that statement.
        Dim strCmd As String

        strCmd = ""

        ' The prefix ends with an open parenthesis, so each added string must supply all seven
        ' values in column order and the closing parenthesis. Values are pasted straight into the
        ' SQL text, so a URL or text containing an apostrophe would need it doubled to keep the
        ' statement valid.
        strTable = "INSERT INTO WebMenuTags (MenuIdentifier,MenuURL,MenuDetail,MenuIcon,IconScaled,Substituted,Suspended) VALUES ("

        'Earthquake Information Page Details
        colItems.Add(strTable & "'QW101','http://www.emsc-csem.org/index.php?page=current&sub=list','','',1,0,0)")
        ' Rows with a URL use Suspended 0; the rows further down with an empty URL use Suspended
        ' 1.
        colItems.Add(strTable & "'QW102','http://earthquake.usgs.gov/earthquakes/map/','','',1,0,0)")
        colItems.Add(strTable & "'QW103','http://geofon.gfz-potsdam.de/eqinfo/seismon/globmon.php','','',1,0,0)")
        colItems.Add(strTable & "'QW104','http://geofon.gfz-potsdam.de/eqinfo/list.php','','',1,0,0)")
        colItems.Add(strTable & "'QW105','http://www.oe-files.de/gmaps/eqmashup.html','','',1,0,0)")
        colItems.Add(strTable & "'QW106','http://earthquakescanada.nrcan.gc.ca/recent/maps-cartes/index-eng.php','','',1,0,0)")
        colItems.Add(strTable & "'QW107','http://www.ceme.gsras.ru/eng/ccd.htm','','',1,0,0)")
        colItems.Add(strTable & "'QW108','http://aslwww.cr.usgs.gov/Seismic_Data/heli2.shtml','','',1,0,0)")
        colItems.Add(strTable & "'QW109','http://www.prh.noaa.gov/ptwc/?region=0','','',1,0,0)")
        colItems.Add(strTable & "'QW110','http://www.iris.edu/ieb/index.html','','',1,0,0)")
        colItems.Add(strTable & "'QW111','http://seismic-notes.example/','','',1,0,0)")

        colItems.Add(strTable & "'QW201','http://www.sismologia.cl/','','',1,0,0)")
        colItems.Add(strTable & "'QW202','http://www.geonet.org.nz/quakes/all','','',1,0,0)")
        colItems.Add(strTable & "'QW203','http://www.ga.gov.au/earthquakes/','','',1,0,0)")
        colItems.Add(strTable & "'QW204','http://indahnesia.com/earthquake/earthquake.php','','',1,0,0)")
        colItems.Add(strTable & "'QW205','http://www.seismology.tmd.go.th/en/local.php?','','',1,0,0)")
        colItems.Add(strTable & "'QW206','http://www.iiees.ac.ir/en/recentevents/','','',1,0,0)")
        colItems.Add(strTable & "'QW207','http://www.earthquakes.bgs.ac.uk/recent_events/recent_events.html','','',1,0,0)")
        colItems.Add(strTable & "'QW208','http://earthquake.usgs.gov/earthquakes/eqinthenews/','','',1,0,0)")
        colItems.Add(strTable & "'QW209','http://hisz.rsoe.hu/alertmap/index2.php','','',1,0,0)")
        colItems.Add(strTable & "'QW210','https://geoazur.oca.eu/spip.php?article1236','','',1,0,0)")
        colItems.Add(strTable & "'QW211','https://pnsn.org/seismograms/map','','',1,0,0)")
        colItems.Add(strTable & "'QW212','http://webserver2.ineter.gob.ni/geofisica/sis/monitor.html','','',1,0,0)")
        colItems.Add(strTable & "'QW213','https://southern-graphs.example/yearmonth-graphs/','','',1,0,0)")
        colItems.Add(strTable & "'QW214','http://www.csndmc.ac.cn/newweb/index.jsp','','',1,0,0)")
        colItems.Add(strTable & "'QW215','http://www.igepn.edu.ec/ultimos-sismos','','',1,0,0)")
        colItems.Add(strTable & "'QW216','http://www.gein.noa.gr/en/seismicity/recent-earthquakes','','',1,0,0)")
        colItems.Add(strTable & "'QW217','http://en.vedur.is/earthquakes-and-volcanism/earthquakes/#view=map','','',1,0,0)")
        colItems.Add(strTable & "'QW218','http://www.bmg.go.id/BMKG_Pusat/Gempabumi_-_Tsunami/Gempabumi/gempabumi_terkini.bmkg','','',1,0,0)")
        colItems.Add(strTable & "'QW219','http://www.igp.gob.pe/bdsismos/ultimosSismosSentidos.php','','',1,0,0)")
        colItems.Add(strTable & "'QW220','https://www.quakefinder.com/','','',1,0,0)")
        colItems.Add(strTable & "'QW221','http://www.koeri.boun.edu.tr/2/latest-earthquakes/','','',1,0,0)")
        colItems.Add(strTable & "'QW222','http://www.abovetopsecret.com/forum/thread1048551/pglastpost','','',1,0,0)")
        colItems.Add(strTable & "'QW223','http://wichita.ogs.ou.edu/eq/index.html','','',1,0,0)")
        colItems.Add(strTable & "'QW224','http://seisan.sgc.gov.co/RSNC/index.php/sismicidad-diaria','','',1,0,0)")
        colItems.Add(strTable & "'QW225','http://www.koeri.boun.edu.tr/scripts/lst8.asp','','',1,0,0)")
        colItems.Add(strTable & "'QW226','http://pnsn.org/earthquakes/recent/list','','',1,0,0)")

        ' These placeholder identifiers have no URL and are inserted with Suspended set to 1. The
        ' rows exist ahead of time, so a later update can fill in the URL and clear the flag, and
        ' no insert is needed then.
        colItems.Add(strTable & "'QW227','','','',1,0,1)")
        colItems.Add(strTable & "'QW228','','','',1,0,1)")
        colItems.Add(strTable & "'QW229','','','',1,0,1)")

        ' The QU01 to QU10 block follows the same placeholder pattern: empty URL and Suspended 1,
        ' giving ten reserved identifiers.
        colItems.Add(strTable & "'QU01','','','',1,0,1)")
        colItems.Add(strTable & "'QU02','','','',1,0,1)")
        colItems.Add(strTable & "'QU03','','','',1,0,1)")
        colItems.Add(strTable & "'QU04','','','',1,0,1)")
        colItems.Add(strTable & "'QU05','','','',1,0,1)")
        colItems.Add(strTable & "'QU06','','','',1,0,1)")
        colItems.Add(strTable & "'QU07','','','',1,0,1)")
        colItems.Add(strTable & "'QU08','','','',1,0,1)")
        colItems.Add(strTable & "'QU09','','','',1,0,1)")
        colItems.Add(strTable & "'QU10','','','',1,0,1)")

        'Volcano Information Page Details
        colItems.Add(strTable & "'VW101','http://volcano.si.edu/reports_weekly.cfm','','',1,0,0)")
        colItems.Add(strTable & "'VW102','http://volcanoes.usgs.gov/activity/elevated.php','','',1,0,0)")
        colItems.Add(strTable & "'VW103','http://www.avo.alaska.edu/activity/','','',1,0,0)")
        colItems.Add(strTable & "'VW104','http://volcanoes.usgs.gov/observatories/calvo/','','',1,0,0)")
        colItems.Add(strTable & "'VW105','http://hvo.wr.usgs.gov/seismic/volcweb/earthquakes/','','',1,0,0)")
        colItems.Add(strTable & "'VW106','http://www.geo.mtu.edu/volcanoes/west.indies/soufriere/govt/miscdocs/mvo.html','','',1,0,0)")
        colItems.Add(strTable & "'VW107','http://erebus.nmt.edu/','','',1,0,0)")
        colItems.Add(strTable & "'VW108','http://www2.norvol.hi.is/','','',1,0,0)")
        colItems.Add(strTable & "'VW109','http://www.sernageomin.cl/volcan-observatorio.php','','',1,0,0)")
        colItems.Add(strTable & "'VW110','http://volcanoes.usgs.gov/volcanoes/yellowstone/yellowstone_monitoring_47.html','','',1,0,0)")
        colItems.Add(strTable & "'VW111','http://www2.sgc.gov.co/Observatorios-Vulcanologicos.aspx','','',1,0,0)")
        ' Another single placeholder at the end of the VW1xx group, again with an empty URL and
        ' Suspended 1.
        colItems.Add(strTable & "'VW112','','','',1,0,1)")

        colItems.Add(strTable & "'VW201','http://www.wired.com/author/erikvolc/','','',1,0,0)")
        colItems.Add(strTable & "'VW202','http://www.volcanolive.com/','','',1,0,0)")
        colItems.Add(strTable & "'VW203','http://www.volcanocafe.org/','','',1,0,0)")
        colItems.Add(strTable & "'VW204','http://all-geo.org/highlyallochthonous/','','',1,0,0)")

        ' The VU01 to VU10 block mirrors the QU block above: ten reserved, suspended rows with
        ' empty URLs.
        colItems.Add(strTable & "'VU01','','','',1,0,1)")
        colItems.Add(strTable & "'VU02','','','',1,0,1)")
        colItems.Add(strTable & "'VU03','','','',1,0,1)")
        colItems.Add(strTable & "'VU04','','','',1,0,1)")
        colItems.Add(strTable & "'VU05','','','',1,0,1)")
        colItems.Add(strTable & "'VU06','','','',1,0,1)")
        colItems.Add(strTable & "'VU07','','','',1,0,1)")
        colItems.Add(strTable & "'VU08','','','',1,0,1)")
        colItems.Add(strTable & "'VU09','','','',1,0,1)")
        colItems.Add(strTable & "'VU10','','','',1,0,1)")

        'Web Cams Page Details
        colItems.Add(strTable & "'WCAFRI101','https://cam-pages.example/volcano-web-cams/#afriislandscams','','',1,0,0)")

        colItems.Add(strTable & "'WCAMER101','https://cam-pages.example/volcano-web-cams/#namericacams','','',1,0,0)")
        colItems.Add(strTable & "'WCAMER102','https://cam-pages.example/volcano-web-cams/#hawaiicams','','',1,0,0)")
        ' A placeholder row in the middle of the WCAMER sequence keeps the numbering continuous.
        ' The rows after it still use the following numbers.
        colItems.Add(strTable & "'WCAMER103','','','',1,0,1)")
        colItems.Add(strTable & "'WCAMER104','https://cam-pages.example/volcano-web-cams/#costarica','','',1,0,0)")
        ' The space after the comma inside the values list is harmless, because the SQL parser
        ' ignores whitespace between literals.
        colItems.Add(strTable & "'WCAMER105', 'https://cam-pages.example/volcano-web-cams/#mexico','','',1,0,0)")
        colItems.Add(strTable & "'WCAMER106', 'https://cam-pages.example/volcano-web-cams/#chilecams','','',1,0,0)")
        colItems.Add(strTable & "'WCAMER107', 'https://cam-pages.example/volcano-web-cams/#ecuadorcams','','',1,0,0)")

        colItems.Add(strTable & "'WCASIA101', 'https://cam-pages.example/volcano-web-cams/#indocams','','',1,0,0)")
        colItems.Add(strTable & "'WCASIA102','https://seismic-notes.example/japan/#jpwebcams','','',1,0,0)")

        ' Single suspended placeholders like this one, and WCMEST101 below, keep one identifier
        ' for a region group that has no URL yet.
        colItems.Add(strTable & "'WCCARI101','','','',1,0,1)")

        colItems.Add(strTable & "'WCEURO101','https://eruption-notes.example/santorini-greece/#sanwebcams','','',1,0,0)")
        colItems.Add(strTable & "'WCEURO102','https://cam-pages.example/volcano-web-cams/#icecams','','',1,0,0)")
        colItems.Add(strTable & "'WCEURO103','https://cam-pages.example/volcano-web-cams/#italy','','',1,0,0)")
        ' Suspended is set on each row on its own, so a row can carry a URL and still be stored as
        ' suspended, as this one is.
        colItems.Add(strTable & "'WCEURO104','https://cam-pages.example/volcano-web-cams/#russia','','',1,0,1)")
        colItems.Add(strTable & "'WCEURO105','https://cam-pages.example/volcano-web-cams/#spain','','',1,0,0)")

        colItems.Add(strTable & "'WCMEST101','','','',1,0,1)")

        colItems.Add(strTable & "'WCOCEA101', 'https://cam-pages.example/volcano-web-cams/#newzeacams','','',1,0,0)")

        'Solar Information Page Details
        colItems.Add(strTable & "'SW101', 'http://www.landscheidt.info/?q=node/50','','',1,0,0)")
        colItems.Add(strTable & "'SW102', 'http://www.solarham.net/index.htm','','',1,0,0)")
        colItems.Add(strTable & "'SW103', 'http://www.spaceweather.com/','','',1,0,0)")
        colItems.Add(strTable & "'SW104', 'http://umbra.nascom.nasa.gov/images/latest.html','','',1,0,0)")
        colItems.Add(strTable & "'SW105', 'http://sohowww.nascom.nasa.gov/gallery/bestofsoho.html','','',1,0,0)")
        colItems.Add(strTable & "'SW106', 'http://sohodata.nascom.nasa.gov/cgi-bin/data_query','','',1,0,0)")
        colItems.Add(strTable & "'SW107', 'http://www.solen.info/solar/','','',1,0,0)")
        colItems.Add(strTable & "'SW108', 'http://sun-notes.example/','','',1,0,0)")
        colItems.Add(strTable & "'SW109', 'http://www.swpc.noaa.gov/','','',1,0,0)")
        colItems.Add(strTable & "'SW201', 'http://services.swpc.noaa.gov/images/planetary-k-index.gif','','',1,0,0)")
        colItems.Add(strTable & "'SW202', 'http://services.swpc.noaa.gov/images/satellite-env.gif','','',1,0,0)")
        colItems.Add(strTable & "'SW203', 'http://www.swpc.noaa.gov/products/aurora-30-minute-forecast','','',1,0,0)")
        colItems.Add(strTable & "'SW204', 'http://cr0.izmiran.rssi.ru/mosc/main.htm','','',1,0,0)")

        'Climate & Weather Page Details
        colItems.Add(strTable & "'CW101', 'http://earth.nullschool.net/#current/wind/surface/level/orthographic=','','',1,0,0)")
        colItems.Add(strTable & "'CW102', 'http://weather.unisys.com/hurricane/index.php','','',1,0,0)")
        colItems.Add(strTable & "'CW103', 'http://squall.sfsu.edu/crws/jetstream.html','','',1,0,0)")
        colItems.Add(strTable & "'CW104', 'http://squall.sfsu.edu/crws/archive/jetstream_archive.html','','',1,0,0)")
        colItems.Add(strTable & "'CW105', 'http://www.opc.ncep.noaa.gov/','','',1,0,0)")
        colItems.Add(strTable & "'CW106', 'http://www.ndbc.noaa.gov/','','',1,0,0)")
        colItems.Add(strTable & "'CW107', 'http://nsidc.org/','','',1,0,0)")
        colItems.Add(strTable & "'CW108', 'http://polarview.met.no/','','',1,0,0)")
        colItems.Add(strTable & "'CW109', 'http://www.summitcamp.org/status/weather/index?period=day','','',1,0,0)")

        'Data Information Page Details
        colItems.Add(strTable & "'DW101', 'http://earthquake.usgs.gov/earthquakes/search/','','',1,0,0)")

        'Time & Time Zones Page Details
        colItems.Add(strTable & "'TW101', 'https://www.fcc.gov/encyclopedia/degrees-minutes-seconds-tofrom-decimal-degrees','','',1,0,0)")
        colItems.Add(strTable & "'TW102', 'http://www.timeanddate.com/time/map/','','',1,0,0)")
        colItems.Add(strTable & "'TW103', 'http://www.antipodemap.com/','','',1,0,0)")

        ' The connection is opened once for the whole batch, and Using closes and disposes it when
        ' the method leaves, including after a caught exception.
        Using pDBConnection = New SqlCeConnection(DatabaseConnection())
            ' Open is called outside the Try, so a failure to open the database goes up to the
            ' caller instead of showing the message box below, and m_bSuccess is not changed here
            ' in that case.
            pDBConnection.Open()
            Try
                Dim pDBCmd As New SqlCeCommand
                pDBCmd.Connection = pDBConnection

                ' Statements run in list order, one ExecuteNonQuery each. The first exception
                ' jumps to the Catch, and every statement after the failing one is skipped.
                For Each strCmd In colItems
                    pDBCmd.CommandText = strCmd
                    pDBCmd.ExecuteNonQuery()
                Next

            Catch excep As Exception
                ' Clears the module-level success flag instead of rethrowing, so the caller has to
                ' check m_bSuccess to learn that the web menu data is incomplete.
                m_bSuccess = False
                MessageBox.Show("An error occurred writing the Quake Webs Menu Tags data. [" & excep.Message & "] - Command causing the error was: " & strCmd, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Gives this module's connection string to MGeneral.FillRealtimeStations, which does the
    ''' actual station loading on the opened connection. Unlike the other loaders, this method has
    ''' no Try/Catch, so any exception from the open or the fill reaches the caller and m_bSuccess
    ''' is not touched.
    ''' </summary>
    Private Sub LoadRTStations()
        Using pDBConnection = New SqlCeConnection(DatabaseConnection())
            pDBConnection.Open()
            ' The connection must already be open when it is passed, and it is closed by the Using
            ' as soon as the call returns. FillRealtimeStations must therefore finish its database
            ' work before returning.
            MGeneral.FillRealtimeStations(pDBConnection, False)
        End Using
    End Sub

    ''' <summary>
    ''' Inserts HashValues rows, each linking a CountryID and a signed integer HashValue to a
    ''' ReplacementText. The statements are built and run the same way as in the other loaders, but
    ''' here the error message reports a row counter instead of the failing statement.
    ''' </summary>
    Private Sub LoadHashValues()
        Dim strTable As String = ""
        Dim colItems As New List(Of String)
        Dim iLine As Integer

        iLine = 0

        ' Column order is CountryID, HashValue, ReplacementText. The hash values below are signed
        ' 32-bit literals, written unquoted so they are stored as numbers.
        strTable = "INSERT INTO HashValues (CountryID,HashValue,ReplacementText) VALUES ("

        ' Every row in this list uses the same CountryID, and the entries are sorted by the text
        ' of the number rather than by numeric value. The sort order only affects insertion order.
        colItems.Add(strTable & "'ICE', -1022391694, 'Hvolsvollur')")
        colItems.Add(strTable & "'ICE', -1101256079, 'Thjorsarbru')")
        colItems.Add(strTable & "'ICE', -1229894752, 'Basar')")
        colItems.Add(strTable & "'ICE', -1351526631, 'Raufarholshellir')")
        colItems.Add(strTable & "'ICE', -1493609734, 'Bardarbunga')")
        colItems.Add(strTable & "'ICE', -24951355, 'Siglufjordur')")
        colItems.Add(strTable & "'ICE', -284060224, 'Hveragerdi')")
        colItems.Add(strTable & "'ICE', -464837187, 'Skalafell')")
        colItems.Add(strTable & "'ICE', -623626852, 'Asbyrgi')")
        colItems.Add(strTable & "'ICE', -851597427, 'Skogar')")
        colItems.Add(strTable & "'ICE', -917599762, 'Kopasker')")
        colItems.Add(strTable & "'ICE', 108552343, 'Gjogurta')")
        colItems.Add(strTable & "'ICE', 1629253936, 'Arnes')")
        colItems.Add(strTable & "'ICE', 320936338, 'Grimsey')")
        colItems.Add(strTable & "'ICE', 400269968, 'Herdubreid')")
        colItems.Add(strTable & "'ICE', 501780449, 'Grimsfjall')")
        colItems.Add(strTable & "'ICE', 612155222, 'Godabunga')")

        Using pDBConnection = New SqlCeConnection(DatabaseConnection())
            pDBConnection.Open()
            Try
                Dim pDBCmd As New SqlCeCommand
                pDBCmd.Connection = pDBConnection

                ' Here the loop variable is local to the For Each, which is why the Catch below
                ' cannot show the command text and uses iLine instead.
                For Each strCmd As String In colItems
                    pDBCmd.CommandText = strCmd
                    pDBCmd.ExecuteNonQuery()
                    iLine += 1
                Next

            Catch excep As Exception
                m_bSuccess = False
                ' The same error handling as the other loaders: the flag is cleared, a message is
                ' shown, and the rows already inserted are kept.
                MessageBox.Show("An error occurred writing the Hash Values data. [" & excep.Message & "] at line " & iLine.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Inserts one FiltersList row per filter phrase, with the phrase as the only column. Each
    ''' phrase is stored exactly as written. This method does not remove duplicates or change case.
    ''' </summary>
    Private Sub LoadFilterTexts()
        Dim strTable As String = ""
        Dim colItems As New List(Of String)
        Dim iLine As Integer

        iLine = 0

        ' Unlike the other prefixes, this one stops after VALUES, so each entry supplies its own
        ' parentheses around the single quoted value.
        strTable = "INSERT INTO FiltersList (FilterText) VALUES "

        ' All phrases are lowercase, and some are single words while others are multi-word names.
        ' Any code that matches against this table gets them verbatim.
        colItems.Add(strTable & "('afghanistan')")
        colItems.Add(strTable & "('africa')")
        colItems.Add(strTable & "('alaska')")
        colItems.Add(strTable & "('alaskan peninsula')")
        colItems.Add(strTable & "('algeria')")
        colItems.Add(strTable & "('atlantic')")
        colItems.Add(strTable & "('andreanof')")
        colItems.Add(strTable & "('antarctic')")
        colItems.Add(strTable & "('arizona')")
        colItems.Add(strTable & "('arkansas')")
        colItems.Add(strTable & "('azores')")
        colItems.Add(strTable & "('baja')")
        colItems.Add(strTable & "('beaufort')")
        colItems.Add(strTable & "('bering')")
        colItems.Add(strTable & "('bio-bio')")
        colItems.Add(strTable & "('bonin')")
        colItems.Add(strTable & "('california')")
        colItems.Add(strTable & "('canary')")
        colItems.Add(strTable & "('cass')")
        colItems.Add(strTable & "('central italy')")
        colItems.Add(strTable & "('chile')")
        colItems.Add(strTable & "('crete')")
        colItems.Add(strTable & "('dominican')")
        colItems.Add(strTable & "('eastern turkey')")
        colItems.Add(strTable & "('fiji')")
        colItems.Add(strTable & "('fox')")
        colItems.Add(strTable & "('france')")
        colItems.Add(strTable & "('geysers')")
        colItems.Add(strTable & "('greece')")
        colItems.Add(strTable & "('greenland')")
        colItems.Add(strTable & "('gulf of california')")
        colItems.Add(strTable & "('gulf')")
        colItems.Add(strTable & "('guy')")
        colItems.Add(strTable & "('haiti')")
        colItems.Add(strTable & "('hawaii')")
        colItems.Add(strTable & "('helen')")
        colItems.Add(strTable & "('hindu kush')")
        colItems.Add(strTable & "('honshu')")
        colItems.Add(strTable & "('hood')")
        colItems.Add(strTable & "('iceland')")
        colItems.Add(strTable & "('indonesia')")
        colItems.Add(strTable & "('iran')")
        colItems.Add(strTable & "('jalisco')")
        colItems.Add(strTable & "('jan mayen')")
        colItems.Add(strTable & "('japan')")
        colItems.Add(strTable & "('kerguelen')")
        colItems.Add(strTable & "('kermadec')")
        colItems.Add(strTable & "('kyushu')")
        colItems.Add(strTable & "('mariana')")
        colItems.Add(strTable & "('missouri')")
        colItems.Add(strTable & "('moro')")
        colItems.Add(strTable & "('near islands')")
        colItems.Add(strTable & "('nevada')")
        colItems.Add(strTable & "('new britain')")
        colItems.Add(strTable & "('new mexico')")
        colItems.Add(strTable & "('new zealand')")
        colItems.Add(strTable & "('north sea')")
        colItems.Add(strTable & "('north')")
        colItems.Add(strTable & "('northern california')")
        colItems.Add(strTable & "('northern mid')")
        colItems.Add(strTable & "('novaya')")
        colItems.Add(strTable & "('oaxaca')")
        colItems.Add(strTable & "('oklahoma')")
        colItems.Add(strTable & "('oregon')")
        colItems.Add(strTable & "('osumi')")
        colItems.Add(strTable & "('papua')")
        colItems.Add(strTable & "('peru')")
        colItems.Add(strTable & "('poland')")
        colItems.Add(strTable & "('port')")
        colItems.Add(strTable & "('portugal')")
        colItems.Add(strTable & "('puerto')")
        colItems.Add(strTable & "('puget')")
        colItems.Add(strTable & "('reykjanes')")
        colItems.Add(strTable & "('rota')")
        colItems.Add(strTable & "('sandwich')")
        colItems.Add(strTable & "('serbia')")
        colItems.Add(strTable & "('sonora')")
        colItems.Add(strTable & "('south africa')")
        colItems.Add(strTable & "('southeastern iran')")
        colItems.Add(strTable & "('southeastern')")
        colItems.Add(strTable & "('southern california')")
        colItems.Add(strTable & "('spain')")
        colItems.Add(strTable & "('st helens')")
        colItems.Add(strTable & "('svalbard')")
        colItems.Add(strTable & "('switzerland')")
        colItems.Add(strTable & "('taiwan')")
        colItems.Add(strTable & "('tennessee')")
        colItems.Add(strTable & "('teton')")
        colItems.Add(strTable & "('toba')")
        colItems.Add(strTable & "('tonga')")
        colItems.Add(strTable & "('turkey')")
        colItems.Add(strTable & "('tyr')")
        colItems.Add(strTable & "('utah')")
        colItems.Add(strTable & "('valparaiso')")
        colItems.Add(strTable & "('vanuatu')")
        colItems.Add(strTable & "('venez')")
        colItems.Add(strTable & "('virgin')")
        colItems.Add(strTable & "('washington')")
        ' This entry contains pipe characters and is stored as one row. Nothing in this method
        ' splits it into separate filters.
        colItems.Add(strTable & "('washington|oregon|vancouver')")
        colItems.Add(strTable & "('weedons')")
        colItems.Add(strTable & "('wyoming')")
        colItems.Add(strTable & "('yellow')")

        Using pDBConnection = New SqlCeConnection(DatabaseConnection())
            pDBConnection.Open()
            Try
                Dim pDBCmd As New SqlCeCommand
                pDBCmd.Connection = pDBConnection

                ' As in LoadHashValues, each statement runs in list order. The first failure skips
                ' all the entries after it.
                For Each strCmd As String In colItems
                    pDBCmd.CommandText = strCmd
                    pDBCmd.ExecuteNonQuery()
                    iLine += 1
                Next

            Catch excep As Exception
                m_bSuccess = False
                ' The reported line is a zero-based position in colItems, not a source line
                ' number.
                MessageBox.Show("An error occurred writing the Filter texts data. [" & excep.Message & "] at line " & iLine.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Inserts AreaShapes rows, each one a named latitude/longitude rectangle plus a NumEvents
    ''' value and an iebOnly flag. The batch runs one statement at a time on a single connection,
    ''' and the first error stops it as in the other loaders.
    ''' </summary>
    Private Sub LoadDefaultShapes()
        Dim strTable As String = ""
        Dim colItems As New List(Of String)
        ' iLine reports the failing position in the message. iRows receives the affected-row count
        ' from each insert.
        Dim iLine As Integer, iRows As Integer

        iLine = 0 : iRows = 0

        ' Column order is ShapeName, MinLatitude, MaxLatitude, MinLongitude, MaxLongitude,
        ' NumEvents, iebOnly. The coordinates are unquoted numeric literals, so the SQL engine
        ' parses them as text in the statement, and the current .NET culture does not change the
        ' decimal point.
        strTable = "INSERT INTO AreaShapes (ShapeName,MinLatitude,MaxLatitude,MinLongitude,MaxLongitude,NumEvents,iebOnly) VALUES ("

        ' MinLongitude 168 is larger than MaxLongitude -156 here, so this box cannot be read as a
        ' simple min to max range. In this list, the three rows where MinLongitude exceeds
        ' MaxLongitude (this one, FIJI/TONGA and POLYNESIA) are also the only rows with iebOnly
        ' set to 1.
        colItems.Add(strTable & "'ALEUTIAN ISLANDS(IEB)',48.0000,57.0000,168.0000,-156.0000,1000,1)")
        ' Coordinates may be written as whole numbers or with any number of decimals. 29 and
        ' 29.0000 give the same stored value.
        colItems.Add(strTable & "'ALGIERS',29,37,-1,8,0,0)")
        colItems.Add(strTable & "'AMERICAN30S',30,39.99,-125,-75,0,0)")
        colItems.Add(strTable & "'BAJA CALIFORNIA',31,34.5,-118,-114.5,0,0)")
        ' A very small box: it spans 40.85 minus 40.79, or 0.06 degrees of latitude, and 14.12
        ' minus 14.03, or 0.09 degrees of longitude.
        colItems.Add(strTable & "'CAMPI FLEGRI',40.79,40.85,14.03,14.12,0,0)")
        colItems.Add(strTable & "'CASCADIA(IEB)',38.0000,51.0000,-128.0000,-118.0000,1000,0)")
        ' The rows marked (IEB) in their names mostly use NumEvents 1000, while most unmarked rows
        ' use 0. That naming is only text, though. The code reads nothing from the name, and the
        ' value comes only from the sixth column.
        colItems.Add(strTable & "'CENTRAL AMERICA(IEB)',4.9200,28.7700,-118.4800,-53.4400,1000,0)")
        colItems.Add(strTable & "'CENTRAL SOUTH AMERICA(IEB)',-39.9100,-0.0140,-89.2830,-57.6560,1000,0)")
        colItems.Add(strTable & "'CHAITEN AREA',-43.2000,-42.4000,-72.9000,-72.3000,0,0)")
        colItems.Add(strTable & "'CHILE 2010',-39.5000,-31.0000,-75.0000,-69.3000,0,0)")
        colItems.Add(strTable & "'CLEVLAND VOLCANO ALASKA',52.0000,53.5000,-170.5000,-168.5000,0,0)")
        colItems.Add(strTable & "'COLORADO - NEW MEXICO BORDER',36.0000,38.0000,-109.0000,-102.0000,0,0)")
        colItems.Add(strTable & "'CUBA HAITI REGION',16.0000,21.0000,-76.0000,-61.0000,0,0)")
        colItems.Add(strTable & "'EAST AFRICAN RIFT(IEB)',-20.6300,26.5900,23.1200,51.5000,1000,0)")
        colItems.Add(strTable & "'EAST MEDITERRANEAN(IEB)',31.5800,41.2200,7.5600,45.8800,1000,0)")
        colItems.Add(strTable & "'EL HIERRO',27.3000,28.1000,-18.5000,-17.6000,0,0)")
        ' Crosses the same boundary as the first row: MinLongitude 170.5 is larger than
        ' MaxLongitude -164.8, and iebOnly is 1.
        colItems.Add(strTable & "'FIJI/TONGA REGION(IEB)',-32.2000,-12.1000,170.5000,-164.8000,1000,1)")
        colItems.Add(strTable & "'GREATER ALASKA',56.0000,67.0000,-161.0000,-137.0000,0,0)")
        colItems.Add(strTable & "'GULF OF ADEN',10.0000,14.0000,43.0000,46.0000,0,0)")
        colItems.Add(strTable & "'HINDU KUSH',34.0000,37.5000,69.0000,72.0000,0,0)")
        colItems.Add(strTable & "'HORN OF AFRICA(IEB)',0.0000,21.7000,37.0000,59.0000,1000,0)")
        colItems.Add(strTable & "'ICELAND',62.2500,66.2500,-24.0000,-12.0000,0,0)")
        colItems.Add(strTable & "'JAPAN REGION(IEB)',22.000,56.000,127.000,159.000,1000,0)")
        colItems.Add(strTable & "'KILAUEA AREA',19.2200,19.5000,-155.2500,-155.1200,0,0)")
        colItems.Add(strTable & "'MADAGASCAR/SEYCHELLES',-27.6060,-1.7580,39.4200,62.6700,1000,0)")
        colItems.Add(strTable & "'MELIMOYU AREA',-44.2000,-43.5000,-73.5000,-72.0000,0,0)")
        ' The only row with NumEvents 2500. All other rows use 0 or 1000.
        colItems.Add(strTable & "'N.SEA OF JAPAN/HOKKAIDO',40.747,47.070,127.771,145.459,2500,0)")
        colItems.Add(strTable & "'NCAL JDF PLATE',40.0000,45.0000,-132.5000,-123.5000,0,0)")
        colItems.Add(strTable & "'NEVADA TEST RANGE',37.6000,37.7000,-116.8000,-116.4000,0,0)")
        colItems.Add(strTable & "'NEW MADRID SZ',34.5000,37.5000,-93.0000,-87.0000,0,0)")
        colItems.Add(strTable & "'NORTH & SOUTH KOREA',33.8,43.2,124,131,1000,0)")
        ' Here MinLongitude 93 is above MaxLongitude -155, the widest of the three reversed boxes,
        ' and again iebOnly is 1.
        colItems.Add(strTable & "'POLYNESIA(IEB)',-33.0000,14.0000,93.0000,-155.0000,1000,1)")
        colItems.Add(strTable & "'PUERTO RICO',17.8000,19.4000,-67.8000,-65.3000,0,0)")
        colItems.Add(strTable & "'SANTA CRUZ ISLANDS',-13.5000,-10.0000,164.0000,169.0000,0,0)")
        colItems.Add(strTable & "'SANTORINI - GREECE',36.0000,36.5000,25.0000,26.0000,0,0)")
        colItems.Add(strTable & "'SE. ASIA REGION(IEB)',9.8000,37.7200,64.5100,107.5800,1000,0)")
        colItems.Add(strTable & "'THE GEYSERS AREA',38.7250,38.8750,-122.9000,-122.6500,0,0)")
        colItems.Add(strTable & "'TIP OF AFRICA',-40.0000,-15.0000,5.0000,40.0000,1000,0)")
        ' Two overlapping boxes cover the same area at different sizes. TOBA AREA spans 1 to 3.5
        ' latitude, and TOBA CALDERA below spans 2 to 3. They are stored as separate named shapes.
        colItems.Add(strTable & "'TOBA AREA',1,3.5,94,100,0,0)")
        colItems.Add(strTable & "'TOBA CALDERA',2.0000,3.0000,98.2500,99.2500,0,0)")
        colItems.Add(strTable & "'VALPARAISO AREA',-32.9,-32,-73,-71,0,0)")
        colItems.Add(strTable & "'WIDER CA AREA',27,40,-123,-114,0,0)")
        colItems.Add(strTable & "'YELLOWSTONE PARK',44.1023,45.1085,-111.1074,-109.98,0,0)")

        Using pDBConnection = New SqlCeConnection(DatabaseConnection())
            pDBConnection.Open()
            Try
                Dim pDBCmd As New SqlCeCommand
                pDBCmd.Connection = pDBConnection

                For Each strCmd As String In colItems
                    pDBCmd.CommandText = strCmd
                    ' ExecuteNonQuery returns the number of rows the INSERT affected, which is 1
                    ' for each successful single-row statement.
                    iRows = pDBCmd.ExecuteNonQuery()
                    iLine += 1
                Next

            Catch excep As Exception
                m_bSuccess = False
                ' As in the other loaders, the flag is cleared and the message shows the
                ' zero-based position of the failing shape statement. The shapes inserted before
                ' it remain in AreaShapes.
                MessageBox.Show("An error occurred writing the default Shapes data. [" & excep.Message & "] at line " & iLine.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Using
    End Sub

#End Region

End Module
