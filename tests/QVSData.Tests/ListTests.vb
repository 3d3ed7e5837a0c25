Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports QVSData

''' <summary>
''' The quake list (QVSData FDisplayPro with FDisplayDataView, FProviders and FCriteria) and the jobs
''' that read the data and config databases through MGeneral: a span list of two providers, its
''' provider and magnitude filters and its CSV lines, the ANSS import and the stations nearest a
''' point. The databases are ConfigTests' with the provider tables QVSData makes
''' (MGeneral.CreateQVSTable) and the real-time station tables and ANSS import parameters of
''' MConfigCreate.
''' </summary>
<Collection("QVS databases")>
Public Class ListTests
    Implements IClassFixture(Of ListTests.DataDatabases)

    Public Class DataDatabases
        Inherits ConfigTests.Databases

        Public Sub New()
            MyBase.New()
            Exec("QDCData.sdf", MGeneral.CreateQVSTable("tbl_EMSCDataQVS", "emsc", "emsc"),
                 MGeneral.CreateQVSTable("tbl_ANSSDataQVS", "anss", "anss"),
                 MGeneral.CreateQVSTable("tbl_CENTDataQVS", "ccat", "ccat"),
                 MGeneral.CreateQVSTable("tbl_QuakeDataDeleted", "us", "usgs"), WaitReviewTable,
                 MGeneral.CreateQVSTable("tbl_JMADataQVS", "jma", "jma"), MGeneral.CreateQVSTable("tbl_QDFormerValues", "us", "usgs"),
                 "CREATE TABLE tbl_AIDProblemPairs(Provider nvarchar(20) NOT NULL,AID1 int NOT NULL,AID2 int NOT NULL)")
            Quake("tbl_QuakeDataDeleted", "usX", "us", "usgs", 2, 4.4D, 10.0D, 120.0D, "PHILIPPINE ISLANDS REGION")
            Quake("tbl_USGSDataQVS", "us1", "us", "usgs", 1, 5.2D, -36.1D, -72.9D, "NEAR COAST OF CENTRAL CHILE")
            Quake("tbl_USGSDataQVS", "us2", "ak", "usgs", 2, 3.1D, 61.2D, -150.1D, "SOUTHERN ALASKA")
            Quake("tbl_USGSDataQVS", "us3", "us", "usgs", 20, 6.0D, 38.3D, 142.4D, "NEAR EAST COAST OF HONSHU, JAPAN")
            Quake("tbl_EMSCDataQVS", "em1", "emsc", "emsc", 1.2, 4.6D, 38.0D, 23.7D, "GREECE")
            Quake("tbl_EMSCDataQVS", "em2", "emsc", "emsc", 3, 2.4D, 42.3D, 13.4D, "CENTRAL ITALY")
            Quake("tbl_ANSSDataQVS", "an1", "nc", "anss", 2, 4.0D, 37.5D, -122.1D, "SAN FRANCISCO BAY AREA")
            Quake("tbl_CENTDataQVS", "cc1", "ccat", "ccat", 15, 5.5D, 39.9D, 41.3D, "TURKEY")
            Quake("tbl_EMSCDataQVS", "em3", "emsc", "emsc", 10, 3.3D, 35.2D, 25.1D, "CRETE, GREECE", 12)
            Exec("ConfigDB.sdf",
                "CREATE TABLE tbl_realtimeStations(network nvarchar(50) NOT NULL,station nvarchar(50) NOT NULL,location nvarchar(150) NOT NULL CONSTRAINT DF_tbl_realtimeStations_location  DEFAULT (''),latitude numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_latitude  DEFAULT ((0)),longitude numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_longitude  DEFAULT ((0)),elevation numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_elevation  DEFAULT ((0)),parsed bit NOT NULL CONSTRAINT DF_tbl_realtimeStations_parsed  DEFAULT ((0)),amended bit NOT NULL CONSTRAINT DF_tbl_realtimeStations_amended  DEFAULT ((0)), CONSTRAINT PK_tbl_realtimeStations PRIMARY KEY(network,station))",
                "CREATE TABLE tbl_realtimeChannels(networkStation nvarchar(50) NOT NULL,location nvarchar(5) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_location  DEFAULT (''),channel nvarchar(5) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_channel  DEFAULT (''),sampleRate numeric(8, 2) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_sampleRate  DEFAULT ((0)), CONSTRAINT PK_tbl_realtimeChannels PRIMARY KEY (networkStation,location,channel))",
                Parameter & "1000,3,'ShowBackgroundImage','0','0','1',1,'If On | True displays the system or User background image.')",
                Parameter & "200,11,'LastANSSIDForDate','0','','',0,'The last used ID number for the current date.')",
                Parameter & "210,11,'LastANSSImportDate','0','','',0,'The last/current import date in Office format')",
                "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude) VALUES ('C','GO04','Santiago',-33.4,-70.6)",
                "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude) VALUES ('IU','LVC','Limon Verde',-22.6,-68.9)",
                "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude) VALUES ('IU','ANMO','Albuquerque',34.9,-106.5)",
                "INSERT INTO tbl_realtimeChannels (networkStation,location,channel,sampleRate) VALUES ('C.GO04','','BHZ',40)",
                "INSERT INTO tbl_realtimeChannels (networkStation,location,channel,sampleRate) VALUES ('IU.LVC','00','BHZ',40)",
                "INSERT INTO tbl_realtimeChannels (networkStation,location,channel,sampleRate) VALUES ('IU.LVC','00','LHZ',1)",
                "CREATE TABLE [FiltersList] ([FilterText] nvarchar(100) NOT NULL,CONSTRAINT PK_FiltersList PRIMARY KEY ([FilterText]))",
                "INSERT INTO FiltersList (FilterText) VALUES ('alaska')", "INSERT INTO FiltersList (FilterText) VALUES ('chile')")
            ' The magnitude scales of the dots a fly-to draws (parameters 30051-30059 and 30061-30069).
            Exec("ConfigDB.sdf", {30050, 30060}.SelectMany(Function(b) Enumerable.Range(b + 1, 9)).Select(Function(id) Parameter & id & ",2,'GEScale" & id & "','1.0','','',0,'')").ToArray)
            ' MGeneral's configuration object is made once a process and keeps its connection open;
            ' after an earlier class's databases were replaced it would read the removed file, so
            ' it is made afresh on these databases, as the program makes it at its start.
            NewConfig()
            MGeneral.InitialiseCommonModule()
        End Sub

        ''' <summary>
        ''' Makes MGeneral's configuration object, and the data connection QVSInformation's module
        ''' keeps open as well, afresh on the present databases (the other classes' fixtures too).
        ''' </summary>
        Friend Shared Sub NewConfig()
            GetType(FDisplayPro).Assembly.GetType("QVSData.MGeneral").GetField("classConfig", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, New QVSConfiguration.QVSConfig)
            Type.GetType("QVSInformation.QVSIGeneralModule, QVSInformation").GetField("classCommon", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, New QVSCR.CommonRoutines(QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg))
        End Sub

        ''' <summary>Adds an event DaysAgo days before today (UTC), at 10:00 less any fraction of a day.</summary>
        Private Sub Quake(Table As String, ID As String, Net As String, Src As String, DaysAgo As Double, Mag As Decimal, Lat As Decimal, Lon As Decimal, Location As String, Optional Stations As Integer = 0)
            AddQuake(Table, ID, Net, Src, Date.UtcNow.Date.AddHours(10).AddDays(-DaysAgo).ToString("yyyy-MM-dd'T'HH:mm:ss.fff'Z'", CultureInfo.InvariantCulture), Mag, Lat, Lon, Location, Stations)
        End Sub
    End Class

    Private ReadOnly db As DataDatabases

    Public Sub New(Fixture As DataDatabases)
        db = Fixture
    End Sub

    ''' <summary>
    ''' Opens a list window as View › Quake event lists does (span, mode, shown, first read without
    ''' filters) with only the given providers ticked in its providers panel.
    ''' </summary>
    Private Function OpenList(Days As Short, ParamArray Ticked() As String) As FDisplayPro
        Return OpenList(Nothing, "Q", Days, Ticked)
    End Function

    Private Function OpenList(Parent As Form, Mode As String, Days As Short, ParamArray Ticked() As String) As FDisplayPro
        Dim frm As New FDisplayPro With {.MdiParent = Parent}
        frm.ViewingMode = Mode
        frm.SpanNumber = Days
        frm.Show()
        For Each chk As CheckBox In Panel(Of FProviders)(frm).gboxProviders.Controls
            chk.Checked = Ticked.Contains(chk.Name)
        Next
        frm.RefreshTheData(False)
        Return frm
    End Function

    Private Shared Function Panel(Of T As Form)(frm As FDisplayPro) As T
        Return frm.dockPanel.Contents.OfType(Of T).Single
    End Function

    Private Shared Function Grid(frm As FDisplayPro) As DataGridView
        Return CType(Panel(Of FDisplayDataView)(frm).Controls("EA8BD8266812D198"), DataGridView)
    End Function

    Private Shared Function IDs(frm As FDisplayPro) As String()
        Return Grid(frm).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).ToArray
    End Function

    <Fact>
    Public Sub ASpanListShowsTheEventsOfTheTickedProvidersNewestFirst()
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS", "chkEMSC")
        Assert.Equal({"us1", "em1", "us2", "em2"}, IDs(frm))
        Assert.Equal({"EQ ID", "Net Src", "File Src", "Ver", "Date/Time UTC", "Latitude", "Longitude", "Magnitude", "M-Type"},
                     Grid(frm).Columns.Cast(Of DataGridViewColumn).Take(9).Select(Function(c) c.Name))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AProviderAndAMagnitudeFilterNarrowTheList()
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS", "chkEMSC")
        Panel(Of FProviders)(frm).chkEMSC.Checked = False
        frm.RefreshTheData(True)
        Assert.Equal({"us1", "us2"}, IDs(frm))
        frm.MinMagnitude = 4
        frm.RefreshTheData(True)
        Assert.Equal({"us1"}, IDs(frm))
        frm.Close()
    End Sub

    <Fact>
    Public Sub LocationPhrasesAndALatLonBoxGivenBackwardsNarrowTheList()
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS", "chkEMSC")
        Dim crit As FCriteria = Panel(Of FCriteria)(frm)
        crit.txtFilter.Text = "chile|greece"
        frm.RefreshTheData(True)
        Assert.Equal({"us1", "em1"}, IDs(frm))
        crit.txtLatMin.Text = "70" : crit.txtLatMax.Text = "50" : crit.txtLonMin.Text = "-140" : crit.txtLonMax.Text = "-160"
        frm.RefreshTheData(True)
        Assert.Equal({"us2"}, IDs(frm))
        Assert.Equal({"50", "70", "-160", "-140"}, {crit.txtLatMin.Text, crit.txtLatMax.Text, crit.txtLonMin.Text, crit.txtLonMax.Text})
        frm.Close()
    End Sub

    <Fact>
    Public Sub PhrasesEditedInEditPhrasesAreThereInTheNextList()
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS")
        ' The auto-hidden criteria panel reads the stored phrases when the user first opens it.
        frm.dockPanel.ActiveAutoHideContent = Panel(Of FCriteria)(frm)
        ' In the dialog: the phrase box once entered, chile picked in the list and deleted, greece
        ' added, then Finished.
        RunAnswering(Sub() Click(Panel(Of FCriteria)(frm).cmdEditPhrases),
                     Sub(f)
                         Dim dlg As FEditPhrases = CType(f, FEditPhrases)
                         ToolJobsTests.Run(dlg.txtPhrase, "OnEnter", EventArgs.Empty)
                         dlg.lstPhrases.SelectedItem = "chile"
                         ToolJobsTests.Run(dlg.lstPhrases, "OnClick", EventArgs.Empty)
                         dlg.cmdDelete.PerformClick()
                         dlg.cmdAdd.PerformClick()
                         dlg.txtPhrase.Text = "greece"
                         dlg.cmdSavePhrase.PerformClick()
                         dlg.cmdFinished.PerformClick()
                     End Sub)
        frm.Close()
        ' A list opened afterwards reads its phrases from ConfigDB, as at the next start.
        frm = OpenList(7, "chkUSGS")
        frm.dockPanel.ActiveAutoHideContent = Panel(Of FCriteria)(frm)
        Assert.Equal({"alaska", "greece"}, Panel(Of FCriteria)(frm).txtFilter.AutoCompleteCustomSource.Cast(Of String))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClearFiltersClearsAMagnitudeSetWhileTheCriteriaPanelWasClosed()
        ' A custom-dates list sets its minimum magnitude without opening the criteria panel.
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS", "chkEMSC")
        frm.MinMagnitude = 4
        frm.tsbtnClear.PerformClick()
        frm.RefreshTheData(True)
        Assert.Equal({"us1", "em1", "us2", "em2"}, IDs(frm))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheDeletedEventsListShowsTheDeletedEvents()
        Dim frm As FDisplayPro = OpenList(Nothing, "D", 7S, "chkUSGS", "chkEMSC")
        Assert.Equal({"usX"}, IDs(frm))
        frm.Close()
    End Sub

    ''' <summary>
    ''' The lines the main window's CSVListingsOutput (or Job) puts on the clipboard for its menu
    ''' item Item, a 7-day list of USGS and EMSC events open in it (Listed: the IDs that list shows;
    ''' Selected: rows picked with multi-select on).
    ''' </summary>
    Private Function ClipboardLines(Item As Func(Of FQDMain, ToolStripItem), Optional ByRef Listed As String() = Nothing, Optional Job As String = "CSVListingsOutput", Optional Selected As Integer() = Nothing) As String()
        Dim frm As FDisplayPro = Nothing
        Dim main As FQDMain = MainWindowWithList(frm)
        If Selected IsNot Nothing Then
            ' Multi-select ticked in the providers panel, as the user does, then the rows picked.
            Panel(Of FProviders)(frm).chkMultiSelect.Checked = True
            Grid(frm).ClearSelection()
            For Each i As Integer In Selected
                Grid(frm).Rows(i).Selected = True
            Next
        End If
        Clipboard.Clear()
        RunAnswering(Sub() ToolJobsTests.Run(main, Job, Item(main), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)), Sub(dlg) dlg.Close())
        Dim lines As String() = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Listed = IDs(frm)
        main.Dispose()
        MGeneral.DataMultiSelectOn = False
        Return lines
    End Function

    <Fact>
    Public Sub TheListsShortCsvOnTheClipboardHoldsItsRows()
        Dim listed As String() = Nothing
        Dim lines As String() = ClipboardLines(Function(m) m.mnuShortToClipboard, listed)
        Assert.Equal(listed.Length + 1, lines.Length)
        Assert.Equal(listed, lines.Skip(1).Select(Function(l) l.Split(","c)(0)).ToArray)
    End Sub

    <Fact>
    Public Sub TheForumCodedListOnTheClipboardHoldsItsRowsWithCutCoordinates()
        Dim lines As String() = ClipboardLines(Function(m) m.mnuBlogCSVToClip)
        Assert.StartsWith("[ex]Prov,", lines(0))
        ' The stored -36.1 (numeric(10,5)) is cut to three places.
        Assert.StartsWith("usgs,us1, us, ", lines(1))
        Assert.Contains(", -36.100, -72.900, 5.2, ", lines(1))
        Assert.Equal("[/ex]", lines(5))
    End Sub

    <Fact>
    Public Sub TheHtmlTableHasAHeaderCellForEachCellOfItsRowsAllOrSelected()
        For Each selected As Integer() In {Nothing, New Integer() {0, 3}}
            Dim lines As String() = ClipboardLines(Function(m) m.mnuListTableStyle, Nothing, "HTMLListOptions", selected)
            Dim header As String() = lines(1).Split({"<th>"}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal({"Prov</th>", "EQ ID</th>", "Net Src</th>"}, header.Take(3))
            Dim rows As String() = lines.Where(Function(l) l.StartsWith("<tr><td>")).ToArray
            Assert.Equal(If(selected Is Nothing, 4, 2), rows.Length)
            Assert.All(rows, Sub(r) Assert.Equal(header.Length, r.Split({"<td>"}, StringSplitOptions.RemoveEmptyEntries).Length - 1))
        Next
    End Sub

    <Fact>
    Public Sub TheMainWindowsStatusBarCountsTheRowsTheListRead()
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS", "chkEMSC")
        Assert.Equal("Viewing 4 rows of data.", QVSData.My.MyProject.Forms.FQDMain.sslblStatus.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheAutoRefreshCaptionIsWideEnoughForItsText()
        Dim frm As FDisplayPro = OpenList(7, "chkUSGS")
        Dim cap As Label = Panel(Of FDisplayDataView)(frm).tslblAutoRefCap
        Assert.InRange(cap.Width, TextRenderer.MeasureText(cap.Text, cap.Font).Width, 1000)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheStationsNearestAPointComeNearestFirstWithTheirChannels()
        Dim stations As List(Of String) = MGeneral.StationsNearestPoint(-33.0D, -71.6D)
        Assert.Equal({"C.GO04.--.BHZ", "---------------------", "IU.LVC.00.BHZ", "IU.LVC.00.LHZ", ""}, stations)
        ' The same search on a system whose decimal separator is a comma.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-CL")
        Try
            Assert.Equal(stations, MGeneral.StationsNearestPoint(-33.0D, -71.6D))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' Runs Process File of the ANSS import form on a file as Get File leaves it (file name and
    ''' preview lines), closing the message boxes and viewers the import shows at the end.
    ''' </summary>
    Private Shared Sub ImportAnssFile(Lines As String(), Optional FileName As String = "anss.csv")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "anss" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, FileName)
        IO.File.WriteAllLines(file, Lines)
        Dim frm As New FANSSImport
        frm.Show()
        frm.TabControl1.SelectedTab = frm.tabFile
        frm.lblCSVFile.Text = file
        frm.lstFileLines.Items.AddRange(Lines)
        RunAnswering(Sub() frm.cmdProcessFile.PerformClick(), Sub(dlg) dlg.Close())
        frm.Close()
    End Sub

    Private Function AnssRows(Optional FromDate As String = "2010", Optional ToDate As String = "2012") As DataTable
        Return db.Rows("SELECT QuakeID,NetworkSource,DateTimeAsString,Latitude,Longitude,Magnitude,MagType,NumReportingStations,Depth,Status FROM tbl_ANSSDataQVS WHERE QuakeID LIKE 'TEMP%' AND DateTimeAsString >= '" & FromDate & "' AND DateTimeAsString < '" & ToDate & "' ORDER BY DateTimeAsString")
    End Function

    <Fact>
    Public Sub AnAnssCatalogueCsvIsImportedAsTempEvents()
        ImportAnssFile({"DateTime,Latitude,Longitude,Depth,Magnitude,MagType,NbStations,Gap,Distance,RMS,Source,EventID",
                        "2010/02/27 06:34:11.53,-36.1220,-72.8980,22.90,8.80,Mw,454,17,,1.09,NEI,201002274012",
                        "2011/03/11 05:46:23.12,38.2963,142.4980,19.70,9.10,Mw,541,9,,1.16,,201103114069"})
        Dim rows As DataTable = AnssRows()
        Assert.Equal(2, rows.Rows.Count)
        Dim r As DataRow = rows.Rows(1)
        Assert.Equal("NEI", r("NetworkSource"))
        Assert.Equal("2011-03-11T05:46:23.120Z", r("DateTimeAsString"))
        Assert.Equal(38.2963D, CDec(r("Latitude")))
        Assert.Equal(142.498D, CDec(r("Longitude")))
        Assert.Equal(9.1D, CDec(r("Magnitude")))
        Assert.Equal(19.7D, CDec(r("Depth")))
        Assert.Equal(541, CInt(r("NumReportingStations")))
        Assert.Equal(-36.122D, CDec(rows.Rows(0)("Latitude")))
    End Sub

    <Fact>
    Public Sub AnAnssFileOfAnUnreadLayoutImportsNothing()
        Dim before As Integer = AnssRows().Rows.Count
        ImportAnssFile({"Date       Time             Lat       Lon  Depth   Mag Magt  Nst Gap  Clo  RMS  SRC   Event ID",
                        "2011/03/11 05:46:23.12  38.2963  142.4980  19.70  9.10   Mw  541   9       1.16  NEI 201103114069"})
        Assert.Equal(before, AnssRows().Rows.Count)
    End Sub

    <Fact>
    Public Sub ANewCatalogueCsvIsImportedAsTempEvents()
        ImportAnssFile({"time,latitude,longitude,depth,mag,magType,nst,gap,dmin,rms,net,id,updated,place,type,horizontalError,depthError,magError,magNst,status,locationSource,magSource",
                        "2014-08-24T10:20:44.070Z,38.2152,-122.3123,11.12,6.02,mw,227,27,0.04,0.19,nc,nc72282711,2014-09-02T05:31:14.000Z,""6km NW of American Canyon, California"",earthquake,0.1,0.3,,12,reviewed,nc,nc"})
        Dim rows As DataTable = AnssRows("2014", "2015")
        Assert.Equal(1, rows.Rows.Count)
        Dim r As DataRow = rows.Rows(0)
        Assert.Equal("nc", r("NetworkSource"))
        Assert.Equal("2014-08-24T10:20:44.070Z", r("DateTimeAsString"))
        Assert.Equal(38.2152D, CDec(r("Latitude")))
        Assert.Equal(-122.3123D, CDec(r("Longitude")))
        Assert.Equal(6.02D, CDec(r("Magnitude")))
        Assert.Equal(11.12D, CDec(r("Depth")))
        Assert.Equal(227, CInt(r("NumReportingStations")))
        Assert.Equal("R", r("Status").ToString)
    End Sub

    <Fact>
    Public Sub AGeoJsonSearchFileIsImportedAsTempEvents()
        ImportAnssFile({"{""type"":""FeatureCollection"",""metadata"":{""count"":2},""features"":[" &
                        "{""type"":""Feature"",""properties"":{""mag"":5.8,""place"":""12km E of Mina, Nevada"",""time"":1481360573530,""status"":""reviewed"",""net"":""nn"",""nst"":31,""magType"":""mww""},""geometry"":{""type"":""Point"",""coordinates"":[-117.9,38.4,7.5]},""id"":""nn00568396""}," &
                        "{""type"":""Feature"",""properties"":{""mag"":4.1,""place"":""Fiji region"",""time"":1481400000120,""status"":""automatic"",""net"":""us"",""nst"":null,""magType"":""mb""},""geometry"":{""type"":""Point"",""coordinates"":[178.1,-17.9,560]},""id"":""us1000abcd""}]}"}, "anss.geojson")
        Dim rows As DataTable = AnssRows("2016", "2017")
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("nn", rows.Rows(0)("NetworkSource"))
        Assert.Equal("2016-12-10T09:02:53.530Z", rows.Rows(0)("DateTimeAsString"))
        Assert.Equal(38.4D, CDec(rows.Rows(0)("Latitude")))
        Assert.Equal(-117.9D, CDec(rows.Rows(0)("Longitude")))
        Assert.Equal(5.8D, CDec(rows.Rows(0)("Magnitude")))
        Assert.Equal(7.5D, CDec(rows.Rows(0)("Depth")))
        Assert.Equal(31, CInt(rows.Rows(0)("NumReportingStations")))
        Assert.Equal(-17.9D, CDec(rows.Rows(1)("Latitude")))
        Assert.Equal("A", rows.Rows(1)("Status").ToString)
    End Sub

    ''' <summary>
    ''' Runs a job of the main window, handing each modal window it shows to Answer (which must close
    ''' it), and returns the names of their types (other classes' tests too).
    ''' </summary>
    Friend Shared Function RunAnswering(Job As Action, Answer As Action(Of Form)) As List(Of String)
        Dim shown As New List(Of String)
        Using answerer As New Timer With {.Interval = 200}
            AddHandler answerer.Tick, Sub()
                                          For Each dlg As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                              shown.Add(dlg.GetType.Name)
                                              Answer(dlg)
                                          Next
                                      End Sub
            answerer.Start()
            Job()
        End Using
        Return shown
    End Function

    ''' <summary>
    ''' The main window (its start-up checks held back) with a 7-day list of USGS and EMSC events
    ''' open in it, as View › Quake event lists opens it.
    ''' </summary>
    Private Function MainWindowWithList(ByRef List As FDisplayPro) As FQDMain
        Dim main As New FQDMain
        main.Show()
        main.tmrLoad.Enabled = False
        List = OpenList(main, "Q", 7, "chkUSGS", "chkEMSC")
        Return main
    End Function

    <Fact>
    Public Sub PrintingTheListReachesThePrinterChoiceWithTheListsAutoRefreshSuspended()
        Dim frm As FDisplayPro = Nothing
        Dim main As FQDMain = MainWindowWithList(frm)
        Dim view As FDisplayDataView = Panel(Of FDisplayDataView)(frm)
        view.AutoRefreshMode = True
        Dim during As String = ""
        Dim shown As List(Of String) = RunAnswering(Sub() main.mnuPrintFull.PerformClick(),
                                                    Sub(dlg)
                                                        during = view.tslblAutoRefCap.Text
                                                        dlg.Close()
                                                    End Sub)
        Assert.Equal({"Print"}, shown.Select(Function(n) If(n = "DialogForm", "Print", n)))
        Assert.Equal("Suspended", during)
        Assert.Equal("Auto-Refresh ON", view.tslblAutoRefCap.Text)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub FlyingToAGroupWritesTheKmlOfTheSelectedRows()
        Dim frm As FDisplayPro = Nothing
        Dim main As FQDMain = MainWindowWithList(frm)
        Dim grid As DataGridView = ListTests.Grid(frm)
        Panel(Of FDisplayDataView)(frm).MultiSelectMode = True
        grid.ClearSelection()
        grid.Rows(0).Selected = True
        grid.Rows(3).Selected = True
        grid.Rows(3).Cells(12).Value = "CENTRAL ITALY & SAN MARINO"
        RunAnswering(Sub() ToolJobsTests.Run(main, "FlyToQuakeGroup", Nothing, EventArgs.Empty, False),
                     Sub(dlg) dlg.Close())
        Dim kml As String = File.ReadAllText(Directory.GetFiles(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "qvskmz"), "eqgrp*.kml").Single)
        Assert.Contains("Location: NEAR COAST OF CENTRAL CHILE<", kml)
        Assert.Contains("Location: CENTRAL ITALY &amp; SAN MARINO<", kml)
        Assert.DoesNotContain("GREECE", kml)
        ' A selected row whose depth is empty stops the group, and the list's auto-refresh is on again as before.
        Dim view As FDisplayDataView = Panel(Of FDisplayDataView)(frm)
        view.AutoRefreshMode = True
        grid.ClearSelection()
        grid.Rows(0).Cells(11).Value = DBNull.Value
        grid.Rows(0).Selected = True
        Assert.ThrowsAny(Of Exception)(Sub() ToolJobsTests.Run(main, "FlyToQuakeGroup", Nothing, EventArgs.Empty, False))
        Assert.Equal("Auto-Refresh ON", view.tslblAutoRefCap.Text)
        main.Dispose()
    End Sub

    ''' <summary>Opens event ID of the list in its edit panel, as a double click on its row does.</summary>
    Private Shared Sub EditEvent(frm As FDisplayPro, ID As String)
        ToolJobsTests.Run(Panel(Of FDisplayDataView)(frm), "EventDoubleClicked", Nothing, New DataGridViewCellEventArgs(0, IDs(frm).ToList.IndexOf(ID)))
    End Sub

    ''' <summary>A click as the button's OnClick gives it (a click on an auto-hidden panel's button would do nothing here).</summary>
    Private Shared Sub Click(Button As Button)
        ToolJobsTests.Run(Button, "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub AnEventEditedInTheEditPanelIsSavedToItsTable()
        Dim frm As FDisplayPro = OpenList(30, "chkEMSC", "chkCent")
        EditEvent(frm, "em3")
        Dim edit As FEqAddEdit = Panel(Of FEqAddEdit)(frm)
        Assert.True(edit.cmdSave.Enabled)
        edit.txtLocation.Text = "CRETE, GREECE (EDITED)"
        edit.nudMag.Value = 3.6D
        ' The panel shows the event's own date and time (10:00 UTC, ten days ago).
        Assert.Equal(Date.UtcNow.Date.AddDays(-10).AddHours(10), edit.dtpQuakeDate.Value.Date.Add(edit.dtpQuakeTime.Value.TimeOfDay))
        Click(edit.cmdSave)
        Dim saved As DataRow = Panel(Of FDisplayDataView)(frm).EventTable.Select("[EQ ID] = 'em3'").Single
        Assert.Equal("CRETE, GREECE (EDITED)", saved("Location"))
        Assert.Equal(3.6D, CDec(saved("Magnitude")))
        ' Its energy and Mw follow the new magnitude as an import works them out.
        Dim cr As QVSCR.CommonRoutines = MGeneral.cCommon
        Dim row As DataRow = db.Rows("SELECT MagMw, Energy, EnergyMw FROM tbl_EMSCDataQVS WHERE QuakeID = 'em3'").Rows(0)
        Dim mw As Decimal = cr.ConvertMagnitude(3.6D, "mb")
        Assert.Equal({Math.Round(mw, 4), Math.Round(cr.MagnitudeToEnergyKJ(3.6D)), Math.Round(cr.MagnitudeToEnergyKJ(mw))},
                     {CDec(row("MagMw")), Math.Round(CDec(row("Energy"))), Math.Round(CDec(row("EnergyMw")))})
        ' A Centennial event: its file source (ccat) is not its provider's job name (CENT).
        EditEvent(frm, "cc1")
        edit.txtLocation.Text = "EASTERN TURKEY"
        Click(edit.cmdSave)
        Assert.Equal("EASTERN TURKEY", Panel(Of FDisplayDataView)(frm).EventTable.Select("[EQ ID] = 'cc1'").Single()("Location"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ANewEventEnteredAfterAnEditIsAddedToItsProvidersTable()
        Dim frm As FDisplayPro = OpenList(30, "chkEMSC")
        EditEvent(frm, "em3")
        Dim edit As FEqAddEdit = Panel(Of FEqAddEdit)(frm)
        frm.dockPanel.ActiveAutoHideContent = edit
        Click(edit.cmdNew)
        edit.cboDataProvider.SelectedIndex = edit.cboDataProvider.FindStringExact("EMSC")
        edit.txtQuakeID.Text = "em9"
        edit.txtNetSource.Text = "emsc"
        edit.dtpQuakeDate.Value = Date.UtcNow.Date.AddDays(-25)
        edit.dtpQuakeTime.Value = #1/1/2000 8:30:15 AM#
        ' Typing a magnitude holds off the main window's list keys (1, 7, M, Y) as the text boxes do.
        ToolJobsTests.Run(edit.nudMag, "OnEnter", EventArgs.Empty)
        Assert.True(frm.Filtering)
        edit.nudLat.Value = 37.1D
        edit.nudLon.Value = 22.9D
        edit.nudMag.Value = 4.1D
        edit.txtDepth.Text = "15"
        edit.txtLocation.Text = "SOUTHERN GREECE"
        Click(edit.cmdSave)
        ' A second save of the same new quake updates it rather than adding it again.
        Click(edit.cmdSave)
        Dim added As DataRow = Panel(Of FDisplayDataView)(frm).EventTable.Select("[EQ ID] = 'em9'").Single
        Assert.Equal("SOUTHERN GREECE", added("Location"))
        Assert.Equal(4.1D, CDec(added("Magnitude")))
        Assert.Equal(Date.UtcNow.Date.AddDays(-25).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "T08:30:15.000Z",
                     db.Rows("SELECT DateTimeAsString FROM tbl_EMSCDataQVS WHERE QuakeID = 'em9'").Rows(0)(0).ToString)
        Assert.NotEqual(4.1D, CDec(Panel(Of FDisplayDataView)(frm).EventTable.Select("[EQ ID] = 'em3'").Single()("Magnitude")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AQueuedPairWhoseLocationsHoldACommaIsLoadedForReview()
        ' The stored em3 and a new record of it, as an import queues them.
        db.Exec("QDCData.sdf", "INSERT INTO tbl_WaitReview (ImportDate,Provider,ValuesString,FailureReason) VALUES (getdate(),'EMSC','" &
               "em3,emsc,emsc,1,2026-01-05T10:00:00.000Z,35.2,25.1,3.3,0,mb,0,0,12,10,CRETE, GREECE,0,0,0,,0,U,0,5|" &
               "em3,emsc,emsc,2,2026-01-05T10:00:00.000Z,35.2,25.1,3.5,0,mb,0,0,14,10,CRETE, GREECE,0,0,0,,0,U,0,0','Close match')")
        Using review As New FImportMsgProcess
            review.Show()
            ToolJobsTests.Answering("OK", Function() ToolJobsTests.Run(review, "FormLoadComplete", Nothing, EventArgs.Empty))
            Assert.Equal({"1", "CRETE, GREECE", "CRETE, GREECE", "14"}, {review.sslblRecords.Text, review.lblOldLocation.Text, review.lblNewLocation.Text, review.lblNewStations.Text})
        End Using
        db.Exec("QDCData.sdf", "DELETE FROM tbl_WaitReview")
    End Sub

    <Fact>
    Public Sub AQuakeWithNoFormerValuesRenumberedFromTheLastOneBecomesVersionOne()
        ' The same JMA quake stored twice, a pair the de-dupe check found.
        db.AddQuake("tbl_JMADataQVS", "jq1", "jma", "jma", "2026-01-05T03:00:00.000Z", 4.5D, 35.5D, 139.5D, "Tokyo Bay")
        db.AddQuake("tbl_JMADataQVS", "jq1", "jma", "jma", "2026-01-05T03:00:00.000Z", 4.5D, 35.5D, 139.5D, "Tokyo Bay")
        db.Exec("QDCData.sdf", "INSERT INTO tbl_AIDProblemPairs SELECT 'JMA', MIN(AutoID), MAX(AutoID) FROM tbl_JMADataQVS")
        Using resolver As New FDeDupeResolver
            resolver.Show()
            resolver.optRenumMainOnlyFromLastFV.Checked = True
            ToolJobsTests.Answering("Yes", Function() ToolJobsTests.Run(resolver, "cmdDeDupe_Click", resolver.cmdDeDupe, EventArgs.Empty))
            ToolJobsTests.Run(resolver, "ProcessSelections")
        End Using
        Assert.Equal({"1"}, db.Rows("SELECT Version FROM tbl_JMADataQVS").Rows.Cast(Of DataRow).Select(Function(r) r("Version").ToString()))
    End Sub

    <Fact>
    Public Sub TheChileanDownloadOpensForCsvOnlyWithoutItsDataJob()
        ' The config patches remove the CHILE data job.
        Using frm As New FChileNet
            frm.Show()
            Assert.True(frm.optSaveToCSVOnly.Checked)
        End Using
    End Sub

End Class
