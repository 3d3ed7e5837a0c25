Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QVSData
Imports CynoZa

''' <summary>
''' The View menu's jobs that read the data database or local files: the chart form (FCPlot) as
''' View › Chart Data opens it, and the webcam snagger (FCamSnatch) taking an image from a
''' file:// camera URL. The databases are ListTests' (USGS, EMSC and ANSS events).
''' </summary>
<Collection("QVS databases")>
Public Class ViewJobsTests
    Implements IClassFixture(Of ViewJobsTests.ChartDatabases)

    ''' <summary>
    ''' ListTests' databases with the chart form's diagnostics switch, which MConfigCreate seeds
    ''' off and which the form reads as a Boolean when it loads.
    ''' </summary>
    Public Class ChartDatabases
        Inherits ListTests.DataDatabases

        Public Sub New()
            MyBase.New()
            Exec("ConfigDB.sdf", Parameter & "11920,3,'DiagsPlot','0','0','1',1,'Plot diagnostics')")
        End Sub
    End Class

    Private ReadOnly db As ChartDatabases

    Public Sub New(Fixture As ChartDatabases)
        db = Fixture
    End Sub

    ''' <summary>
    ''' Opens the chart form as LaunchPlotForm does, with the given source job chosen.
    ''' </summary>
    Private Shared Function OpenChart(PlotCode As String, Source As String) As FCPlot
        Dim frm As New FCPlot
        frm.PlotCode = PlotCode
        frm.Show()
        frm.tscboDataSource.SelectedItem = frm.tscboDataSource.Items.Cast(Of QVSConfiguration.CfgLists.TT).First(Function(t) t.SecondEntry = Source)
        Return frm
    End Function

    ''' <summary>The magnitudes of the chart's Magnitude curve, to one decimal.</summary>
    Private Shared Function Magnitudes(frm As FCPlot) As Double()
        Dim mags = frm.zgrphPlot.GraphPane.CurveList("Magnitude").Points
        Return Enumerable.Range(0, mags.Count).Select(Function(i) Math.Round(mags(i).Y, 1)).ToArray
    End Function

    <Fact>
    Public Sub TheCumulativeChartCountsTheEventsOfEachDayAndTheirRunningTotal()
        Dim frm As FCPlot = OpenChart("CUMCOUNT", "US07M1")
        frm.txtSearch.Text = "CHILE|ALASKA"
        frm.tsbtnPlot.PerformClick()
        Dim daily = frm.zgrphPlot.GraphPane.CurveList("Daily").Points
        Dim totals = frm.zgrphPlot.GraphPane.CurveList("Totals").Points
        ' Eight days, the last week to today: ALASKA two days ago, CHILE one day ago.
        Assert.Equal(8, daily.Count)
        Assert.Equal({0, 0, 0, 0, 0, 1, 1, 0}, Enumerable.Range(0, 8).Select(Function(i) CInt(daily(i).Y)).ToArray)
        Assert.Equal({0, 0, 0, 0, 0, 1, 2, 2}, Enumerable.Range(0, 8).Select(Function(i) CInt(totals(i).Y)).ToArray)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AHoldingSourcesDaysRunFromItsFirstRowsDayToItsLastRowsDay()
        Dim frm As FCPlot = OpenChart("CUMCOUNT", "US07M1")
        ' The chosen source marked as the holding one: its days are taken from the rows returned.
        GetType(FCPlot).GetField("m_intHoldingNumber", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, frm.tscboDataSource.SelectedIndex)
        ' ALASKA two days ago, CHILE one day ago; then ALASKA alone, a single day.
        For Each search In {Tuple.Create("CHILE|ALASKA", {1, 2}), Tuple.Create("ALASKA", {1})}
            frm.txtSearch.Text = search.Item1
            frm.tsbtnPlot.PerformClick()
            Dim totals = frm.zgrphPlot.GraphPane.CurveList("Totals").Points
            Assert.Equal(search.Item2, Enumerable.Range(0, totals.Count).Select(Function(i) CInt(totals(i).Y)).ToArray)
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheMag7ChartsCountAxisStartsAtNoneForASingleQuake()
        db.AddQuake("tbl_CENTDataQVS", "cc7", "ccat", "ccat", Date.UtcNow.Date.AddDays(-20).ToString("yyyy-MM-dd'T'10:00:00.000'Z'"), 7.1D, -20.5D, -70.4D, "NORTHERN CHILE")
        Using rpt As New MagnitudesReport
            rpt.Show()
            rpt.cboProvider.SelectedIndex = rpt.cboProvider.Items.Cast(Of QVSConfiguration.CfgLists.TT).ToList.FindIndex(Function(t) t.SecondEntry = "CENT")
            rpt.chkCalcM5.Checked = False : rpt.chkCalcM6.Checked = False : rpt.chkCalcM8.Checked = False
            ToolJobsTests.Answering("Yes", Function()
                                               rpt.tsbtnCreateCharts.PerformClick()
                                               Return Nothing
                                           End Function)
            Dim counts = rpt.chartM7.ChartAreas(0).AxisY2
            Assert.Equal({0.0, 20.0}, {counts.Minimum, counts.Maximum})
        End Using
    End Sub

    <Fact>
    Public Sub TheLocationTabListsThePlacesOfTheChosenSource()
        Dim frm As FCPlot = OpenChart("MAGONLY", "EMSC")
        Dim places = CType(frm.cboLocation.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray
        ' The EMSC places only (em3's may carry ListTests' edit), none of USGS's.
        Assert.Equal({"CENTRAL ITALY", "CRETE, GREECE", "GREECE"}, places.Select(Function(p) p.Replace(" (EDITED)", "")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheWebcamSnaggerStoresTheCameraImageUnderItsUtcTime()
        Dim work As String = Path.Combine(Path.GetTempPath(), "camsnag" & Guid.NewGuid.ToString("N"))
        Dim store As String = Path.Combine(work, "store")
        Directory.CreateDirectory(store)
        Dim camera As String = Path.Combine(work, "cam.png")
        Using bmp As New Bitmap(4, 3)
            bmp.Save(camera, Imaging.ImageFormat.Png)
        End Using
        Dim frm As New FCamSnatch
        frm.Show()
        ' What Set Source Base and Set Store Folder keep from their dialogs.
        Dim priv As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(FCamSnatch).GetField("m_strSourceBase", priv).SetValue(frm, New Uri(camera).AbsoluteUri)
        frm.lblBaseURL.BackColor = Color.LightGreen
        GetType(FCamSnatch).GetField("m_strOutputFolder", priv).SetValue(frm, store)
        frm.lblOutFolder.BackColor = Color.LightGreen
        frm.chkFileInURL.Checked = True
        frm.txtPrefix.Text = "etna_"
        Dim before As Date = Date.UtcNow.AddSeconds(-1)
        frm.tsbtnStart.PerformClick()
        frm.tsbtnStop.PerformClick()
        Dim taken As String = Path.GetFileName(Directory.GetFiles(store).Single)
        Dim stamp As Date = Date.ParseExact(taken.Substring(5, 15), "yyyyMMdd_HHmmss", Globalization.CultureInfo.InvariantCulture)
        Assert.StartsWith("etna_", taken)
        Assert.EndsWith(".png", taken)
        Assert.InRange(stamp, before, Date.UtcNow)
        Assert.Equal(File.ReadAllBytes(camera), File.ReadAllBytes(Path.Combine(store, taken)))
        Assert.False(frm.lblImageError.Visible)
        frm.Close()
        Directory.Delete(work, True)
    End Sub

    <Fact>
    Public Sub CustomDatesEndsItsDialogWithOkAndTheDatesChosen()
        Using dlg As New FDateSelect
            Dim result As DialogResult
            ListTests.RunAnswering(Sub() result = dlg.ShowDialog(), Sub(f) CType(f, FDateSelect).cmdOK.PerformClick())
            Assert.Equal(DialogResult.OK, result)
            Assert.False(dlg.UserCancelled)
        End Using
    End Sub

    <Fact>
    Public Sub EditPhrasesFinishedHandsBackThePhrasesWithoutTheAbandonQuestion()
        Using dlg As New FEditPhrases With {.Phrases = "alaska;chile"}
            Dim result As DialogResult
            ' The abandon question, if asked, is answered Yes: it would clear the phrases.
            ListTests.RunAnswering(Sub() result = dlg.ShowDialog(),
                                   Sub(f) If TypeOf f Is FEditPhrases Then CType(f, FEditPhrases).cmdFinished.PerformClick() Else f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick())
            Assert.Equal(DialogResult.OK, result)
            Assert.Equal("alaska;chile", dlg.Phrases)
        End Using
    End Sub

    <Fact>
    Public Sub TheMagnitudeChartEndsWithTheChosenEndDate()
        Dim frm As FCPlot = OpenChart("MAGONLY", "US07M1")
        frm.txtSearch.Text = "CHILE|ALASKA"
        ' ALASKA two days ago is on the end date; CHILE one day ago is after it.
        frm.dtpEndDate.Value = Date.Today.AddDays(-2)
        frm.tsbtnPlot.PerformClick()
        Assert.Equal({3.1}, Magnitudes(frm))
        frm.Close()
    End Sub

    <Fact>
    Public Sub FractionalBoundsKeepTheirEventUnderACommaDecimalLocale()
        db.Exec("ConfigDB.sdf", "CREATE TABLE AreaShapes(ShapeName nvarchar(50) NOT NULL,MinLatitude numeric(10, 5) NOT NULL,MaxLatitude numeric(10, 5) NOT NULL,MinLongitude numeric(10, 5) NOT NULL,MaxLongitude numeric(10, 5) NOT NULL)",
                "INSERT INTO AreaShapes VALUES ('CENTRAL CHILE',-36.5,-35.5,-73.5,-72.5)")
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim frm As FCPlot = OpenChart("MAGONLY", "US07M1")
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            ' CHILE's 5.2 at -36.1, -72.9 is above the lowest magnitude 3.5 and ALASKA's 3.1 below it:
            ' by text, then in the shape, then in its latitudes typed the wrong way round.
            frm.nudMag.Value = 3.5D
            For Each setUp As Action In {Sub() frm.txtSearch.Text = "CHILE|ALASKA",
                                         Sub()
                                             frm.tcCriteria.SelectedIndex = 2
                                             frm.cboStoredShapes.SelectedIndex = 0
                                         End Sub,
                                         Sub()
                                             frm.tcCriteria.SelectedIndex = 3
                                             frm.txtLatMin.Text = "-35.5"
                                             frm.txtLatMax.Text = "-36.5"
                                         End Sub}
                setUp()
                ToolJobsTests.Answering("OK", Function()
                                                  frm.tsbtnPlot.PerformClick()
                                                  Return Nothing
                                              End Function)
                Assert.Equal({5.2}, Magnitudes(frm))
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnFE757LocationIsSearchedAndHeadedByItsName()
        db.AddQuake("tbl_USGSDataQVS", "fe3", "us", "usgs", Date.UtcNow.Date.AddDays(-1).ToString("yyyy-MM-dd'T'10:00:00.000'Z'"), 4.2D, 55.5D, 175.0D, "Bering Sea")
        Dim frm As FCPlot = OpenChart("MAGONLY", "US07M1")
        ' The FE 757 option chosen: the location list is filled again with the FE region names.
        frm.optFE757.Checked = True
        ToolJobsTests.Run(frm, "DataSourceSelectionChanged", frm.tscboDataSource, EventArgs.Empty)
        frm.tcCriteria.SelectedIndex = 1
        frm.cboLocation.SelectedItem = "Bering Sea"
        frm.tsbtnPlot.PerformClick()
        Assert.Equal({4.2}, Magnitudes(frm))
        Assert.Contains("'Bering Sea'", frm.zgrphPlot.GraphPane.Title.Text)
        frm.Close()
    End Sub

End Class
