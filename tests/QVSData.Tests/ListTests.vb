Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports QVSData

''' <summary>
''' The quake list (010 FDisplayPro with FDisplayDataView, FProviders and FCriteria) and the jobs
''' that read the data and config databases through MGeneral: a span list of two providers, its
''' provider and magnitude filters and its CSV lines, the ANSS import and the stations nearest a
''' point. The databases are ConfigTests' with the provider tables 010 makes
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
            Dim qdc As String = Path.Combine(Folder, "QDCData.sdf")
            Run(qdc, MGeneral.CreateQVSTable("tbl_EMSCDataQVS", "emsc", "emsc"),
                     MGeneral.CreateQVSTable("tbl_ANSSDataQVS", "anss", "anss"),
                     MGeneral.CreateQVSTable("tbl_CENTDataQVS", "ccat", "ccat"),
                     MGeneral.CreateQVSTable("tbl_QuakeDataDeleted", "us", "usgs"),
                     Quake("tbl_QuakeDataDeleted", "usX", "us", "usgs", 2, 4.4D, 10.0D, 120.0D, "PHILIPPINE ISLANDS REGION"),
                     Quake("tbl_USGSDataQVS", "us1", "us", "usgs", 1, 5.2D, -36.1D, -72.9D, "NEAR COAST OF CENTRAL CHILE"),
                     Quake("tbl_USGSDataQVS", "us2", "ak", "usgs", 2, 3.1D, 61.2D, -150.1D, "SOUTHERN ALASKA"),
                     Quake("tbl_USGSDataQVS", "us3", "us", "usgs", 20, 6.0D, 38.3D, 142.4D, "NEAR EAST COAST OF HONSHU, JAPAN"),
                     Quake("tbl_EMSCDataQVS", "em1", "emsc", "emsc", 1.2, 4.6D, 38.0D, 23.7D, "GREECE"),
                     Quake("tbl_EMSCDataQVS", "em2", "emsc", "emsc", 3, 2.4D, 42.3D, 13.4D, "CENTRAL ITALY"),
                     Quake("tbl_ANSSDataQVS", "an1", "nc", "anss", 2, 4.0D, 37.5D, -122.1D, "SAN FRANCISCO BAY AREA"))
            Run(Path.Combine(Folder, "ConfigDB.sdf"),
                "CREATE TABLE tbl_realtimeStations(network nvarchar(50) NOT NULL,station nvarchar(50) NOT NULL,location nvarchar(150) NOT NULL CONSTRAINT DF_tbl_realtimeStations_location  DEFAULT (''),latitude numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_latitude  DEFAULT ((0)),longitude numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_longitude  DEFAULT ((0)),elevation numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_elevation  DEFAULT ((0)),parsed bit NOT NULL CONSTRAINT DF_tbl_realtimeStations_parsed  DEFAULT ((0)),amended bit NOT NULL CONSTRAINT DF_tbl_realtimeStations_amended  DEFAULT ((0)), CONSTRAINT PK_tbl_realtimeStations PRIMARY KEY(network,station))",
                "CREATE TABLE tbl_realtimeChannels(networkStation nvarchar(50) NOT NULL,location nvarchar(5) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_location  DEFAULT (''),channel nvarchar(5) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_channel  DEFAULT (''),sampleRate numeric(8, 2) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_sampleRate  DEFAULT ((0)), CONSTRAINT PK_tbl_realtimeChannels PRIMARY KEY (networkStation,location,channel))",
                "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES (200,11,'LastANSSIDForDate','0','','',0,'The last used ID number for the current date.')",
                "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES (210,11,'LastANSSImportDate','0','','',0,'The last/current import date in Office format')",
                "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude) VALUES ('C','GO04','Santiago',-33.4,-70.6)",
                "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude) VALUES ('IU','LVC','Limon Verde',-22.6,-68.9)",
                "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude) VALUES ('IU','ANMO','Albuquerque',34.9,-106.5)",
                "INSERT INTO tbl_realtimeChannels (networkStation,location,channel,sampleRate) VALUES ('C.GO04','','BHZ',40)",
                "INSERT INTO tbl_realtimeChannels (networkStation,location,channel,sampleRate) VALUES ('IU.LVC','00','BHZ',40)",
                "INSERT INTO tbl_realtimeChannels (networkStation,location,channel,sampleRate) VALUES ('IU.LVC','00','LHZ',1)")
            ' MGeneral's configuration object is made once a process and keeps its connection open;
            ' after an earlier class's databases were replaced it would read the removed file, so
            ' it is made afresh on these databases, as the program makes it at its start.
            GetType(FDisplayPro).Assembly.GetType("QVSData.MGeneral").GetField("classConfig", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, New QVSConfiguration.QVSConfig)
            MGeneral.InitialiseCommonModule()
        End Sub

        ''' <summary>
        ''' An event DaysAgo days before today (UTC), at 10:00 less any fraction of a day.
        ''' </summary>
        Private Shared Function Quake(Table As String, ID As String, Net As String, Src As String, DaysAgo As Double, Mag As Decimal, Lat As Decimal, Lon As Decimal, Location As String) As String
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Dim dt As String = Date.UtcNow.Date.AddHours(10).AddDays(-DaysAgo).ToString("yyyy-MM-dd'T'HH:mm:ss.fff'Z'", inv)
            Return "INSERT INTO " & Table & " (QuakeID,NetworkSource,FileSource,DateTimeAsString,Latitude,Longitude,Magnitude,MagType,Depth,Location) VALUES ('" &
                   ID & "','" & Net & "','" & Src & "','" & dt & "'," & Lat.ToString(inv) & "," & Lon.ToString(inv) & "," & Mag.ToString(inv) & ",'mb',10,'" & Location & "')"
        End Function

        Private Shared Sub Run(File As String, ParamArray Statements() As String)
            Using cn As New SqlCeConnection("Data Source=" & File & ";Encrypt Database=False;Max Database Size=4091;Persist Security Info=False;Max Buffer Size=1024;Password='';")
                cn.Open()
                For Each sql As String In Statements
                    Using cmd As New SqlCeCommand(sql, cn)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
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
        Return OpenList("Q", Days, Ticked)
    End Function

    Private Function OpenList(Mode As String, Days As Short, ParamArray Ticked() As String) As FDisplayPro
        Dim frm As New FDisplayPro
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
    Public Sub TheDeletedEventsListShowsTheDeletedEvents()
        Dim frm As FDisplayPro = OpenList("D", 7, "chkUSGS", "chkEMSC")
        Assert.Equal({"usX"}, IDs(frm))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheListsCsvLinesHoldItsRows()
        Dim frm As FDisplayPro = OpenList(7, "chkEMSC", "chkANSS")
        Dim lines As String() = Grid(frm).Rows.Cast(Of DataGridViewRow).Select(Function(r) MGeneral.CreateSingleDisplayLine(r)).ToArray
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("em1,emsc,emsc,0,", lines(0))
        Assert.Contains(",GREECE,", lines(0))
        Assert.StartsWith("an1,nc,anss,0,", lines(1))
        Assert.StartsWith("em2,emsc,emsc,0,", lines(2))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheStationsNearestAPointComeNearestFirstWithTheirChannels()
        Dim stations As List(Of String) = MGeneral.FindClosestStationsToThisEvent(-33.0D, -71.6D)
        Assert.Equal({"C.GO04.--.BHZ", "---------------------", "IU.LVC.00.BHZ", "IU.LVC.00.LHZ", ""}, stations)
    End Sub

    ''' <summary>
    ''' Runs Process File of the ANSS import form on a file as Get File leaves it (file name and
    ''' preview lines), closing the message boxes and viewers the import shows at the end.
    ''' </summary>
    Private Shared Sub ImportAnssFile(Lines As String())
        Dim folder As String = Path.Combine(Path.GetTempPath(), "anss" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "anss.csv")
        IO.File.WriteAllLines(file, Lines)
        Dim frm As New FANSSImport
        frm.Show()
        frm.TabControl1.SelectedTab = frm.tabFile
        frm.lblCSVFile.Text = file
        frm.lstFileLines.Items.AddRange(Lines)
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each dlg As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                            dlg.Close()
                                        Next
                                    End Sub
            closer.Start()
            frm.cmdProcessFile.PerformClick()
        End Using
        frm.Close()
    End Sub

    Private Shared Function AnssRows() As DataTable
        Dim dt As New DataTable
        Using cn As New SqlCeConnection(MGeneral.cCommon.ReadConnectionDetails)
            Using da As New SqlCeDataAdapter("SELECT QuakeID,NetworkSource,DateTimeAsString,Latitude,Longitude,Magnitude,MagType,NumReportingStations,Depth FROM tbl_ANSSDataQVS WHERE QuakeID LIKE 'TEMP%' ORDER BY DateTimeAsString", cn)
                da.Fill(dt)
            End Using
        End Using
        Return dt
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


End Class
