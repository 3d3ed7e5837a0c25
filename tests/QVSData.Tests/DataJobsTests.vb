Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Data.SqlServerCe
Imports QVSData

''' <summary>
''' The Data menu's jobs run through QVSData's own forms: the raw table viewer, the dated downloads,
''' the NIED conversion, the de-duplication of a provider table and the 30-day USGS check. The
''' databases are ConfigTests' with the provider and history tables QVSData makes
''' (MGeneral.CreateQVSTable).
''' </summary>
<Collection("QVS databases")>
Public Class DataJobsTests
    Implements IClassFixture(Of DataJobsTests.DataDatabases)

    ''' <summary>
    ''' These flags cover members of any visibility, both instance and Shared, for the reflection
    ''' reads of internal fields.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>
    ''' The base constructor runs first and recreates both files; this one then adds what the
    ''' data-job tests need.
    ''' </summary>
    Public Class DataDatabases
        Inherits ConfigTests.Databases

        Public Sub New()
            MyBase.New()
            ' The Import folder is the OutputFolder of the seeded jobs, and Logs is where the
            ' thirty-day test looks for its log.
            Directory.CreateDirectory(Path.Combine(Folder, "QVS Data Folder", "Import"))
            Directory.CreateDirectory(Path.Combine(Folder, "Logs"))
            ' This adds five more tables made by CreateQVSTable, plus the discard, waiting and
            ' problem-pair tables, all in QDCData.sdf.
            Exec("QDCData.sdf",
                MGeneral.CreateQVSTable("tbl_GRNOADataQVS", "noa", "grnoa"),
                MGeneral.CreateQVSTable("tbl_QDFormerValues", "us", "usgs"),
                MGeneral.CreateQVSTable("tbl_JMADataQVS", "jma", "jma"),
                MGeneral.CreateQVSTable("tbl_CENTDataQVS", "cent", "cent"),
                MGeneral.CreateQVSTable("tbl_ANSSDataQVS", "anss", "anss"),
                DiscardPairsTable, WaitReviewTable,
                "CREATE TABLE tbl_AIDProblemPairs(Provider nvarchar(20) NOT NULL,AID1 int NOT NULL,AID2 int NOT NULL)")
            ' gr1 is the only row of the NOA table, so the raw viewer test can expect exactly one
            ' row.
            AddQuake("tbl_GRNOADataQVS", "gr1", "noa", "grnoa", "2026-01-05T10:00:00.000Z", 4.1D, 38.1D, 23.5D, "Somewhere")
            ' US30M4 starts with an empty BaseURL, which the thirty-day test later points at a
            ' local file; parameters 200 and 210 are seeded with the value '0'.
            Exec("ConfigDB.sdf",
                "INSERT INTO DataJobs(DataClass,BaseURL,Initialised,Suspended,IncomingFileName,OutputFolder) VALUES ('US30M4','',1,0,'usgs45M.json','" & Folder & "\QVS Data Folder\Import')",
                Parameter & "200,11,'LastANSSIDForDate','0','','',0,'')", Parameter & "210,11,'LastANSSImportDate','0','','',0,'')")
            ' As in ListTests: MGeneral's configuration object is made afresh on these databases.
            ListTests.DataDatabases.NewConfig()
            ' The common module is initialised only after the configuration has been rebuilt on
            ' these files.
            MGeneral.InitialiseCommonModule()
        End Sub
    End Class

    ''' <summary>
    ''' This holds the derived fixture, so tests get Rows, Exec and AddQuake on the extended
    ''' databases.
    ''' </summary>
    Private ReadOnly db As DataDatabases

    Public Sub New(Fixture As DataDatabases)
        db = Fixture
    End Sub

    ''' <summary>Serves pages by the last part of the asked URL, as this process's web proxy (ImportTests' too).</summary>
    Friend Class Pages
        Implements IDisposable
        ''' <summary>
        ''' Port 0 lets the system choose a free port; the constructor reads the chosen port back
        ''' from LocalEndpoint.
        ''' </summary>
        Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly files As Dictionary(Of String, String)
        ''' <summary>
        ''' The proxy in place before this server starts is kept so Dispose can put it back.
        ''' </summary>
        Private ReadOnly oldProxy As IWebProxy = WebRequest.DefaultWebProxy

        Public Sub New(Files As Dictionary(Of String, String))
            Me.files = Files
            listener.Start()
            ' With this object as the default proxy, WebRequest-based requests in the process that
            ' set no proxy of their own are sent here, whatever their host, with the full URL in
            ' the request line.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port.ToString())
            Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Serve()
            Try
                Do
                    ' Each connection gets one response and is then closed by the Using.
                    Using client As TcpClient = listener.AcceptTcpClient(), s As NetworkStream = client.GetStream()
                        Dim reader As New StreamReader(s)
                        ' For a request line "GET <url> HTTP/1.1" whose URL ends
                        ' ".../a/day.html?x=1", the second field without its query, cut at the
                        ' last "/", gives "day.html".
                        Dim name As String = reader.ReadLine().Split(" "c)(1).Split("?"c)(0).Split("/"c).Last()
                        ' Header lines are skipped up to the blank line. In VB, Nothing equals "",
                        ' so a closed stream ends this loop too. No request body is read.
                        Do While reader.ReadLine() <> ""
                        Loop
                        ' A name that is not in the dictionary gets an empty body.
                        Dim body As Byte() = Text.Encoding.UTF8.GetBytes(If(files.ContainsKey(name), files(name), ""))
                        ' HTTP/1.0 with Content-Length and Connection: close lets the client read
                        ' exactly the body and not reuse the connection.
                        Dim head As Byte() = Text.Encoding.ASCII.GetBytes(If(files.ContainsKey(name), "HTTP/1.0 200 OK", "HTTP/1.0 404 Not Found") & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                        s.Write(head, 0, head.Length)
                        s.Write(body, 0, body.Length)
                    End Using
                Loop
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The old proxy is restored before the listener stops, so later requests are not sent to a
        ''' closed port.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            WebRequest.DefaultWebProxy = oldProxy
            listener.Stop()
        End Sub
    End Class

    <Fact>
    Public Sub TheNOAItemOfTheRawViewerShowsTheGreekTable()
        Using main As New FQDMain
            ' An unmapped item says "That table appears to contain no data!": the box is answered
            ' so the test fails rather than waits.
            ToolJobsTests.Answering("OK", Function() ToolJobsTests.Run(main, "ReadMainData", main.mnuNOAData, EventArgs.Empty))
            ' Single requires that exactly one raw-data grid was opened as an MDI child.
            Dim grid As FRawDataGrid = main.MdiChildren.OfType(Of FRawDataGrid)().Single()
            Dim shown As DataTable = CType(grid.DataGridView1.DataSource, DataTable)
            ' The grid shows only gr1, the one row of the NOA table.
            Assert.Equal("gr1", shown.Rows.Cast(Of DataRow)().Single()("QuakeID").ToString())
        End Using
    End Sub

    ''' <summary>A row of the Chilean day page, and the CSV line it becomes.</summary>
    Private Const ChileRow As String = "<tr><td><a href=/events/sensibles/2014/05/1399007772410.html>2014-05-01 23:49:32 </a></td><td>2014-05-02 03:49:32</td><td>-19.72</td><td>-70.00</td><td>82</td><td>2.9 Mw GUC</td><td>9 km al NE de Pozo Almonte</td></tr>"
    ''' <summary>
    ''' The magnitude cell "2.9 Mw GUC" splits into three fields, and each time cell gains T,
    ''' milliseconds and Z.
    ''' </summary>
    Private Const ChileCsvLine As String = "2014-05-01T23:49:32.000Z,2014-05-02T03:49:32.000Z,-19.72,-70.00,82,2.9,Mw,GUC,9 km al NE de Pozo Almonte"

    ''' <summary>
    ''' Runs the dated Chile download from First to 2 May 2014, the server holding a page of Rows for
    ''' 2 May only, and answers OK to its messages; Check sees the form before it is disposed.
    ''' </summary>
    Private Shared Sub RunChileDays(Rows As String, First As Date, CloseForm As Boolean, Check As Action(Of FDatedRecordset))
        ' The rows sit between a header row and the closing tbody and table tags, each on its own
        ' line.
        Dim page As String = "<table><tr><th>Fecha Local</th></tr>" & vbLf & Rows & vbLf & "</tbody></table>" & vbLf
        ' The server holds a page for only one day, named after that day; any other day gets a
        ' 404.
        Using server As New Pages(New Dictionary(Of String, String) From {{"20140502.html", page}}), dated As New FDatedRecordset
            dated.DataMode = 2
            dated.Show()
            dated.dtpFirst.Value = First
            dated.dtpLast.Value = New Date(2014, 5, 2)
            ' The open-folder option is cleared so a finished run does not try to open the
            ' download folder.
            dated.chkOpenFolder.Checked = False
            dated.chkCloseForm.Checked = CloseForm
            ' The click runs inside Answering, so any message box the download raises is answered
            ' with OK and the test does not stall.
            ToolJobsTests.Answering("OK", Function()
                                              dated.tsbtnGetData.PerformClick()
                                              Return Nothing
                                          End Function)
            ' Check runs before the Using disposes the form, while its state can still be read.
            Check(dated)
        End Using
    End Sub

    <Fact>
    Public Sub AChileanDayBecomesACsvLineAndTheFormClosesOnCompletion()
        ' The path is built with backslashes, and the read below turns them into "/" for a Unix
        ' file system.
        Dim csv As String = MGeneral.DownloadFolderLocation() & "\Chile_20140502-20140502.csv"
        ' The form is no longer visible, which means it closed once the run completed.
        RunChileDays(ChileRow, New Date(2014, 5, 2), True, Sub(dated) Assert.False(dated.Visible))
        ' Under the header's nine columns: the magnitude cell gives Mag, MagType and Agency, the last cell the Place.
        Assert.Equal(ChileCsvLine, File.ReadAllLines(csv.Replace("\"c, "/"c))(1))
    End Sub

    <Fact>
    Public Sub AChileanRowWithoutItsMagnitudeAndPlaceIsPassedOver()
        Dim csv As String = MGeneral.DownloadFolderLocation() & "\Chile_20140502-20140502.csv"
        ' The first row has five cells and no magnitude or place cell, so it yields no line; the
        ' run still ends as OK.
        RunChileDays("<tr><td><a href=/events/sensibles/2014/05/1399010000000.html>2014-05-02 01:00:00 </a></td><td>2014-05-02 05:00:00</td><td>-20.10</td><td>-69.50</td><td>90</td></tr>" & vbLf & ChileRow,
                     New Date(2014, 5, 2), False, Sub(dated) Assert.Equal("Completed. Result = OK", dated.lblResult.Text))
        ' After the header, the only line in the file is the one made from the full row.
        Assert.Equal({ChileCsvLine}, File.ReadAllLines(csv.Replace("\"c, "/"c)).Skip(1))
    End Sub

    <Fact>
    Public Sub AChileanRunWithAMissingEarlierDayIsReportedAsFailed()
        ' 1 May is not on the server; 2 May, the last day, is.
        RunChileDays(ChileRow, New Date(2014, 5, 1), True,
                     Sub(dated)
                         ' The form stays open although closing on completion is ticked, because
                         ' the run failed.
                         Assert.True(dated.Visible)
                         Assert.Equal("Completed. Result = FAILED", dated.lblResult.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub NOAUpdateStoresAndListsTheMonthsEventsBetweenTheChosenDaysOnce()
        ' Each row is a fixed-layout line: year, month, day, time, latitude, longitude, depth and
        ' magnitude.
        Dim row As Func(Of String, String, String) = Function(Day, Mag) "2024 JAN " & Day & "    03 34 00.0  37.900  23.650   12 " & Mag
        ' The page has a table before the pre block and a column header padded with nbsp entities,
        ' followed by three rows on days 5, 20 and 31.
        Dim page As String = String.Join(vbCrLf, "<html><body><table><tr><td>NOA</td></tr></table><pre>", "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;DATE TIME LAT LON DEPTH ML",
                                         row(" 5", "3.2"), row("20", "4.1"), row("31", "2.7"), "</pre></body></html>", "")
        ' The page is served under the month-and-year name the update asks for.
        Using server As New Pages(New Dictionary(Of String, String) From {{"manual_alerts_01_2024.html", page}}), noa As New FGreeceUpdate
            noa.Show()
            noa.cboYear.SelectedItem = "2024"
            noa.cboMonth.SelectedIndex = 0
            ' SetDatePickers is run by reflection so the pickers take the chosen month before the
            ' limits are set.
            ToolJobsTests.Run(noa, "SetDatePickers")
            ' Limiting to days 5 to 20 leaves out the row on day 31.
            noa.chkLimit.Checked = True
            noa.dtpStart.Value = New Date(2024, 1, 5)
            noa.dtpEnd.Value = New Date(2024, 1, 20)
            Try
                noa.Button1.PerformClick()
                ' The first 24 characters of an item are its ISO timestamp.
                Assert.Equal({"2024-01-05T03:34:00.000Z", "2024-01-20T03:34:00.000Z"}, noa.lstEvents.Items.Cast(Of String)().Select(Function(i) i.Substring(0, 24)))
                ' A second run of the page finds both stored and adds nothing.
                noa.Button1.PerformClick()
                Assert.Equal({"2024-01-05T03:34:00.000Z", "2024-01-20T03:34:00.000Z"}, db.Rows("SELECT DateTimeAsString FROM tbl_GRNOADataQVS WHERE FileSource = 'noa' ORDER BY DateTimeAsString").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            Finally
                ' The Finally clause returns the table to the fixture's state even when an
                ' assertion fails.
                db.Exec("QDCData.sdf", "DELETE FROM tbl_GRNOADataQVS WHERE FileSource = 'noa'")
                ' The data class's configuration is closed here too, because this job ran through
                ' it.
                CloseDataClassConfig()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' QVSDataClass's configuration keeps its connection to this ConfigDB.sdf open once a job of QVSDataClass ran;
    ''' closed, it opens again on the databases of the next class (ImportTests).
    ''' </summary>
    Private Shared Sub CloseDataClassConfig()
        ' MDIGeneral is found by name in the QVSDataClass assembly, and its Shared m_config is
        ' read through GetValue(Nothing).
        Dim mdi As Type = GetType(QVSDataClass.DataImportController).Assembly.GetType("QVSDataClass.MDIGeneral")
        ' Field, a ToolJobsTests helper, reads the configuration's cnnConfig connection, which is
        ' then closed.
        CType(ToolJobsTests.Field(mdi.GetField("m_config", Flags).GetValue(Nothing), "cnnConfig"), SqlCeConnection).Close()
    End Sub

    <Fact>
    Public Sub AFailedCentennialDownloadLeavesTheTableAsItWas()
        ' The table is left with exactly one row, c1, which is the state the refill must keep.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_CENTDataQVS")
        db.AddQuake("tbl_CENTDataQVS", "c1", "cent", "cent", "1906-04-18T13:12:00.000Z", 7.9D, 37.75D, -122.55D, "San Francisco")
        Using main As New FQDMain
            ' The refill is confirmed with Yes; no Pages server is set up for it in this test.
            ToolJobsTests.Answering("Yes", Function() ToolJobsTests.Run(main, "RefillCentennialTable", main.mnuPROFillCentennial, EventArgs.Empty))
        End Using
        ' The single row is still there.
        Assert.Equal(1, db.Rows("SELECT QuakeID FROM tbl_CENTDataQVS").Rows.Count)
    End Sub

    <Fact>
    Public Sub TheRapidDisplayShowsEachQuakesMagnitudeType()
        ' The feed holds one quake with magnitude 4.7 and type mww, served as the hourly feed.
        Using server As New Pages(New Dictionary(Of String, String) From {{"all_hour.geojson", ImportTests.UsgsFeed(ImportTests.UsgsFeature("7001", 4.7D, 1765792503000, 142.3D, 38.1D, 35, "Off Japan", "mww"))}}), main As New FQDMain
            ' DoRedStuff is run by reflection instead of waiting for the form's own trigger.
            ToolJobsTests.Run(main, "DoRedStuff")
            ' Each list item starts with the magnitude and then its type.
            Assert.StartsWith("Mag 4.7 mww  - ", main.lstRedQuakes.Items(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub AComCatGeoJsonFileImportsTwiceUnderNewTempIDsAndItsMonthConvertsToTheLastDay()
        ' The catalogue's one-line GeoJSON, its metadata URL holding "=": quakes on the 1st and the 31st of January.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_ANSSDataQVS")
        ' The metadata object is put in front of the features so that the one-line file holds a
        ' URL containing "=".
        Dim feed As String = ImportTests.UsgsFeed(ImportTests.UsgsFeature("a1", 6.1D, 1767261600000, -71.5D, -30.2D, 45, "Off Chile"), ImportTests.UsgsFeature("a2", 5.4D, 1769889600000, 142.3D, 38.1D, 35, "Off Japan")).
            Replace("""features"":", """metadata"":{""url"":""https://earthquake.usgs.gov/fdsnws/event/1/query?format=geojson&minmagnitude=5""},""features"":")
        Using anss As New FANSSImport
            anss.Show()
            ' The same feed is imported twice from files with different names.
            For run As Integer = 1 To 2
                Dim file As String = Path.Combine(Path.GetTempPath(), "qvs-anss-" & run & ".geojson")
                IO.File.WriteAllText(file, feed)
                anss.lblCSVFile.Text = file
                anss.lstFileLines.Items.Clear()
                ' The file's lines are loaded into the list, where the processing reads them.
                anss.lstFileLines.Items.AddRange(IO.File.ReadAllLines(file))
                ToolJobsTests.Answering("OK", Function() ToolJobsTests.Run(anss, "ProcessTheFile", anss.cmdProcessFile, EventArgs.Empty))
            Next
            ' A catsearch file that starts with a data line, no header naming its layout: it stays chosen, not cleared as done.
            anss.lblCSVFile.Text = "catsearch.1"
            ' The line is a data line with no header before it.
            anss.lstFileLines.Items.Add("2010/02/27 06:34:11.53,-36.1220,-72.8980,22.90,8.80,Mw,454,17,,1.09,NEI,201002274012")
            ToolJobsTests.Answering("OK", Function() ToolJobsTests.Run(anss, "ProcessTheFile", anss.cmdProcessFile, EventArgs.Empty))
            ' The file stays chosen; it is not cleared as a processed file would be.
            Assert.Equal("catsearch.1", anss.lblCSVFile.Text)
            anss.cboTempStart.SelectedIndex = 0
            anss.cboTempEnd.SelectedIndex = 0
            ' With start and end both at the first item, the conversion covers the temporary IDs
            ' chosen.
            ToolJobsTests.Answering("OK", Function() ToolJobsTests.Run(anss, "cmdConvertTemp_Click", anss.cmdConvertTemp, EventArgs.Empty))
        End Using
        Dim ids As String() = db.Rows("SELECT QuakeID FROM tbl_ANSSDataQVS").Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString()).ToArray()
        ' Four distinct IDs means two quakes times two imports, each stored under an ID of its
        ' own.
        Assert.Equal(4, ids.Distinct().Count())
        Assert.All(ids, Sub(id) Assert.StartsWith("ANSS", id))
    End Sub

    <Fact>
    Public Sub RenumberAllNumbersASelectedFormerValueThatIsNotRemoved()
        ' The three tables are emptied so the pairs and versions depend only on the rows below.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_USGSDataQVS", "DELETE FROM tbl_AIDProblemPairs", "DELETE FROM tbl_QDFormerValues")
        ' Each of dd1 and dd2 is stored twice.
        For Each id As String In {"dd1", "dd1", "dd2", "dd2"}
            db.AddQuake("tbl_USGSDataQVS", id, "us", "usgs", "2026-01-05T10:00:00.000Z", 5.5D, 10D, 20D, "Somewhere")
        Next
        db.AddQuake("tbl_QDFormerValues", "dd1", "us", "usgs", "2026-01-05T10:00:00.000Z", 5.1D, 10D, 20D, "Somewhere")
        ' dd1 has two former values with magnitudes 5.1 and 5.3.
        db.AddQuake("tbl_QDFormerValues", "dd1", "us", "usgs", "2026-01-05T10:00:00.000Z", 5.3D, 10D, 20D, "Somewhere")
        ' One pair is recorded per QuakeID: its lowest and its highest AutoID.
        db.Exec("QDCData.sdf", "INSERT INTO tbl_AIDProblemPairs SELECT 'USGS', MIN(AutoID), MAX(AutoID) FROM tbl_USGSDataQVS GROUP BY QuakeID ORDER BY QuakeID")
        Using resolver As New FDeDupeResolver
            resolver.Show()
            ' As the grid selects its first row when filled; the removal of marked rows stays unticked.
            resolver.dgvFormerValues.Rows(0).Selected = True
            resolver.optRenumAll.Checked = True
            ' The de-duplication is confirmed with Yes, and the selections are then processed by a
            ' separate call.
            ToolJobsTests.Answering("Yes", Function() ToolJobsTests.Run(resolver, "cmdDeDupe_Click", resolver.cmdDeDupe, EventArgs.Empty))
            ToolJobsTests.Run(resolver, "ProcessSelections")
        End Using
        ' The two former values are numbered 1 and 2 in AutoID order.
        Assert.Equal({"1", "2"}, db.Rows("SELECT Version FROM tbl_QDFormerValues ORDER BY AutoID").Rows.Cast(Of DataRow).Select(Function(r) r("Version").ToString()))
        ' The stored dd1 row takes the next number, 3.
        Assert.Equal("3", db.Rows("SELECT Version FROM tbl_USGSDataQVS WHERE QuakeID = 'dd1'").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub ANIEDFileBecomesTimeAndAccelerationWithItsMeanRemoved()
        Dim knet As String = Path.Combine(Path.GetTempPath(), "qvs-nied-test.EW")
        ' With a scale of 3920/6182761, the counts 6182761, 0, -6182761 and 0 (mean 0) give 3920,
        ' 0, -3920 and 0 gal; at 100 Hz, each step is 0.010 s.
        File.WriteAllText(knet, "Origin Time       2011/03/11 14:46:00" & vbLf & "Sampling Freq(Hz) 100Hz" & vbLf & "Scale Factor      3920(gal)/6182761" & vbLf & "Memo." & vbLf & "6182761 0 -6182761 0" & vbLf)
        Using nied As New FNIEDConversion
            nied.Show()
            nied.txtInFile.Text = knet
            nied.cmdConvert.PerformClick()
        End Using
        ' ChangeExtension replaces ".EW" with ".EW.csv", so the output sits next to the input.
        Dim lines As String() = File.ReadAllLines(Path.ChangeExtension(knet, "EW.csv"))
        ' The first four lines of the output are skipped before the column header is checked.
        Assert.Equal({"Time(s),Acceleration(gal)", "0.000,3920.000000", "0.010,0.000000", "0.020,-3920.000000", "0.030,0.000000"}, lines.Skip(4).ToArray())
    End Sub

    <Fact>
    Public Sub DeDuplicationDeletesTheLaterExactCopyAndRecordsANearCopy()
        db.Exec("QDCData.sdf", "DELETE FROM tbl_USGSDataQVS", "DELETE FROM tbl_AIDProblemPairs")
        ' Both timestamps come from today's date in the stored format, one day apart.
        Dim first As String = Date.Today.AddDays(-2).ToString("yyyy-MM-dd'T'10:00:00.000'Z'")
        Dim other As String = Date.Today.AddDays(-1).ToString("yyyy-MM-dd'T'10:00:00.000'Z'")
        db.AddQuake("tbl_USGSDataQVS", "d1", "us", "usgs", first, 5.5D, 10D, 20D, "Somewhere")
        ' The second d1 row is an exact copy of the first.
        db.AddQuake("tbl_USGSDataQVS", "d1", "us", "usgs", first, 5.5D, 10D, 20D, "Somewhere")
        db.AddQuake("tbl_USGSDataQVS", "d2", "us", "usgs", other, 4.5D, 11D, 21D, "Somewhere")
        ' The d2 rows differ only in magnitude.
        db.AddQuake("tbl_USGSDataQVS", "d2", "us", "usgs", other, 4.7D, 11D, 21D, "Somewhere")
        Using dedup As New FDeDuplicate
            dedup.Show()
            ' The last provider in the list is chosen; the pair below records it as USGS.
            dedup.cboProviders.SelectedIndex = dedup.cboProviders.Items.Count - 1
            dedup.cmdGO.PerformClick()
        End Using
        Dim left As DataTable = db.Rows("SELECT QuakeID, Magnitude, AutoID FROM tbl_USGSDataQVS ORDER BY AutoID")
        ' The later d1 copy is gone, and both d2 rows remain.
        Assert.Equal({"d1", "d2", "d2"}, left.Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString()))
        Dim pair As DataRow = db.Rows("SELECT Provider, AID1, AID2 FROM tbl_AIDProblemPairs").Rows.Cast(Of DataRow).Single()
        ' The near copy is recorded as a pair made of the two d2 AutoIDs, in order.
        Assert.Equal({"USGS", left.Rows(1)("AutoID").ToString(), left.Rows(2)("AutoID").ToString()}, {pair("Provider").ToString(), pair("AID1").ToString(), pair("AID2").ToString()})
    End Sub

    <Fact>
    Public Sub TheThirtyDayCheckReadsTheFeedOfJobUS30M4AndLogsAnUpgrade()
        db.Exec("QDCData.sdf", "DELETE FROM tbl_USGSDataQVS", "DELETE FROM tbl_QDFormerValues")
        db.AddQuake("tbl_USGSDataQVS", "5001", "us", "usgs", "2026-01-05T10:00:00.000Z", 5.6D, -20.25D, -70.5D, "Somewhere")
        Dim feed As String = Path.Combine(Path.GetTempPath(), "qvs-30day-test.json")
        ' Milliseconds since the Unix epoch for the stored row's time, which the GeoJSON feature
        ' takes as its time.
        Dim ms As Long = CLng((New DateTime(2026, 1, 5, 10, 0, 0, DateTimeKind.Utc) - New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds)
        ' 5001 matches the stored row but has magnitude 6.2, and 5002 is a new quake.
        File.WriteAllText(feed, ImportTests.UsgsFeed(ImportTests.UsgsFeature("5001", 6.2D, ms, -70.5D, -20.25D, 35, "Off the coast", "mww"), ImportTests.UsgsFeature("5002", 4.9D, ms, 100.5D, -3.5D, 35, "Off the coast", "mww")))
        ' The job's URL becomes a file URI, so the check reads the local feed.
        db.Exec("ConfigDB.sdf", "UPDATE DataJobs SET BaseURL = '" & New Uri(feed).AbsoluteUri & "' WHERE DataClass = 'US30M4'")

        Dim check As New CThirtyDayCheck With {.NoServiceRunning = True}
        Try
            Assert.True(check.Perform30DayChecks())
        Finally
            ' The configuration is closed in Finally, even if the check throws.
            CloseDataClassConfig()
        End Try

        Dim rows As DataTable = db.Rows("SELECT QuakeID, Magnitude FROM tbl_USGSDataQVS ORDER BY QuakeID")
        ' 5001 is upgraded and 5002 is added; magnitudes are read back to four decimal places.
        Assert.Equal({"5001:6.2000", "5002:4.9000"}, rows.Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString() & ":" & CDec(r("Magnitude")).ToString(Globalization.CultureInfo.InvariantCulture)))
        ' Of the checker's logs, the one written most recently is read.
        Dim log As String = Directory.GetFiles(Path.Combine(db.Folder, "Logs"), "30DayChecker_*.log").OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last()
        ' The logged ID carries the "us" network prefix.
        Assert.Contains(File.ReadAllLines(log), Function(l) l.StartsWith("Upgraded quake us5001|"))
        ' The former values are the stored ones, copied before the update.
        Assert.Equal(5.6D, CDec(db.Rows("SELECT Magnitude FROM tbl_QDFormerValues WHERE QuakeID = '5001'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AQueuedQuakeMarkedAsARevisionReplacesTheStoredOneAndKeepsItsFormerValues()
        db.Exec("QDCData.sdf", "DELETE FROM tbl_JMADataQVS", "DELETE FROM tbl_WaitReview", "DELETE FROM tbl_QDFormerValues")
        db.AddQuake("tbl_JMADataQVS", "JQ1", "jma", "jma", "2026-01-05T03:00:00.000Z", 4.5D, 35.56D, 139.5D, "Somewhere")
        ' The stored row's AutoID goes last in the first queued record.
        Dim aid As String = db.Rows("SELECT AutoID FROM tbl_JMADataQVS").Rows(0)(0).ToString()
        ' The two records as an import queues them: the stored one (with its AutoID last), then the new one.
        db.Exec("QDCData.sdf", "INSERT INTO tbl_WaitReview (ImportDate,Provider,ValuesString,FailureReason) VALUES (getdate(),'JMA','" &
               "JQ1,jma,jma,1,2026-01-05T03:00:00.000Z,35.56,139.5,4.5,0,mb,0,0,12,10,Somewhere,0,0,0,,0,U,0," & aid & "|" &
               "JQ1,jma,jma,1,2026-01-05T03:00:00.000Z,35.5,139.5,4.5,4.7105,ML,0,0,3,10,Tokyo Bay,19,230,230,,0,U,0,0','Within the parameters range but not a close match')")
        Using review As New FImportMsgProcess
            review.Show()
            ' FormLoadComplete is run by reflection so the queued record is loaded into the form.
            ToolJobsTests.Run(review, "FormLoadComplete", Nothing, EventArgs.Empty)
            Assert.True(review.lblOldLatitude.Height >= review.lblOldLatitude.PreferredHeight, "the value boxes are tall enough to show their text")
            ' The queued quake is marked as a revision of the stored one before all queued records
            ' are processed.
            review.cmdRevisionToExisting.PerformClick()
            ToolJobsTests.Answering("OK", Function()
                                              review.cmdProcessAll.PerformClick()
                                              Return Nothing
                                          End Function)
        End Using
        Dim stored As DataRow = db.Rows("SELECT Latitude, Location FROM tbl_JMADataQVS").Rows.Cast(Of DataRow).Single()
        ' Latitude and location now come from the new record.
        Assert.Equal({"35.50000", "Tokyo Bay"}, {CDec(stored("Latitude")).ToString(Globalization.CultureInfo.InvariantCulture), stored("Location").ToString()})
        ' The region, area and sub-area written are the new record's, not unfilled zeros.
        Assert.Equal({19, 230, 230}, db.Rows("SELECT SeismicRegion, SeismicArea, SeismicSubArea FROM tbl_JMADataQVS").Rows(0).ItemArray.Select(Function(v) CInt(v)))
        ' The former values hold the old latitude, 35.56.
        Assert.Equal(35.56D, CDec(db.Rows("SELECT Latitude FROM tbl_QDFormerValues WHERE QuakeID = 'JQ1'").Rows(0)(0)))
        ' Processing emptied the queue.
        Assert.Equal(0, db.Rows("SELECT AutoID FROM tbl_WaitReview").Rows.Count)
    End Sub

    ''' <summary>Data Service Jobs: the active NEWZ job, the only New Zealand job, is shown active, without the warning of another active one.</summary>
    <Fact>
    Public Sub TheActiveNewZealandJobIsShownActive()
        ' NEWZ is the only New Zealand job, and it is active.
        db.Exec("ConfigDB.sdf", "INSERT INTO DataJobs(DataClass,BaseURL,Initialised,Suspended,IncomingFileName,OutputFolder) VALUES ('NEWZ','',1,0,'nzquakes.csv','')")
        Dim warned As Boolean = False
        Try
            Using f As New FDataJobMaint
                f.Show()
                ' The form's timer handler is run by reflection instead of waiting for it to tick.
                ToolJobsTests.Run(f, "Timer1_Tick", f, EventArgs.Empty)
                ' US07M2 is selected first, so choosing NEWZ is a change of selection.
                f.lstJobs.SelectedItem = "US07M2"
                ToolJobsTests.Answering("OK", Function()
                                                  f.lstJobs.SelectedItem = "NEWZ"
                                                  Return Nothing
                                              End Function,
                                        Sub() warned = warned OrElse Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Any(Function(b) b.GetType().Name = "MessageBoxForm"))
                ' The active job shows as not suspended.
                Assert.False(f.chkSuspended.Checked)
            End Using
        Finally
            ' NEWZ is removed so later tests see the seeded jobs only.
            db.Exec("ConfigDB.sdf", "DELETE FROM DataJobs WHERE DataClass = 'NEWZ'")
        End Try
        ' No message box opened, so no warning of another active job was shown.
        Assert.False(warned)
    End Sub
End Class
