Imports QVSData

''' <summary>
''' Job 32, the Earthquake Data Assembler: QuakeAnalysisClass, the engine of the QuakeAnalysis form,
''' reading provider tables of QDCData.sdf made by the config tests' helper and QVSData's CreateQVSTable.
''' </summary>
<Collection("QVS databases")>
Public Class QuakeAnalysisTests
    Implements IClassFixture(Of QuakeAnalysisTests.QuakeData)

    ''' <summary>
    ''' The config tests' databases, a tbl_EMSCDataQVS from QVSData's CreateQVSTable, and six quakes of
    ''' early 2020 in seismic regions 1 and 2.
    ''' </summary>
    Public Class QuakeData
        ''' <summary>
        ''' xUnit runs this once for the class. It builds the shared databases, adds an EMSC table
        ''' and inserts the six quakes every test below reads.
        ''' </summary>
        Public Sub New()
            Dim db As New ConfigTests.Databases
            MGeneral.InitialiseCommonModule()
            db.Exec("QDCData.sdf", MGeneral.CreateQVSTable("tbl_EMSCDataQVS", "emsc", "emsc"))
            ' Each tuple is table, time, magnitude, seismic region. USGS gets 4.7 (Jan, region 1),
            ' 5.2 (Jan, 2), 5.0 (Feb, 1) and 6.0 (Mar, 2). EMSC gets 7.0 (Jan, 2) and 5.5 (Mar,
            ' 2).
            For Each q In {Tuple.Create("tbl_USGSDataQVS", "2020-01-05T10:00:00.000Z", 4.7D, 1), Tuple.Create("tbl_USGSDataQVS", "2020-01-20T10:00:00.000Z", 5.2D, 2),
                           Tuple.Create("tbl_USGSDataQVS", "2020-02-10T10:00:00.000Z", 5.0D, 1), Tuple.Create("tbl_USGSDataQVS", "2020-03-10T10:00:00.000Z", 6.0D, 2),
                           Tuple.Create("tbl_EMSCDataQVS", "2020-01-12T10:00:00.000Z", 7.0D, 2), Tuple.Create("tbl_EMSCDataQVS", "2020-03-11T10:00:00.000Z", 5.5D, 2)}
                ' QuakeID is the table name joined to the time string, so IDs stay unique across
                ' both tables; every row is typed Mw.
                db.ExecWith("QDCData.sdf", "INSERT INTO " & q.Item1 & " (QuakeID,DateTimeAsString,Magnitude,MagType,SeismicRegion) VALUES (@p0,@p1,@p2,'Mw',@p3)", q.Item1 & q.Item2, q.Item2, q.Item3, q.Item4)
            Next
            ListTests.DataDatabases.NewConfig()
        End Sub
    End Class

    Private Function MJ(Magnitude As Decimal) As String
        ' The expected energy goes through the same MagnitudeToEnergyKJ the engine uses, divided
        ' by 1000 to give MJ and formatted to at most four decimals, so the expected strings match
        ' whatever the formula is.
        Return (New QVSCR.CommonRoutines(QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg).MagnitudeToEnergyKJ(Magnitude) / 1000D).ToString("0.####")
    End Function

    ''' <summary>
    ''' The inputs QuakeAnalysis.SelectionCompleted passes for a grouped run by month with banding,
    ''' energy in megajoules and one table (the engine alone, without the form and its chart).
    ''' </summary>
    <Fact>
    Public Sub TheAssemblerCountsQuakesAndTheirEnergyPerMonthAndBand()
        Dim qa As New QuakeAnalysisClass
        qa.ClearAll()
        qa.SeismicAreaType = 0
        qa.SelectedPeriod = 3
        qa.GlobalCalc = True
        qa.MinMagnitude = 4D
        qa.MaxMagnitude = 10D
        qa.NoMagnitudeBanding = False
        qa.ConvertEnergyValues = False
        qa.ScaleFactor = 1
        qa.PeriodMagnitudeEquivalent = False
        qa.CalculateEnergy = True
        qa.FirstSelectedTable = "tbl_USGSDataQVS"
        qa.SecondSelectedTable = ""
        qa.PeriodStartYear = 2020 : qa.PeriodSplitYear = 2020 : qa.PeriodEndYear = 2020
        ' January to February 2020 gives two monthly rows; USGS's March M6.0 falls outside, which
        ' is why the M6 total is 0.
        qa.PeriodStartMonth = 1 : qa.PeriodSplitMonth = 12 : qa.PeriodEndMonth = 2

        Dim rows As List(Of String()) = qa.PerformDataAnalysis()

        Assert.True(qa.Success)
        ' HeaderArray(0) holds the column names and HeaderArray(1) the totals row; neither is in
        ' the returned rows.
        Dim header As String() = qa.HeaderArray(0)
        ' Cells are picked by column name, so the checks do not depend on column order.
        Dim cells = Function(r As String(), cols As String()) cols.Select(Function(c) r(Array.IndexOf(header, c))).ToArray
        ' Totals: January's 4.7 gives M4 = 1, January's 5.2 and February's 5.0 give M5 = 2.
        Assert.Equal({"Total", "1", "2", "0"}, cells(qa.HeaderArray(1), {"Period", "Count-M4", "Count-M5", "Count-M6"}))
        Assert.Equal(2, rows.Count)
        Assert.Equal({"2020-01", "1", "1", MJ(4.7D), MJ(5.2D)}, cells(rows(0), {"Period", "Count-M4", "Count-M5", "Energy-M4", "Energy-M5"}))
        ' A month with no quake in a band shows count 0 and energy "0" for it.
        Assert.Equal({"2020-02", "0", "1", "0", MJ(5.0D)}, cells(rows(1), {"Period", "Count-M4", "Count-M5", "Energy-M4", "Energy-M5"}))
        ' RowsTable carries the same columns, in the same order, as the header.
        Assert.Equal(header, qa.RowsTable.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' The table holds the count as the integer 1, not the string.
        Assert.Equal(1, qa.RowsTable.Rows(0)("Count-M5"))
    End Sub

    <Fact>
    Public Sub ARegionSelectionKeepsOnlyItsEvents()
        Dim qa As New QuakeAnalysisClass
        ' With period 0 the run lists single events; here rows(0) is the header, which is why the
        ' checks skip it.
        qa.SelectedPeriod = 0
        ' GlobalCalc is left unset, so only region 2 is kept: USGS's 20 January and 10 March
        ' quakes.
        qa.SelectedSeismicCodes = New List(Of Integer) From {2}
        qa.MinMagnitude = 4
        qa.FirstSelectedTable = "tbl_USGSDataQVS"
        qa.ListStartDate = "2020-01-01T00:00:00.000Z"
        qa.ListSplitDate = "2020-12-31T00:00:00.000Z"
        qa.ListEndDate = "2020-12-31T00:00:00.000Z"

        Dim rows As List(Of String()) = qa.PerformDataAnalysis()

        Assert.True(qa.Success)
        Assert.Equal({"2020-01-20T10:00:00.000Z", "2020-03-10T10:00:00.000Z"}, rows.Skip(1).Select(Function(r) r(0)))
        Assert.Equal({"2", "2"}, rows.Skip(1).Select(Function(r) r(Array.IndexOf(rows(0), "SRgn"))))
        ' RowsTable holds the two events without a header row.
        Assert.Equal(2, qa.RowsTable.Rows.Count)
    End Sub

    <Fact>
    Public Sub TheFirstTableGivesTheEventsUpToTheSplitDayAndTheSecondThoseAfter()
        Dim qa As New QuakeAnalysisClass
        qa.SelectedPeriod = 0
        qa.GlobalCalc = True
        qa.FirstSelectedTable = "tbl_USGSDataQVS"
        qa.SecondSelectedTable = "tbl_EMSCDataQVS"
        qa.ListStartDate = "2020-01-01T00:00:00.000Z"
        qa.ListSplitDate = "2020-02-10T00:00:00.000Z"
        ' The split falls at midnight on 10 February, yet USGS's quake at 10:00 that day is kept,
        ' so the first table covers the whole split day. EMSC's 12 January quake comes before the
        ' split and is dropped, while its 11 March one is kept although the end date is midnight
        ' on that day.
        qa.ListEndDate = "2020-03-11T00:00:00.000Z"

        Dim rows As List(Of String()) = qa.PerformDataAnalysis()

        Assert.Equal({"2020-01-05T10:00:00.000Z", "2020-01-20T10:00:00.000Z", "2020-02-10T10:00:00.000Z", "2020-03-11T10:00:00.000Z"},
                     rows.Skip(1).Select(Function(r) r(0)))
        Assert.Equal({"tbl_USGSDataQVS", "tbl_USGSDataQVS", "tbl_USGSDataQVS", "tbl_EMSCDataQVS"},
                     rows.Skip(1).Select(Function(r) r(Array.IndexOf(rows(0), "Source"))))
    End Sub

    <Fact>
    Public Sub TheStressLoadGrowsByTheAverageEnergyAndFallsByEachPeriodsRelease()
        Dim cr As New QVSCR.CommonRoutines(QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg)
        Dim qa As New QuakeAnalysisClass
        qa.SelectedPeriod = 3
        qa.GlobalCalc = True
        qa.CalculateStress = True
        qa.StressLoadingMultiplier = 1.5D
        qa.StressAveragePeriod = 0
        qa.ScaleFactor = 0
        qa.FirstSelectedTable = "tbl_USGSDataQVS"
        qa.PeriodStartYear = 2020 : qa.PeriodEndYear = 2020
        ' January to March gives three monthly rows: January releases 4.7 plus 5.2, February 5.0
        ' and March 6.0.
        qa.PeriodStartMonth = 1 : qa.PeriodEndMonth = 3

        qa.PerformDataAnalysis()

        Dim jan As Decimal = cr.MagnitudeToEnergyKJ(4.7D) + cr.MagnitudeToEnergyKJ(5.2D)
        ' The average is the three monthly releases summed and divided by 3.
        Dim average As Decimal = (jan + cr.MagnitudeToEnergyKJ(5.0D) + cr.MagnitudeToEnergyKJ(6.0D)) / 3
        Dim stress As Decimal() = qa.RowsTable.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("Stress"))).ToArray
        Assert.Equal(3, stress.Length)
        ' The first row starts from 1.5 × average, gains one average and loses January's release.
        Assert.Equal(average * 1.5D + average - jan, stress(0))
        ' Over three months the load gains 3 × average, which equals the three releases, so it
        ' returns to 1.5 × average; rounding to six places absorbs the remainder left by dividing
        ' by 3.
        Assert.Equal(average * 1.5D, Math.Round(stress(2), 6))
    End Sub

    ''' <summary>
    ''' View › Chart Data › Magnitude Report Charts, monthly, with EMSC chosen: the Mag 5 profile
    ''' counts EMSC's M5.5 of 11 March 2020 (not USGS's M5 events) and labels its slots by month;
    ''' daily, that quake's energy stands on its own day alone.
    ''' </summary>
    <Fact>
    Public Sub TheMagnitudeReportReadsTheProviderChosenAndLabelsMonths()
        Using rpt As New MagnitudesReport
            rpt.Show()
            ' The provider is picked by its SecondEntry, not by a fixed index, so list order does
            ' not matter.
            rpt.cboProvider.SelectedIndex = rpt.cboProvider.Items.Cast(Of QVSConfiguration.CfgLists.TT).ToList.FindIndex(Function(t) t.SecondEntry = "EMSC")
            Assert.EndsWith("Data from " & rpt.cboProvider.Text & ".", rpt.txtM5Title.Text)
            rpt.opt12.Checked = True
            rpt.dtpFinishDate.Value = #12/12/2020#
            ' Clearing M6 to M8 leaves fewer profiles to build; the checks read only the chart
            ' data left after the run.
            rpt.chkCalcM6.Checked = False : rpt.chkCalcM7.Checked = False : rpt.chkCalcM8.Checked = False
            ToolJobsTests.Answering("Yes", Function()
                                               rpt.tsbtnCreateCharts.PerformClick()
                                               Return Nothing
                                           End Function)
            ' m_listChartData is private and is read by reflection through ToolJobsTests.Field.
            Dim slots As List(Of QVSConfiguration.CfgLists.TT2Dec) = ToolJobsTests.Field(rpt, "m_listChartData")
            Assert.Equal({"2020-01", "2020-02", "2020-03", "2020-04", "2020-05"}, slots.Take(5).Select(Function(t) t.FirstTextEntry))
            ' The January slot counts 0, so EMSC's M7.0 of 12 January is not in the Mag 5 profile.
            Assert.Equal({0D, 0D, 0D, 1D}, slots.Take(4).Select(Function(t) t.ItemData2))
            rpt.opt52D.Checked = True
            ToolJobsTests.Answering("Yes", Function()
                                               rpt.tsbtnCreateCharts.PerformClick()
                                               Return Nothing
                                           End Function)
            ' The list is read again because the second run replaces it.
            slots = ToolJobsTests.Field(rpt, "m_listChartData")
            ' Only one daily slot has energy above zero, and it is labelled with the day of EMSC's
            ' M5.5.
            Assert.Equal({"2020-03-11"}, slots.Where(Function(t) t.ItemData1 > 0D).Select(Function(t) t.SecondTextEntry))
        End Using
    End Sub

    <Fact>
    Public Sub AMissingTableFailsTheRunWithItsName()
        Dim qa As New QuakeAnalysisClass
        qa.SelectedPeriod = 5
        qa.GlobalCalc = True
        ' The fixture never creates this table, so reading it fails.
        qa.FirstSelectedTable = "tbl_TAIWDataQVS"
        qa.PeriodStartYear = 2020
        qa.PeriodEndYear = 2020

        ' The failure comes back as an empty list, not an exception; Success and OutputMessage
        ' report it.
        Assert.Empty(qa.PerformDataAnalysis())
        Assert.False(qa.Success)
        Assert.StartsWith("The table tbl_TAIWDataQVS could not be read", qa.OutputMessage)
    End Sub

    ''' <summary>
    ''' Job 32 in its form: the first data source picked sets the earliest start date to its first
    ''' quake, the second sets the latest end date to its last.
    ''' </summary>
    <Fact>
    Public Sub PickedDataSourcesBoundTheListDates()
        Using f As New QuakeAnalysis
            f.Show()
            ' The first combo is found by name through a nested Controls.Find, the second through
            ' its field. Each is set to USGS and its change handler is then called by name.
            For Each c As Windows.Forms.ComboBox In {CType(f.Controls.Find("cboDataSource", True)(0), Windows.Forms.ComboBox), f.cboDataSource2}
                c.SelectedIndex = c.Items.Cast(Of QVSConfiguration.CfgLists.TT).ToList.FindIndex(Function(t) t.SecondEntry = "tbl_USGSDataQVS")
                ToolJobsTests.Run(f, "DataSourcesChangeCommitted", c, EventArgs.Empty)
            Next
            ' Earliest start is 5 January, the first USGS quake; latest end is 10 March, the last
            ' one.
            Assert.Equal(#1/5/2020#, f.dtpStartDate.MinDate.Date)
            Assert.Equal(#3/10/2020#, f.dtpEndDate.MaxDate.Date)
        End Using
    End Sub

    ''' <summary>Job 32's Save These Settings: a setting that fails to store is named in a message to the user.</summary>
    <Fact>
    Public Sub ASettingThatFailsToStoreIsReported()
        Dim cfg As String = IO.Path.Combine(New QVSEventsHandler.CommonApplicationData().ApplicationFolderPath, "ConfigDB.sdf")
        Dim said As String = ""
        ' Two triggers abort any insert or update of the ffeminmag parameter, so only that one
        ' setting fails to store.
        ConfigTests.Databases.Run(cfg, {"INSERT", "UPDATE"}.Select(Function(op) "CREATE TRIGGER noMinMag" & op & " BEFORE " & op & " ON ParameterValues WHEN NEW.ParameterName = 'ffeminmag' BEGIN SELECT RAISE(ABORT, 'not stored'); END").ToArray)
        Try
            Using f As New QuakeAnalysis
                f.Show()
                ' While the OK answer is given, the second lambda gathers the text of open forms
                ' whose type is named MessageBoxForm, read from their private msgbox_text field.
                ToolJobsTests.Answering("OK", Function()
                                                  f.tsbtnSaveSettings.PerformClick()
                                                  Return Nothing
                                              End Function,
                                        Sub()
                                            For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(b) b.GetType().Name = "MessageBoxForm")
                                                said &= CStr(ToolJobsTests.Field(box, "msgbox_text"))
                                            Next
                                        End Sub)
            End Using
        Finally
            ' The triggers are dropped in Finally, even if the form throws, so later tests can
            ' store the parameter again.
            ConfigTests.Databases.Run(cfg, "DROP TRIGGER noMinMagINSERT", "DROP TRIGGER noMinMagUPDATE")
        End Try
        Assert.Contains("The min magnitude value failed to store.", said)
    End Sub

End Class
