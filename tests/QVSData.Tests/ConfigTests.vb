Imports System.IO
Imports System.Data.SqlServerCe
Imports QVSConfiguration

''' <summary>
''' The jobs of QVSConfiguration (parameters, data jobs, SQL texts) and QVSCR
''' (CommonRoutines on QDCData.sdf), run on ConfigDB.sdf and QDCData.sdf made where the program
''' keeps them (under Mono: /usr/share/Fabrikam Labs/QVSData Logs).
''' </summary>
<Collection("QVS databases")>
Public Class ConfigTests
    Implements IClassFixture(Of ConfigTests.Databases)

    ''' <summary>
    ''' Makes both databases afresh with the tables and seed rows QVSData's MConfigCreate (ParameterValues,
    ''' DataJobs) and FCompactCreate (tbl_USGSDataQVS from MGeneral.CreateQVSTable) define.
    ''' </summary>
    Public Class Databases
        ''' <summary>
        ''' Every database file, the notes file and the folders the tests create are resolved under
        ''' this one path, which comes from CommonApplicationData; derived fixtures inherit it, so
        ''' all test classes in the collection work on the same files.
        ''' </summary>
        Public ReadOnly Folder As String = New QVSEventsHandler.CommonApplicationData().ApplicationFolderPath

        ''' <summary>
        ''' The constructor rebuilds ConfigDB.sdf and then QDCData.sdf. ConfigDB.sdf gets one
        ''' ParameterValues row, ID 630, value 30 within limits 1 to 30, and three DataJobs rows.
        ''' xUnit builds the fixture once per test class, and classes in the "QVS databases"
        ''' collection run one after another, so each class starts from these files.
        ''' </summary>
        Public Sub New()
            ' The 33 columns named here fix the order of the values each job row appends. The
            ' fifth value from the end is Suspended: 0 for US07M1 and EMSC, 1 for US07M2, which is
            ' what the job-list test expects.
            Dim jobs As String = "INSERT INTO DataJobs(DataClass,AddDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,PartFormat2,PartFormat3,Initialised,MasterJob,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,Suspended,ZippedFile,ZipType,IgnoreInClassList,JobTicks) VALUES ("
            ' The two CREATE TABLE statements come before the inserts because Run executes the
            ' statements in order on one connection.
            Make("ConfigDB.sdf",
                 "CREATE TABLE [ParameterValues] ([ParameterID] int NOT NULL,[ParameterDataType] smallint NOT NULL CONSTRAINT DF_ParameterValues_ParameterDataType  DEFAULT ((1)),[ParameterName] nvarchar(100) NOT NULL CONSTRAINT DF_ParameterValues_ParameterName  DEFAULT (''),[ParameterValue] nvarchar(300) NOT NULL CONSTRAINT DF_ParameterValues_ParameterValue  DEFAULT (''),[LowerLimit] nvarchar(100) NOT NULL CONSTRAINT DF_ParameterValues_LowerLimit  DEFAULT (''),[UpperLimit] nvarchar(100) NOT NULL CONSTRAINT DF_ParameterValues_UpperLimit  DEFAULT (''),[UsesLimits] bit NOT NULL CONSTRAINT DF_ParameterValues_UsesLimits  DEFAULT ((1)),[Description] nvarchar(1000) NOT NULL CONSTRAINT DF_ParameterValues_Description  DEFAULT (''),CONSTRAINT PK_ParameterValues PRIMARY KEY ([ParameterID]))",
                 "CREATE TABLE [DataJobs] ([DataClass] nvarchar(100) NOT NULL,[AddDays] int NOT NULL CONSTRAINT DF_DataJobs_adddays  DEFAULT ((0)),[BaseURL] nvarchar(300) NOT NULL,[DatedDownload] bit NOT NULL CONSTRAINT DF_DataJobs_dateddownload  DEFAULT ((0)),[DateFormat] nvarchar(20) NOT NULL CONSTRAINT DF_DataJobs_dateformat  DEFAULT (('yyyy-MM-dd')),[IncomingFileName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_incomingfilename  DEFAULT (('')),[IncomingName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_incomingname  DEFAULT (('')),[IncomingExtension] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_incomingextension  DEFAULT (('')),[PartFormat1] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_partformat1  DEFAULT (('')),[PartFormat2] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_partformat2  DEFAULT (('')),[PartFormat3] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_partformat3  DEFAULT (('')),[Initialised] bit NOT NULL CONSTRAINT DF_DataJobs_initialised  DEFAULT ((0)),[MasterJob] bit NOT NULL CONSTRAINT DF_DataJobs_masterjob  DEFAULT ((0)),[OutputFolder] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobs_outputfolder  DEFAULT (('')),[PhysicalFile] bit NOT NULL CONSTRAINT DF_DataJobs_physicalfile  DEFAULT ((0)),[SecondaryURL] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobs_secondaryurl  DEFAULT (('')),[Seek0] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek0  DEFAULT (('')),[Seek1] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek1  DEFAULT (('')),[Seek2] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek2  DEFAULT (('')),[Seek3] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek3  DEFAULT (('')),[Seek4] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek4  DEFAULT (('')),[Seek5] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek5  DEFAULT (('')),[Seek6] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek6  DEFAULT (('')),[Seek7] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek7  DEFAULT (('')),[Seek8] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek8  DEFAULT (('')),[Seek9] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek9  DEFAULT (('')),[SeekTerminator] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seekterminator  DEFAULT (('')),[StoreUnzipAs] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobs_storeunzipas  DEFAULT (('')),[Suspended] bit NOT NULL CONSTRAINT DF_DataJobs_suspended  DEFAULT ((1)),[ZippedFile] bit NOT NULL CONSTRAINT DF_DataJobs_zippedfile  DEFAULT ((0)),[ZipType] int NOT NULL CONSTRAINT DF_DataJobs_ziptype  DEFAULT ((0)),[IgnoreInClassList] bit NOT NULL CONSTRAINT DF_DataJobs_ignoreinclasslist  DEFAULT ((0)),[JobTicks] int NOT NULL CONSTRAINT DF_DataJobs_jobticks  DEFAULT ((0)), CONSTRAINT PK_DataJobs PRIMARY KEY ([DataClass]))",
                 Parameter & "630,1,'ProviderDaysUSGS','30','1','30',1,'The number of days from when a USGS event was posted after which the provider details will not be available.')",
                 jobs & "'US07M1',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/1.0_week.geojson',0,'yyyy-MM-dd','usgs10W.json','','','','','',1,1,'" & Folder & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',0,0,0,0,0)",
                 jobs & "'US07M2',0,'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_week.geojson',0,'yyyy-MM-dd','usgs25W.json','','','','','',1,0,'" & Folder & "\QVS Data Folder\Import',0,'','','','','','','','','','','','','',1,0,0,0,0)",
                 jobs & "'EMSC',0,'http://www.emsc-csem.org/Earthquake/index.php?filter=yes&start_date=|1|&end_date=|2|&min_intens=0&max_intens=8&export=kml',1,'yyyy-MM-dd','export_EMSC.kml','','','','','',1,0,'" & Folder & "\QVS Data Folder\Import',1,'','<Placemark>','![CDATA[ ','','','','','','','','','</Folder>','',0,0,0,0,0)")
            ' QDCData.sdf starts with only the table CreateQVSTable returns; DataJobsTests adds
            ' more tables through Exec.
            Make("QDCData.sdf", QVSData.MGeneral.CreateQVSTable("tbl_USGSDataQVS", "usgs", "usgs"))
            ' The notes file is deleted so the missing-parameter test finds only the single line
            ' its own call writes.
            If File.Exists(Path.Combine(Folder, "admin-notes.txt")) Then File.Delete(Path.Combine(Folder, "admin-notes.txt"))
        End Sub

        ''' <summary>
        ''' Make deletes any earlier file first, so each fixture starts from an empty database and
        ''' not from rows left by an earlier class or run.
        ''' </summary>
        Private Sub Make(FileName As String, ParamArray Statements() As String)
            Dim sdf As String = Path.Combine(Folder, FileName)
            If File.Exists(sdf) Then File.Delete(sdf)
            ' This fuller connection string is used only to create the file; Run and RunWith later
            ' open it with just the path and the empty password.
            Dim connect As String = "Data Source=" & sdf & ";Encrypt Database=False;Max Database Size=4091;Persist Security Info=False;Max Buffer Size=1024;Password='';"
            Call New SqlCeEngine(connect).CreateDatabase()
            ' Run receives the full path here, because it is Shared and does not know Folder.
            Run(sdf, Statements)
        End Sub

        ''' <summary>The start of an INSERT of a row of ParameterValues, its values to follow.</summary>
        Friend Const Parameter As String = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("

        ''' <summary>Tables of QDCData.sdf as QVSData's FCompactCreate makes them.</summary>
        Friend Const DiscardPairsTable As String = "CREATE TABLE tbl_DiscardPairs(DateTimeAsString nvarchar(24) NOT NULL,PrimeEvent nvarchar(50) NOT NULL,MatchedEvent nvarchar(50) NOT NULL,AutoID int IDENTITY(1,1) NOT NULL, CONSTRAINT PK_tbl_DiscardPairs PRIMARY KEY(DateTimeAsString,AutoID))"
        Friend Const WaitReviewTable As String = "CREATE TABLE tbl_WaitReview(AutoID int IDENTITY(1,1) NOT NULL,ImportDate datetime NULL,Provider nvarchar(20) NOT NULL CONSTRAINT DF_tbl_WaitReview_provider  DEFAULT (''),ValuesString nvarchar(500) NOT NULL CONSTRAINT DF_tbl_WaitReview_valuesstring  DEFAULT (''),FailureReason nvarchar(100) NOT NULL CONSTRAINT DF_tbl_WaitReview_failurereason  DEFAULT (''), CONSTRAINT PK_tbl_WaitReview PRIMARY KEY (AutoID))"

        ''' <summary>Runs the statements on the database File (the other test classes' fixtures too).</summary>
        Public Shared Sub Run(File As String, ParamArray Statements() As String)
            ' All statements share one connection that is opened once, and each command is
            ' disposed after it runs. There is no transaction, so if a statement throws, the ones
            ' before it stay applied and the ones after it never run.
            Using cn As New SqlCeConnection("Data Source=" & File & ";Password='';")
                cn.Open()
                For Each sql As String In Statements
                    Using cmd As New SqlCeCommand(sql, cn)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End Sub

        ''' <summary>Runs the statements on the database FileName of the folder.</summary>
        Public Sub Exec(FileName As String, ParamArray Statements() As String)
            ' Exec is Run with the file name resolved under Folder; derived fixtures use it to add
            ' tables and rows.
            Run(Path.Combine(Folder, FileName), Statements)
        End Sub

        ''' <summary>Runs Sql on the database FileName of the folder, Values as its parameters @p0, @p1, ...</summary>
        Public Sub ExecWith(FileName As String, Sql As String, ParamArray Values() As Object)
            ' ExecWith resolves FileName under Folder the same way and hands the work to the
            ' Shared RunWith.
            RunWith(Path.Combine(Folder, FileName), Sql, Values)
        End Sub

        ''' <summary>Runs Sql on the database File, Values as its parameters @p0, @p1, ...</summary>
        Public Shared Sub RunWith(File As String, Sql As String, ParamArray Values() As Object)
            ' The connection and command are both disposed by the one Using, and the connection is
            ' opened before any parameter is added or the command is run.
            Using cn As New SqlCeConnection("Data Source=" & File & ";Password='';"), cmd As New SqlCeCommand(Sql, cn)
                cn.Open()
                For i As Integer = 0 To Values.Length - 1
                    ' Names are built from the position, so Values(2) binds to @p2; the order of
                    ' Values must match the placeholder numbers in Sql, and an empty Values runs
                    ' Sql with no parameters.
                    cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Adds an event at Time (M-type mb, 10 km deep) to Table of QDCData.sdf.</summary>
        Public Sub AddQuake(Table As String, ID As String, Net As String, Src As String, Time As String, Mag As Decimal, Lat As Decimal, Lon As Decimal, Location As String, Optional Stations As Integer = 0)
            ' The values are passed in column order, not in the order of this method's parameters:
            ' Lat and Lon come before Mag, so Lat binds to Latitude (@p4) and Mag to Magnitude
            ' (@p6). MagType 'mb' and Depth 10 are written as literals.
            ExecWith("QDCData.sdf", "INSERT INTO " & Table & " (QuakeID,NetworkSource,FileSource,DateTimeAsString,Latitude,Longitude,Magnitude,MagType,NumReportingStations,Depth,Location) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,'mb',@p7,10,@p8)",
                     ID, Net, Src, Time, Lat, Lon, Mag, Stations, Location)
        End Sub

        ''' <summary>The rows Sql selects from QDCData.sdf.</summary>
        Public Function Rows(Sql As String) As DataTable
            ' The adapter opens the closed connection for Fill and closes it again, so no Open
            ' call is needed; a query with no matches returns an empty table with its columns.
            Dim dt As New DataTable
            Using cn As New SqlCeConnection("Data Source=" & Path.Combine(Folder, "QDCData.sdf") & ";Password='';")
                Using da As New SqlCeDataAdapter(Sql, cn)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function
    End Class

    ''' <summary>
    ''' This is the shared fixture instance, kept so tests can read Folder and run SQL against the
    ''' same files.
    ''' </summary>
    Private ReadOnly db As Databases

    ''' <summary>
    ''' xUnit passes the class's single fixture instance into each test's constructor.
    ''' </summary>
    Public Sub New(Fixture As Databases)
        db = Fixture
    End Sub

    <Fact>
    Public Sub ParametersAreReadAndWrittenByIdAndByName()
        Dim cfg As New QVSConfig
        ' 30 is the seeded value of parameter 630.
        Assert.Equal(30, cfg.GetParameterForID(EnumSets.PValues.genProviderDaysUSGS))
        Assert.True(cfg.SetParameterForID(EnumSets.PValues.genProviderDaysUSGS, "12"))
        ' Reading by name returns the value just written by ID, so both paths reach the same row.
        Assert.Equal(12, cfg.GetParameterForName("ProviderDaysUSGS"))
        Assert.True(cfg.SetParameterByName("ProviderDaysUSGS", "14"))
        ' A new QVSConfig reads 14, which shows the write reached ConfigDB.sdf and was not only
        ' held in cfg. The value stays 14 for later tests in this class.
        Assert.Equal(14, New QVSConfig().GetParameterForID(EnumSets.PValues.genProviderDaysUSGS))
    End Sub

    <Fact>
    Public Sub AValueOutsideTheParametersLimitsIsRefused()
        Dim cfg As New QVSConfig
        ' The current value is read rather than assumed to be 30, because the other parameter test
        ' may have run first and left 14.
        Dim before As Object = cfg.GetParameterForID(EnumSets.PValues.genProviderDaysUSGS)
        ' 31 is above the row's UpperLimit of 30, and its UsesLimits is 1, so the write is
        ' refused.
        Assert.False(cfg.SetParameterForID(EnumSets.PValues.genProviderDaysUSGS, "31"))
        ' The refusal is recorded in ConfigErrors; its first entry carries code 11.
        Assert.Equal(11, cfg.ConfigErrors()(0).ErrorCode)
        ' A fresh configuration still reads the earlier value, so nothing was written.
        Assert.Equal(before, New QVSConfig().GetParameterForID(EnumSets.PValues.genProviderDaysUSGS))
    End Sub

    <Fact>
    Public Sub AMissingParameterGivesItsDefaultAndIsNotedOnce()
        Dim cfg As New QVSConfig
        ' No genProviderDaysEMSC row was seeded, so the default passed in (7) comes back and the
        ' flag is set.
        Assert.Equal(7, cfg.GetParameterForID(EnumSets.PValues.genProviderDaysEMSC, 7))
        Assert.True(cfg.MissingParameterRecord)
        ' The second request for the same missing parameter must not add a second line to the
        ' notes file.
        cfg.GetParameterForID(EnumSets.PValues.genProviderDaysEMSC, 7)
        Dim notes As String() = File.ReadAllLines(Path.Combine(db.Folder, "admin-notes.txt"))
        ' Exactly one line is expected: it names the parameter and its default, separated by "|".
        Assert.Equal({"Missing Parameter: genProviderDaysEMSC|Default value: 7"}, notes)
    End Sub

    <Fact>
    Public Sub DataJobsAreListedWithTheirFields()
        Dim cfg As New QVSConfig
        ' Without the argument, the suspended US07M2 is left out; with True it is included, listed
        ' last.
        Assert.Equal({"US07M1", "EMSC"}, cfg.GetDataJobsList())
        Assert.Equal({"US07M1", "EMSC", "US07M2"}, cfg.GetDataJobsList(True))
        ' Fields are read back as strings, and bit columns come back as "1" and "0".
        Assert.Equal("export_EMSC.kml", cfg.DataJobsParameter("EMSC", EnumSets.DataJobParams.djpIncomingFileName))
        Assert.Equal("1", cfg.DataJobsParameter("US07M2", EnumSets.DataJobParams.djpSuspended))
        Assert.Equal("0", cfg.DataJobsParameter("US07M1", EnumSets.DataJobParams.djpSuspended))
    End Sub

    <Fact>
    Public Sub SqlTextsNameTheJobsTable()
        Dim cfg As New QVSConfig
        ' The returned text stops at the opening quote, so the caller appends the ID and the
        ' closing quote; the table name comes from the job US07M1.
        Assert.Equal("SELECT QuakeID,NetworkSource,DateTimeAsString,Magnitude, AutoID FROM tbl_USGSDataQVS WHERE QuakeID = '",
                     cfg.FetchSQLT(EnumSets.SQLTextID.stQuakeExists, "US07M1"))
        ' EMSC maps to its own table name. This is text only: no such table exists in the fixture.
        Assert.Equal("tbl_EMSCDataQVS", cfg.FetchSQLT(EnumSets.SQLTextID.stTableNameOnly, "EMSC"))
    End Sub

    <Fact>
    Public Sub CommonRoutinesRunsABatchInOneTransactionAndSelectsRows()
        ' The routines are made in the service mode and work on the fixture's tbl_USGSDataQVS.
        Dim cr As New QVSCR.CommonRoutines(EnumSets.QVSOperationalMode.modeQVSServ)
        Dim ins As String = "INSERT INTO tbl_USGSDataQVS (QuakeID,DateTimeAsString,Magnitude) VALUES "
        Dim ok As Boolean = False
        ' The return value counts the statements run (2), and ok reports success by reference.
        Assert.Equal(2, cr.ExecuteNonQueryFromList(New List(Of String) From {ins & "('us1','2024-01-02 03:04:05',5.1)", ins & "('us2','2024-01-03 03:04:05',6.2)"}, ok))
        Assert.True(ok)
        ' The second statement names a missing table, so the batch fails; us3 must be absent
        ' later, which shows the first insert of the batch was undone with it.
        cr.ExecuteNonQueryFromList(New List(Of String) From {ins & "('us3','2024-01-04 03:04:05',4.0)", "INSERT INTO tbl_NoSuchTable VALUES (1)"}, ok)
        Assert.False(ok)
        Dim hasData As Boolean = False
        ' The LIKE 'us%' filter keeps out the ci9 and ak9 rows the other CommonRoutines test adds,
        ' whichever runs first.
        Dim dt As DataTable = cr.SelectRowsIntoDataTable("SELECT QuakeID, Magnitude FROM tbl_USGSDataQVS WHERE QuakeID LIKE 'us%' ORDER BY QuakeID", hasData)
        Assert.True(hasData)
        ' Only us1 and us2 are left, in QuakeID order.
        Assert.Equal({"us1", "us2"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString))
        ' Row 1 is us2, whose magnitude comes back as the decimal 6.2.
        Assert.Equal(6.2D, CDec(dt.Rows(1)("Magnitude")))
        ' The routines' connection is closed so the file is not left held for later tests and
        ' classes.
        cr.CloseDBConnection()
    End Sub

    <Fact>
    Public Sub CommonRoutinesFindsAQuakeAndFixesItsID()
        Dim cr As New QVSCR.CommonRoutines(EnumSets.QVSOperationalMode.modeQVSServ)
        Dim ok As Boolean = False
        ' A single statement goes through the text form, and its success is reported through ok as
        ' in the batch form.
        cr.ExecuteNonQueryFromText("INSERT INTO tbl_USGSDataQVS (QuakeID,DateTimeAsString,Magnitude) VALUES ('ci9','2023-05-06 07:08:09',3.3)", ok)
        Assert.True(ok)
        Dim autoID As Integer = 0
        ' A quake that is found returns its stored DateTimeAsString, and autoID is filled by
        ' reference for FixQuakeID to use.
        Assert.Equal("2023-05-06 07:08:09", cr.QuakeExists("US07M1", "ci9", "usgs", "2023-12-31", autoID))
        ' The ID is changed from ci9 to ak9 at the AutoID just found.
        Assert.True(cr.FixQuakeID("US07M1", "ak9", "ci9", autoID))
        ' An ID that is not found gives the empty string.
        Assert.Equal("", cr.QuakeExists("US07M1", "ci9", "usgs", "2023-12-31", autoID))
        Assert.Equal("2023-05-06 07:08:09", cr.QuakeExists("US07M1", "ak9", "usgs", "2023-12-31", autoID))
        cr.CloseDBConnection()
    End Sub

    ''' <summary>A second SendMessage, after one with no server, goes to the server now set.</summary>
    <Fact>
    Public Sub ASecondMailGoesToTheServerSetAfterAFirstWithout()
        ' The first send has a recipient and a sender but no server, so it must fail.
        Dim mail As New CQVSSendMail With {.MailToAddressString = "a@example.org"}
        mail.MailFrom("QVS", "qvs@example.org")
        Dim said As String = ""
        Assert.False(mail.SendMessage())
        mail.MailServerPrimary = "127.0.0.1"
        ' The handler is added only after the first send, so said collects the second send's
        ' messages alone; only msg is kept.
        AddHandler mail.ErrorMessage, Sub(msg, src, routine, logOnly) said &= msg
        Assert.False(mail.SendMessage())
        ' The message names the server that was set after the first send, which shows the second
        ' attempt used it.
        Assert.Contains("SMTP Server 127.0.0.1 failed", said)
    End Sub

    ''' <summary>SendMessage with no sender set says the sender is missing and returns False.</summary>
    <Fact>
    Public Sub AMailWithoutSenderIsReportedMissing()
        ' MailFrom is never called, so no sender is set.
        Dim mail As New CQVSSendMail With {.MailServerPrimary = "127.0.0.1", .MailToAddressString = "a@example.org"}
        Dim said As String = ""
        AddHandler mail.ErrorMessage, Sub(msg, src, routine, logOnly) said &= msg
        Assert.False(mail.SendMessage())
        ' The message names the missing sender field.
        Assert.Contains("Mail from address", said)
    End Sub

    ''' <summary>A USGS event page read from disk: each PAGER alert image address is the one of its own size.</summary>
    <Fact>
    Public Sub TheUsgsAlertImagesAreGivenByTheirSize()
        ' The page file's name ends in .html; the test of a .txt name shows such a name is
        ' refused.
        Dim page As String = Path.Combine(Path.GetTempPath(), "us7000test.html")
        ' {0} takes each image name, giving a relative link under the event's PAGER path.
        Dim li As String = "<li><a href=""/realtime/product/losspager/us7000test/us/1/{0}.png"">x</a></li>"
        ' The page has a Downloads heading, a dl with a PAGER dt, and a dd list holding the four
        ' links, each large image followed by its small one.
        File.WriteAllText(page, "<h2>Downloads</h2>" & vbLf & "<dl>" & vbLf & "<dt>PAGER</dt>" & vbLf & "<dd><ul>" &
                          String.Concat({"alertecon", "alertecon_small", "alertfatal", "alertfatal_small"}.Select(Function(n) String.Format(li, n))) & "</ul></dd>" & vbLf & "</dl>" & vbLf)
        Dim ee As New EventEngine
        ' The call returns True once the file has been read.
        Assert.True(ee.USGSEvent(page, True, False))
        Dim addr As String = "http://earthquake.usgs.gov/realtime/product/losspager/us7000test/us/1/"
        ' Each relative link gains the site prefix. Because the small names start with the large
        ' names, the check proves each property took the link of its own size and not merely the
        ' first prefix match.
        Assert.Equal({addr & "alertecon.png", addr & "alertecon_small.png"}, {ee.USGSAlertEconPNGAddr, ee.USGSAlertEconSmallPNGAddr})
        Assert.Equal({addr & "alertfatal.png", addr & "alertfatal_small.png"}, {ee.USGSAlertFatalPNGAddr, ee.USGSAlertFatalSmallPNGAddr})
        File.Delete(page)
    End Sub

    ''' <summary>A mail that both the primary and the alternate server refuse is reported as not sent.</summary>
    <Fact>
    Public Sub AMailBothServersRefuseIsNotSent()
        ' Both servers are set to the same local host, and the send still returns False.
        Dim mail As New CQVSSendMail With {.MailServerPrimary = "127.0.0.1", .MailServerAlternate = "127.0.0.1", .MailToAddressString = "a@example.org"}
        mail.MailFrom("QVS", "qvs@example.org")
        Assert.False(mail.SendMessage())
    End Sub

    ''' <summary>A recipient that is no mail address is reported; the others are kept.</summary>
    <Fact>
    Public Sub ARecipientThatIsNoAddressIsReported()
        ' No server is needed: the recipients are checked when the property is set.
        Dim mail As New CQVSSendMail
        Dim said As String = ""
        AddHandler mail.ErrorMessage, Sub(msg, src, routine, logOnly) said &= msg
        ' The handler is attached before this assignment because the report is raised during the
        ' setter; the valid address is kept.
        mail.MailToAddressString = "a@example.org;not an address"
        Assert.Contains("not an address", said)
    End Sub

    ''' <summary>The colour dialog cancelled on a named colour gives that colour back.</summary>
    <Fact>
    Public Sub TheColourDialogCancelledGivesTheNamedColourBack()
        Dim chosen As Drawing.Color
        ' RunAnswering runs the first action and closes the colour dialog it opens through the
        ' second, which stands for a cancel.
        ListTests.RunAnswering(Sub() chosen = QVSData.MGeneral.SetColourValue("Mag7Colour", Drawing.Color.Red, True), Sub(dlg) dlg.Close())
        ' The colour passed in, Red, is what comes back.
        Assert.Equal(Drawing.Color.Red, chosen)
    End Sub

    ''' <summary>A USGS event read from disk by a name without the html extension is not read: False, no exception.</summary>
    <Fact>
    Public Sub AUsgsEventFromDiskWithoutHtmlNameIsNotRead()
        ' No file is written. An exception would fail the test, so only a False return passes.
        Assert.False(New EventEngine().USGSEvent(Path.Combine(Path.GetTempPath(), "us7000test.txt"), True, False))
    End Sub

    ''' <summary>
    ''' Recipients the primary server refuses are sent again on the alternate, all of them and only
    ''' them, whatever the recipients after them do.
    ''' </summary>
    <Fact>
    Public Sub RecipientsRefusedByThePrimaryAloneAreSentOnTheAlternate()
        ' Both listener threads append to this list, each entry being the server's address and the
        ' last RCPT address of a message it accepted.
        Dim taken As New List(Of String)
        ' The primary refuses the first and third addresses and the alternate refuses none; the
        ' alternate listens on a second local address.
        Dim primary = SmtpListener("127.0.0.1", "<a@example.org><c@example.org>", taken), alternate = SmtpListener("127.0.0.2", "", taken)
        Dim sent As New List(Of Boolean)
        ' The first mail goes to three recipients, and the second to the last two of them.
        For Each recipients As String In {"a@example.org;b@example.org;c@example.org", "b@example.org;c@example.org"}
            Dim mail As New CQVSSendMail With {.MailServerPrimary = "127.0.0.1", .MailServerAlternate = "127.0.0.2", .MailToAddressString = recipients}
            mail.MailFrom("QVS", "qvs@example.org")
            ' SendMessage must return True for each mail, because every recipient was taken by one
            ' server or the other.
            sent.Add(mail.SendMessage())
        Next
        ' Stop makes the blocked AcceptTcpClient throw, and the thread's empty Catch then ends its
        ' loop.
        primary.Stop() : alternate.Stop()
        Assert.Equal({True, True}, sent)
        ' In the first mail, the primary takes the second address and the alternate takes the
        ' first and the third, as two separate messages. In the second mail, the primary again
        ' takes the second address and the alternate takes only the third.
        Assert.Equal({"127.0.0.1 <b@example.org>", "127.0.0.2 <a@example.org>", "127.0.0.2 <c@example.org>", "127.0.0.1 <b@example.org>", "127.0.0.2 <c@example.org>"}, taken)
    End Sub

    ''' <summary>An SMTP listener on port 25 of ip that refuses the recipients in refused and adds "ip &lt;recipient&gt;" to taken for each message it takes.</summary>
    Private Shared Function SmtpListener(ip As String, refused As String, taken As List(Of String)) As Net.Sockets.TcpListener
        ' Port 25 is the default SMTP port the mail class reaches; the listener is started before
        ' any mail is sent, so no connection is refused.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Parse(ip), 25)
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                Try
                    Do
                        ' Clients are served one at a time on this thread. AutoFlush sends each
                        ' reply at once, and CRLF is the SMTP line ending.
                        Using client = listener.AcceptTcpClient(), r As New StreamReader(client.GetStream()), w As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                            Dim rcpt As String = ""
                            ' The 220 greeting must come first, because the client waits for it
                            ' before it sends anything.
                            w.WriteLine("220 test")
                            Dim line As String = r.ReadLine()
                            ' A dropped connection makes ReadLine return Nothing, which ends the
                            ' session just as QUIT does.
                            Do Until line Is Nothing OrElse line.StartsWith("QUIT")
                                ' A line "RCPT TO:<x>" splits to "<x>" with its brackets kept, so
                                ' the refused check compares whole bracketed addresses.
                                If line.StartsWith("RCPT") Then rcpt = line.Split(":"c)(1)
                                If line.StartsWith("RCPT") AndAlso refused.Contains(rcpt) Then
                                    ' The 550 reply rejects that recipient only; the session goes
                                    ' on.
                                    w.WriteLine("550 refused")
                                ElseIf line.StartsWith("DATA") Then
                                    ' After 354 the message body is read up to the lone "." line
                                    ' that ends it in SMTP.
                                    w.WriteLine("354 go on")
                                    Do : Loop Until r.ReadLine() = "."
                                    ' The entry uses the last RCPT seen, so a message with several
                                    ' accepted recipients is recorded under the last one only.
                                    taken.Add(ip & " " & rcpt)
                                    w.WriteLine("250 taken")
                                Else
                                    ' Every other command, such as EHLO, MAIL, or an accepted
                                    ' RCPT, gets 250.
                                    w.WriteLine("250 ok")
                                End If
                                line = r.ReadLine()
                            Loop
                            ' 221 closes the session, and the loop then waits for the next client.
                            w.WriteLine("221 bye")
                        End Using
                    Loop
                Catch ex As Exception
                End Try
            End Sub) With {.IsBackground = True}
        ' The thread is a background thread, so a listener that is never stopped does not keep the
        ' test process alive.
        serve.Start()
        Return listener
    End Function
End Class
