' Builds up to four charts, one for each magnitude band from 5 to 8+, from profiles that a shared
' information server computes, and lets the user style them, save them as images and persist the
' form's choices. The create button copies the dates, period and conversion options onto that
' server. For each ticked band it sets the magnitude, fetches the profile into m_listChartData and
' records the profile's min/max counts and magnitudes into band fields. CreateChart then reads
' that list and those fields, so they must be filled before each call. Load restores settings in
' the same key formats that SaveCurrentSettings writes, with m_bLoading holding off change
' handlers until the defaults are in place.
Option Strict On
Option Explicit On

Imports System.Runtime
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Imports QVSCommonRoutines.MLogging
Imports QVSCommonRoutines.MCommonRoutines
Imports QVSEventsHandlerClass

Public Class MagnitudesReport

    ''' <summary>
    ''' One server instance serves every band. Its options are set once per run and its Max/Min
    ''' properties are read straight after each CreateMagDataProfile call, so they describe only the
    ''' profile just computed.
    ''' </summary>
    Private qis As New QVSInformation.InformationServer()
    ''' <summary>
    ''' Holds the profile being charted, one entry per period. FirstTextEntry is the X label,
    ''' ItemData1 the magnitude and ItemData2 the count, and CreateChart reads it as shared state
    ''' rather than as a parameter.
    ''' </summary>
    Private m_listChartData As New List(Of QVSConfiguration.CfgLists.TT2Dec)
    ''' <summary>
    ''' Per-band count and magnitude extremes, captured after each profile and used only by
    ''' CreateChart to scale that band's axes; a band left unticked keeps the values from its last
    ''' run.
    ''' </summary>
    Private m_intMaxM5Count, m_intMaxM6Count, m_intMaxM7Count, m_intMaxM8Count As Integer
    Private m_intMinM5Count, m_intMinM6Count, m_intMinM7Count, m_intMinM8Count As Integer
    Private m_ndecMaxM5Mag, m_ndecMaxM6Mag, m_ndecMaxM7Mag, m_ndecMaxM8Mag As Decimal
    Private m_ndecMinM5Mag, m_ndecMinM6Mag, m_ndecMinM7Mag, m_ndecMinM8Mag As Decimal

    Private m_bEnergyPieChartMode As Boolean = False
    ''' <summary>
    ''' True while Load applies defaults, so the provider, start date and legend handlers return
    ''' early instead of reacting to programmatic changes.
    ''' </summary>
    Private m_bLoading As Boolean = False

    ''' <summary>
    ''' Template whose |magrange|, |end| and |provider| markers CreateTitleText replaces.
    ''' </summary>
    Private Const STANDARD_TITLE As String = "Chart of Magnitude |magrange| for period ending |end|. Data from |provider|."

    Private Sub tsbtnCreateCharts_Click(sender As System.Object, e As System.EventArgs) _
    Handles tsbtnCreateCharts.Click

        ' Each ticked band adds 15 seconds to the time quoted in the warning, for example 60 with
        ' all four ticked.
        Dim intCount As Integer = 0
        ' The job code of the provider chosen, whose table the profiles read.
        Dim strProvider As String = CType(Me.cboProvider.SelectedItem, QVSConfiguration.CfgLists.TT).SecondEntry

        If chkCalcM5.Checked Then intCount += 15
        If chkCalcM6.Checked Then intCount += 15
        If chkCalcM7.Checked Then intCount += 15
        If chkCalcM8.Checked Then intCount += 15

        Me.ShowStatusMessage("Calculating: This may take more than " & intCount & " seconds to compute - please be patient")
        If System.Windows.Forms.MessageBox.Show("This process could take over " & intCount & " seconds and is very processor/disk intensive. Do you wish to continue?",
                                                AppTitle,
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            ' Declining clears the status text and leaves the charts and the server options
            ' untouched.
            Me.ShowStatusMessage("")
            Exit Sub
        End If

        'Set the options for the QVSInformation
        qis.CollectMinAndMaxCountValues = True
        qis.CollectMinAndMaxMagValues = True
        ' The checkbox state is copied on every run, so the server never keeps a conversion choice
        ' from an earlier click.
        If chkConvertMagnitudes.Checked Then
            qis.ConvertMBtoMW = True
        Else
            qis.ConvertMBtoMW = False
        End If

        'Start and end dates
        qis.ReportStartDate = dtpStartDate.Value.ToString("yyyy-MM-dd")
        qis.ReportFinishDate = dtpFinishDate.Value.ToString("yyyy-MM-dd")
        ' Only the day and week options have their own period; every other option, the 12-period
        ' one included, is sent as monthly.
        If opt52D.Checked Then
            qis.ReportPeriod = QVSConfiguration.EnumSets.MagProfileReportPeriods.prpDay
        Else
            If opt52W.Checked Then
                qis.ReportPeriod = QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek
            Else
                qis.ReportPeriod = QVSConfiguration.EnumSets.MagProfileReportPeriods.prpMonth
            End If
        End If

        'Create the charts for the m5 data
        If Me.chkCalcM5.Checked = True Then
            m_listChartData.Clear()
            Me.ShowStatusMessage("Calculating Mag 5 data: This may take more than 10 to 15 seconds - please be patient")
            'Calculate and get the data into the list
            qis.Magnitude = 5
            ' The four Max/Min reads must follow this call, because they report on the profile
            ' just built; moving them earlier would scale the axes from the previous band.
            m_listChartData = qis.CreateMagDataProfile(strProvider)
            m_intMaxM5Count = qis.MaxCountValue
            m_intMinM5Count = qis.MinCountValue
            m_ndecMaxM5Mag = qis.MaxMagValue
            m_ndecMinM5Mag = qis.MinMagValue
            Me.ShowStatusMessage("Building the Mag 5 chart - please be patient")
            'Format the chart
            CreateChart(Me.chartM5)
        End If

        'Create the charts for the m6 data
        If Me.chkCalcM6.Checked = True Then
            m_listChartData.Clear()
            Me.ShowStatusMessage("Calculating Mag 6 data: This may take more than 10 to 15 seconds - please be patient")
            'Calculate and get the data into the list
            qis.Magnitude = 6
            m_listChartData = qis.CreateMagDataProfile(strProvider)
            m_intMaxM6Count = qis.MaxCountValue
            m_intMinM6Count = qis.MinCountValue
            m_ndecMaxM6Mag = qis.MaxMagValue
            m_ndecMinM6Mag = qis.MinMagValue
            Me.ShowStatusMessage("Building the Mag 6 chart - please be patient")
            'Format the chart
            CreateChart(Me.chartM6)
        End If

        'Create the charts for the m7 data
        If Me.chkCalcM7.Checked = True Then
            m_listChartData.Clear()
            Me.ShowStatusMessage("Calculating Mag 7 data: This may take more than 10 to 15 seconds - please be patient")
            'Calculate and get the data into the list
            qis.Magnitude = 7
            m_listChartData = qis.CreateMagDataProfile(strProvider)
            m_intMaxM7Count = qis.MaxCountValue
            m_intMinM7Count = qis.MinCountValue
            m_ndecMaxM7Mag = qis.MaxMagValue
            m_ndecMinM7Mag = qis.MinMagValue
            Me.ShowStatusMessage("Building the Mag 7 chart - please be patient")
            'Format the chart
            CreateChart(Me.chartM7)
        End If

        'Create the charts for the m8 data
        If Me.chkCalcM8.Checked = True Then
            m_listChartData.Clear()
            Me.ShowStatusMessage("Calculating Mag 8 data: This may take more than 10 to 15 seconds - please be patient")
            'Calculate and get the data into the list
            qis.Magnitude = 8
            m_listChartData = qis.CreateMagDataProfile(strProvider)
            m_intMaxM8Count = qis.MaxCountValue
            m_intMinM8Count = qis.MinCountValue
            m_ndecMaxM8Mag = qis.MaxMagValue
            m_ndecMinM8Mag = qis.MinMagValue
            Me.ShowStatusMessage("Building the Mag 8+ chart - please be patient")
            'Format the chart
            CreateChart(Me.chartM8)
        End If

        Me.ShowStatusMessage("Ready")

    End Sub

    'Format and build a chart with the parameters supplied in the list
    Private Sub CreateChart(ByRef chartObj As DataVisualization.Charting.Chart)

        'Format the chart
        Dim intI, intValue As Integer
        Dim chartTitle As DataVisualization.Charting.Title = Nothing
        Dim chartlegC As DataVisualization.Charting.Legend = Nothing
        Dim strDateReference As String = ""
        Dim ndecMagnitude As Decimal = 0
        Dim intCounts As Integer = 0
        Dim intEndValue As Integer = 0

        ' The chart must be one of the four band charts: with any other Name no axis range is set,
        ' chartTitle stays Nothing, and the title block throws into the Catch below.
        Try
            With chartObj
                'Remove any existing series, legends or charts
                .Titles.Clear()
                .Series.Clear()
                .Legends.Clear()
                .ChartAreas.Clear()

                'Add a chart area in
                .ChartAreas.Add("area1")
                With .ChartAreas.Item(0)
                    .BackColor = Color.White
                    .AxisX.MajorGrid.Enabled = True
                    .AxisX.MajorTickMark.Enabled = True
                    ' The division yields a Double, so the grid step follows the point count only
                    ' above 1000 points. For example 52 weekly points give 0.52, so the grid step
                    ' is 10 and labels fall every 5; 1500 points give a step of 15 and labels
                    ' every 7.5.
                    If m_listChartData.Count / 100 > 10 Then
                        .AxisX.MajorGrid.Interval = m_listChartData.Count / 100
                    Else
                        .AxisX.MajorGrid.Interval = 10
                    End If
                    .AxisX.LabelStyle.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                    If .AxisX.MajorGrid.Enabled = False Then
                        If m_listChartData.Count / 50 > 5 Then
                            .AxisX.LabelStyle.Interval = m_listChartData.Count / 50
                        Else
                            .AxisX.LabelStyle.Interval = 5
                        End If
                    Else
                        ' Labels fall at half the grid step, so two labels share each grid band.
                        .AxisX.LabelStyle.Interval = .AxisX.MajorGrid.Interval / 2
                    End If
                    .AxisX.LabelStyle.Angle = -90

                    .AxisY.MajorGrid.Enabled = True
                    .AxisY2.MajorGrid.Enabled = True

                    'Minimum and maximum settings to present a consistent look across charts drawn in this report (aarrg!)
                    Select Case chartObj.Name
                        Case Me.chartM5.Name
                            ' The magnitude axis spans 4.8 to 6.8, or to 7.0 once the band's
                            ' largest magnitude reaches 6.8; each band chart uses the same 2.0 or
                            ' 2.2 span one unit higher.
                            .AxisY.Minimum = 4.8
                            'Rounded down value for counts
                            intValue = m_intMinM5Count - (m_intMinM5Count Mod 10)
                            ' The lowest count is rounded down to a multiple of 10, then one more
                            ' step of 10 is taken off unless that would go below zero. A minimum
                            ' of 23 gives 20 and then 10; a minimum of 7 gives 0.
                            .AxisY2.Minimum = CDbl(IIf(intValue < 10, 0, intValue - 10))
                            'Rounded up value for counts
                            intValue = m_intMaxM5Count - (m_intMaxM5Count Mod 10) + 10
                            ' The highest count is rounded down to a multiple of 10, then 20 is
                            ' added. A maximum of 87 gives 80 + 10 = 90 and then 100.
                            .AxisY2.Maximum = intValue + 10
                            'Force the interval
                            intValue = CInt(Math.Ceiling((.AxisY2.Maximum - .AxisY2.Minimum) / 20))
                            If intValue * 20 > .AxisY2.Maximum - .AxisY2.Minimum Then
                                .AxisY2.Maximum = .AxisY2.Minimum + intValue * 20
                            End If
                            .AxisY2.MajorGrid.Interval = intValue * 20 / 10
                            If m_ndecMaxM5Mag < 6.8 Then
                                .AxisY.Maximum = 6.8
                            Else
                                .AxisY.Maximum = 7
                                ' When the magnitude axis grows to 7.0, the count axis gains one
                                ' more grid band to match, for example 110 becomes 120.
                                .AxisY2.Maximum += .AxisY2.MajorGrid.Interval
                            End If
                            .AxisY.MajorGrid.Interval = 0.1
                        Case Me.chartM6.Name
                            .AxisY.Minimum = 5.8
                            'Rounded down value for counts
                            intValue = m_intMinM6Count - (m_intMinM6Count Mod 10)
                            ' Same rounding as the Mag 5 chart: multiples of 10, one step of
                            ' padding, and zero as the floor.
                            .AxisY2.Minimum = CDbl(IIf(intValue < 10, 0, intValue - 10))
                            'Rounded up value for counts
                            intValue = m_intMaxM6Count - (m_intMaxM6Count Mod 10) + 10
                            .AxisY2.Maximum = intValue + 10
                            'Force the interval
                            intValue = CInt(Math.Ceiling((.AxisY2.Maximum - .AxisY2.Minimum) / 20))
                            If intValue * 20 > .AxisY2.Maximum - .AxisY2.Minimum Then
                                .AxisY2.Maximum = .AxisY2.Minimum + intValue * 20
                            End If
                            .AxisY2.MajorGrid.Interval = intValue * 20 / 10
                            ' The magnitude axis ends at 7.8, or at 8.0 once the band's largest
                            ' magnitude reaches 7.8, with one extra count band added in that case.
                            If m_ndecMaxM6Mag < 7.8 Then
                                .AxisY.Maximum = 7.8
                            Else
                                .AxisY.Maximum = 8
                                .AxisY2.Maximum += .AxisY2.MajorGrid.Interval
                            End If
                            .AxisY.MajorGrid.Interval = 0.1
                        Case Me.chartM7.Name
                            .AxisY.Minimum = 6.8
                            'Round down to 0 or the nearest 2
                            intValue = m_intMinM7Count - (m_intMinM7Count Mod 2)
                            .AxisY2.Minimum = CDbl(IIf(intValue < 2, 0, intValue - 2))
                            'Round up to the nearest 2
                            intValue = m_intMaxM7Count - (m_intMaxM7Count Mod 2) + 2
                            ' Even maxima gain 2 and odd maxima gain 3, so the top always sits
                            ' above the highest count. A maximum of 8 gives 10; a maximum of 9
                            ' gives 10, which is below 11, so the top becomes 12.
                            If intValue >= m_intMaxM7Count + 2 Then
                                .AxisY2.Maximum = intValue
                            Else
                                .AxisY2.Maximum = intValue + 2
                            End If
                            'Force the interval
                            intValue = CInt(Math.Ceiling((.AxisY2.Maximum - .AxisY2.Minimum) / 20))
                            If intValue * 20 > .AxisY2.Maximum - .AxisY2.Minimum Then
                                'If moving the min down would take it below 0 then the min goes to 0 and the max up
                                If .AxisY2.Minimum + intValue * 20 - .AxisY2.Maximum > .AxisY2.Minimum Then
                                    intEndValue = CInt(.AxisY2.Maximum)
                                    .AxisY2.Maximum += (intValue * 20 - intEndValue)
                                    .AxisY2.Minimum = 0
                                Else
                                    ' Otherwise only the maximum moves up, keeping the rounded
                                    ' minimum, so the span equals intValue*20.
                                    .AxisY2.Maximum = .AxisY2.Minimum + intValue * 20
                                End If
                            End If
                            .AxisY2.MajorGrid.Interval = intValue * 20 / 10
                            If m_ndecMaxM7Mag < 8.8 Then
                                .AxisY.Maximum = 8.8
                            Else
                                .AxisY.Maximum = 9
                                .AxisY2.Maximum += .AxisY2.MajorGrid.Interval
                            End If
                            .AxisY.MajorGrid.Interval = 0.1
                        Case Me.chartM8.Name
                            ' The 8+ chart has a fixed 7.8 to 9.8 magnitude axis and a fixed count
                            ' grid band of 2, with no forcing to ten bands.
                            .AxisY.Minimum = 7.8
                            .AxisY.Maximum = 9.8
                            'Round down to the nearest 2
                            intValue = m_intMinM8Count - (m_intMinM8Count Mod 2)
                            .AxisY2.Minimum = CDbl(IIf(intValue < 2, 0, intValue - 2))
                            'Round up to the nearest 2
                            intValue = m_intMaxM8Count + (m_intMaxM8Count Mod 2)
                            .AxisY2.Maximum = intValue + 2
                            .AxisY2.MajorGrid.Interval = 2
                    End Select

                    'Add a title to the chart
                    Select Case chartObj.Name
                        Case Me.chartM5.Name
                            ' Titles come from the text boxes as they stand, so edits made there
                            ' appear on the next build.
                            chartTitle = chartObj.Titles.Add(Me.txtM5Title.Text)
                        Case Me.chartM6.Name
                            chartTitle = chartObj.Titles.Add(Me.txtM6Title.Text)
                        Case Me.chartM7.Name
                            chartTitle = chartObj.Titles.Add(Me.txtM7Title.Text)
                        Case Me.chartM8.Name
                            chartTitle = chartObj.Titles.Add(Me.txtM8Title.Text)
                    End Select
                    With chartTitle
                        .ForeColor = Color.Black
                        .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                        .Font = New Font("Times New Roman", 14, FontStyle.Bold Or FontStyle.Underline)
                        .BorderColor = Color.Black
                        .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.NotSet
                    End With

                    ' The X value is the period label string, so points are placed as categories
                    ' in list order rather than on a date scale.
                    AddAChartSeries(chartObj,
                                     "Magnitudes",
                                     DataVisualization.Charting.SeriesChartType.Column,
                                     "DateTime",
                                     "Magnitude",
                                     DataVisualization.Charting.ChartValueType.Single,
                                     False)

                    'Fill the data up for the magnitude chart first
                    For intI = 0 To m_listChartData.Count - 1
                        strDateReference = m_listChartData(intI).FirstTextEntry
                        ndecMagnitude = m_listChartData(intI).ItemData1
                        chartObj.Series("Magnitudes").Points.AddXY(strDateReference, ndecMagnitude)
                    Next

                    'Add a second series for the Counts
                    AddAChartSeries(chartObj,
                                    "Counts",
                                    DataVisualization.Charting.SeriesChartType.Line,
                                    "DateTime",
                                    "Counts",
                                    DataVisualization.Charting.ChartValueType.Int32,
                                    True)
                    chartObj.Series("Counts").BorderWidth = 4
                    For intI = 0 To m_listChartData.Count - 1
                        strDateReference = m_listChartData(intI).FirstTextEntry
                        ' CInt rounds any fraction to the nearest whole number, with ties going to
                        ' the even number.
                        intCounts = CInt(m_listChartData(intI).ItemData2)
                        chartObj.Series("Counts").Points.AddXY(strDateReference, intCounts)
                    Next

                    'Add legend
                    chartlegC = chartObj.Legends.Add("legend1")
                    ' The list index is cast straight to the enum, so the list's item order must
                    ' mirror the enum's member order.
                    chartlegC.Alignment = CType(lstLegendAlign.SelectedIndex, StringAlignment)
                    chartlegC.ForeColor = Color.DarkSlateBlue
                    chartlegC.Font = New Font("Times New Roman", 11, FontStyle.Bold)
                    chartlegC.Title = ""
                    chartlegC.Docking = CType(lstLegendDock.SelectedIndex, DataVisualization.Charting.Docking)

                End With

                'Finish off
                Select Case chartObj.Name
                    ' The chart's save strip is enabled only after a build succeeds.
                    Case Me.chartM5.Name
                        Me.chartM5Strip.Enabled = True
                    Case Me.chartM6.Name
                        Me.chartM6Strip.Enabled = True
                    Case Me.chartM7.Name
                        Me.chartM7Strip.Enabled = True
                    Case Me.chartM8.Name
                        Me.chartM8Strip.Enabled = True
                End Select

            End With

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("The chart failed: " & ex.Message)
            Select Case chartObj.Name
                Case Me.chartM5.Name
                    Me.chartM5Strip.Enabled = False
                Case Me.chartM6.Name
                    Me.chartM6Strip.Enabled = False
                Case Me.chartM7.Name
                    Me.chartM7Strip.Enabled = False
                Case Me.chartM8.Name
                    Me.chartM8Strip.Enabled = False
            End Select
        End Try

    End Sub

    'Save the chart in the format of the button clicked
    Private Sub clickSave(sender As System.Object, e As System.EventArgs)

        Dim btn As ToolStripButton = TryCast(sender, ToolStripButton)
        Select Case btn.Name
            Case tsbtnM5GIF.Name
                SaveChartAs(Me.chartM5, "GIF Files (*.gif)|*.gif", "gif", System.Drawing.Imaging.ImageFormat.Gif)
            Case tsbtnM5JPG.Name
                SaveChartAs(Me.chartM5, "JPG Files (*.jpg)|*.jpg", "jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            Case tsbtnM5PNG.Name
                SaveChartAs(Me.chartM5, "PNG Files (*.png)|*.png", "png", System.Drawing.Imaging.ImageFormat.Png)
            Case tsbtnM6GIF.Name
                SaveChartAs(Me.chartM6, "GIF Files (*.gif)|*.gif", "gif", System.Drawing.Imaging.ImageFormat.Gif)
            Case tsbtnM6JPG.Name
                SaveChartAs(Me.chartM6, "JPG Files (*.jpg)|*.jpg", "jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            Case tsbtnM6PNG.Name
                SaveChartAs(Me.chartM6, "PNG Files (*.png)|*.png", "png", System.Drawing.Imaging.ImageFormat.Png)
            Case tsbtnM7GIF.Name
                SaveChartAs(Me.chartM7, "GIF Files (*.gif)|*.gif", "gif", System.Drawing.Imaging.ImageFormat.Gif)
            Case tsbtnM7JPG.Name
                SaveChartAs(Me.chartM7, "JPG Files (*.jpg)|*.jpg", "jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            Case tsbtnM7PNG.Name
                SaveChartAs(Me.chartM7, "PNG Files (*.png)|*.png", "png", System.Drawing.Imaging.ImageFormat.Png)
            Case tsbtnM8GIF.Name
                SaveChartAs(Me.chartM8, "GIF Files (*.gif)|*.gif", "gif", System.Drawing.Imaging.ImageFormat.Gif)
            Case tsbtnM8JPG.Name
                SaveChartAs(Me.chartM8, "JPG Files (*.jpg)|*.jpg", "jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            Case tsbtnM8PNG.Name
                SaveChartAs(Me.chartM8, "PNG Files (*.png)|*.png", "png", System.Drawing.Imaging.ImageFormat.Png)
        End Select

    End Sub

    'Save the supplied chart as the format selected
    'Note that this process requires a reference to System.Drawing.Imaging
    Private Sub SaveChartAs(ByRef chartToDraw As DataVisualization.Charting.Chart,
                            DlgFilter As String,
                            DefExtension As String,
                            SaveFormat As System.Drawing.Imaging.ImageFormat)

        Dim dlgSave As SaveFileDialog = New SaveFileDialog
        Dim strPathAndFilename As String = ""

        With dlgSave
            .AddExtension = True
            .DefaultExt = DefExtension
            .Filter = DlgFilter
            .FileName = strPathAndFilename
            .Title = "Select where to save the file and the filename."
            If .ShowDialog = DialogResult.OK Then
                'Save the file
                Dim bmpToSave As Bitmap = New Bitmap(chartToDraw.Width, chartToDraw.Height)
                Dim rectToDraw As System.Drawing.Rectangle = New Drawing.Rectangle(0, 0, chartToDraw.Width, chartToDraw.Height)
                ' DrawToBitmap paints the whole chart control into the rectangle, so the saved
                ' image matches what the form shows.
                chartToDraw.DrawToBitmap(bmpToSave, rectToDraw)
                bmpToSave.Save(.FileName, SaveFormat)
                bmpToSave.Dispose()
            End If
        End With
        dlgSave.Dispose()

    End Sub

    'Add a series to the chart
    Private Sub AddAChartSeries(ByRef thisChart As DataVisualization.Charting.Chart, _
                                SeriesName As String, _
                                TypeOfChart As DataVisualization.Charting.SeriesChartType, _
                                XAxisMember As String, _
                                YAxisMember As String, _
                                YAxisValueType As DataVisualization.Charting.ChartValueType, _
                                IsSecondary As Boolean)

        'Add the series and set its axes
        thisChart.Series.Add(SeriesName)
        thisChart.Series(SeriesName).XValueMember = XAxisMember
        thisChart.Series(SeriesName).YValueMembers = YAxisMember
        If IsSecondary = False Then
            thisChart.Series(SeriesName).YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            thisChart.Series(SeriesName).YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If
        thisChart.Series(SeriesName).Font = New Font("Times New Roman", 11, FontStyle.Bold)
        thisChart.Series(SeriesName).YValueType = YAxisValueType
        thisChart.Series(SeriesName).ChartType = TypeOfChart

    End Sub

    'Show any status message
    Private Sub ShowStatusMessage(MessageText As String)
        Me.sslblInfo.Text = MessageText
        ' Pending window messages are processed here so the status label repaints before the long
        ' synchronous calls that follow each message.
        Application.DoEvents()
    End Sub

    'Show the help file in the browser
    Private Sub ShowHelp(sender As System.Object, e As System.EventArgs) _
    Handles tsbtnShowHelp.Click

        Try
            ' The online page is tried unless local help is switched on. If it fails, the user may
            ' fall back to the local page; failures with local help on, or in that fallback, end
            ' in an error message box.
            If LocalHelpON Then
                LaunchUrlOrDocument(LocalHelpRoot & "\magnitude-reports.html")
            Else
                LaunchUrlOrDocument("http://help.example/magnitude-reports")
            End If
        Catch ex As Exception
            If LocalHelpON = False Then
                If MessageBox.Show("Failed to connect. Do you wish to try the local version?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Try
                        LaunchUrlOrDocument(LocalHelpRoot & "\magnitude-reports.html")
                    Catch exHelp As Exception
                        System.Windows.Forms.MessageBox.Show("Oops, that did not work either. Please try again later. [" & vbNewLine & vbNewLine & "The error message was: " & exHelp.Message & "]" _
                                                             , AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Else
                System.Windows.Forms.MessageBox.Show("Oops, something went wrong. Please try again later. [" & vbNewLine & vbNewLine & "The error message was: " & ex.Message & "]" _
                                                     , AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    'Close the form
    Private Sub ExitFormClick(sender As System.Object, e As System.EventArgs) _
    Handles tsbtnExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes each choice under its own parameter name in the formats Load reads back. The period
    ''' option is stored as 0 to 3, the calculate choices as a single "CM5=1|CM6=0|..." string, the
    ''' conversion flag as "1" or "0", and the provider as its list index, with 0 when nothing is
    ''' selected.
    ''' </summary>
    Private Sub SaveCurrentSettings(sender As System.Object, e As System.EventArgs) _
    Handles tsbtnSaveSettings.Click

        'Save the current settings
        Dim bSuccess As Boolean = False
        Dim bAllSaved As Boolean = True
        Dim intR As Integer = 0
        Dim strBuild As New StringBuilder("")

        'Titles
        bSuccess = MGeneral.Config.SetParameterByName("M5ReportChartTitle", Me.txtM5Title.Text, QVSConfiguration.EnumSets.ParamDataTypes.usrString)
        If bSuccess = False Then bAllSaved = False
        bSuccess = MGeneral.Config.SetParameterByName("M6ReportChartTitle", Me.txtM6Title.Text, QVSConfiguration.EnumSets.ParamDataTypes.usrString)
        If bSuccess = False Then bAllSaved = False
        bSuccess = MGeneral.Config.SetParameterByName("M7ReportChartTitle", Me.txtM7Title.Text, QVSConfiguration.EnumSets.ParamDataTypes.usrString)
        If bSuccess = False Then bAllSaved = False
        bSuccess = MGeneral.Config.SetParameterByName("M8ReportChartTitle", Me.txtM8Title.Text, QVSConfiguration.EnumSets.ParamDataTypes.usrString)
        If bSuccess = False Then bAllSaved = False

        'Option chosen
        If opt52D.Checked Then
            intR = 0
        Else
            If opt52W.Checked Then
                intR = 1
            Else
                If opt12.Checked Then
                    intR = 2
                Else
                    intR = 3
                End If
            End If
        End If
        bSuccess = MGeneral.Config.SetParameterByName("MagReportChartOption", intR.ToString, QVSConfiguration.EnumSets.ParamDataTypes.usrInteger)
        If bSuccess = False Then bAllSaved = False

        'Weekend day
        bSuccess = MGeneral.Config.SetParameterByName("MagReportChartWeekEnds", Me.lstWeekEndDay.SelectedIndex.ToString, QVSConfiguration.EnumSets.ParamDataTypes.usrInteger)
        If bSuccess = False Then bAllSaved = False

        'Calculate selections
        strBuild.Append("CM5=")
        If Me.chkCalcM5.Checked Then
            strBuild.Append("1")
        Else
            strBuild.Append("0")
        End If
        strBuild.Append("|CM6=")
        If Me.chkCalcM6.Checked Then
            strBuild.Append("1")
        Else
            strBuild.Append("0")
        End If
        strBuild.Append("|CM7=")
        If Me.chkCalcM7.Checked Then
            strBuild.Append("1")
        Else
            strBuild.Append("0")
        End If
        strBuild.Append("|CM8=")
        If Me.chkCalcM8.Checked Then
            strBuild.Append("1")
        Else
            strBuild.Append("0")
        End If
        bSuccess = MGeneral.Config.SetParameterByName("MagReportChartSelections", strBuild.ToString, QVSConfiguration.EnumSets.ParamDataTypes.usrString)

        'Convert mb to Mw
        bSuccess = MGeneral.Config.SetParameterByName("MagReportConvertMB", CStr(IIf(Me.chkConvertMagnitudes.Checked, "1", "0")), QVSConfiguration.EnumSets.ParamDataTypes.usrBoolean)

        If Me.cboProvider.SelectedIndex > -1 Then
            ' The provider is saved by position, so a change to the jobs list between sessions
            ' makes the same index point at a different provider.
            bSuccess = MGeneral.Config.SetParameterByName("MagReportChartProvider", cboProvider.SelectedIndex.ToString, QVSConfiguration.EnumSets.ParamDataTypes.usrInteger)
            If bSuccess = False Then bAllSaved = False
        Else
            bSuccess = MGeneral.Config.SetParameterByName("MagReportChartProvider", "0", QVSConfiguration.EnumSets.ParamDataTypes.usrInteger)
            If bSuccess = False Then bAllSaved = False
        End If

    End Sub

    'Load the form defaults
    Private Sub MagnitudesReport_Load(sender As System.Object, e As System.EventArgs) _
    Handles Me.Load

        Dim intD As Integer = 0
        Dim intSat As Integer = 0
        Dim listJobs As New List(Of String)
        Dim intJ, intDefault As Integer
        Dim intOptionChosen As Integer = 0
        Dim strLoads() As String = Nothing
        Dim strItemsSplit() As String = Nothing
        Dim strItem As String = ""
        Dim strTitle As String = ""

        ' The flag must be set before any control is changed below, because setting the provider,
        ' legend and start date values raises the change handlers that check it.
        Me.m_bLoading = True

        'Option chosen
        intOptionChosen = CInt(MGeneral.Config.GetParameterForName("MagReportChartOption", 0))
        Select Case intOptionChosen
            Case 0
                Me.opt52D.Checked = True
            Case 1
                Me.opt52W.Checked = True
            Case 2
                Me.opt12.Checked = True
        End Select

        'Week end day
        intOptionChosen = CInt(MGeneral.Config.GetParameterForName("MagReportChartWeekEnds", 0))
        Me.lstWeekEndDay.SelectedIndex = intOptionChosen

        'Set up the start and end dates
        Me.nudPeriods.Value = 52
        'Go back to the Friday of the previous week
        intD = (CInt(Today.DayOfWeek))
        ' This gives the Friday of the previous week, or earlier. On a Wednesday (3) the result is
        ' 5 - 3 - 7 = -5, five days back; on a Sunday (0) it is -2.
        intSat = 5 - intD - 7 'Need to go back more than a week to allow time for all the processing of these charts

        Me.dtpFinishDate.Value = Today.AddDays(intSat)
        ' This line must follow the finish date. Setting that date raises its ValueChanged
        ' handler, which sets the start one calendar year back, and this 364-day start then
        ' replaces it.
        Me.dtpStartDate.Value = dtpFinishDate.Value.AddDays(-364)
        Me.cboPeriod.SelectedIndex = 1 'Weeks

        'Default load
        strLoads = CStr(MGeneral.Config.GetParameterForName("MagReportChartSelections", "CM5=1|CM6=1|CM7=1|CM8=1")).Split("|"c)
        ' Each item is split at "=" and the value goes through Val: 0 unticks the band and any
        ' other number ticks it. Unrecognised keys are ignored.
        For Each strItem In strLoads
            strItemsSplit = strItem.Split("="c)
            Select Case strItemsSplit(0)
                Case "CM5"
                    If Val(strItemsSplit(1)) = 0 Then
                        Me.chkCalcM5.Checked = False
                    Else
                        Me.chkCalcM5.Checked = True
                    End If
                Case "CM6"
                    If Val(strItemsSplit(1)) = 0 Then
                        Me.chkCalcM6.Checked = False
                    Else
                        Me.chkCalcM6.Checked = True
                    End If
                Case "CM7"
                    If Val(strItemsSplit(1)) = 0 Then
                        Me.chkCalcM7.Checked = False
                    Else
                        Me.chkCalcM7.Checked = True
                    End If
                Case "CM8"
                    If Val(strItemsSplit(1)) = 0 Then
                        Me.chkCalcM8.Checked = False
                    Else
                        Me.chkCalcM8.Checked = True
                    End If
            End Select
        Next

        'Convert mb to Mw
        Me.chkConvertMagnitudes.Checked = CBool(MGeneral.Config.GetParameterForName("MagReportConvertMB", False))

        listJobs = MGeneral.Config.GetDataJobsList
        intJ = 0 : intDefault = 0
        For Each strItem In listJobs
            'Populate combo
            Me.cboProvider.Items.Add(New QVSConfiguration.CfgLists.TT(MGeneral.Config.ProviderNameFromJobConst(strItem), strItem))
            ' The provider with job code US07M1 becomes the default; if it is absent, the first
            ' entry (index 0) is used.
            If strItem = "US07M1" Then intDefault = intJ
            intJ += 1
        Next

        'Add on the other content chosen here
        Me.cboProvider.Items.Add(New QVSConfiguration.CfgLists.TT("ANSS data", "ANSS"))
        Me.cboProvider.Items.Add(New QVSConfiguration.CfgLists.TT("Centennial", "CENT"))
        Me.cboProvider.Items.Add(New QVSConfiguration.CfgLists.TT("Holding Data", "TEMP"))

        'Provider
        intOptionChosen = CInt(MGeneral.Config.GetParameterForName("MagReportChartProvider", -1)) 'Base 0
        ' A saved index is used only if it still falls inside the list; -1 (nothing saved) or a
        ' stale index falls back to the default.
        If intOptionChosen > -1 AndAlso intOptionChosen <= cboProvider.Items.Count - 1 Then
            Me.cboProvider.SelectedIndex = intOptionChosen
        Else
            Me.cboProvider.SelectedIndex = intDefault
        End If

        'Load up the text - this will use the defined setting which default to a basic text if not available
        'Based on the standard text
        strTitle = CreateTitleText(5, Me.dtpFinishDate.Value)
        Me.txtM5Title.Text = CStr(MGeneral.Config.GetParameterForName("M5ReportChartTitle", strTitle))
        'Title for the Mag 6 chart
        strTitle = CreateTitleText(6, Me.dtpFinishDate.Value)
        Me.txtM6Title.Text = CStr(MGeneral.Config.GetParameterForName("M6ReportChartTitle", strTitle))
        'Title for the Mag 7 chart
        strTitle = CreateTitleText(7, Me.dtpFinishDate.Value)
        Me.txtM7Title.Text = CStr(MGeneral.Config.GetParameterForName("M7ReportChartTitle", strTitle))
        'Title for the Mag 8+ chart
        strTitle = CreateTitleText(8, Me.dtpFinishDate.Value)
        Me.txtM8Title.Text = CStr(MGeneral.Config.GetParameterForName("M8ReportChartTitle", strTitle))

        'Set delegates for save clicks
        AddHandler tsbtnM5GIF.Click, AddressOf Me.clickSave
        AddHandler tsbtnM5JPG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM5PNG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM6GIF.Click, AddressOf Me.clickSave
        AddHandler tsbtnM6JPG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM6PNG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM7GIF.Click, AddressOf Me.clickSave
        AddHandler tsbtnM7JPG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM7PNG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM8GIF.Click, AddressOf Me.clickSave
        AddHandler tsbtnM8JPG.Click, AddressOf Me.clickSave
        AddHandler tsbtnM8PNG.Click, AddressOf Me.clickSave

        'Gradient style
        Me.cboChartAreaGradient.SelectedIndex = 2
        ' These run while m_bLoading is still true, so the legend handlers skip them; CreateChart
        ' applies the indices when it builds each legend.
        Me.lstLegendAlign.SelectedIndex = 1
        Me.lstLegendDock.SelectedIndex = 2

        Me.m_bLoading = False

    End Sub

    'Create the title to use for the chart
    Private Function CreateTitleText(magnitude As Decimal,
                                     periodEnd As Date) As String

        Dim strBuild As New StringBuilder("")
        Dim ndecR As Decimal = magnitude + 0.9D
        Dim strMagRange As String = ""

        If magnitude >= 8 Then ndecR = 9.9D

        strBuild.Append(STANDARD_TITLE)
        strMagRange = Format(magnitude, "0.0") & " - " & Format(ndecR, "0.0")
        strBuild.Replace("|magrange|", strMagRange)
        strBuild.Replace("|end|", periodEnd.ToString("dd MM, yyyy"))
        strBuild.Replace("|provider|", Me.cboProvider.SelectedItem.ToString)

        Return strBuild.ToString

    End Function

    'Display the tab index
    Private Sub tabctrlChartSettings_TabIndexChanged(sender As System.Object, e As System.EventArgs) _
    Handles tabctrlChartSettings.SelectedIndexChanged

        'Display on the status bar the tab index changed
        Select Case Me.tabctrlChartSettings.SelectedIndex
            Case 1
                Me.tsbtnCreateCharts.Enabled = False
                ShowStatusMessage("The settings tab must be changed to an active type to create charts")
            Case 2
                Me.tsbtnCreateCharts.Enabled = False
                ShowStatusMessage("The settings tab must be changed to an active type to create charts")
                'Change the charts
                Me.chartM5.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Me.chartM6.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Me.chartM7.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Me.chartM8.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Case 3
                Me.tsbtnCreateCharts.Enabled = False
                ShowStatusMessage("The settings tab must be changed to an active type to create charts")
            Case Else
                Me.tsbtnCreateCharts.Enabled = True
                ShowStatusMessage("Ready")
                'Change the charts
                Me.chartM5.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Me.chartM6.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Me.chartM7.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Me.chartM8.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        End Select

    End Sub

    'Change the start date value if the end date is changed
    Private Sub dtpFinishDate_ValueChanged(sender As System.Object, e As System.EventArgs) _
    Handles dtpFinishDate.ValueChanged

        'Not when the customised reports tab is active
        If Me.tabctrlChartSettings.SelectedIndex <> 2 Then
            Me.dtpStartDate.Value = Me.dtpFinishDate.Value.AddYears(-1)
        End If

    End Sub

    'Name the provider chosen in the standard titles
    Private Sub cboProvider_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
    Handles cboProvider.SelectedIndexChanged

        ' Changing the provider regenerates all four titles, replacing any text typed or loaded
        ' into the title boxes.
        If Me.m_bLoading = True Then Exit Sub
        Me.txtM5Title.Text = CreateTitleText(5, Me.dtpFinishDate.Value)
        Me.txtM6Title.Text = CreateTitleText(6, Me.dtpFinishDate.Value)
        Me.txtM7Title.Text = CreateTitleText(7, Me.dtpFinishDate.Value)
        Me.txtM8Title.Text = CreateTitleText(8, Me.dtpFinishDate.Value)

    End Sub

    'Build the standard title text when the start date changes
    Private Sub dtpStartDate_ValueChanged(sender As System.Object, e As System.EventArgs) _
    Handles dtpStartDate.ValueChanged

        If Me.m_bLoading = True Then Exit Sub

        'Only when tab 0 is active
        If Me.tabctrlChartSettings.SelectedIndex = 0 Then
            CreateTitleText(5, Me.dtpFinishDate.Value)
        End If

    End Sub

    'Change the background colour for all the charts
    Private Sub ChartAreaBackColor(sender As System.Object, e As System.EventArgs) _
    Handles cmdChartSurround.Click

        With Me.ColorDialog1
            ' The picked colour is applied to all four charts and to the swatch label; cancelling
            ' changes nothing.
            If .ShowDialog = DialogResult.OK Then
                Me.lblChartBackColour.BackColor = .Color
                Me.chartM5.BackColor = .Color
                Me.chartM6.BackColor = .Color
                Me.chartM7.BackColor = .Color
                Me.chartM8.BackColor = .Color
            End If
        End With

    End Sub

    'Set the new gradient style
    Private Sub GradientChanged(sender As System.Object, e As System.EventArgs) _
    Handles cboChartAreaGradient.SelectionChangeCommitted

        Dim intValue As Integer = Me.cboChartAreaGradient.SelectedIndex

        If intValue >= 0 Then
            Me.chartM5.BackGradientStyle = CType(intValue, DataVisualization.Charting.GradientStyle)
            Me.chartM6.BackGradientStyle = CType(intValue, DataVisualization.Charting.GradientStyle)
            Me.chartM7.BackGradientStyle = CType(intValue, DataVisualization.Charting.GradientStyle)
            Me.chartM8.BackGradientStyle = CType(intValue, DataVisualization.Charting.GradientStyle)
        End If

    End Sub

    'Set legend alignments
    Private Sub LegendAlignChanged(sender As System.Object, e As System.EventArgs) _
    Handles lstLegendAlign.SelectedIndexChanged

        Dim intD As Integer = Me.lstLegendAlign.SelectedIndex

        ' Legends(0) relies on each chart already having a legend, which CreateChart adds as
        ' "legend1".
        If Me.m_bLoading Then Exit Sub

        Me.chartM5.Legends(0).Alignment = CType(intD, StringAlignment)
        Me.chartM6.Legends(0).Alignment = CType(intD, StringAlignment)
        Me.chartM7.Legends(0).Alignment = CType(intD, StringAlignment)
        Me.chartM8.Legends(0).Alignment = CType(intD, StringAlignment)

    End Sub

    'Set legend dock
    Private Sub LegendDockChanged(sender As System.Object, e As System.EventArgs) _
    Handles lstLegendDock.SelectedIndexChanged

        Dim intD As Integer = Me.lstLegendDock.SelectedIndex

        If Me.m_bLoading Then Exit Sub

        ' The dock list's item order must mirror the Docking enum's members for this cast to land
        ' on the intended side.
        Me.chartM5.Legends(0).Docking = CType(intD, DataVisualization.Charting.Docking)
        Me.chartM6.Legends(0).Docking = CType(intD, DataVisualization.Charting.Docking)
        Me.chartM7.Legends(0).Docking = CType(intD, DataVisualization.Charting.Docking)
        Me.chartM8.Legends(0).Docking = CType(intD, DataVisualization.Charting.Docking)

    End Sub

End Class
