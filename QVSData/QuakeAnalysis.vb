' Sets up and persists the options for a quake analysis: which time periods, which seismic region
' or area lists, the magnitude range, the energy scale, the data tables and the stress loading
' inputs. The constructor builds the stress calculation group in code and loads its values from
' named configuration parameters. The Load handler then fills the period, element and scale lists
' and restores every other saved setting. Choosing a period enables a matching set of date panels.
' Choosing a data table narrows the start or end date picker to the dates found in that table.
' SaveSettings writes all the same parameter names back, so the names used when loading and when
' saving must match.
Imports QVSConfiguration

Partial Public Class QuakeAnalysis
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Private fegl As New MireZa.MireZa

    ''' <summary>
    ''' Mirrors chkGlobal. It is set only in chkGlobal_CheckedChanged, and True means every element
    ''' is ticked and the element list is locked.
    ''' </summary>
    Private m_bGlobal As Boolean = False
    Private m_listRows As New List(Of String())

    Private cAnalyse As New QuakeAnalysisClass

    ''' <summary>
    ''' Read once in Load from genSeismicRegionGL. It picks the GL element list, which has three
    ''' entries, or the FE list, which has two, so a saved element index of 2 is in range only for
    ''' GL.
    ''' </summary>
    Private m_bGLStyleCodes As Boolean = False
#End Region

#Region "Form Management"
    ''' <summary>
    ''' The stress group box and its controls are created after InitializeComponent and added to
    ''' pnlCriteria. Their saved values are applied here, before the Load handler runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        gboxStress = New System.Windows.Forms.GroupBox
        gboxStress.Location = New System.Drawing.Point(450, 4)
        gboxStress.Name = "gboxStress"
        gboxStress.Size = New System.Drawing.Size(400, 107)
        gboxStress.TabIndex = 79
        gboxStress.TabStop = False
        gboxStress.Text = "Stress Calculation"
        pnlCriteria.Controls.Add(gboxStress)

        cmdHelpInfo = New System.Windows.Forms.Button
        cmdHelpInfo.FlatAppearance.BorderSize = 0
        cmdHelpInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        cmdHelpInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        cmdHelpInfo.Image = My.Resources.info_32
        cmdHelpInfo.Location = New System.Drawing.Point(344, 9)
        cmdHelpInfo.Name = "cmdHelpInfo"
        cmdHelpInfo.Size = New System.Drawing.Size(47, 37)
        cmdHelpInfo.TabIndex = 5
        cmdHelpInfo.TabStop = False
        ToolTip1.SetToolTip(cmdHelpInfo, "Information on Stress Calcs and " & vbCrLf & "using the Analysis Tool")
        cmdHelpInfo.UseVisualStyleBackColor = True

        lblStressPeriodCap = New System.Windows.Forms.Label
        lblStressPeriodCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblStressPeriodCap.ForeColor = System.Drawing.Color.Black
        lblStressPeriodCap.Location = New System.Drawing.Point(222, 80)
        lblStressPeriodCap.Name = "lblStressPeriodCap"
        lblStressPeriodCap.Size = New System.Drawing.Size(148, 20)
        lblStressPeriodCap.TabIndex = 4
        lblStressPeriodCap.Text = "Stress period to use"

        cboAverageStressPeriod = New System.Windows.Forms.ComboBox
        cboAverageStressPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboAverageStressPeriod.FormattingEnabled = True
        cboAverageStressPeriod.Items.AddRange(New Object() {"0 - Complete set average", "1 - First selected period average", "2 - Last selected period average"})
        cboAverageStressPeriod.Location = New System.Drawing.Point(6, 75)
        cboAverageStressPeriod.Name = "cboAverageStressPeriod"
        cboAverageStressPeriod.Size = New System.Drawing.Size(195, 26)
        cboAverageStressPeriod.TabIndex = 3
        ' The list has exactly three entries, so a stored value outside 0 to 2 makes the
        ' SelectedIndex setter throw.
        cboAverageStressPeriod.SelectedIndex = MGeneral.Config.GetParameterForName("ffestressperiod", 0)

        chkStressLoading = New System.Windows.Forms.CheckBox
        chkStressLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkStressLoading.ForeColor = System.Drawing.Color.Black
        chkStressLoading.Location = New System.Drawing.Point(9, 18)
        chkStressLoading.Name = "chkStressLoading"
        chkStressLoading.Size = New System.Drawing.Size(289, 20)
        chkStressLoading.TabIndex = 0
        chkStressLoading.Text = "Calculate Approxinate Stress Loading"
        chkStressLoading.UseVisualStyleBackColor = True
        ' Assigning a WithEvents field hooks up its Handles clauses, so setting Checked to True
        ' here already runs chkStressLoading_Click and forces grouped magnitude on.
        chkStressLoading.Checked = MGeneral.Config.GetParameterForName("ffestressload", False)

        lblMultiplierCap = New System.Windows.Forms.Label
        lblMultiplierCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblMultiplierCap.ForeColor = System.Drawing.Color.Black
        lblMultiplierCap.Location = New System.Drawing.Point(57, 47)
        lblMultiplierCap.Name = "lblMultiplierCap"
        lblMultiplierCap.Size = New System.Drawing.Size(207, 23)
        lblMultiplierCap.TabIndex = 2
        lblMultiplierCap.Text = "Stress loading start multiplier"

        nudLoadMultiplier = New System.Windows.Forms.NumericUpDown
        nudLoadMultiplier.DecimalPlaces = 1
        nudLoadMultiplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' The Decimal bit array holds 1 with a scale of 1, which is 0.1. With Minimum 1 and
        ' Maximum 2, the multiplier steps 1.0, 1.1, and so on up to 2.0.
        nudLoadMultiplier.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nudLoadMultiplier.Location = New System.Drawing.Point(9, 47)
        nudLoadMultiplier.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        nudLoadMultiplier.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudLoadMultiplier.Name = "nudLoadMultiplier"
        nudLoadMultiplier.Size = New System.Drawing.Size(42, 22)
        nudLoadMultiplier.TabIndex = 1
        ' This is 13 at scale 1, which is 1.3 and the same as the default on the next line.
        nudLoadMultiplier.Value = New Decimal(New Integer() {13, 0, 0, 65536})
        ' NumericUpDown.Value throws when set outside Minimum to Maximum, so a stored multiplier
        ' must lie between 1 and 2.
        nudLoadMultiplier.Value = MGeneral.Config.GetParameterForName("ffeloadmult", 1.3)

        gboxStress.Controls.Add(cmdHelpInfo)
        gboxStress.Controls.Add(lblStressPeriodCap)
        gboxStress.Controls.Add(cboAverageStressPeriod)
        gboxStress.Controls.Add(chkStressLoading)
        gboxStress.Controls.Add(lblMultiplierCap)
        gboxStress.Controls.Add(nudLoadMultiplier)

        lblEdgeMarker.Location = New System.Drawing.Point(770, 549)
    End Sub

    ''' <summary>
    ''' The lists are filled before any saved index is applied, because a SelectedIndex can only
    ''' point at items that already exist. LoadElements runs after the element index is set, so it
    ''' fills the checklist for the restored choice.
    ''' </summary>
    Private Sub QuakeAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ti As New CfgLists.TI
        Dim nPeriod As Integer
        Dim i As Integer


        nPeriod = 0
        cboPeriod.Items.Add(New CfgLists.TI("List", 0))
        cboPeriod.Items.Add(New CfgLists.TI("Day (Grouped)", 1))
        cboPeriod.Items.Add(New CfgLists.TI("Week (Grouped)", 2))
        cboPeriod.Items.Add(New CfgLists.TI("Month (Grouped)", 3))
        cboPeriod.Items.Add(New CfgLists.TI("Quarter (Grouped)", 4))
        cboPeriod.Items.Add(New CfgLists.TI("Year (Grouped)", 5))

        ' Looked up by parameter ID rather than by name like the other settings. It decides which
        ' element entries are added below.
        m_bGLStyleCodes = MGeneral.Config.GetParameterForID(EnumSets.PValues.genSeismicRegionGL, False)

        If m_bGLStyleCodes = False Then
            cboElement.Items.Add("FE Seismic Regions 50")
            cboElement.Items.Add("FE Geographic Areas 757")
        Else
            cboElement.Items.Add("GL Seismic Regions 50")
            cboElement.Items.Add("GL Geographic Areas 757")
            cboElement.Items.Add("GL Geographic Sub Areas")
        End If

        cboScaleFactor.Items.Add("Kilojoules")
        cboScaleFactor.Items.Add("Megajoules")
        cboScaleFactor.Items.Add("Gigajoules")
        cboScaleFactor.Items.Add("Terajoules")
        cboScaleFactor.Items.Add("Petajoules")
        cboScaleFactor.Items.Add("Exajoules")
        ' Megajoules is selected at first, and the saved scale applied later replaces it.
        cboScaleFactor.SelectedIndex = 1

        ' The period is saved by ItemData, not by list position. The default of 3 selects Month
        ' (Grouped).
        nPeriod = MGeneral.Config.GetParameterForName("ffeperiodselect", 3)
        'Make an initial setting of the period element.

        For i = 0 To cboPeriod.Items.Count - 1
            ' The search looks for the item whose ItemData equals the saved value. If none
            ' matches, no period is selected and the panels keep their designer state. Passing i
            ' to SetPeriodElements works only because items were added with ItemData equal to
            ' their position, 0 to 5.
            ti = CType(cboPeriod.Items(i), CfgLists.TI)
            If ti.ItemData = nPeriod Then
                cboPeriod.SelectedIndex = i
                SetPeriodElements(i)
                Exit For
            End If
        Next i

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so LoadElements
        ' is called directly on the next line.
        cboElement.SelectedIndex = MGeneral.Config.GetParameterForName("ffeelementselect", 0)
        LoadElements()
        cboScaleFactor.SelectedIndex = MGeneral.Config.GetParameterForName("ffescaleselect", 1)
        chkCalcEnergy.Checked = MGeneral.Config.GetParameterForName("ffecalcenergy", True)
        nudMinMag.Value = MGeneral.Config.GetParameterForName("ffeminmag", 5)
        nudMaxMag.Value = MGeneral.Config.GetParameterForName("ffemaxmag", 10)
        chkMagEquiv.Checked = MGeneral.Config.GetParameterForName("ffemagequivselect", True)

        ' The defaults run from ten years before the current year up to the current year.
        nudStartYear.Value = MGeneral.Config.GetParameterForName("ffestartyear", DateAndTime.Year(DateAndTime.Today.AddYears(-10)))
        nudEndYear.Value = MGeneral.Config.GetParameterForName("ffeendyear", DateAndTime.Year(DateAndTime.Today))

        ' With no saved values, the start date is 365 days ago, and the split and end dates are
        ' both 30 days ago.
        dtpStartDate.Value = MGeneral.Config.GetParameterForName("ffelststartdate", DateAndTime.Today.AddDays(-365))
        dtpSplitDate.Value = MGeneral.Config.GetParameterForName("ffelstsplitdate", DateAndTime.Today.AddDays(-30))
        dtpEndDate.Value = MGeneral.Config.GetParameterForName("ffelstenddate", DateAndTime.Today.AddDays(-30))

        ' Setting these indexes in code does not raise SelectionChangeCommitted, so the MinDate
        ' and MaxDate limits from DataSourcesChangeCommitted are not applied at load time.
        cboDataSource.DataSource = MGeneral.Config.DataTableList(True)
        cboDataSource.SelectedIndex = MGeneral.Config.GetParameterForName("ffedatatable1", 0)
        cboDataSource2.DataSource = MGeneral.Config.DataTableList(True)
        cboDataSource2.SelectedIndex = MGeneral.Config.GetParameterForName("ffedatatable2", 0)

        chkGrpSelOnly.Checked = MGeneral.Config.GetParameterForName("ffegroupselected", False)
    End Sub

    ''' <summary>
    ''' Runs only when the user changes the selection; the Load handler calls LoadElements itself.
    ''' </summary>
    Private Sub cboElement_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboElement.SelectionChangeCommitted
        LoadElements()
    End Sub
    Private Sub cmdTickAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTickAll.Click
        Dim i As Integer

        For i = 0 To lstChkElements.Items.Count - 1
            lstChkElements.SetItemChecked(i, True)
        Next i
    End Sub
    Private Sub cmdTickNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTickNone.Click
        Dim i As Integer

        For i = 0 To lstChkElements.Items.Count - 1
            lstChkElements.SetItemChecked(i, False)
        Next i
    End Sub
    ''' <summary>
    ''' Matching ignores case and looks anywhere in each item's text. Each match moves the
    ''' selection, so the last matching item in the list stays selected. Cancelling or entering
    ''' nothing returns an empty string and skips the search.
    ''' </summary>
    Private Sub cmdFindInList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFindInList.Click
        Dim sFind As String = InputBox("Enter the text of part text of the name in the list to find.", "Find a name/text", "")
        Dim i As Integer = 0
        Dim sTestList As String = ""

        If sFind > "" Then

            For i = 0 To lstChkElements.Items.Count - 1
                sTestList = lstChkElements.Items(i).ToString.ToLower
                If sTestList.Contains(sFind.ToLower) Then
                    lstChkElements.SelectedIndex = i
                End If
            Next

        End If
    End Sub
#End Region

#Region "Check Box and Combobox dependencies"
    ''' <summary>
    ''' Checking ticks every element and locks the list and the element type. Unchecking unlocks
    ''' them and clears m_bGlobal.
    ''' </summary>
    Private Sub chkGlobal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkGlobal.CheckedChanged
        If chkGlobal.Checked = True Then
            lstChkElements.Enabled = False
            cboElement.Enabled = False
            ' PerformClick raises Click only while the button can be selected, so it runs before
            ' cmdTickAll is disabled on the next line.
            cmdTickAll.PerformClick()
            cmdTickAll.Enabled = False
            cmdTickNone.Enabled = False
            m_bGlobal = True
        Else
            cmdTickNone.PerformClick()
            cmdTickNone.Enabled = True
            cmdTickAll.Enabled = True
            cboElement.Enabled = True
            lstChkElements.Enabled = True
            m_bGlobal = False
        End If
    End Sub

    ''' <summary>
    ''' The selected item's ItemData, not its list position, chooses the panel layout.
    ''' </summary>
    Private Sub cboPeriod_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectionChangeCommitted

        Dim ti As New CfgLists.TI

        ti = CType(cboPeriod.SelectedItem, CfgLists.TI)
        SetPeriodElements(ti.ItemData)


    End Sub
    ''' <summary>
    ''' Turns a period code into six on/off flags for the panels. List (0) enables only the date
    ''' panel. Each grouped period enables its own panel plus the year panel, and Year (5) enables
    ''' only the year panel. Any other code leaves the panels as they are.
    ''' </summary>
    Private Sub SetPeriodElements(ByVal PeriodIndex As Integer)
        Select Case PeriodIndex
            Case 0
                SwitchPanels("1,0,0,0,0,0")
            Case 1
                SwitchPanels("0,1,0,0,0,1")
            Case 2
                SwitchPanels("0,0,1,0,0,1")
            Case 3
                SwitchPanels("0,0,0,1,0,1")
            Case 4
                SwitchPanels("0,0,0,0,1,1")
            Case 5
                SwitchPanels("0,0,0,0,0,1")
        End Select
    End Sub

    ''' <summary>
    ''' Although named Click, this handles CheckedChanged, so it also runs when Checked is set in
    ''' code. Unchecking leaves grouped magnitude as it is.
    ''' </summary>
    Private Sub chkStressLoading_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkStressLoading.CheckedChanged
        'If we are using the stress loading routine then we only calculate for all magnitudes.
        If chkStressLoading.Checked = True Then chkGroupedMagnitude.Checked = True
    End Sub

    ''' <summary>
    ''' The flags follow the order dates, days, weeks, months, quarters, year. Val turns each token
    ''' into a number, and CBool makes any non-zero value True. For example, "0,0,1,0,0,1" enables
    ''' only weeks and year. A string with fewer than six tokens throws an index error.
    ''' </summary>
    Private Sub SwitchPanels(ByVal Flags As String)
        Dim sFlags() As String


        sFlags = Flags.Split(CChar(","))

        pnlDates.Enabled = CBool(Val(sFlags(0)))
        pnlDays.Enabled = CBool(Val(sFlags(1)))
        pnlWeeks.Enabled = CBool(Val(sFlags(2)))
        pnlMonths.Enabled = CBool((Val(sFlags(3))))
        pnlQtrs.Enabled = CBool(Val(sFlags(4)))
        pnlYear.Enabled = CBool(Val(sFlags(5)))

    End Sub
