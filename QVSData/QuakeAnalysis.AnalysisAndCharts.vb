Imports System.Drawing.Imaging

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlServerCe

Imports QVSInformation
Imports QVSCommonRoutines
Imports WeifenLuo.WinFormsUI.Docking
Imports QVSConfiguration
Imports QVSDataClass
Imports MireZa

Partial Public Class QuakeAnalysis
    Inherits System.Windows.Forms.Form

    Private WithEvents gboxStress As System.Windows.Forms.GroupBox
    Private WithEvents cmdHelpInfo As System.Windows.Forms.Button
    Private WithEvents lblStressPeriodCap As System.Windows.Forms.Label
    Private WithEvents cboAverageStressPeriod As System.Windows.Forms.ComboBox
    Private WithEvents chkStressLoading As System.Windows.Forms.CheckBox
    Private WithEvents lblMultiplierCap As System.Windows.Forms.Label
    Private WithEvents nudLoadMultiplier As System.Windows.Forms.NumericUpDown

#Region "Quake analysis"

    Private Sub SelectionCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnPerformAnalysis.Click
        'first stage in the analysis process is data retrieval through the Class

        Dim thiscCodeToPlace As New List(Of Integer)
        Dim selecteddata As New CfgLists.TI
        Dim selectedtable As New CfgLists.TT
        Dim nCodes As Integer = 0
        Dim element As CfgLists.TI

        cAnalyse.ClearAll()

        ' The same cboElement index chooses which name list LoadElements shows, so both must use
        ' the same index order.
        cAnalyse.SeismicAreaType = cboElement.SelectedIndex

        selecteddata = cboPeriod.SelectedItem  'get the selected item from the drop down - this shows whether the values will be averaged over a group of readings - ie Day or Week or Month or all
        cAnalyse.SelectedPeriod = selecteddata.ItemData

        'now get the codes selected - as this can be more than 1, in a structure
        cAnalyse.GlobalCalc = chkGlobal.Checked
        ' When Global is ticked, SelectedSeismicCodes is not assigned in this run.
        If chkGlobal.Checked = False Then
            nCodes = 0
            For Each element In lstChkElements.CheckedItems
                'each element is the eQuake/Seismic region

                nCodes = element.ItemData
                thiscCodeToPlace.Add(nCodes)
            Next

            ' This exit happens after ClearAll and some settings are assigned, but before anything
            ' is run.
            If thiscCodeToPlace.Count = 0 Then
                'no box(es) has/have been selected
                MessageBox.Show("It looks as if you have not selected anything in the region/areas checked list. Please select at least 1 item and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            cAnalyse.SelectedSeismicCodes = thiscCodeToPlace

        End If

        cAnalyse.MinMagnitude = nudMinMag.Value
        cAnalyse.MaxMagnitude = nudMaxMag.Value
        cAnalyse.NoMagnitudeBanding = chkGroupedMagnitude.Checked
        cAnalyse.ConvertEnergyValues = chkConvertEnergy.Checked
        cAnalyse.ScaleFactor = cboScaleFactor.SelectedIndex
        cAnalyse.PeriodMagnitudeEquivalent = chkMagEquiv.Checked
        If chkMagEquiv.Checked Then
            chkCalcEnergy.Checked = True
        End If
        cAnalyse.CalculateEnergy = chkCalcEnergy.Checked
        'Operating under 2 tables possible usage - earlier data and latest data

        If cboDataSource.SelectedIndex = 0 And cboDataSource2.SelectedIndex = 0 Then
            'both cannot be Null. cboDataSource1 can be blank  - this would mean there is no earlier data

            MessageBox.Show("There is an error in the data source names. Both are blank (<Not selected>) and at least one is required.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Index 0 of either box may be "<Not selected>" as long as the other is not. Its
        ' SecondEntry is passed on as it stands.
        selectedtable = cboDataSource.SelectedItem
        cAnalyse.FirstSelectedTable = selectedtable.SecondEntry

        selectedtable = cboDataSource2.SelectedItem
        ' FirstSelectedTable has already been set when this exits, but no analysis runs.
        If selectedtable.SecondEntry = "tbl_CENTDataQVS" Then
            MessageBox.Show("Sorry, the Centennial data cannot be used as the second table as few datasets contain dates earlier than the Centennial. ", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cAnalyse.SecondSelectedTable = selectedtable.SecondEntry

        'now get the dates - read straight from the Values of the DTP to avoid calendar setting mismatches. 
        If cboPeriod.SelectedIndex = 0 Then
            'special setting for Major List - all data within a date range
            cAnalyse.ListStartDate = dtpStartDate.Value.ToString("yyyy-MM-ddTHH:mm:ss.fffZ")
            ' In this format 'T' and 'Z' are literal characters. For example, 5 March 2010
            ' 14:07:09 becomes "2010-03-05T14:07:09.000Z".
            cAnalyse.ListEndDate = dtpEndDate.Value.ToString("yyyy-MM-ddTHH:mm:ss.fffZ")
            cAnalyse.ListSplitDate = dtpSplitDate.Value.ToString("yyyy-MM-ddTHH:mm:ss.fffZ")

        Else
            'pass the 3 dates - this Class will process them appropriately for the report requested

            'This section is also used to derive the Stress Loading analysis
            cAnalyse.PeriodEndDay = Convert.ToInt32(nudEndDay.Value)
            ' Convert.ToInt32 on a Decimal rounds to the nearest whole number, with halves going
            ' to the even number. For example, 2.5 becomes 2 and 3.5 becomes 4.
            cAnalyse.PeriodEndMonth = Convert.ToInt32(nudEndMonth.Value)
            cAnalyse.PeriodEndQtr = Convert.ToInt32(nudEndQtr.Value)
            cAnalyse.PeriodEndWeek = Convert.ToInt32(nudEndWeek.Value)
            cAnalyse.PeriodEndYear = Convert.ToInt32(nudEndYear.Value)

            cAnalyse.PeriodSplitDay = Convert.ToInt32(nudSplitDay.Value)
            cAnalyse.PeriodSplitMonth = Convert.ToInt32(nudSplitMonth.Value)
            cAnalyse.PeriodSplitQtr = Convert.ToInt32(nudSplitQtr.Value)
            cAnalyse.PeriodSplitWeek = Convert.ToInt32(nudSplitWeek.Value)
            cAnalyse.PeriodSplitYear = Convert.ToInt32(nudSplitYear.Value)

            cAnalyse.PeriodStartDay = Convert.ToInt32(nudStartDay.Value)
            cAnalyse.PeriodStartMonth = Convert.ToInt32(nudStartMonth.Value)
            cAnalyse.PeriodStartQtr = Convert.ToInt32(nudStartQtr.Value)
            cAnalyse.PeriodStartWeek = Convert.ToInt32(nudStartWeek.Value)
            cAnalyse.PeriodStartYear = Convert.ToInt32(nudStartYear.Value)

            ' Group and stress settings are only passed for period reports. Major List runs never
            ' assign them here.
            cAnalyse.GroupSelectedOnly = chkGrpSelOnly.Checked
            cAnalyse.CalculateStress = chkStressLoading.Checked
            cAnalyse.StressLoadingMultiplier = nudLoadMultiplier.Value

            cAnalyse.StressAveragePeriod = cboAverageStressPeriod.SelectedIndex


        End If

        ' m_listRows is replaced even when the run fails. The grid and chart are only rebuilt on
        ' success, so they can show the previous run while m_listRows already holds the new one.
        m_listRows = cAnalyse.PerformDataAnalysis
        ' The message is shown before the success check, so it can appear for runs that failed.
        If cAnalyse.OutputMessage.Trim > "" Then
            MessageBox.Show(cAnalyse.OutputMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


        'now show the data in the grid as a report

        'on success will return the datatable and the DGV.

        If cAnalyse.Success Then
            LoadDataGrid()

            CreateChart01()

            'set the chart tab only visible at this point
            tctrlMain.SelectedTab = tctrlMain.TabPages(2)

        End If


    End Sub

    Private Sub LoadDataGrid()
        Dim listRow As String() = Nothing
        Dim bIsHeader As Boolean = True
        Dim nItem As Integer = 0

        ' Columns are cleared too, so the new header sets the column count for this run.
        dgvData.Rows.Clear()
        dgvData.Columns.Clear()

        'create the grid - clear first - create from the List

        'this rowset contains the header and the subsequent rows - must be done as First, after this only the data adds


        'this set works on the rows and handles the # columns created
        'now populate the DataGridView

        If cboPeriod.SelectedIndex = 0 Then

            'direct add to the DGV from the list

            For Each listRow In m_listRows

                ' In Major List mode, the first entry of m_listRows is the header row. An empty
                ' list leaves the grid with no columns and no rows.
                If bIsHeader Then
                    For nItem = 0 To listRow.Length - 1
                        dgvData.Columns.Add(listRow(nItem), listRow(nItem))
                    Next
                    bIsHeader = False
                Else
                    ' A String() converts to Object() as the same array. Each string fills one
                    ' cell, in column order.
                    dgvData.Rows.Add(CType(listRow, Object()))
                End If

            Next

        Else
            'there are other Columns to add first that come from cAnalyse.HeaderArray 
            For Each listRow In cAnalyse.HeaderArray()

                ' In period mode, the first row of HeaderArray gives the columns. Its other rows
                ' are added before the results, and m_listRows then holds data rows only.
                If bIsHeader Then
                    For nItem = 0 To listRow.Length - 1
                        dgvData.Columns.Add(listRow(nItem), listRow(nItem))
                    Next
                    bIsHeader = False
                Else
                    dgvData.Rows.Add(CType(listRow, Object()))
                End If

            Next


            'direct add to the DGV from the list

            For Each listRow In m_listRows

                ' Each row here must not have more fields than the header row from HeaderArray, or
                ' DataGridView rejects the add.
                dgvData.Rows.Add(CType(listRow, Object()))



            Next
        End If


    End Sub

    ''' <summary>
    ''' This rebuilds the chart from nothing on every run. Any exception here disables the save
    ''' buttons, so an old chart is never saved after a failed rebuild.
    ''' </summary>
    Private Sub CreateChart01()
        Dim atitle As Title = Nothing
        Dim alegend As System.Windows.Forms.DataVisualization.Charting.Legend = Nothing
        Dim carea As ChartArea
        Dim col As DataColumn

        Try
            'depending on the ctype setting, create the various fields for the chart 

            Chart1.Titles.Clear()
            Chart1.Series.Clear()
            Chart1.Legends.Clear()
            Chart1.ChartAreas.Clear()

            'first make sure the DS has the data and the correct data or not
            Chart1.DataSource = cAnalyse.RowsTable

            Chart1.ChartAreas.Add("area1")

            carea = Chart1.ChartAreas.Item(0)
            carea.BackColor = Color.White

            'set the X AXis

            If chKXGrid.Checked = False Then
                carea.AxisX.MajorGrid.Enabled = False
                carea.AxisX.MajorTickMark.Enabled = False
            Else
                carea.AxisX.MajorGrid.Enabled = True
                carea.AxisX.MajorTickMark.Enabled = True
                ' The / operator here divides as Double. For example, 1500 rows gives a gridline
                ' every 15 points, while 800 rows gives 8, which is not above 10, so the interval
                ' stays at 10. The interval only grows past 1000 rows.
                If cAnalyse.RowsTable.Rows.Count / 100 > 10 Then
                    carea.AxisX.MajorGrid.Interval = cAnalyse.RowsTable.Rows.Count / 100
                Else
                    carea.AxisX.MajorGrid.Interval = 10
                End If
            End If

            carea.AxisX.LabelStyle.IntervalType = DateTimeIntervalType.Auto

            ' With the grid on, labels come twice as often as gridlines. For example, a grid
            ' interval of 10 gives labels every 5, and 15 gives 7.5.
            If carea.AxisX.MajorGrid.Enabled = False Then
                'the grid is not shown - space the labels out according to the number of rows

                If cAnalyse.RowsTable.Rows.Count / 50 > 5 Then
                    ' This uses the same pattern with 50 and 5. For example, 400 rows gives a
                    ' label every 8 points. At 250 rows or fewer, labels come every 5 points.
                    carea.AxisX.LabelStyle.Interval = cAnalyse.RowsTable.Rows.Count / 50
                Else
                    carea.AxisX.LabelStyle.Interval = 5
                End If
            Else
                'the grid is enabled - but this will depend on how many gridlines there are - if there are many then 
                'there wont be labels for each so the labels need to 'lead' the gridlines
                carea.AxisX.LabelStyle.Interval = carea.AxisX.MajorGrid.Interval / 2
            End If


            'for some reason the X Axis labels default to 90 degrees. strangely this is not always in debug. So hope this works...?
            carea.AxisX.LabelStyle.Angle = -90

            carea.AxisY.MajorGrid.Enabled = chkYGrid.Checked

            ' Only the magnitude chart gets a fixed Y floor, one below the minimum magnitude. For
            ' example, a minimum of 4.5 starts the axis at 3.5. The count chart is built on a
            ' fresh chart area, so its minimum stays automatic.
            If cboPeriod.SelectedIndex = 0 Then
                'set the default Y min to the min mag -1
                carea.AxisY.Minimum = CDbl(nudMinMag.Value) - 1
            End If

            If txtMainTitle.Text.Trim = "" Then
                If cboPeriod.SelectedIndex = 0 Then
                    atitle = Chart1.Titles.Add("Magnitudes")
                Else
                    atitle = Chart1.Titles.Add("Count Of Quakes")
                End If
            Else
                atitle = Chart1.Titles.Add(txtMainTitle.Text)
            End If

            With atitle
                .ForeColor = Color.Black
                .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                .Font = New Font("Times New Roman", 14, FontStyle.Bold Or FontStyle.Underline)
                .BorderColor = Color.Black
                .BorderDashStyle = ChartDashStyle.NotSet
            End With

            'this section could be amended to loop through available Columns 
            If cboPeriod.SelectedIndex = 0 Then
                ' RowsTable must have "DateTime" and "Magnitude" columns for this binding. The
                ' save strip is enabled only if the whole build finishes without an exception.
                AddAChartSeries(Chart1, "Magnitudes", SeriesChartType.Column, "DateTime", "Magnitude", ChartValueType.Single)
            Else
                'option to loop around based on the column names
                For Each col In cAnalyse.RowsTable.Columns
                    'this includes the current count
                    Select Case col.ColumnName
                        ' Only columns named exactly "Count" or "Count-M0" to "Count-M9" become
                        ' series, in the table's column order. Other columns, such as "Period",
                        ' are skipped. Each name appears once, so series names stay unique.
                        Case "Count"
                            AddAChartSeries(Chart1, "Counts", SeriesChartType.Column, "Period", "Count", ChartValueType.Int32)
                        Case "Count-M0"
                            AddAChartSeries(Chart1, "M0", SeriesChartType.Column, "Period", "Count-M0", ChartValueType.Int32)
                        Case "Count-M1"
                            AddAChartSeries(Chart1, "M1", SeriesChartType.Column, "Period", "Count-M1", ChartValueType.Int32)
                        Case "Count-M2"
                            AddAChartSeries(Chart1, "M2", SeriesChartType.Column, "Period", "Count-M2", ChartValueType.Int32)
                        Case "Count-M3"
                            AddAChartSeries(Chart1, "M3", SeriesChartType.Column, "Period", "Count-M3", ChartValueType.Int32)
                        Case "Count-M4"
                            AddAChartSeries(Chart1, "M4", SeriesChartType.Column, "Period", "Count-M4", ChartValueType.Int32)
                        Case "Count-M5"
                            AddAChartSeries(Chart1, "M5", SeriesChartType.Column, "Period", "Count-M5", ChartValueType.Int32)
                        Case "Count-M6"
                            AddAChartSeries(Chart1, "M6", SeriesChartType.Column, "Period", "Count-M6", ChartValueType.Int32)
                        Case "Count-M7"
                            AddAChartSeries(Chart1, "M7", SeriesChartType.Column, "Period", "Count-M7", ChartValueType.Int32)
                        Case "Count-M8"
                            AddAChartSeries(Chart1, "M8", SeriesChartType.Column, "Period", "Count-M8", ChartValueType.Int32)
                        Case "Count-M9"
                            AddAChartSeries(Chart1, "M9", SeriesChartType.Column, "Period", "Count-M9", ChartValueType.Int32)
                    End Select
                Next

            End If
            'always show the legend

            alegend = Chart1.Legends.Add("legend1")
            alegend.Alignment = StringAlignment.Center
            alegend.ForeColor = Color.DarkSlateBlue
            alegend.Font = New Font("Times New Roman", 11, FontStyle.Bold)
            alegend.Title = ""
            alegend.Docking = Docking.Bottom

            chart01Strip.Enabled = True

        Catch ex As Exception
            MessageBox.Show("The chart failed: " & ex.Message)
            chart01Strip.Enabled = False

        End Try

    End Sub

    ''' <summary>
    ''' This starts from JPG defaults. Any strip item other than the PNG and GIF buttons saves as
    ''' JPG.
    ''' </summary>
    Private Sub chart01Strip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles chart01Strip.ItemClicked
        'this may possibly be better removed to a Common routine and simply call it from here and chart02
        Dim aButton As ToolStripItem = e.ClickedItem
        Dim SaveFormatToUse As ImageFormat
        Dim DefExtensionToUse As String
        Dim DlgFilterToUse As String = "JPG Files (*.jpg)|*.jpg"

        DefExtensionToUse = "jpg"
        SaveFormatToUse = Imaging.ImageFormat.Jpeg

        If aButton.Name = tsbtn01JPG.Name Then
            DefExtensionToUse = "jpg"
            DlgFilterToUse = "JPG Files (*.jpg)|*.jpg"
        ElseIf aButton.Name = tsbtn01PNG.Name Then
            DefExtensionToUse = "png"
            DlgFilterToUse = "PNG Files (*.png)|*.png"
            SaveFormatToUse = Imaging.ImageFormat.Png
        ElseIf aButton.Name = tsbtn01GIF.Name Then
            DefExtensionToUse = "gif"
            DlgFilterToUse = "GIF Files (*.gif)|*.gif"
            SaveFormatToUse = Imaging.ImageFormat.Gif
        Else
            DefExtensionToUse = "jpg"
            DlgFilterToUse = "JPG Files (*.jpg)|*.jpg"
        End If

        'call the Save 
        SaveChartAs(Chart1, DlgFilterToUse, DefExtensionToUse, SaveFormatToUse)


    End Sub

    Private Sub CreateChart02()

    End Sub

    Private Sub chart02Strip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles chart02Strip.ItemClicked
        'this may possibly be better removed to a Common routine and simply call it from here and chart01
        Dim aButton As ToolStripItem = e.ClickedItem
        Dim SaveFormatToUse As ImageFormat
        Dim DefExtensionToUse As String
        Dim DlgFilterToUse As String = "JPG Files (*.jpg)|*.jpg"

        DefExtensionToUse = "jpg"
        SaveFormatToUse = Imaging.ImageFormat.Jpeg

        If aButton.Name = tsbtn02JPG.Name Then
            DefExtensionToUse = "jpg"
            DlgFilterToUse = "JPG Files (*.jpg)|*.jpg"
        ElseIf aButton.Name = tsbtn02PNG.Name Then
            DefExtensionToUse = "png"
            DlgFilterToUse = "PNG Files (*.png)|*.png"
            SaveFormatToUse = Imaging.ImageFormat.Png
        ElseIf aButton.Name = tsbtn02GIF.Name Then
            DefExtensionToUse = "gif"
            DlgFilterToUse = "GIF Files (*.gif)|*.gif"
            SaveFormatToUse = Imaging.ImageFormat.Gif
        Else
            DefExtensionToUse = "jpg"
            DlgFilterToUse = "JPG Files (*.jpg)|*.jpg"
        End If

        'call the Save 
        SaveChartAs(Chart2, DlgFilterToUse, DefExtensionToUse, SaveFormatToUse)

    End Sub

    ''' <summary>
    ''' The image is drawn at the chart's current on-screen size. Cancelling the dialog writes
    ''' nothing. GIF output is limited to a 256-colour palette.
    ''' </summary>
    Private Sub SaveChartAs(ByRef chartToDraw As Chart, _
        DlgFilter As String, DefExtension As String, SaveFormat As ImageFormat)
        'this generic version would need to use the relevant filter, default extension and the image type- imaging.imageformat

        Dim SaveFileDialog1 As New SaveFileDialog
        Dim p As String = ""
        Dim bm_Save As Bitmap
        Dim r_Draw As Rectangle


        With SaveFileDialog1
            ' An extension is added only when the typed name has none. SaveFormat is used whatever
            ' extension the user typed.
            .AddExtension = True
            .DefaultExt = DefExtension
            .Filter = DlgFilter
            .FileName = ""
            .Title = "Select where to save the file and the filename."

            If .ShowDialog() = DialogResult.OK Then

                bm_Save = New Bitmap(chartToDraw.Width, chartToDraw.Height)
                r_Draw = New Rectangle(0, 0, chartToDraw.Width, chartToDraw.Height)
                chartToDraw.DrawToBitmap(bm_Save, r_Draw)

                'save 
                bm_Save.Save(.FileName, SaveFormat)
                bm_Save.Dispose()
            End If
        End With
        SaveFileDialog1.Dispose()
    End Sub

    ''' <summary>
    ''' Series.Add throws if the chart already has a series with this name. Callers rely on
    ''' CreateChart01 clearing Series first and on each column name matching at most once.
    ''' </summary>
    Private Sub AddAChartSeries(ByRef thisChart As Chart, ByVal SeriesName As String, ByVal TypeOfChart As SeriesChartType,
                            ByVal XAxisMember As String, ByVal YAxisMember As String, ByVal YAxisValueType As ChartValueType)
        'this adds a series to thischart with the name of SeriesName.
        'Pass the axis and value column names
        thisChart.Series.Add(SeriesName)


        thisChart.Series(SeriesName).XValueMember = XAxisMember
        thisChart.Series(SeriesName).YValueMembers = YAxisMember
        thisChart.Series(SeriesName).Font = New Font("Times New Roman", 11, FontStyle.Bold)

        thisChart.Series(SeriesName).YValueType = YAxisValueType

        thisChart.Series(SeriesName).ChartType = TypeOfChart

    End Sub

#End Region


    ''' <summary>
    ''' When m_bGLStyleCodes is False and the element index is 2 or -1, no case matches. oHLL stays
    ''' the new empty list, so the checked list is cleared and left empty.
    ''' </summary>
    Private Sub LoadElements()
        'this option now only constructs the element list

        Dim thiscode As String = ""
        Dim thisPeriod As String = ""

        Dim oHLL As New List(Of MireZa.TI)


        If m_bGLStyleCodes = False Then
            ' display lists are the main columns
            Select Case cboElement.SelectedIndex
                Case 0
                    oHLL = fegl.GetFESRNamesList
                Case 1
                    oHLL = fegl.GetFE757NamesList
            End Select

        Else
            ' display main and sub
            Select Case cboElement.SelectedIndex
                Case 0
                    oHLL = fegl.GetGLSRNamesList
                Case 1
                    oHLL = fegl.GetGL757NamesList
                Case 2
                    oHLL = fegl.GetGL757SubNamesList
            End Select
        End If


        lstChkElements.Items.Clear()
        For Each item As MireZa.TI In oHLL
            ' The code is right-aligned to width 5 before the name. For example, ItemData 42 with
            ' name "X" shows as "   42-X". ItemData is kept as the item's value and is read back
            ' as the region code in SelectionCompleted.
            lstChkElements.Items.Add(New CfgLists.TI(item.ItemData.ToString.PadLeft(5) & "-" & item.FirstEntry, item.ItemData))
        Next

    End Sub

End Class
