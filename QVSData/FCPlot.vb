Imports QVSEventsHandlerClass
Imports QVSCommonRoutines
Imports QVSInformation
Imports QVSConfiguration
Imports MireZa
Imports ZedGraph

''' <summary>
''' Charting form. Plot runs GetPlotData, which uses ProcessInternalData, then sets up the axes and
''' adds the curves for the current PlotCode.
''' </summary>
Public Class FCPlot

#Region "Constants and data members"
    'Data members
    Private m_strANSSFile As String = ""

    'Flags to help define what to do in the code.
    Private m_bGraphed As Boolean = False

    'Used to stop processing in the code assuming an error has occurred.
    Private m_bDoNotProcess As Boolean = False

    'Used to output diagnostic messages if required
    Private m_bOutputDiagnosticMessages As Boolean = False

    'These big integer constants are the denominators used to convert Joules to other
    'More convenient to calculation and understand units.
    Private Const mJDiv As Long = 1000
    ''' <summary>
    ''' Each divisor is 1000 times the one before it. Long is needed because pJDiv (10^12) and eJDiv
    ''' (10^15) do not fit in an Integer.
    ''' </summary>
    Private Const gJDiv As Long = 1000000
    Private Const tJDiv As Long = 1000000000
    Private Const pJDiv As Long = 1000000000000
    Private Const eJDiv As Long = 1000000000000000

    'Integer to hold the type of plot we are to create.
    Private m_intPlotType As Integer = 0
    Private m_strPlotcode As String = CUM_COUNT
    ''' <summary>
    ''' The data source index is compared against this value. Below it, the day list is prefilled
    ''' from the date pickers. At exactly this index, the list is built from the first and last
    ''' returned rows instead.
    ''' </summary>
    Private m_intHoldingNumber As Integer = 100

    'Positions of the criteria tabs
    Private Const TABS_LEFT_POS As Integer = 318
    Private Const TABS_FAR_POS As Integer = -14000

    'Plotcodes
    Private Const CUM_COUNT As String = "CUMCOUNT"
    Private Const MAG_ONLY As String = "MAGONLY"
    Private Const MAG_DEPTH As String = "MAGDEEP"
    Private Const CUM_ENERGY As String = "CUMENER"
    Private Const DAILY_ENERGY As String = "DAYENER"

    'Class level data members.
    Private m_classFEGL As New MireZa.MireZa
#End Region


#Region "Properties"
    ''' <summary>
    ''' Selects both the query in GetPlotData and the axis setup in CreatePlot. It must hold one of
    ''' the plot code constants before Plot is pressed.
    ''' </summary>
    Public WriteOnly Property PlotCode() As String
        Set(ByVal value As String)
            m_strPlotcode = value
        End Set
    End Property
#End Region


#Region "Form processing"
    ''' <summary>
    ''' Turns a year, a year/month, or a year/month/day into an ISO UTC midnight string, with a
    ''' missing month or day defaulting to 01. Example: "2013/5" gives "2013-05-01T00:00:00.000Z".
    ''' </summary>
    Private Function ValidateDate(ByVal IncomingDate As String) As String
        Dim afterslash As Integer = 0
        Dim strYear As String = ""
        Dim strMonth As String = "01"
        Dim strDay As String = "01"
        Dim strWorkDate As String = ""
        Dim strReturnValue As String = ""

        afterslash = 0
        strWorkDate = IncomingDate

        afterslash = InStr(strWorkDate, "/")
        If afterslash = 0 Then
            ' A slash-free value longer than four characters is left out. Val("") is then 0, so
            ' the year becomes "0000". The same applies to a month or day longer than two
            ' characters, which becomes "00".
            If strWorkDate.Length <= 4 Then
                strYear = strWorkDate
            End If
        Else
            ' InStr is 1-based, so afterslash - 1 is the length before the slash and
            ' Substring(afterslash) starts just after it. Example: for "2013/05/07", InStr is 5,
            ' which gives "2013" and "05/07".
            strYear = strWorkDate.Substring(0, afterslash - 1)
            strWorkDate = strWorkDate.Substring(afterslash)
            afterslash = InStr(strWorkDate, "/")
            If afterslash = 0 Then
                If strWorkDate.Length <= 2 Then
                    strMonth = strWorkDate
                End If
            Else
                strMonth = strWorkDate.Substring(0, afterslash - 1)
                strWorkDate = strWorkDate.Substring(afterslash)
                If strWorkDate.Length <= 2 Then
                    strDay = strWorkDate
                End If
            End If
        End If

        strReturnValue = Format$(Val(strYear), "0000") & "-" & Format$(Val(strMonth), "00") & "-" & Format$(Val(strDay), "00") & "T00:00:00.000Z"

        Return strReturnValue

    End Function


    ''' <summary>
    ''' This creates a quick & dirty plot of the data.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CreatePlot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPlot.Click
        Dim arrLabels() As String
        Dim PBExists As Boolean
        Dim ProcessingList As List(Of CfgLists.TT2Dec) = New List(Of CfgLists.TT2Dec)
        Dim BarData2 As BarItem
        Dim llBarList1 As PointPairList
        Dim llBarList2 As PointPairList
        Dim gp As GraphPane
        Dim holdMin As Decimal = 0
        Dim holdMin2 As Decimal = 0
        Dim holdMax As Decimal = 0
        Dim holdMax2 As Decimal = 0
        Dim dt As New DataTable
        Dim llLineData As LineItem
        Dim blnUseCurve As Boolean = False
        Dim InternalCounter As Integer = 0
        Dim strTitle As String = ""
        Dim strTitle2 As String = ""
        Dim strYAxisCap As String = ""

        'Get the data
        If chkGlobalPlot.Checked Then
            ' GetPlotData sets m_bDoNotProcess, so it must run before the flag is tested below.
            ProcessingList = GetPlotData(True)
        Else
            ProcessingList = GetPlotData(False)
        End If

        'Clean up on repeat graphing
        zgrphPlot.GraphPane.GraphObjList.Clear()
        gp = zgrphPlot.GraphPane
        ' Text objects from CreateBarLabels live in GraphObjList, so that list is cleared every
        ' time. Curves exist only after a first plot.
        If m_bGraphed Then
            gp.CurveList.Clear()
            zgrphPlot.AxisChange()
            zgrphPlot.Invalidate()
        End If

        'Create the plot as desired.
        'Has processing of the basic data been completed satisfactorily?
        If Not m_bDoNotProcess Then

            ' The title is built after GetPlotData, because the shape heading reads the lat/lon
            ' boxes that GetPlotData fills.
            Select Case m_strPlotcode

                Case CUM_COUNT
                    'Given the same lines and patterns, I'm hoping that this is tolerable
                    'Update the code to produce a line plot of the cumulative totals and
                    'produce a bar chart of the total days quakes.
                    gp.Title.Text = CreateChartHeading()
                    ' ReDim takes the upper bound, so the array has Count + 1 slots and the last
                    ' one stays Nothing.
                    ReDim arrLabels(ProcessingList.Count)
                    For InternalCounter = 0 To ProcessingList.Count - 1
                        If chkDayOfWeek.Checked Then
                            arrLabels(InternalCounter) = ProcessingList(InternalCounter).SecondTextEntry & " " & ProcessingList(InternalCounter).FirstTextEntry
                        Else
                            arrLabels(InternalCounter) = ProcessingList(InternalCounter).FirstTextEntry
                        End If
                    Next InternalCounter
                    gp.XAxis.Scale.TextLabels = arrLabels
                    gp.XAxis.Scale.FontSpec.Angle = 90
                    gp.XAxis.Scale.FontSpec.Size = 8
                    gp.XAxis.Title.Text = "Dates"
                    gp.XAxis.Type = AxisType.Text
                    zgrphPlot.AxisChange()
                    gp.YAxis.Title.Text = "Daily Number"
                    gp.Y2Axis.Title.Text = "Total Of Quakes"
                    gp.Y2Axis.IsVisible = True
                    gp.YAxis.MajorTic.IsOpposite = False
                    gp.YAxis.MinorTic.IsOpposite = False
                    gp.Y2Axis.MajorTic.IsOpposite = False
                    gp.Y2Axis.MinorTic.IsOpposite = False
                    zgrphPlot.AxisChange()

                Case MAG_ONLY
                    gp.Title.Text = CreateChartHeading()
                    ReDim arrLabels(ProcessingList.Count)
                    For InternalCounter = 0 To ProcessingList.Count - 1
                        If chkDayOfWeek.Checked Then
                            ' Here FirstTextEntry is the raw DateTimeAsString, which must be at
                            ' least 16 characters long. Example: "2013-01-04T13:45:12.000Z"
                            ' becomes "2013-01-04 13:45".
                            arrLabels(InternalCounter) = ProcessingList(InternalCounter).SecondTextEntry & " " & ProcessingList(InternalCounter).FirstTextEntry.Substring(0, 10) & " " & ProcessingList(InternalCounter).FirstTextEntry.Substring(11, 5)
                        Else
                            arrLabels(InternalCounter) = ProcessingList(InternalCounter).FirstTextEntry.Substring(0, 10) & " " & ProcessingList(InternalCounter).FirstTextEntry.Substring(11, 5)
                        End If
                    Next InternalCounter
                    gp.XAxis.Scale.TextLabels = arrLabels
                    gp.XAxis.Scale.FontSpec.Angle = 90
                    gp.XAxis.Scale.FontSpec.Size = 9
                    gp.XAxis.Title.Text = "Dates"
                    gp.XAxis.Type = AxisType.Text
                    gp.YAxis.Title.Text = "Magnitude"
                    ' The axis starts one unit below the lower magnitude bound; for example, a 4.5
                    ' minimum gives 3.5. At 1 or below, ZedGraph chooses the minimum itself.
                    If nudMag.Value > 1 Then
                        gp.YAxis.Scale.Min = Convert.ToDouble(nudMag.Value - 1)
                    End If
                    gp.XAxis.Scale.MaxGrace = 0.0#
                    zgrphPlot.AxisChange()

                Case CUM_ENERGY, DAILY_ENERGY
                    gp.Title.Text = CreateChartHeading()
                    ReDim arrLabels(ProcessingList.Count)
                    For InternalCounter = 0 To ProcessingList.Count - 1
                        If chkDayOfWeek.Checked Then
                            arrLabels(InternalCounter) = ProcessingList(InternalCounter).SecondTextEntry & " " & ProcessingList(InternalCounter).FirstTextEntry
                        Else
                            arrLabels(InternalCounter) = ProcessingList(InternalCounter).FirstTextEntry
                        End If
                    Next InternalCounter
                    gp.XAxis.Scale.TextLabels = arrLabels
                    gp.XAxis.Scale.FontSpec.Angle = 90
                    gp.XAxis.Scale.FontSpec.Size = 8
                    gp.XAxis.Title.Text = "Dates"
                    gp.XAxis.Type = AxisType.Text
                    If chkTNT.Checked = False Then
                        If optMJ.Checked Then
                            strYAxisCap = "Megajoules"
                            strTitle2 = "Total MJ Energy"
                        ElseIf optGJ.Checked Then
                            strYAxisCap = "Gigajoules"
                            strTitle2 = "Total GJ Energy"
                        ElseIf optTJ.Checked Then
                            strYAxisCap = "Terajoules"
                            strTitle2 = "Total TJ Energy"
                        ElseIf optPJ.Checked Then
                            strYAxisCap = "Petajoules"
                            strTitle2 = "Total PJ Energy"
                        Else
                            strYAxisCap = "Exajoules"
                            strTitle2 = "Total EJ Energy"
                        End If
                    Else
                        If optMJ.Checked Then
                            strYAxisCap = "Kg TNT"
                            strTitle2 = "Total Kg TNT Energy"
                        ElseIf optGJ.Checked Then
                            strYAxisCap = "Tonnes TNT"
                            strTitle2 = "Total Tonnes TNT Energy"
                        ElseIf optTJ.Checked Then
                            strYAxisCap = "Kilotonnes TNT"
                            strTitle2 = "Total Kt TNT Energy"
                        ElseIf optPJ.Checked Then
                            strYAxisCap = "Megatonnes TNT"
                            strTitle2 = "Total Mt TNT Energy"
                        Else
                            strYAxisCap = "Gigatonnes TNT"
                            strTitle2 = "Total Gt TNT Energy"
                        End If
                    End If
                    gp.YAxis.Title.Text = strYAxisCap
                    ' Only cumulative energy has a totals curve, so daily energy leaves Y2 hidden.
                    If m_strPlotcode = CUM_ENERGY Then
                        gp.Y2Axis.Title.Text = strTitle2
                        gp.Y2Axis.IsVisible = True
                        gp.YAxis.MajorTic.IsOpposite = False
                        gp.YAxis.MinorTic.IsOpposite = False
                        gp.Y2Axis.MajorTic.IsOpposite = False
                        gp.Y2Axis.MinorTic.IsOpposite = False
                    End If
                    zgrphPlot.AxisChange()

                Case MAG_DEPTH
                    gp.Title.Text = CreateChartHeading()
                    gp.XAxis.Title.Text = "Mag"
                    gp.YAxis.Title.Text = "Depth"
                    gp.XAxis.Scale.Min = 0
                    zgrphPlot.AxisChange()

            End Select
            zgrphPlot.Invalidate()

            'At this point in time all we are charting are the dates/ days totals / magnitude only
            'or cumulative totals.
            llBarList1 = New PointPairList
            llBarList2 = New PointPairList

            For InternalCounter = 0 To ProcessingList.Count - 1
                Select Case m_strPlotcode
                    Case CUM_COUNT, CUM_ENERGY, DAILY_ENERGY
                        ' X is the position in the list, not a date, because the text axis maps
                        ' position N to arrLabels(N). The date goes in as the point's tag.
                        llBarList1.Add(CDbl(InternalCounter), Convert.ToDouble(ProcessingList(InternalCounter).ItemData1), ProcessingList(InternalCounter).FirstTextEntry)
                        If m_strPlotcode <> DAILY_ENERGY Then
                            llBarList2.Add(CDbl(InternalCounter), Convert.ToDouble(ProcessingList(InternalCounter).ItemData2), ProcessingList(InternalCounter).FirstTextEntry)
                        End If
                    Case MAG_ONLY
                        'Need to pick up here if we are working on the mag only code.
                        llBarList1.Add(CDbl(InternalCounter), Convert.ToDouble(ProcessingList(InternalCounter).ItemData1))
                End Select
            Next InternalCounter

            'process plot
            Select Case m_strPlotcode
                Case CUM_COUNT, CUM_ENERGY
                    ' The totals are drawn on Y2 so that the growing cumulative scale does not
                    ' flatten the daily bars.
                    llLineData = gp.AddCurve("Totals", llBarList2, Color.Red, SymbolType.Diamond)
                    llLineData.IsY2Axis = True
                    llLineData.Line.Width = 3
                    BarData2 = gp.AddBar("Daily", llBarList1, Color.Blue)
                    blnUseCurve = True
                    ' Bar labels are kept only when the picker span is under 100 days. This uses
                    ' the picker dates rather than the number of points.
                    If DateDiff(DateInterval.Day, Me.dtpStartDate.Value, Me.dtpEndDate.Value) < 100 Then
                        blnUseCurve = False
                    End If
                    If chkShowBarValues.Checked Then
                        If Not blnUseCurve Then
                            If m_strPlotcode = CUM_COUNT Then
                                BarItem.CreateBarLabels(gp, False, "f0", "Arial", 9.0!, Color.Blue, False, False, False)
                            Else
                                BarItem.CreateBarLabels(gp, False, "##0.00", "Arial", 9.0!, Color.Blue, False, False, False)
                            End If
                        End If
                    End If
                Case DAILY_ENERGY, MAG_ONLY
                    If m_strPlotcode = DAILY_ENERGY Then
                        strYAxisCap = "Energy"
                    Else
                        strYAxisCap = "Magnitude"
                    End If
                    BarData2 = gp.AddBar(strYAxisCap, llBarList1, Color.Blue)
                    blnUseCurve = True
                    If m_strPlotcode = DAILY_ENERGY Then
                        If DateDiff(DateInterval.Day, Me.dtpStartDate.Value, Me.dtpEndDate.Value) < 100 Then
                            blnUseCurve = False
                        End If
                    Else
                        ' Magnitude bars are one per event, so here the limit uses the point
                        ' count.
                        If llBarList1.Count < 100 Then
                            blnUseCurve = False
                        End If
                    End If
                    If chkShowBarValues.Checked Then
                        If Not blnUseCurve Then
                            If m_strPlotcode = MAG_ONLY Then
                                BarItem.CreateBarLabels(gp, False, "0.0", "Arial", 9.0!, Color.Blue, False, False, False)
                            Else
                                BarItem.CreateBarLabels(gp, False, "##0.00", "Arial", 9.0!, Color.Blue, False, False, False)
                            End If
                        End If
                    End If
            End Select

            zgrphPlot.AxisChange()
            zgrphPlot.Invalidate()
            ' This is set only after a successful plot, so the next run knows it has curves to
            ' remove.
            m_bGraphed = True
            WriteStatusMsg("")
        Else
            gp.Title.Text = "No data"
        End If

    End Sub

    ''' <summary>
    ''' Builds the chart title from the plot code, the data source, the active criteria tab and the
    ''' magnitude range.
    ''' </summary>
    Private Function CreateChartHeading() As String
        Dim strTitle As String = ""
        Dim addOn As String = ""

        Select Case m_strPlotcode

            Case CUM_COUNT
                strTitle = "Cumulative " & tscboDataSource.SelectedItem.ToString & " Counts "

            Case CUM_ENERGY
                strTitle = "Cumulative Energy from " & tscboDataSource.SelectedItem.ToString & " "

            Case DAILY_ENERGY
                strTitle = "Daily Energy from " & tscboDataSource.SelectedItem.ToString & " "

            Case MAG_DEPTH
                strTitle = "Magnitude/Depth from " & tscboDataSource.SelectedItem.ToString & " "

            Case MAG_ONLY
                strTitle = "Magnitudes from " & tscboDataSource.SelectedItem.ToString & " "

        End Select

        'We want to set the title based on the criteria selected.
        If Not chkGlobalPlot.Checked Then
            'Deal with the different types of requests we can handle.
            strTitle &= " for "

            ' These indexes follow the order the tabs are added in the designer: 0 text, 1
            ' location, 2 shape, 3 lat/lon, 4 options. Reordering the tabs changes every Select
            ' Case on SelectedIndex in this class.
            Select Case tcCriteria.SelectedIndex
                Case 0
                    strTitle &= "'" & txtSearch.Text & "' "

                Case 1
                    strTitle &= "'" & cboLocation.Text & "' "

                ' By the time this runs, GetPlotData has already copied the chosen shape's bounds
                ' into the lat/lon boxes. That is why the heading can read those boxes here. The
                ' heading is only built when no error was flagged, so a shape is selected at this
                ' point.
                Case 2
                    'Shapes
                    strTitle &= vbCrLf & "'" & StrConv(cboStoredShapes.SelectedItem.ToString, vbProperCase) & " Lat " & Val(txtLatMin.Text) & "/" & _
                            Val(txtLatMax.Text) & " - Lon " & Val(txtLonMin.Text) & "/" & Val(txtLonMax.Text) & "' "

                Case 3
                    'Specific Lat/Lon values
                    strTitle &= vbCrLf & "'Lat " & Val(txtLatMin.Text) & "/" & _
                            Val(txtLatMax.Text) & " - Lon " & Val(txtLonMin.Text) & "/" & Val(txtLonMax.Text) & "' "
            End Select
        Else
            strTitle &= "'Global' " & addOn & " "
        End If

        'Now for the magnitude.
        If nudMagMax.Value < 10.0# Then
            ' Reaching the maximum of 10 or more is treated as having no upper limit, so the
            ' heading shows an open-ended "+" form. Below 10 it shows a range.
            strTitle &= "M" & nudMag.Value.ToString & " to M" & nudMagMax.Value.ToString
        Else
            strTitle &= "M" & nudMag.Value.ToString & "+"
        End If

        If chkAttribution.Checked Then
            strTitle &= vbCrLf & "Copyright to this data rests with the named provider above."
        End If


        Return strTitle
    End Function


    ''' <summary>
    ''' This is the main routine for collecting the base data for the charting. It returns
    ''' a List(Of CfgLists.TT2Dec) which means that it will have to be converted in the calling
    ''' routine to a data series for chart purposes.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPlotData(Optional ByVal GlobalSpread As Boolean = False) As List(Of CfgLists.TT2Dec)
        ' Builds and runs the query for the current plot code and criteria tab, then fills a
        ' per-day list, or a per-event list for magnitudes. It sets m_bDoNotProcess from any error
        ' found along the way.
        Dim sbSQL As New System.Text.StringBuilder("")
        Dim blnOK As Boolean = False
        Dim strWhereCap As String = ""
        Dim blnError As Boolean = False
        Dim computedate As New Date
        Dim dtEndDate As New Date
        Dim dtStartDate As New Date
        Dim intWorkingDate As Integer = 1
        Dim rowcounter As Integer
        Dim dtReport As New DataTable
        Dim drFirst As DataRow, drLast As DataRow
        Dim stJobDetail As New CfgLists.TT
        Dim t4nArea As New CfgLists.T4N
        Dim decMinLat As Decimal, decMaxLat As Decimal, decMinLong As Decimal, decMaxLong As Decimal
        Dim decDivisor As Decimal = 0
        Dim lstTT2Dec As New List(Of CfgLists.TT2Dec)


        Try
            ' DateValue drops the time of day that the pickers carry.
            dtStartDate = DateValue(dtpStartDate.Value)
            ' The end date is moved forward one day, so both the exclusive query bound and the
            ' loop's stop test cover the whole end day. Example: 1 Jan to 7 Jan gives seven slots,
            ' 1 to 7, and rows before 8 Jan.
            dtEndDate = DateValue(dtpEndDate.Value.AddDays(1.0#))
            ''Get the data depending on what has to be done.
            'What we will do is:
            'Decide what is to be processed, count, dates and events per day, magnitude, energy or depth.
            'Then all we will do is to see if we need the complete data for data + daily values. Then
            'process the data using the standard charting process.

            'Energies over the days selected needs to return the SUM(Energy)/10^3 GROUP BY Date and
            'produce a chart showing the Energy released per day.
            'Join together the data using a UNION SQL mechanism.
            'Collect the data as a min/max through various groupings. These will be on the dialogue as limits but will
            'be recalculated here. Not sure what we should do with mins & maxs in a data column sense but just return
            'some sort of value will suffice. The plot as such is only interested in the total energy.
            computedate = dtStartDate
            intWorkingDate = 1

            decMaxLat = 0
            decMinLat = 0
            decMinLong = 0
            decMaxLong = 0

            intWorkingDate = 1
            t4nArea = New CfgLists.T4N
            stJobDetail = New CfgLists.TT


            'Create holder list.
            lstTT2Dec = New List(Of CfgLists.TT2Dec)

            Select Case m_strPlotcode

                Case CUM_COUNT
                    '04 Jan 2013 - Used to indicate that we want cumulative total numbers.
                    ' 1. Count the total number of entries by date
                    ' 2. Chart the event counts by date in bars, cumulative totals as a curve.
                    '06 Jan 2013 - Fill the lstTT2Dec list with dates.
                    If tscboDataSource.SelectedIndex < m_intHoldingNumber Then
                        ' The loop stops only when computedate equals dtEndDate, so the start date
                        ' must not be later than the end date. Every slot starts at zero, and
                        ' ProcessInternalData fills it in.
                        Do
                            lstTT2Dec.Add(New CfgLists.TT2Dec(computedate.ToString("yyyy-MM-dd"), WeekDayText$(Weekday(computedate, FirstDayOfWeek.Sunday)), 0.0, 0.0))
                            computedate = dtStartDate.AddDays(CDbl(intWorkingDate))
                            intWorkingDate += 1
                        Loop Until DateValue(computedate) = DateValue(dtEndDate)
                    End If
                    sbSQL.Append("SELECT SUBSTRING(DateTimeAsString,1,10),COUNT(*) FROM ")
                    stJobDetail = CType(tscboDataSource.SelectedItem, CfgLists.TT)
                    sbSQL.Append(Config.DataTableFromClass(stJobDetail.SecondEntry) & " WHERE (DateTimeAsString >= '")
                    ' Only the first ten characters of the ZuluDate form are kept, and a fixed
                    ' midnight time is appended. The comparison is done on strings, so
                    ' DateTimeAsString has to share that fixed-width layout for it to follow time
                    ' order.
                    sbSQL.Append(dtStartDate.ToString(ZuluDate)(0) & dtStartDate.ToString(ZuluDate)(1) & dtStartDate.ToString(ZuluDate)(2) & dtStartDate.ToString(ZuluDate)(3) & dtStartDate.ToString(ZuluDate)(4) & _
                    dtStartDate.ToString(ZuluDate)(5) & dtStartDate.ToString(ZuluDate)(6) & dtStartDate.ToString(ZuluDate)(7) & dtStartDate.ToString(ZuluDate)(8) & dtStartDate.ToString(ZuluDate)(9) & _
                    "T00:00:00.000Z' AND DateTimeAsString < '")
                    ' The upper bound is exclusive and is midnight of the day after the chosen end
                    ' date.
                    sbSQL.Append(dtEndDate.ToString(ZuluDate)(0) & dtEndDate.ToString(ZuluDate)(1) & dtEndDate.ToString(ZuluDate)(2) & dtEndDate.ToString(ZuluDate)(3) & dtEndDate.ToString(ZuluDate)(4) & _
                    dtEndDate.ToString(ZuluDate)(5) & dtEndDate.ToString(ZuluDate)(6) & dtEndDate.ToString(ZuluDate)(7) & dtEndDate.ToString(ZuluDate)(8) & dtEndDate.ToString(ZuluDate)(9) & _
                    "T00:00:00.000Z')")
                    ' A global plot skips the area clause entirely and filters on the date range
                    ' and magnitude only.
                    If GlobalSpread = False Then
                        ' Index 4 is the Options tab, which carries no area criteria, so it cannot
                        ' be used for selection.
                        If tcCriteria.SelectedIndex < 4 Then
                            Select Case tcCriteria.SelectedIndex
                                Case 0
                                    strWhereCap = ReturnTextSearchCode()

                                Case 1
                                    strWhereCap = ReturnFixedLocationSearchCode()

                                Case 2, 3  'Shape or Coordinates.
                                    strWhereCap = ReturnCoordinatesCode()

                                Case Else
                                    Windows.Forms.MessageBox.Show("Sorry, I could not understand that request. The index selected is not a valid index: " & tcCriteria.SelectedIndex.ToString & _
                        vbCrLf & vbCrLf & "This error is almost certainly a programming error. Please report this to IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    strWhereCap = ""
                            End Select
                        Else
                            'We have a problem with the tab index pages.
                            Windows.Forms.MessageBox.Show("The selection criteria tab is on options. You must return the criteria tab to the selection criteria you have chosen." & _
                                vbCrLf & vbCrLf & " Please set the tab and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            blnError = True
                        End If

                        'Check the where clause is good.
                        If strWhereCap.Trim > "" Then
                            ' Each Return helper shows its own warning and returns an empty string
                            ' when its input is missing. An empty clause here therefore stops the
                            ' query without showing a second message.
                            sbSQL.Append(strWhereCap)
                            'Get the Magnitude and depth section
                            strWhereCap = ReturnMagnitudeCode()
                            If strWhereCap.Trim > "" Then
                                sbSQL.Append(strWhereCap)
                                ' Ascending order is required because ProcessInternalData matches
                                ' rows to days by walking forward only.
                                sbSQL.Append(" GROUP BY SUBSTRING(DateTimeAsString,1,10) ORDER BY SUBSTRING(DateTimeAsString,1,10)")
                            Else
                                blnError = True
                            End If
                        Else
                            blnError = True
                        End If
                    Else
                        sbSQL.Append(ReturnMagnitudeCode)
                        sbSQL.Append(" GROUP BY SUBSTRING(DateTimeAsString,1,10) ORDER BY SUBSTRING(DateTimeAsString,1,10)")
                    End If

                Case MAG_ONLY
                    'Just process the magnitude for each date.
                    sbSQL.Append("SELECT DateTimeAsString,Magnitude FROM ")
                    stJobDetail = CType(tscboDataSource.SelectedItem, CfgLists.TT)
                    sbSQL.Append(Config.DataTableFromClass(stJobDetail.SecondEntry) & " WHERE (DateTimeAsString >= '")
                    sbSQL.Append(dtStartDate.ToString(ZuluDate)(0) & dtStartDate.ToString(ZuluDate)(1) & dtStartDate.ToString(ZuluDate)(2) & dtStartDate.ToString(ZuluDate)(3) & dtStartDate.ToString(ZuluDate)(4) & _
                    dtStartDate.ToString(ZuluDate)(5) & dtStartDate.ToString(ZuluDate)(6) & dtStartDate.ToString(ZuluDate)(7) & dtStartDate.ToString(ZuluDate)(8) & dtStartDate.ToString(ZuluDate)(9) & _
                    "T00:00:00.000Z' AND DateTimeAsString < '")
                    sbSQL.Append(dtEndDate.ToString(ZuluDate)(0) & dtEndDate.ToString(ZuluDate)(1) & dtEndDate.ToString(ZuluDate)(2) & dtEndDate.ToString(ZuluDate)(3) & dtEndDate.ToString(ZuluDate)(4) & _
                    dtEndDate.ToString(ZuluDate)(5) & dtEndDate.ToString(ZuluDate)(6) & dtEndDate.ToString(ZuluDate)(7) & dtEndDate.ToString(ZuluDate)(8) & dtEndDate.ToString(ZuluDate)(9) & _
                    "T00:00:00.000Z')")
                    If GlobalSpread = False Then
                        If tcCriteria.SelectedIndex < 4 Then
                            Select Case tcCriteria.SelectedIndex
                                Case 0
                                    strWhereCap = ReturnTextSearchCode()

                                Case 1
                                    strWhereCap = ReturnFixedLocationSearchCode()

                                Case 2, 3  'Shape or Coordinates.
                                    strWhereCap = ReturnCoordinatesCode()

                                Case Else
                                    Windows.Forms.MessageBox.Show("Sorry, I could not understand that request. The index selected is not a valid index: " & tcCriteria.SelectedIndex.ToString & _
                        vbCrLf & vbCrLf & "This error is almost certainly a programming error. Please report this to IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    strWhereCap = ""
                            End Select
                        Else
                            'We have a problem with the tab index pages.
                            Windows.Forms.MessageBox.Show("The selection criteria tab is on options. You must return the criteria tab to the selection criteria you have chosen." & _
                                vbCrLf & vbCrLf & " Please set the tab and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            blnError = True
                        End If

                        'Check the where clause is good.
                        If strWhereCap.Trim > "" Then
                            sbSQL.Append(strWhereCap)
                            'Get the Magnitude and depth section
                            strWhereCap = ReturnMagnitudeCode()
                            If strWhereCap.Trim > "" Then
                                sbSQL.Append(strWhereCap)
                                sbSQL.Append(" ORDER BY DateTimeAsString")
                            Else
                                blnError = True
                            End If
                        Else
                            blnError = True
                        End If
                    Else
                        sbSQL.Append(ReturnMagnitudeCode)
                        sbSQL.Append(" ORDER BY DateTimeAsString")
                    End If


                Case CUM_ENERGY, DAILY_ENERGY
                    '5 Jan 2013 - Used to indicate we are cumulating the total energy
                    ' 1. Calculate the total energy for each day selected and draw this as a bar chart.
                    '       Draw the cumulative totals as a line.
                    '6 Jan 2013 - Move simple code to fill the LinkedList(Of TT2dec) with the dates.
                    If tscboDataSource.SelectedIndex < m_intHoldingNumber Then
                        Do
                            lstTT2Dec.Add(New CfgLists.TT2Dec(computedate.ToString("yyyy-MM-dd"), WeekDayText$(Weekday(computedate, FirstDayOfWeek.Sunday)), 0.0, 0.0))
                            computedate = dtStartDate.AddDays(CDbl(intWorkingDate))
                            intWorkingDate += 1
                        Loop Until DateValue(computedate) = DateValue(dtEndDate)
                    End If
                    'Here we build up the SQL. Either we align it with the cumulative totals or we do an unmodified totals and dates by day.

                    If chkTNT.Checked = False Then
                        ' The order of these checks must match the caption checks in CreatePlot.
                        ' Exa is the fall-through in both places, so a new unit option has to be
                        ' added to both.
                        If optMJ.Checked Then
                            decDivisor = CType(mJDiv, Decimal)
                            strWhereCap = "/" & mJDiv.ToString
                        ElseIf optGJ.Checked Then
                            decDivisor = CType(gJDiv, Decimal)
                            strWhereCap = "/" & gJDiv.ToString
                        ElseIf optTJ.Checked Then
                            decDivisor = CType(tJDiv, Decimal)
                            strWhereCap = "/" & tJDiv.ToString
                        ElseIf optPJ.Checked Then
                            decDivisor = CType(pJDiv, Decimal)
                            strWhereCap = "/" & pJDiv.ToString
                        Else
                            decDivisor = CType(eJDiv, Decimal)
                            strWhereCap = "/" & eJDiv.ToString
                        End If
                        ' The division is done inside the SQL, so the rows already arrive in the
                        ' chosen unit. Example: with Giga chosen, SUM(Energy) = 8,368,000 comes
                        ' back as 8.368.
                        sbSQL.Append("SELECT LEFT(DateTimeAsString,10),SUM(Energy)" & strWhereCap & " FROM ")
                    Else
                        If optMJ.Checked Then
                            'Megajoules to Kilograms Tnt - This should result in a number in kilograms TNT
                            strWhereCap = ""
                        ElseIf optGJ.Checked Then
                            'GigaJoules into Ktnt
                            strWhereCap = "/" & mJDiv.ToString
                        ElseIf optTJ.Checked Then
                            'TeraJoules into Mtnt
                            strWhereCap = "/" & gJDiv.ToString
                        ElseIf optPJ.Checked Then
                            'PetaJoules into Gtnt
                            strWhereCap = "/" & tJDiv.ToString
                        Else
                            'ExaJoules into ? Gtnt
                            strWhereCap = "/" & pJDiv.ToString
                        End If

                        ' Every TNT option divides by 4184 after its own divisor, and each sits
                        ' one thousand below the matching joule option. Example: SUM(Energy) =
                        ' 8,368,000 gives 8.368 on the joule path with Giga chosen. On this path
                        ' it gives 8,368,000 / 1000 / 4184 = 2 "Tonnes TNT", which agrees with
                        ' 4.184 GJ per tonne of TNT. With Mega chosen it gives 2000 "Kg TNT".
                        sbSQL.Append("SELECT LEFT(DateTimeAsString,10),(SUM(Energy)" & strWhereCap & ")/4184 FROM ")
                    End If

                    stJobDetail = CType(tscboDataSource.SelectedItem, CfgLists.TT)
                    ' Here only the date part of DateTimeAsString is compared, so both bounds are
                    ' plain ten-character dates.
                    sbSQL.Append(Config.DataTableFromClass(stJobDetail.SecondEntry) & " WHERE (LEFT(DateTimeAsString,10) >= '")
                    sbSQL.Append(dtStartDate.ToString(ZuluDate)(0) & dtStartDate.ToString(ZuluDate)(1) & dtStartDate.ToString(ZuluDate)(2) & dtStartDate.ToString(ZuluDate)(3) & dtStartDate.ToString(ZuluDate)(4) & _
                    dtStartDate.ToString(ZuluDate)(5) & dtStartDate.ToString(ZuluDate)(6) & dtStartDate.ToString(ZuluDate)(7) & dtStartDate.ToString(ZuluDate)(8) & dtStartDate.ToString(ZuluDate)(9) & _
                    "' AND LEFT(DateTimeAsString,10) < '")
                    sbSQL.Append(dtEndDate.ToString(ZuluDate)(0) & dtEndDate.ToString(ZuluDate)(1) & dtEndDate.ToString(ZuluDate)(2) & dtEndDate.ToString(ZuluDate)(3) & dtEndDate.ToString(ZuluDate)(4) & _
                    dtEndDate.ToString(ZuluDate)(5) & dtEndDate.ToString(ZuluDate)(6) & dtEndDate.ToString(ZuluDate)(7) & dtEndDate.ToString(ZuluDate)(8) & dtEndDate.ToString(ZuluDate)(9) & _
                    "')")
                    If GlobalSpread = False Then
                        'Continue the where clauses
                        If tcCriteria.SelectedIndex < 4 Then
                            Select Case tcCriteria.SelectedIndex
                                Case 0
                                    strWhereCap = ReturnTextSearchCode()

                                Case 1
                                    strWhereCap = ReturnFixedLocationSearchCode()

                                Case 2, 3  'Shape or Coordinates.
                                    strWhereCap = ReturnCoordinatesCode()

                                Case Else
                                    Windows.Forms.MessageBox.Show("Sorry, I could not understand that request. The index selected is not a valid index: " & tcCriteria.SelectedIndex.ToString & _
                        vbCrLf & vbCrLf & "This error is almost certainly a programming error. Please report this to IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    strWhereCap = ""
                            End Select
                        Else
                            'We have a problem with the tab index pages.
                            Windows.Forms.MessageBox.Show("The selection criteria tab is on options. You must return the criteria tab to the selection criteria you have chosen." & _
                                vbCrLf & vbCrLf & " Please set the tab and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            blnError = True
                        End If

                        'Check the where clause is good.
                        If strWhereCap.Trim > "" Then
                            sbSQL.Append(strWhereCap)
                            'Get the Magnitude and depth section
                            strWhereCap = ReturnMagnitudeCode()
                            If strWhereCap.Trim > "" Then
                                sbSQL.Append(strWhereCap)
                                ' Grouping by the date text gives one row per day that has events.
                                ' Days without events produce no row and are filled in by
                                ' ProcessInternalData.
                                sbSQL.Append(" GROUP BY LEFT(DateTimeAsString,10) ORDER BY LEFT(DateTimeAsString,10)")
                            Else
                                blnError = True
                            End If
                        Else
                            blnError = True
                        End If
                    Else
                        sbSQL.Append(ReturnMagnitudeCode)
                        sbSQL.Append(" GROUP BY LEFT(DateTimeAsString,10) ORDER BY LEFT(DateTimeAsString,10)")
                    End If

                Case MAG_DEPTH

            End Select

            'End of the base routine. We should provide the DataTable as the passed parameter to the next routine that 
            'builds the data for use in the TT2Dec.
            'We should place a check in case we don't have a valid datatable. :-)
            If Not blnError Then
                cCommon.SendingRoutine = "0DE759426503E0C54740"
                ' When blnOK is false, OperationSuccess decides which message is shown: a failed
                ' query or an empty result.
                dtReport = cCommon.SelectRowsIntoDataTable(sbSQL.ToString, blnOK)
                If Not blnOK Then
                    If cCommon.OperationSuccess = False Then
                        Windows.Forms.MessageBox.Show("Sorry, an error occurred and no data was returned.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Windows.Forms.MessageBox.Show("Sorry, no data was returned for the paramters.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    blnError = True
                End If
            End If

            'Collect the data
            If Not blnError Then
                ' For this source, the day list is built from the returned rows, so at least one
                ' row must exist. blnOK being true is relied on for that.
                If tscboDataSource.SelectedIndex = m_intHoldingNumber Then
                    drFirst = dtReport.Rows(0)
                    drLast = dtReport.Rows(dtReport.Rows.Count - 1)
                    computedate = CDate(drFirst(0))
                    intWorkingDate = 1
                    dtStartDate = computedate
                    ' One day past the last row's day, as above, so the loop adds that day too.
                    dtEndDate = CDate(drLast(0)).AddDays(1.0#)
                    Do
                        lstTT2Dec.Add(New CfgLists.TT2Dec(computedate.ToString("yyyy-MM-dd"), WeekDayText$(Weekday(computedate, FirstDayOfWeek.Sunday)), 0.0, 0.0))
                        computedate = dtStartDate.AddDays(CDbl(intWorkingDate))
                        intWorkingDate += 1
                    Loop Until DateValue(computedate) = DateValue(dtEndDate)
                End If
                ProcessInternalData(dtReport, lstTT2Dec)
                If m_bOutputDiagnosticMessages Then
                    ' Any earlier dump is deleted first, so the file always holds only the latest
                    ' query result.
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\plot_normal.xml") Then
                        My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\plot_normal.xml")
                    End If
                    dtReport.TableName = "Normal"
                    dtReport.WriteXml(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\plot_normal.xml")
                End If
            End If

        Catch ex As Exception
            ' An exception returns an empty list. The flag below is taken from blnError alone.
            lstTT2Dec.Clear()
        End Try

        'Have we set the processing flag to 'no processing'.
        m_bDoNotProcess = blnError

        Return lstTT2Dec

    End Function

    Private Function ReturnTextSearchCode() As String
        Dim strWhereCap As String = ""
        Dim code() As String

        'We have been given a search string. We need to return all records from the specified table which have
        'the locations like the search string.

        'We are expecting this to be a single word or phrase. We are not expecting to get a data search.
        If txtSearch.Text.Trim > "" Then
            ' "|" separates alternatives that are ORed together. Example: "Alaska|Chile" gives "
            ' AND ((Location LIKE '%Alaska%') OR (Location LIKE '%Chile%'))". An empty part, as in
            ' "a||b", becomes LIKE '%%' and matches every location.
            If txtSearch.Text.Contains("|") Then
                code = txtSearch.Text.Split(CType("|", Char))
                For Each word As String In code
                    If strWhereCap.Trim > "" Then
                        strWhereCap &= " OR "
                    Else
                        strWhereCap = " AND ("
                    End If
                    ' Quotes are doubled so the text stays inside the SQL literal.
                    strWhereCap &= "(Location LIKE '%" & word.Replace("'", "''") & "%')"
                Next
                strWhereCap &= ")"
            Else
                strWhereCap = " AND (Location LIKE '%" & txtSearch.Text.Replace("'", "''") & "%')"
            End If
        Else
            Windows.Forms.MessageBox.Show("No text has been entered for the search.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return strWhereCap

    End Function

    Private Function ReturnFixedLocationSearchCode() As String
        Dim strWhereCap As String = ""

        'When this is method is called we know that there is a location selected.
        If Me.cboLocation.SelectedIndex >= 0 Then
            ' This is an exact match on Location, unlike the LIKE search on the text tab.
            strWhereCap = " AND Location = '" & cboLocation.Text.Replace("'", "''") & "'"
        Else
            Windows.Forms.MessageBox.Show("No location has been selected.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return strWhereCap

    End Function

    Private Function ReturnCoordinatesCode() As String
        Dim strWhereCap As String = ""
        Dim woArea As New CfgLists.T4N
        Dim blnError As Boolean = False
        Dim decMinLat As Decimal, decMinLong As Decimal, decMaxLat As Decimal, decMaxLong As Decimal

        decMinLat = CType(0.0#, Decimal)
        decMinLong = CType(0.0#, Decimal)
        decMaxLat = CType(0.0#, Decimal)
        decMaxLong = CType(0.0#, Decimal)

        If tcCriteria.SelectedIndex = 2 Then
            'Process the shapes combo box by selecting the details and then setting the co-ordinates into the
            'manual coordinates for collection later. This makes for minimal code changes. :-)
            If cboStoredShapes.SelectedIndex > -1 Then
                ' Value1 to Value4 are the minimum latitude, maximum latitude, minimum longitude
                ' and maximum longitude, in the order LoadShapeNames builds them. Writing them
                ' into the lat/lon boxes lets one path build the clause. It also leaves the
                ' shape's values showing on the Lat/Lon tab.
                woArea = CType(cboStoredShapes.SelectedItem, CfgLists.T4N)
                txtLatMin.Text = woArea.Value1.ToString(Globalization.CultureInfo.InvariantCulture)
                txtLatMax.Text = woArea.Value2.ToString(Globalization.CultureInfo.InvariantCulture)
                txtLonMin.Text = woArea.Value3.ToString(Globalization.CultureInfo.InvariantCulture)
                txtLonMax.Text = woArea.Value4.ToString(Globalization.CultureInfo.InvariantCulture)
            Else
                Windows.Forms.MessageBox.Show("No shape has been selected.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                blnError = True
            End If
        End If

        With Me
            'Now check the coordinates are OK
            If .txtLatMin.Text.Trim = "" OrElse _
                .txtLatMax.Text.Trim = "" OrElse _
                 .txtLonMin.Text.Trim = "" OrElse _
                  .txtLonMax.Text.Trim = "" Then
                Windows.Forms.MessageBox.Show("There is an error in the co-ordinates. One or more coordinates is missing.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                blnError = True
            End If
        End With

        ' Val reads only "." as the decimal point, and the invariant culture writes "." back out.
        ' The SQL numbers therefore keep a period whatever the locale.
        If Not blnError Then

            ' Swaps reversed bounds so the order of entry does not matter. Example: a min of 10
            ' and a max of -5 become -5 and 10. The result always has min no greater than max, so
            ' a box across longitude 180 cannot be expressed: 170 and -170 become -170 to 170.
            If Val(txtLatMin.Text.Trim) > Val(txtLatMax.Text.Trim) Then
                decMinLat = CDec(Val(txtLatMin.Text.Trim))
                decMaxLat = CDec(Val(txtLatMax.Text.Trim))
                txtLatMin.Text = decMaxLat.ToString(Globalization.CultureInfo.InvariantCulture)
                txtLatMax.Text = decMinLat.ToString(Globalization.CultureInfo.InvariantCulture)
            End If

            If Val(txtLonMin.Text.Trim) > Val(txtLonMax.Text.Trim) Then
                decMinLong = CDec(Val(txtLonMin.Text.Trim))
                decMaxLong = CDec(Val(txtLonMax.Text.Trim))
                txtLonMin.Text = decMaxLong.ToString(Globalization.CultureInfo.InvariantCulture)
                txtLonMax.Text = decMinLong.ToString(Globalization.CultureInfo.InvariantCulture)
            End If

            'use the returned values to create the where clauses to restrict the records.
            strWhereCap = " AND ((Latitude >= " & Val(txtLatMin.Text).ToString(Globalization.CultureInfo.InvariantCulture) & _
                " AND Latitude <= " & Val(txtLatMax.Text).ToString(Globalization.CultureInfo.InvariantCulture) & ") AND (Longitude >= " & _
                Val(txtLonMin.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " AND Longitude <= " & _
                Val(txtLonMax.Text).ToString(Globalization.CultureInfo.InvariantCulture) & "))"
        End If

        Return strWhereCap

    End Function

    Private Function ReturnMagnitudeCode() As String
        Dim strWhereCap As String = ""
        Dim decMinMag As Decimal, decMaxMag As Decimal

        decMinMag = nudMag.Value
        decMaxMag = nudMagMax.Value
        ' Both bounds are inclusive. This helper always returns a clause, so the emptiness checks
        ' after it never stop the query.
        strWhereCap = " AND (Magnitude >= " & decMinMag.ToString(Globalization.CultureInfo.InvariantCulture) & " AND Magnitude <= " & decMaxMag.ToString(Globalization.CultureInfo.InvariantCulture) & ")"

        Return strWhereCap

    End Function

    ''' <summary>
    ''' Fills DayList from the query rows. For the day-based codes, both the rows and DayList must
    ''' be in ascending date order with at most one row per day, because InnerCount walks the two in
    ''' step. Example: DayList holds days 1 to 4, and the rows are day 1 = 5 and day 3 = 2.
    ''' ItemData1 ends as 5, 0, 2, 0 and ItemData2 as 5, 5, 7, 7.
    ''' </summary>
    Private Sub ProcessInternalData(ByVal DataValues As DataTable, ByRef DayList As List(Of CfgLists.TT2Dec))
        Dim tags As New List(Of String)
        Dim InnerCount As Integer = 0
        Dim decSumValues As Decimal = 0.0#
        Dim dtLastEndDate As Date = CDate("01/01/1800")
        Dim strLastEndDate As String = ""
        Dim demSavedTotal As Decimal = 0.0#

        Me.Cursor = Cursors.WaitCursor

        Try
            WriteStatusMsg(DataValues.Rows.Count.ToString & " lines to be processed....")

            For Each dr As DataRow In DataValues.Rows
                'reset accumulating variables.
                Select Case m_strPlotcode

                    Case CUM_COUNT, CUM_ENERGY, DAILY_ENERGY
                        'Process the differences for a day. We have a difference here as we are dealing
                        'with event counts and energy summmed over a day which does not always "have a row"
                        'for that day in the data. We need to recreate the dates from the startdate to the enddate
                        'regardless of them having rows or not.

                        'New logical process:
                        'We only want the start of day events otherwise there will be extra rows and we will end up
                        'missing some days from the data.
                        'Iterate through the given datavalues list and see when we move to a new date string value. At such a
                        'point we see if the date string value does not equal the item data1 date of the listed parameter
                        'generated in the calling code. If the value does not match then we have to reset all those
                        'past data entries to have a zero value for the magnitude. Rinse and repeat process for the
                        'end of the input / holding dataTable.
                        If dr(0).ToString <> DayList(InnerCount).FirstTextEntry Then

                            'Set the day count to have a sum of events of the day prior to this calculation (if this is a new day).
                            'Therefore if this processing is for today we don't set item 2 to anything!
                            If InnerCount > 0 Then
                                ' The slot being left gets the running total, so a day with no row
                                ' still carries the cumulative figure. Slot 0 is skipped because
                                ' nothing has been summed when the first row arrives.
                                DayList(InnerCount).ItemData2 = demSavedTotal
                            End If
                            ' Steps over the days that have no row, giving each one the running
                            ' total, until it reaches the slot matching this row's date. If a
                            ' row's date is not in DayList, the index runs past the end. The
                            ' exception is caught below, and the list keeps whatever was filled so
                            ' far.
                            Do
                                InnerCount += 1
                                If dr(0).ToString = DayList(InnerCount).FirstTextEntry Then
                                    Exit Do
                                End If
                                DayList(InnerCount).ItemData2 = demSavedTotal
                            Loop
                        End If

                End Select

                Select Case m_strPlotcode
                    Case CUM_COUNT, CUM_ENERGY
                        'Process the counts here. This is a Cumulative change from the previous value.
                        DayList(InnerCount).ItemData1 = CDec(dr(1))
                        demSavedTotal += CDec(dr(1))
                        DayList(InnerCount).ItemData2 = demSavedTotal
                    Case DAILY_ENERGY
                        'Process the counts here.
                        DayList(InnerCount).ItemData1 = CDec(dr(1))
                    Case MAG_ONLY
                        ' For MAG_ONLY there is one entry per event rather than per day. DayList
                        ' arrives empty for this code, and ItemData2 is left unset.
                        DayList.Add(New CfgLists.TT2Dec(CStr(dr(0)), WeekDayText$(Weekday(DateValue(CStr(dr(0))), FirstDayOfWeek.Sunday)), CDec(dr(1))))
                End Select

                ' Moves on one slot after every row. This is why the energy queries must GROUP BY
                ' day: a second row for the same day would land in the next day's slot.
                InnerCount += 1
            Next

            'Move from the last entry to the end of the list.
            If InnerCount <= DayList.Count - 1 Then
                ' Days after the last row get the final total, so the cumulative curve stays level
                ' to the end of the range. MAG_ONLY is skipped because its list holds events, not
                ' days.
                If m_strPlotcode <> MAG_ONLY Then
                    Do
                        DayList(InnerCount).ItemData2 = demSavedTotal
                        InnerCount += 1
                    Loop Until InnerCount > DayList.Count - 1
                End If
            End If

            WriteStatusMsg("Processing complete")

        Catch ex As Exception
            If m_bOutputDiagnosticMessages Then WriteStatusMsg(ex.StackTrace)

        End Try

        ' This sits outside the Try, so the wait cursor is reset whether or not processing threw.
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub WriteStatusMsg(ByVal MsgText As String)
        sslblMsg.Text = MsgText
        ' DoEvents makes the label repaint during long synchronous work. It also processes any
        ' other pending window messages at that moment.
        Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub tsbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExit.Click
        Close()
    End Sub

#End Region


#Region "Form and criteria set up"
    Private Sub FCPlot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'We have to ensure that what is selected has been selected.
        Dim addofolder As String = ""
        Dim thisprogram As String = ""
        Dim ptaskbar As Boolean = False
        Dim dtStore As New DataTable
        Dim dtStations As New DataTable
        Dim DataJobConsts As New List(Of String)
        Dim stTT As New CfgLists.TT
        Dim strProvider As String


        'Set the back colour of the form. :-)
        Dim temp1 As Color = BackColor
        Dim temp2 As Color = ForeColor
        CreateColourValue(temp1, temp2)
        ForeColor = temp2
        BackColor = temp1

        'Get the diagnostic info
        If Config.GetParameterForID(EnumSets.PValues.diagsPlotInfo) Then m_bOutputDiagnosticMessages = True

        'Load the basic defaults for the.
        DataJobConsts = Config.GetDataJobsList()
        For Each strProvider In DataJobConsts
            tscboDataSource.Items.Add(New CfgLists.TT(Config.ProviderNameFromJobConst(strProvider), strProvider))
        Next

        'Previous method in the Visual Basic code provides historical continuity. :-(
        tscboDataSource.Items.Add(New CfgLists.TT("ANSS data", "ANSS"))
        tscboDataSource.Items.Add(New CfgLists.TT("Centennial", "CENT"))
        tscboDataSource.Items.Add(New CfgLists.TT("Holding Data", "TEMP"))
        pnlProLoc.Visible = True

        ' The data source has no selection yet at this point. LoadLocations therefore selects the
        ' first entry whose code starts with "US", and that change raises
        ' DataSourceSelectionChanged, which calls LoadLocations again.
        LoadLocations()

        LoadShapeNames()

        Application.DoEvents()

        If tscboDataSource.Items.Count > 0 Then
            ' Selecting index 0 raises SelectedIndexChanged and reloads the locations once more.
            tscboDataSource.SelectedIndex = 0
        Else
            tscboDataSource.Enabled = False
        End If

        ' MaxDate keeps both pickers out of the future. The default one-week span gives eight day
        ' slots.
        dtpEndDate.Value = Today()
        dtpEndDate.MaxDate = Today()
        dtpStartDate.Value = Today().AddDays(-7)
        dtpStartDate.MaxDate = Today()


    End Sub

    Private Sub LoadLocations()
        Dim dt As DataTable
        Dim strSQL As String
        Dim comingOK As Boolean
        Dim stJobDetail As CfgLists.TT
        Dim tablename As String = ""
        Dim locationList As List(Of MireZa.TI)
        Dim locDetail As MireZa.TI

        Try
            'Set the locaiton to be filled as p
            If optPlace.Checked = True Then
                dt = New DataTable
                strSQL = ""
                comingOK = False
                stJobDetail = New CfgLists.TT
                tablename = If(tscboDataSource.SelectedIndex < 0, "", CType(tscboDataSource.SelectedItem, CfgLists.TT).SecondEntry)
                'Don't ever allow an index value to be less than 0!

                If Me.tscboDataSource.SelectedIndex < 0 Then
                    'Try to find a value if possible.
                    For I As Integer = 0 To tscboDataSource.Items.Count - 1
                        stJobDetail = CType(tscboDataSource.Items(I), CfgLists.TT)
                        If stJobDetail.SecondEntry.StartsWith("US") Then
                            tscboDataSource.SelectedIndex = I
                            tablename = "USGS"
                            Exit For
                        End If
                    Next
                End If

                'Start the process.
                Me.cboLocation.DataSource = Nothing 'Clear out the data source because we are going to refill from the database.
                strSQL = SQLText(EnumSets.SQLTextID.stLocationsOnlyList, tablename)
                cCommon.SendingRoutine = "Load Locations"
                dt = cCommon.SelectRowsIntoDataTable(strSQL, comingOK)
                'This logic has to be set within the application and must not be set anywhere else as the underlying data
                'has to be sorted into the correct sort order.
                If comingOK = True Then
                    ' DisplayMember and ValueMember are set before DataSource so the binding uses
                    ' the Location column from the start.
                    Me.cboLocation.DisplayMember = "Location"
                    Me.cboLocation.ValueMember = "Location"
                    Me.cboLocation.DataSource = dt
                End If
            Else
                Me.cboLocation.DataSource = Nothing
                locationList = New List(Of MireZa.TI)
                If optFE757.Checked Then
                    locationList = m_classFEGL.GetFE757NamesList
                Else
                    locationList = m_classFEGL.GetGL757NamesList
                End If
                ' Items can only be added while DataSource is Nothing, which is why it is cleared
                ' first.
                For Each locDetail In locationList
                    Me.cboLocation.Items.Add(locDetail.FirstEntry)
                Next
            End If
        Catch ex As Exception
            Me.cboLocation.DataSource = Nothing
        End Try
    End Sub

    Private Sub LoadShapeNames()
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim comingOK As Boolean

        cboStoredShapes.Items.Clear()
        comingOK = False
        dt = Config.GetShapesTable()

        If dt IsNot Nothing Then
            'Try the load in the data - if we get it!
            For Each dr In dt.Rows
                ' The constructor order here fixes what Value1 to Value4 mean in
                ' ReturnCoordinatesCode. The combo is sorted, so list order is by name, not by
                ' table order.
                cboStoredShapes.Items.Add( _
                    New CfgLists.T4N( _
                    CStr(dr("ShapeName")), _
                    CDec(dr("MinLatitude")), _
                    CDec(dr("MaxLatitude")), _
                    CDec(dr("MinLongitude")), _
                    CDec(dr("MaxLongitude"))))
            Next
        End If
    End Sub

    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click
        Try
            LaunchUrlOrDocument("http://help.example/graphs/")
        Catch ex As Exception
            MessageBox.Show("Unabled to display the help at this time: [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A new source means a new location list, so the locations are reloaded.
    ''' </summary>
    Private Sub DataSourceSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboDataSource.SelectedIndexChanged
        'Selection has changed - repopulate the locations.
        chkGlobalPlot.Enabled = True
        LoadLocations()
    End Sub

    ''' <summary>
    ''' When this is checked then the magnitude has to be set to a minimum of 4.5 and lower magnitudes have to 
    ''' be not allowed. Also disable the option for mJ or GJ TNT equivalents.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkGlobalPlot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGlobalPlot.CheckedChanged
        If chkGlobalPlot.Checked Then
            'Check the magnitude min is set and prevent the user from selecting anything less than
            'min.
            If CType(nudMag.Value, Double) < 4.5 Then
                ' The value is raised before the minimum, so the control never holds a value below
                ' its Minimum.
                nudMag.Value = CType(4.5#, Decimal)
            End If
            nudMag.Minimum = CType(4.5#, Decimal)
            ' Giga is disabled for global plots, so a Giga selection moves up to Tera.
            If optGJ.Checked Then optTJ.Checked = True
            optMJ.Enabled = False
            optGJ.Enabled = False
        Else
            nudMag.Minimum = CType(0.0#, Decimal)
            optMJ.Enabled = True
            optGJ.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the captions change. Each button keeps its divisor in GetPlotData, so Mega means kg
    ''' TNT, Giga tonnes, Tera kilotonnes, Peta megatonnes and Exa gigatonnes.
    ''' </summary>
    Private Sub chkTNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTNT.CheckedChanged
        If chkTNT.Checked Then
            Me.lblJoulCap.Text = "Tonnes"
            Me.optMJ.Text = "Kg TNT"
            Me.optGJ.Text = "Tonnes"
            Me.optTJ.Text = "Kilo"
            Me.optPJ.Text = "Mega"
            Me.optEJ.Text = "Giga"
        Else
            Me.lblJoulCap.Text = "Joules"
            Me.optMJ.Text = "Mega"
            Me.optGJ.Text = "Giga"
            Me.optTJ.Text = "Tera"
            Me.optPJ.Text = "Peta"
            Me.optEJ.Text = "Exa"
        End If
    End Sub

    ''' <summary>
    ''' Responds to a clicking of the place help button. It advises that the place details are not yet available.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPlaceHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlaceHelp.Click
        MessageBox.Show("Currently the FE/GL names are unavailable because for them to be used requires reverse coding the area names to latitude bands" & _
                " which is a massive task. Work is progressing in this area and I hope to have this completed by the end of 2013." & vbCrLf & vbCrLf & _
             "If the options are enabled you can select an area but it will not produce a result unless the area has been completed. Please note that only area names are returned, not sub area names.", _
             AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

End Class