#End Region

#Region "Help"
    Private Sub cmdHelpInfo_Click(sender As Object, e As EventArgs)
        If LocalHelpON = True Then Exit Sub

    End Sub
#End Region

#Region "User Settings Handlers."
    ''' <summary>
    ''' Each failure adds a line to sMsg, shown once all have been tried; a failed setting does
    ''' not stop the ones after it.
    ''' Booleans are stored as "1" or "0". Period is stored by ItemData, while element, scale and
    ''' both data sources are stored by list index, so reordering those lists changes what saved
    ''' values mean.
    ''' </summary>
    Private Sub SaveSettings(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnSaveSettings.Click
        Dim bOK As Boolean
        Dim sMsg As String = ""
        Dim TI As New CfgLists.TI

        TI = CType(cboPeriod.SelectedItem, CfgLists.TI)
        bOK = MGeneral.Config.SetParameterByName("ffeperiodselect", TI.ItemData.ToString, EnumSets.ParamDataTypes.usrInteger)
        If bOK = False Then sMsg += "The period selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffeelementselect", cboElement.SelectedIndex.ToString, EnumSets.ParamDataTypes.usrInteger)
        If bOK = False Then sMsg += "The element selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffegrpdmag", IIf(chkGroupedMagnitude.Checked = True, "1", "0"), EnumSets.ParamDataTypes.usrBoolean)
        If bOK = False Then sMsg += "The grouped magnitude selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffescaleselect", cboScaleFactor.SelectedIndex.ToString, EnumSets.ParamDataTypes.usrInteger)
        If bOK = False Then sMsg += "The scale factor selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffecalcenergy", IIf(chkCalcEnergy.Checked = True, "1", "0"), EnumSets.ParamDataTypes.usrBoolean)
        If bOK = False Then sMsg += "The energy calc selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffestressload", IIf(chkStressLoading.Checked = True, "1", "0"), EnumSets.ParamDataTypes.usrBoolean)
        If bOK = False Then sMsg += "The stress loading selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffeloadmult", nudLoadMultiplier.Value.ToString, EnumSets.ParamDataTypes.usrDecimal)
        If bOK = False Then sMsg += "The stress loading multiplier failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffestressperiod", cboAverageStressPeriod.SelectedIndex.ToString, EnumSets.ParamDataTypes.usrDecimal)
        If bOK = False Then sMsg += "The stress period selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffeminmag", nudMinMag.Value.ToString, EnumSets.ParamDataTypes.usrDecimal)
        If bOK = False Then sMsg += "The min magnitude value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffemaxmag", nudMaxMag.Value.ToString, EnumSets.ParamDataTypes.usrDecimal)
        If bOK = False Then sMsg += "The max magnitude value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffemagequivselect", IIf(chkMagEquiv.Checked = True, "1", "0"), EnumSets.ParamDataTypes.usrBoolean)
        If bOK = False Then sMsg += "The magnigude equivalent selection failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffestartyear", nudStartYear.Value.ToString, EnumSets.ParamDataTypes.usrDecimal)
        If bOK = False Then sMsg += "The start year value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffeendyear", nudEndYear.Value.ToString, EnumSets.ParamDataTypes.usrDecimal)
        If bOK = False Then sMsg += "The end year value failed to store." & vbCrLf

        ' Date.ToString uses the current culture's format, so reading the saved dates back depends
        ' on that format parsing the same way.
        bOK = MGeneral.Config.SetParameterByName("ffelststartdate", dtpStartDate.Value.ToString, EnumSets.ParamDataTypes.usrDateTime)
        If bOK = False Then sMsg += "The lists start date value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffelstsplitdate", dtpSplitDate.Value.ToString, EnumSets.ParamDataTypes.usrDateTime)
        If bOK = False Then sMsg += "The lists split date value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffelstenddate", dtpEndDate.Value.ToString, EnumSets.ParamDataTypes.usrDateTime)
        If bOK = False Then sMsg += "The lists end date value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffedatatable1", cboDataSource.SelectedIndex.ToString, EnumSets.ParamDataTypes.usrInteger)
        If bOK = False Then sMsg += "The first data table index value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffedatatable2", cboDataSource2.SelectedIndex.ToString, EnumSets.ParamDataTypes.usrInteger)
        If bOK = False Then sMsg += "The second data table index value failed to store." & vbCrLf

        bOK = MGeneral.Config.SetParameterByName("ffegroupselected", IIf(chkGrpSelOnly.Checked = True, "1", "0"))
        If bOK = False Then sMsg += "The group by selection flag failed to store." & vbCrLf

        ' The collected failures are shown together in one error box, and only if at least one
        ' setting failed to store.
        If sMsg <> "" Then MessageBox.Show(sMsg, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub
    ''' <summary>
    ''' Closes without saving; settings are stored only through SaveSettings.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both data source combos share this handler. The first one sets the earliest date allowed in
    ''' the start picker, and the second sets the latest date allowed in the end picker, each taken
    ''' from the chosen table.
    ''' </summary>
    Private Sub DataSourcesChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboDataSource.SelectionChangeCommitted, cboDataSource2.SelectionChangeCommitted
        Dim c As ComboBox = CType(sender, ComboBox)
        Dim dt As DataTable
        ' SecondEntry of the selected item is put straight into the query as the table name.
        Dim tt As CfgLists.TT = CType(c.SelectedItem, CfgLists.TT)
        Dim bOK As Boolean

        dt = New DataTable
        bOK = False

        ' The sender is told apart by its control name.
        If c.Name = cboDataSource.Name Then
            dt = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT MIN(DateTimeAsString) AS [EarliestDate] FROM " & tt.SecondEntry, bOK)
            ' An empty table gives no date and leaves the limit alone. Raising MinDate above the
            ' current Value moves Value up to it, and MinDate above MaxDate throws.
            If bOK = True AndAlso IsDate(dt.Rows(0).Item(0).ToString) Then dtpStartDate.MinDate = CType(dt.Rows(0).Item(0).ToString, Date)
        Else
            ' Lowering MaxDate below the current Value moves Value down to it, and setting MaxDate
            ' below MinDate throws.
            dt = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT MAX(DateTimeAsString) AS [LatestDate] FROM " & tt.SecondEntry, bOK)
            If bOK = True AndAlso IsDate(dt.Rows(0).Item(0).ToString) Then dtpEndDate.MaxDate = CType(dt.Rows(0).Item(0).ToString, Date)
        End If

    End Sub

#End Region


End Class
