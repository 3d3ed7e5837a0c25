' Fills a new SQL Server Compact configuration database with fixed seed rows: download job
' definitions in two tables, menu attach points, and the system menu tree. Each routine builds a
' list of complete INSERT statements as string literals, opens its own connection from
' DatabaseConnection, and runs them in list order on one reused command. The first statement that
' throws ends the loop, clears m_bSuccess and shows a message box. Rows inserted before it stay,
' because no transaction is opened. The routines share only m_bSuccess and the connection string,
' and each needs its target table to exist already.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports QVSCommonRoutines.MainModule

Partial Module MConfigCreate

    ''' <summary>
    ''' Seeds 15 DataJobs rows and then 24 DataJobsLite rows, so 39 statements run through one loop.
    ''' Most provider codes appear in both tables, but the two sets of columns differ and each row
    ''' must keep its values in the same order as its column list.
    ''' </summary>
    Private Sub AddDataAndImageJobs()
        'Data jobs
        Dim sCmd As String
        Dim sTmp As String = ""
        Dim oList As New List(Of String)
        Dim nCount As Integer = 0
        Dim lCmd As String
        ' Single quotes in the data folder path are doubled so the path stays inside the SQL
        ' string literal. For example, C:\Ann's becomes C:\Ann''s. Without this, an apostrophe in
        ' the path would end the literal early and every DataJobs INSERT would fail.
        Dim sHomeLoc As String = Replace(MGeneral.Config().ApplicationDataFolder, "'", "''")
        Dim sLogo As String = ""

        ' lCmd is also the loop variable below, so it must have a value before the loop in case
        ' the Catch reads it.
        lCmd = ""

        ' Each row must supply 33 values: the class code, URL and file fields, three PartFormat
        ' fields, the flags, OutputFolder, SecondaryURL, ten Seek values, SeekTerminator,
        ' StoreUnzipAs, and five trailing integers (Suspended, ZippedFile, ZipType,
        ' IgnoreInClassList, JobTicks). sTmp is reused as the shared prefix, so each row string is
        ' prefix plus values plus the closing parenthesis.
        sTmp = "INSERT INTO DataJobs(DataClass,AddDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,PartFormat2,PartFormat3,Initialised,MasterJob,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,Suspended,ZippedFile,ZipType,IgnoreInClassList,JobTicks) VALUES ("
        ' US07M1 is the only row with MasterJob set to 1, the thirteenth value. The other USGS
        ' summary rows that follow carry Suspended = 1.
        oList.Add(sTmp & "'US07M1',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/1.0_week.geojson',0,'yyyy-MM-dd','usgs10W.json','','','','','',1,1,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',0,0,0,0,0)")
        oList.Add(sTmp & "'US07M2',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_week.geojson',0,'yyyy-MM-dd','usgs25W.json','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',1,0,0,0,0)")
        oList.Add(sTmp & "'US07M4',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_week.geojson',0,'yyyy-MM-dd','usgs45W.json','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',1,0,0,0,0)")
        oList.Add(sTmp & "'US30M2',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_month.geojson',0,'yyyy-MM-dd','usgs25M.json','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',1,0,0,0,0)")
        oList.Add(sTmp & "'US30M4',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_month.geojson',0,'yyyy-MM-dd','usgs45M.json','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',1,0,0,0,0)")
        ' EMSC and TAIW are the only DataJobs rows with DatedDownload set to 1. Their URLs keep
        ' the |1|, |2| and |YRMTH| tokens as literal text. EMSC also fills Seek0, Seek1 and
        ' SeekTerminator with markup fragments, and PhysicalFile is 1.
        oList.Add(sTmp & "'EMSC',0,'http://www.emsc-csem.org/Earthquake/index.php?filter=yes&start_date=|1|&end_date=|2|&min_intens=0&max_intens=8&export=kml',1,'yyyy-MM-dd','export_EMSC.kml','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',1,'','<Placemark>','![CDATA[ ','','','','','','','','','</Folder>','',0,0,0,0,0)")
        oList.Add(sTmp & "'NEWZ',0,'http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake_search_v1&outputFormat=csv&cql_filter=origintime>=',0,'yyyy-MM-dd','nzquakes.csv','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'http://beta.geonet.org.nz/quakes/services/felt.json','','','','','','','','','','','','',0,0,0,0,0)")
        oList.Add(sTmp & "'AUST',0,'http://www.ga.gov.au/earthquakes/recentQuakes.do?when=5&where=2&which=false&x=27&y=1',0,'yyyy-MM-dd','australiaonly.html','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',0,0,0,0,0)")
        ' ICE is the only DataJobs row with Initialised set to 0. It also ends with Suspended = 1
        ' and JobTicks = 15.
        oList.Add(sTmp & "'ICE',0,'http://en.vedur.is/earthquakes-and-volcanism/earthquakes/',0,'yyyy-MM-dd','allicelandquakes.htm','','','','','',0,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'http://en.vedur.is','VI.quakeInfo = [{','','','','','','','','','','','',1,0,0,0,15)")
        oList.Add(sTmp & "'JMA',0,'http://www.jma.go.jp/en/quake/quake_local_index.html',0,'yyyy-MM-dd','jmaquakes.htm','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'http://www.jma.go.jp/en/quake/','','','','','','','','','','','','',0,0,0,0,15)")
        oList.Add(sTmp & "'GRNOA',0,'http://bbnet.gein.noa.gr/rss',0,'yyyy-MM-dd','revised_events_24h.xml','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',1,'','','','','','','','','','','','','',0,0,0,0,55)")
        oList.Add(sTmp & "'BGSUK',0,'http://www.bgs.ac.uk/feeds',0,'yyyy-MM-dd','MhSeismology.xml','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',1,'','','','','','','','','','','','','',0,0,0,0,115)")
        oList.Add(sTmp & "'NRCAN',0,'http://www.earthquakescanada.nrcan.gc.ca/data/eq_location/?format=json',0,'yyyy-MM-dd','canada.json','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',0,0,0,0,55)")
        ' The doubled double quotes are VB escaping, so the SQL text receives <div id="eqlist">
        ' with single double quotes.
        oList.Add(sTmp & "'GFZP',0,'http://geofon.gfz-potsdam.de/eqinfo/list.php?datemin=&datemax=&latmin=&latmax=&lonmin=&lonmax=&magmin=&fmt=html&nmax=300',0,'yyyy-MM-dd','potsdam.html','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','<div id=""eqlist"">','','','','','','','','','','<tr >','',0,0,0,0,55)")
        oList.Add(sTmp & "'TAIW',0,'http://scweb.cwb.gov.tw/Page.aspx?ItemId=26&loc=en&Date=|YRMTH|&gis=n',1,'yyyy-MM-dd','taiwan.html','','','','','',1,0,'" & sHomeLoc & "\QVS Data Folder\Import',0,'','>Location</th>','','','','','','','','','','','',1,0,0,0,115)")
        ' DataJobsLite takes 39 values per row. Every literal uses the N prefix so it is sent as a
        ' Unicode string. OutputFolder holds the fixed text $AppImportFolder instead of the
        ' resolved sHomeLoc path, so these rows do not depend on where the data folder lives. The
        ' bound columns are set to -90, 90, -180 and 180 on every row, which is the full latitude
        ' and longitude range.
        sTmp = "INSERT INTO DataJobsLite (DataClassLite,DataProviderTag,DataProviderName,Initialised,Active,DisplayTab,SouthBound,NorthBound,WestBound,EastBound,LowerDisplayMagnitude,LowerCollectMagnitude,CollectionDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,PartFormat2,PartFormat3,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,ZippedFile,ZipType) VALUES ("
        oList.Add(sTmp & "N'AUST',N'aust',N'GeoScience',1,1,4,-90,90,-180,180,1,0,0,N'http://www.ga.gov.au/earthquakes/recentQuakes.do?when=5&where=2&which=false&x=27&y=1',0,N'yyyy-MM-dd',N'australiaonly.html',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'BGSUK',N'bgs',N'BGS-UK',1,0,0,-90,90,-180,180,1,0,0,N'http://www.bgs.ac.uk/feeds',0,N'yyyy-MM-dd',N'MhSeismology.xml',N'',N'',N'',N'',N'',N'$AppImportFolder',1,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        ' Here BaseURL is the single character ~ and the incoming file is export_EMSC.json, while
        ' the DataJobs EMSC row has a KML URL and file name. The two tables are not kept in step.
        oList.Add(sTmp & "N'EMSC',N'emsc',N'EMSC-CESM',1,1,2,-90,90,-180,180,3,3,3,N'~',1,N'yyyy-MM-dd',N'export_EMSC.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'<Placemark>',N'!CDATA ',N'',N'',N'',N'',N'',N'',N'',N'',N'</Folder>',N'',0,0)")
        ' Rows such as this one, with Initialised 0, an empty BaseURL and zero magnitudes, fill
        ' only the identity columns and defaults.
        oList.Add(sTmp & "N'ESPANA',N'spain',N'NGI Spain',0,0,0,-90,90,-180,180,0,0,0,N'',1,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'GFZP',N'gfzp',N'GFZ Potsdam',1,0,0,-90,90,-180,180,3,3,3,N'http://geofon.gfz-potsdam.de/eqinfo/list.php?datemin=&datemax=&latmin=&latmax=&lonmin=&lonmax=&magmin=&fmt=html&nmax=300',0,N'yyyy-MM-dd',N'potsdam.html',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'<div id=""eqlist"">',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'<tr >',N'',0,0)")
        oList.Add(sTmp & "N'GRNOA',N'noa',N'NOA Greece',1,0,0,-90,90,-180,180,3,0,0,N'http://bbnet.gein.noa.gr/rss',0,N'yyyy-MM-dd',N'revised_events_24h.xml',N'',N'',N'',N'',N'',N'$AppImportFolder',1,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'ICE',N'vedur',N'IMO Iceland',0,0,0,-90,90,-180,180,0,0,0,N'',1,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'IRAN',N'iran',N'Iranian Seismic Data',0,0,0,-90,90,-180,180,0,0,0,N'',1,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'JMA',N'jma',N'Japan Meterological Office',1,0,0,-90,90,-180,180,1,0,0,N'http://www.jma.go.jp/en/quake/quake_local_index.html',0,N'yyyy-MM-dd',N'jmaquakes.htm',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'http://www.jma.go.jp/en/quake/',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'LDEO',N'ldeo',N'LDEO Seismology Research',0,0,0,-90,90,-180,180,0,0,0,N'http://www.ldeo.columbia.edu/~ekstrom/Research/SWD/current/RADB_SWD_grd.html',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'NEWZ',N'newz',N'GeoNet',1,1,3,-90,90,-180,180,1,0,0,N'http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake_search_v1&outputFormat=csv&cql_filter=origintime>=',1,N'yyyy-MM-dd',N'nzquakes.csv',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'http://beta.geonet.org.nz/quakes/services/felt.json',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'NRCAN',N'nrcan',N'Natural Resources Canada',1,1,0,-90,90,-180,180,1,0,0,N'http://www.earthquakescanada.nrcan.gc.ca/data/eq_location/?format=json',0,N'yyyy-MM-dd',N'canada.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'OKLA',N'ogs',N'Oklahoma Geological Survey',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'SWISS',N'ethz',N'Switzerland',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'TAIW',N'taiw',N'Taiwan',1,0,0,-90,90,-180,180,1,0,0,N'http://scweb.cwb.gov.tw/Page.aspx?ItemId=26&loc=en&Date=|YRMTH|&gis=n',1,N'yyyy-MM-dd',N'taiwan.html',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'>Location</th>',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'THAI',N'thai',N'Thailand',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'TURK',N'turk',N'Turkey',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        ' All five USGS rows share the DataProviderTag usgs and are told apart only by
        ' DataClassLite. Among them, US07M4 is the only one with Active set to 1.
        oList.Add(sTmp & "N'US07M1',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/1.0_week.geojson',0,N'yyyy-MM-dd',N'usgs10W.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'US07M2',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_week.geojson',0,N'yyyy-MM-dd',N'usgs25W.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'US07M4',N'usgs',N'USGS',1,1,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_week.geojson',0,N'yyyy-MM-dd',N'usgs45W.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'US30M2',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_month.geojson',0,N'yyyy-MM-dd',N'usgs25M.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'US30M4',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_month.geojson',0,N'yyyy-MM-dd',N'usgs45M.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'UTAH',N'utah',N'Univ. Of Utah',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
        oList.Add(sTmp & "N'WASH',N'pnsn',N'Pacific Northwest',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")

        ' The Using block disposes the connection whether the loop finishes or the Catch runs.
        Using oCon As New SqlCeConnection(DatabaseConnection)
            oCon.Open()
            Try
                Dim oCmd As New SqlCeCommand
                oCmd.Connection = oCon

                ' The loop reuses the outer lCmd instead of declaring a new variable. When
                ' ExecuteNonQuery throws, lCmd still holds the statement that failed, and the
                ' Catch shows it.
                For Each lCmd In oList
                    oCmd.CommandText = lCmd
                    oCmd.ExecuteNonQuery()
                    ' nCount counts only successful inserts, so it equals the zero-based index of
                    ' a failing statement. A failure on the first DataJobsLite row reports 15,
                    ' because the 15 DataJobs rows come before it.
                    nCount += 1
                Next
            Catch ex As Exception
                ' These routines only ever clear m_bSuccess and never set it to True. A failure
                ' here therefore stays recorded through any later calls.
                m_bSuccess = False
                MessageBox.Show("An error occurred writing the Data and Image jobs data. [" & ex.Message & "] at line " & nCount.ToString & vbCrLf & vbCrLf & " The line causing the error is: " & lCmd, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Using

    End Sub
    ''' <summary>
    ''' Seeds three AttachPoints rows. Each maps a table name to a menu under the root name mnuMy,
    ''' and all three use Direction 1.
    ''' </summary>
    Private Sub CreateAttachPoints()
        Dim sCmd As String
        Dim sTmp As String = ""
        Dim oList As New List(Of String)

        ' sTmp is declared and cleared, but this routine never reads it.
        sTmp = ""

        ' sCmd first holds the shared INSERT prefix. It is safe to reuse as the loop variable
        ' below only because every row string has been built before the loop starts.
        sCmd = "INSERT INTO AttachPoints (TableName,RootMenuName,MenuName,Direction) VALUES ("
        oList.Add(sCmd & "'MyCamsItems','mnuMy', 'mnuMyWebCams', 1)")
        oList.Add(sCmd & "'MyWebsItems','mnuMy', 'mnuMyWebUrls', 1)")
        oList.Add(sCmd & "'MySIAItems','mnuMy', 'mnuSIA', 1)")

        Using oCon As New SqlCeConnection(DatabaseConnection)
            oCon.Open()
            Try
                Dim oCmd As New SqlCeCommand
                oCmd.Connection = oCon

                ' No counter is kept here, so on a failure the message gives only the exception
                ' text, not which of the three rows failed.
                For Each sCmd In oList
                    oCmd.CommandText = sCmd
                    oCmd.ExecuteNonQuery()
                Next
            Catch ex As Exception
                m_bSuccess = False
                MessageBox.Show("An error occurred writing the Attachment Points data. [" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Using

    End Sub
    ''' <summary>
    ''' Seeds the SystemMenus tree. nodeName encodes the hierarchy as parent|child, so a child is
    ''' found by the text before the pipe. The seven root rows have IsRoot 1 and Ordinal values 0
    ''' through 6, which set the top-level order. Children start again at Ordinal 1 under each
    ''' parent.
    ''' </summary>
    Private Sub LoadSystemMenus()
        Dim sCmd As String
        Dim sTmp As String = ""
        Dim oList As New List(Of String)
        ' nCount counts completed inserts, so it points at the failing row in the error message.
        Dim nCount As Integer = 0

        sTmp = ""

        ' Eight values per row: node name, display text, tooltip, IsRoot flag, colour code,
        ' canAttach flag, Direction and Ordinal.
        sCmd = "INSERT INTO SystemMenus (nodeName,nodeText,ToolTipText,IsRoot,textColour,canAttach,Direction,Ordinal) VALUES ("
        oList.Add(sCmd & "'sysView', 'View', '', 1, 'LG', 0, 0, 0)")
        ' The three subunder roots are the only root rows with canAttach set to 1, and all three
        ' keep Direction 0.
        oList.Add(sCmd & "'subunderQWebs', 'Quake Webs', '', 1, 'LG', 1, 0, 1)")
        oList.Add(sCmd & "'subunderVWebs', 'Volcano Webs', '', 1, 'LG', 1, 0, 2)")
        oList.Add(sCmd & "'subunderSWebs', 'Sun Webs', '', 1, 'LG', 1, 0, 3)")
        oList.Add(sCmd & "'sysMy', 'My...', '', 1, 'LG', 0, 0, 4)")
        oList.Add(sCmd & "'sysData', 'Data', '', 1, 'LG', 0, 0, 5)")
        oList.Add(sCmd & "'sysTools', 'Tools', '', 1, 'LG', 0, 0, 6)")

        oList.Add(sCmd & "'sysView|sysLists', 'Quake event lists', '', 0, 'LG', 0, 0, 1)")
        oList.Add(sCmd & "'sysView|sysCharts', 'Chart data', '', 0, 'LG', 0, 0, 2)")
        ' Separator entries use a row of dashes as their text. Each needs its own nodeName, such
        ' as sepSep1 or sepSep2, to keep the parent|child names distinct.
        oList.Add(sCmd & "'sysView|sepSep1', '---------------', '', 0, 'LG', 0, 0, 3)")

        oList.Add(sCmd & "'sysView|sysWebicorder', 'Webicorder files...', '', 0, 'LG', 0, 0, 4)")
        oList.Add(sCmd & "'sysView|sepSep2', '---------------', '', 0, 'LG', 0, 0, 5)")
        oList.Add(sCmd & "'sysView|sysCamSnag', 'Webcam/Image Snagger', '', 0, 'LG', 0, 0, 6)")
        ' Child nodes whose names start with subright are the ones with both canAttach and
        ' Direction set to 1.
        oList.Add(sCmd & "'sysView|subrightWebCams', 'Web Cams...', '', 0, 'LG', 1, 1, 7)")

        oList.Add(sCmd & "'sysMy|subrightMyCams', 'My Web Cams...', '', 0, 'LG', 1, 1, 1)")
        oList.Add(sCmd & "'sysMy|subrightMySites', 'My Web Sites...', '', 0, 'LG', 1, 1, 2)")
        oList.Add(sCmd & "'sysMy|sysMyHelis', 'My Helicorder List', '', 0, 'LG', 0, 0, 3)")
        oList.Add(sCmd & "'sysMy|sysGoToWeb', 'Go to a web site...', '', 0, 'LG', 0, 0, 4)")
        oList.Add(sCmd & "'sysMy|sepSepMy1', '---------------', '', 0, 'LG', 0, 0, 5)")
        ' The tooltip uses a backtick in place of an apostrophe. A plain apostrophe would end the
        ' SQL literal unless it were doubled. This row is also the only one with the colour code
        ' GOLD instead of LG.
        oList.Add(sCmd & "'sysMy|sysSIA', 'Special Interest Areas', 'This set of menus has it`s own program.', 0, 'GOLD', 0, 0, 6)")

        oList.Add(sCmd & "'sysData|sysImportData', 'Import Quake Data', '', 0, 'LG', 0, 0, 1)")
        oList.Add(sCmd & "'sysData|sysReviewDups', 'Review Duplicates', '', 0, 'LG', 0, 0, 2)")
        oList.Add(sCmd & "'sysData|sysExportData', 'Export Data', '', 0, 'LG', 0, 0, 3)")
        oList.Add(sCmd & "'sysData|sepSep3', '---------------', '', 0, 'LG', 0, 0, 4)")

        oList.Add(sCmd & "'sysTools|sysImageViewer', 'Image Viewer', '', 0, 'LG', 0, 0, 1)")
        oList.Add(sCmd & "'sysTools|sysAudio', 'Audio', '', 0, 'LG', 0, 0, 2)")
        oList.Add(sCmd & "'sysTools|sysMagDiff', 'Magnitude Diff. Calculator', '', 0, 'LG', 0, 0, 3)")
        oList.Add(sCmd & "'sysTools|sysPlaceName', 'Place Name from Lat/Lon', '', 0, 'LG', 0, 0, 4)")
        oList.Add(sCmd & "'sysTools|sepSep4', '---------------', '', 0, 'LG', 0, 0, 5)")
        oList.Add(sCmd & "'sysTools|sysDataCentre', 'Launch Data Centre', '', 0, 'LG', 0, 0, 6)")

        oList.Add(sCmd & "'sysTools|sepSep5', '---------------', '', 0, 'LG', 0, 0, 7)")
        oList.Add(sCmd & "'sysTools|sysCM', 'Create / Maintain Menus', 'This section of the program.', 0, 'LG', 0, 0, 8)")
        oList.Add(sCmd & "'sysTools|sysSIAM', 'Create / Maintain Special Interest Area', '', 0, 'LG', 0, 0, 9)")
        oList.Add(sCmd & "'sysTools|sysSettings', 'Settings', '', 0, 'LG', 0, 0, 10)")
        ' Additional Tools is the only attachable child under sysTools. Its Ordinal of 11 places
        ' it between Settings (10) and Set Up Helicorder Page (12).
        oList.Add(sCmd & "'sysTools|subrightAddTools', 'Additional Tools...', '', 0, 'LG', 1, 1, 11)")

        oList.Add(sCmd & "'sysTools|sysSetHelis', 'Set Up Helicorder Page', '', 0, 'LG', 0, 0, 12)")
        oList.Add(sCmd & "'sysTools|sysBrSelect', 'Turn On Browser Select', '', 0, 'LG', 0, 0, 13)")

        Using oCon As New SqlCeConnection(DatabaseConnection)
            oCon.Open()
            Try
                Dim oCmd As New SqlCeCommand
                oCmd.Connection = oCon

                ' As in CreateAttachPoints, the prefix variable sCmd is overwritten by the loop.
                ' This works because the list is already complete.
                For Each sCmd In oList
                    oCmd.CommandText = sCmd
                    oCmd.ExecuteNonQuery()
                    nCount += 1
                Next
            Catch ex As Exception
                m_bSuccess = False
                ' The item number is the count of rows already written. A report of item 5 means
                ' the sixth statement failed, which is the sysData root row, since the list starts
                ' sysView, subunderQWebs, subunderVWebs, subunderSWebs, sysMy, sysData.
                MessageBox.Show("An error occurred writing the System Menus data. [" & ex.Message & "] writing item " & nCount.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Using

    End Sub
End Module
