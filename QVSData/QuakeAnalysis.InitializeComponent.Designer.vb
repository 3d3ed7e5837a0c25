Partial Public Class QuakeAnalysis
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuakeAnalysis))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tctrlMain = New System.Windows.Forms.TabControl()
        Me.tabMainSetup = New System.Windows.Forms.TabPage()
        Me.pnlChartControls = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkYGrid = New System.Windows.Forms.CheckBox()
        Me.chKXGrid = New System.Windows.Forms.CheckBox()
        Me.txtMainTitle = New System.Windows.Forms.TextBox()
        Me.txtXAxisTitle = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.gboxCriteria = New System.Windows.Forms.GroupBox()
        Me.cmdFindInList = New System.Windows.Forms.Button()
        Me.cmdTickNone = New System.Windows.Forms.Button()
        Me.cmdTickAll = New System.Windows.Forms.Button()
        Me.pnlCriteria = New System.Windows.Forms.Panel()
        Me.lblEdgeMarker = New System.Windows.Forms.Label()
        Me.lblBottomMarker = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tabLists = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlDates = New System.Windows.Forms.Panel()
        Me.dtpSplitDate = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tabPeriodic = New System.Windows.Forms.TabPage()
        Me.pnlQtrs = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudSplitQtr = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nudEndQtr = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nudStartQtr = New System.Windows.Forms.NumericUpDown()
        Me.pnlDays = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudSplitDay = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudEndDay = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudStartDay = New System.Windows.Forms.NumericUpDown()
        Me.pnlYear = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nudSplitYear = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudEndYear = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudStartYear = New System.Windows.Forms.NumericUpDown()
        Me.pnlMonths = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudSplitMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudEndMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudStartMonth = New System.Windows.Forms.NumericUpDown()
        Me.pnlWeeks = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.nudSplitWeek = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudEndWeek = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudStartWeek = New System.Windows.Forms.NumericUpDown()
        Me.cboDataSource2 = New System.Windows.Forms.ComboBox()
        Me.cboDataSource = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkConvertEnergy = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkGlobal = New System.Windows.Forms.CheckBox()
        Me.chkGroupedMagnitude = New System.Windows.Forms.CheckBox()
        Me.chkMagEquiv = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.chkCalcEnergy = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboScaleFactor = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudMaxMag = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudMinMag = New System.Windows.Forms.NumericUpDown()
        Me.cboElement = New System.Windows.Forms.ComboBox()
        Me.lstChkElements = New System.Windows.Forms.CheckedListBox()
        Me.tabMainCharts = New System.Windows.Forms.TabPage()
        Me.tabCharts = New System.Windows.Forms.TabControl()
        Me.tabChart1 = New System.Windows.Forms.TabPage()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chart01Strip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtn01JPG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn01PNG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn01GIF = New System.Windows.Forms.ToolStripButton()
        Me.tabChart2 = New System.Windows.Forms.TabPage()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chart02Strip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtn02JPG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn02PNG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn02GIF = New System.Windows.Forms.ToolStripButton()
        Me.tabMainData = New System.Windows.Forms.TabPage()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.tstripMain = New System.Windows.Forms.ToolStrip()
        Me.tsbtnPerformAnalysis = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkGrpSelOnly = New System.Windows.Forms.CheckBox()
        Me.tctrlMain.SuspendLayout()
        Me.tabMainSetup.SuspendLayout()
        Me.pnlChartControls.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gboxCriteria.SuspendLayout()
        Me.pnlCriteria.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tabLists.SuspendLayout()
        Me.pnlDates.SuspendLayout()
        Me.tabPeriodic.SuspendLayout()
        Me.pnlQtrs.SuspendLayout()
        CType(Me.nudSplitQtr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndQtr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartQtr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDays.SuspendLayout()
        CType(Me.nudSplitDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlYear.SuspendLayout()
        CType(Me.nudSplitYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMonths.SuspendLayout()
        CType(Me.nudSplitMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWeeks.SuspendLayout()
        CType(Me.nudSplitWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxMag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinMag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMainCharts.SuspendLayout()
        Me.tabCharts.SuspendLayout()
        Me.tabChart1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.chart01Strip.SuspendLayout()
        Me.tabChart2.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.chart02Strip.SuspendLayout()
        Me.tabMainData.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tstripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tctrlMain
        '
        Me.tctrlMain.Controls.Add(Me.tabMainSetup)
        Me.tctrlMain.Controls.Add(Me.tabMainCharts)
        Me.tctrlMain.Controls.Add(Me.tabMainData)
        Me.tctrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tctrlMain.Location = New System.Drawing.Point(0, 25)
        Me.tctrlMain.Name = "tctrlMain"
        Me.tctrlMain.SelectedIndex = 0
        Me.tctrlMain.Size = New System.Drawing.Size(792, 637)
        Me.tctrlMain.TabIndex = 0
        '
        'tabMainSetup
        '
        Me.tabMainSetup.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tabMainSetup.Controls.Add(Me.pnlChartControls)
        Me.tabMainSetup.Controls.Add(Me.gboxCriteria)
        Me.tabMainSetup.Location = New System.Drawing.Point(4, 27)
        Me.tabMainSetup.Name = "tabMainSetup"
        Me.tabMainSetup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMainSetup.Size = New System.Drawing.Size(784, 606)
        Me.tabMainSetup.TabIndex = 0
        Me.tabMainSetup.Text = "Set-up"
        '
        'pnlChartControls
        '
        Me.pnlChartControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChartControls.Controls.Add(Me.Panel1)
        Me.pnlChartControls.Controls.Add(Me.txtMainTitle)
        Me.pnlChartControls.Controls.Add(Me.txtXAxisTitle)
        Me.pnlChartControls.Controls.Add(Me.TextBox1)
        Me.pnlChartControls.Controls.Add(Me.Label3)
        Me.pnlChartControls.Controls.Add(Me.Label2)
        Me.pnlChartControls.Controls.Add(Me.Label1)
        Me.pnlChartControls.Controls.Add(Me.Label34)
        Me.pnlChartControls.Location = New System.Drawing.Point(8, 410)
        Me.pnlChartControls.Name = "pnlChartControls"
        Me.pnlChartControls.Size = New System.Drawing.Size(770, 189)
        Me.pnlChartControls.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.chkYGrid)
        Me.Panel1.Controls.Add(Me.chKXGrid)
        Me.Panel1.Location = New System.Drawing.Point(378, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(374, 146)
        Me.Panel1.TabIndex = 13
        '
        'chkYGrid
        '
        Me.chkYGrid.AutoSize = True
        Me.chkYGrid.Location = New System.Drawing.Point(14, 47)
        Me.chkYGrid.Name = "chkYGrid"
        Me.chkYGrid.Size = New System.Drawing.Size(157, 22)
        Me.chkYGrid.TabIndex = 13
        Me.chkYGrid.Text = "Horizontal grid lines"
        Me.chkYGrid.UseVisualStyleBackColor = True
        '
        'chKXGrid
        '
        Me.chKXGrid.AutoSize = True
        Me.chKXGrid.Location = New System.Drawing.Point(14, 18)
        Me.chKXGrid.Name = "chKXGrid"
        Me.chKXGrid.Size = New System.Drawing.Size(137, 22)
        Me.chKXGrid.TabIndex = 12
        Me.chKXGrid.Text = "Vertical grid lines"
        Me.chKXGrid.UseVisualStyleBackColor = True
        '
        'txtMainTitle
        '
        Me.txtMainTitle.Location = New System.Drawing.Point(6, 30)
        Me.txtMainTitle.Name = "txtMainTitle"
        Me.txtMainTitle.Size = New System.Drawing.Size(354, 24)
        Me.txtMainTitle.TabIndex = 11
        '
        'txtXAxisTitle
        '
        Me.txtXAxisTitle.Location = New System.Drawing.Point(6, 80)
        Me.txtXAxisTitle.Name = "txtXAxisTitle"
        Me.txtXAxisTitle.Size = New System.Drawing.Size(354, 24)
        Me.txtXAxisTitle.TabIndex = 10
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 132)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(354, 24)
        Me.TextBox1.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Vertical Axis Title"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Horizontal Axis Title"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Main Title"
        '
        'Label34
        '
        Me.Label34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.ForeColor = System.Drawing.Color.Firebrick
        Me.Label34.Location = New System.Drawing.Point(6, 164)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(761, 18)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "* This form is better viewed full screen *"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gboxCriteria
        '
        Me.gboxCriteria.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxCriteria.Controls.Add(Me.cmdFindInList)
        Me.gboxCriteria.Controls.Add(Me.cmdTickNone)
        Me.gboxCriteria.Controls.Add(Me.cmdTickAll)
        Me.gboxCriteria.Controls.Add(Me.pnlCriteria)
        Me.gboxCriteria.Controls.Add(Me.lstChkElements)
        Me.gboxCriteria.ForeColor = System.Drawing.Color.Black
        Me.gboxCriteria.Location = New System.Drawing.Point(8, 6)
        Me.gboxCriteria.Name = "gboxCriteria"
        Me.gboxCriteria.Size = New System.Drawing.Size(768, 398)
        Me.gboxCriteria.TabIndex = 2
        Me.gboxCriteria.TabStop = False
        Me.gboxCriteria.Text = "Analysis Criteria"
        '
        'cmdFindInList
        '
        Me.cmdFindInList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFindInList.Image = My.Resources.Resources.FindHS
        Me.cmdFindInList.Location = New System.Drawing.Point(257, 361)
        Me.cmdFindInList.Name = "cmdFindInList"
        Me.cmdFindInList.Size = New System.Drawing.Size(28, 28)
        Me.cmdFindInList.TabIndex = 30
        Me.cmdFindInList.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdFindInList, "Find a name in this list.")
        Me.cmdFindInList.UseVisualStyleBackColor = True
        '
        'cmdTickNone
        '
        Me.cmdTickNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTickNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTickNone.Location = New System.Drawing.Point(75, 364)
        Me.cmdTickNone.Name = "cmdTickNone"
        Me.cmdTickNone.Size = New System.Drawing.Size(69, 22)
        Me.cmdTickNone.TabIndex = 28
        Me.cmdTickNone.TabStop = False
        Me.cmdTickNone.Text = "Tick &None"
        Me.cmdTickNone.UseVisualStyleBackColor = True
        '
        'cmdTickAll
        '
        Me.cmdTickAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTickAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTickAll.Location = New System.Drawing.Point(11, 364)
        Me.cmdTickAll.Name = "cmdTickAll"
        Me.cmdTickAll.Size = New System.Drawing.Size(62, 22)
        Me.cmdTickAll.TabIndex = 27
        Me.cmdTickAll.TabStop = False
        Me.cmdTickAll.Text = "Tick &All"
        Me.cmdTickAll.UseVisualStyleBackColor = True
        '
        'pnlCriteria
        '
        Me.pnlCriteria.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCriteria.AutoScroll = True
        Me.pnlCriteria.Controls.Add(Me.lblEdgeMarker)
        Me.pnlCriteria.Controls.Add(Me.lblBottomMarker)
        Me.pnlCriteria.Controls.Add(Me.TabControl2)
        Me.pnlCriteria.Controls.Add(Me.cboDataSource2)
        Me.pnlCriteria.Controls.Add(Me.cboDataSource)
        Me.pnlCriteria.Controls.Add(Me.Label21)
        Me.pnlCriteria.Controls.Add(Me.Label20)
        Me.pnlCriteria.Controls.Add(Me.Label19)
        Me.pnlCriteria.Controls.Add(Me.chkConvertEnergy)
        Me.pnlCriteria.Controls.Add(Me.Label15)
        Me.pnlCriteria.Controls.Add(Me.chkGlobal)
        Me.pnlCriteria.Controls.Add(Me.chkGroupedMagnitude)
        Me.pnlCriteria.Controls.Add(Me.chkMagEquiv)
        Me.pnlCriteria.Controls.Add(Me.Label9)
        Me.pnlCriteria.Controls.Add(Me.cboPeriod)
        Me.pnlCriteria.Controls.Add(Me.chkCalcEnergy)
        Me.pnlCriteria.Controls.Add(Me.Label4)
        Me.pnlCriteria.Controls.Add(Me.cboScaleFactor)
        Me.pnlCriteria.Controls.Add(Me.Label5)
        Me.pnlCriteria.Controls.Add(Me.Label6)
        Me.pnlCriteria.Controls.Add(Me.nudMaxMag)
        Me.pnlCriteria.Controls.Add(Me.Label7)
        Me.pnlCriteria.Controls.Add(Me.nudMinMag)
        Me.pnlCriteria.Controls.Add(Me.cboElement)
        Me.pnlCriteria.Location = New System.Drawing.Point(297, 20)
        Me.pnlCriteria.Name = "pnlCriteria"
        Me.pnlCriteria.Size = New System.Drawing.Size(455, 372)
        Me.pnlCriteria.TabIndex = 2
        '
        'lblEdgeMarker
        '
        Me.lblEdgeMarker.AutoSize = True
        Me.lblEdgeMarker.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblEdgeMarker.Location = New System.Drawing.Point(360, 560)
        Me.lblEdgeMarker.Name = "lblEdgeMarker"
        Me.lblEdgeMarker.Size = New System.Drawing.Size(91, 18)
        Me.lblEdgeMarker.TabIndex = 83
        Me.lblEdgeMarker.Text = "edge marker"
        '
        'lblBottomMarker
        '
        Me.lblBottomMarker.AutoSize = True
        Me.lblBottomMarker.ForeColor = System.Drawing.Color.LightGray
        Me.lblBottomMarker.Location = New System.Drawing.Point(9, 560)
        Me.lblBottomMarker.Name = "lblBottomMarker"
        Me.lblBottomMarker.Size = New System.Drawing.Size(75, 18)
        Me.lblBottomMarker.TabIndex = 81
        Me.lblBottomMarker.Text = "Panel End"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tabLists)
        Me.TabControl2.Controls.Add(Me.tabPeriodic)
        Me.TabControl2.Location = New System.Drawing.Point(16, 341)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(426, 225)
        Me.TabControl2.TabIndex = 78
        '
        'tabLists
        '
        Me.tabLists.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tabLists.Controls.Add(Me.Label18)
        Me.tabLists.Controls.Add(Me.pnlDates)
        Me.tabLists.Location = New System.Drawing.Point(4, 27)
        Me.tabLists.Name = "tabLists"
        Me.tabLists.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLists.Size = New System.Drawing.Size(418, 194)
        Me.tabLists.TabIndex = 1
        Me.tabLists.Text = "For Lists"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Firebrick
        Me.Label18.Location = New System.Drawing.Point(185, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(227, 158)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = resources.GetString("Label18.Text")
        '
        'pnlDates
        '
        Me.pnlDates.Controls.Add(Me.dtpSplitDate)
        Me.pnlDates.Controls.Add(Me.Label22)
        Me.pnlDates.Controls.Add(Me.dtpEndDate)
        Me.pnlDates.Controls.Add(Me.dtpStartDate)
        Me.pnlDates.Controls.Add(Me.Label17)
        Me.pnlDates.Controls.Add(Me.Label16)
        Me.pnlDates.ForeColor = System.Drawing.Color.Black
        Me.pnlDates.Location = New System.Drawing.Point(6, 7)
        Me.pnlDates.Name = "pnlDates"
        Me.pnlDates.Size = New System.Drawing.Size(173, 159)
        Me.pnlDates.TabIndex = 4
        '
        'dtpSplitDate
        '
        Me.dtpSplitDate.Location = New System.Drawing.Point(5, 70)
        Me.dtpSplitDate.Name = "dtpSplitDate"
        Me.dtpSplitDate.Size = New System.Drawing.Size(159, 24)
        Me.dtpSplitDate.TabIndex = 41
        Me.dtpSplitDate.Tag = "31/12/2001"
        Me.dtpSplitDate.Value = New Date(2001, 12, 31, 0, 0, 0, 0)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(3, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 15)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Split Date"
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Location = New System.Drawing.Point(4, 123)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(160, 24)
        Me.dtpEndDate.TabIndex = 3
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Location = New System.Drawing.Point(6, 19)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(158, 24)
        Me.dtpStartDate.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(2, 105)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 15)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "End Date"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 15)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Start Date"
        '
        'tabPeriodic
        '
        Me.tabPeriodic.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tabPeriodic.Controls.Add(Me.chkGrpSelOnly)
        Me.tabPeriodic.Controls.Add(Me.pnlQtrs)
        Me.tabPeriodic.Controls.Add(Me.pnlDays)
        Me.tabPeriodic.Controls.Add(Me.pnlYear)
        Me.tabPeriodic.Controls.Add(Me.pnlMonths)
        Me.tabPeriodic.Controls.Add(Me.pnlWeeks)
        Me.tabPeriodic.Location = New System.Drawing.Point(4, 27)
        Me.tabPeriodic.Name = "tabPeriodic"
        Me.tabPeriodic.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPeriodic.Size = New System.Drawing.Size(418, 194)
        Me.tabPeriodic.TabIndex = 0
        Me.tabPeriodic.Text = "For Periodic Calculations"
        '
        'pnlQtrs
        '
        Me.pnlQtrs.Controls.Add(Me.Label29)
        Me.pnlQtrs.Controls.Add(Me.nudSplitQtr)
        Me.pnlQtrs.Controls.Add(Me.Label30)
        Me.pnlQtrs.Controls.Add(Me.nudEndQtr)
        Me.pnlQtrs.Controls.Add(Me.Label31)
        Me.pnlQtrs.Controls.Add(Me.nudStartQtr)
        Me.pnlQtrs.Enabled = False
        Me.pnlQtrs.ForeColor = System.Drawing.Color.Black
        Me.pnlQtrs.Location = New System.Drawing.Point(81, 7)
        Me.pnlQtrs.Name = "pnlQtrs"
        Me.pnlQtrs.Size = New System.Drawing.Size(77, 159)
        Me.pnlQtrs.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(5, 53)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 15)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Split Qtr"
        '
        'nudSplitQtr
        '
        Me.nudSplitQtr.Location = New System.Drawing.Point(8, 72)
        Me.nudSplitQtr.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSplitQtr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSplitQtr.Name = "nudSplitQtr"
        Me.nudSplitQtr.Size = New System.Drawing.Size(58, 24)
        Me.nudSplitQtr.TabIndex = 4
        Me.nudSplitQtr.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 106)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 15)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "End Qtr"
        '
        'nudEndQtr
        '
        Me.nudEndQtr.Location = New System.Drawing.Point(7, 125)
        Me.nudEndQtr.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudEndQtr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndQtr.Name = "nudEndQtr"
        Me.nudEndQtr.Size = New System.Drawing.Size(58, 24)
        Me.nudEndQtr.TabIndex = 0
        Me.nudEndQtr.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(4, 1)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 15)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Start Qtr"
        '
        'nudStartQtr
        '
        Me.nudStartQtr.Location = New System.Drawing.Point(7, 19)
        Me.nudStartQtr.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudStartQtr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartQtr.Name = "nudStartQtr"
        Me.nudStartQtr.Size = New System.Drawing.Size(58, 24)
        Me.nudStartQtr.TabIndex = 2
        Me.nudStartQtr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlDays
        '
        Me.pnlDays.Controls.Add(Me.Label23)
        Me.pnlDays.Controls.Add(Me.nudSplitDay)
        Me.pnlDays.Controls.Add(Me.Label27)
        Me.pnlDays.Controls.Add(Me.nudEndDay)
        Me.pnlDays.Controls.Add(Me.Label28)
        Me.pnlDays.Controls.Add(Me.nudStartDay)
        Me.pnlDays.Enabled = False
        Me.pnlDays.ForeColor = System.Drawing.Color.Black
        Me.pnlDays.Location = New System.Drawing.Point(316, 8)
        Me.pnlDays.Name = "pnlDays"
        Me.pnlDays.Size = New System.Drawing.Size(78, 159)
        Me.pnlDays.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 15)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Split Day"
        '
        'nudSplitDay
        '
        Me.nudSplitDay.Location = New System.Drawing.Point(6, 72)
        Me.nudSplitDay.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudSplitDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSplitDay.Name = "nudSplitDay"
        Me.nudSplitDay.Size = New System.Drawing.Size(58, 24)
        Me.nudSplitDay.TabIndex = 4
        Me.nudSplitDay.Value = New Decimal(New Integer() {365, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 106)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 15)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "End Day"
        '
        'nudEndDay
        '
        Me.nudEndDay.Location = New System.Drawing.Point(6, 125)
        Me.nudEndDay.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudEndDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndDay.Name = "nudEndDay"
        Me.nudEndDay.Size = New System.Drawing.Size(58, 24)
        Me.nudEndDay.TabIndex = 3
        Me.nudEndDay.Value = New Decimal(New Integer() {365, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(3, 1)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 15)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Start Day"
        '
        'nudStartDay
        '
        Me.nudStartDay.Location = New System.Drawing.Point(6, 20)
        Me.nudStartDay.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudStartDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartDay.Name = "nudStartDay"
        Me.nudStartDay.Size = New System.Drawing.Size(58, 24)
        Me.nudStartDay.TabIndex = 1
        Me.nudStartDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlYear
        '
        Me.pnlYear.Controls.Add(Me.Label24)
        Me.pnlYear.Controls.Add(Me.nudSplitYear)
        Me.pnlYear.Controls.Add(Me.Label8)
        Me.pnlYear.Controls.Add(Me.nudEndYear)
        Me.pnlYear.Controls.Add(Me.Label10)
        Me.pnlYear.Controls.Add(Me.nudStartYear)
        Me.pnlYear.ForeColor = System.Drawing.Color.Black
        Me.pnlYear.Location = New System.Drawing.Point(2, 6)
        Me.pnlYear.Name = "pnlYear"
        Me.pnlYear.Size = New System.Drawing.Size(78, 159)
        Me.pnlYear.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(4, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 15)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Split year"
        '
        'nudSplitYear
        '
        Me.nudSplitYear.Location = New System.Drawing.Point(7, 73)
        Me.nudSplitYear.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudSplitYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudSplitYear.Name = "nudSplitYear"
        Me.nudSplitYear.Size = New System.Drawing.Size(58, 24)
        Me.nudSplitYear.TabIndex = 5
        Me.nudSplitYear.Value = New Decimal(New Integer() {2013, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 15)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "End year"
        '
        'nudEndYear
        '
        Me.nudEndYear.Location = New System.Drawing.Point(7, 126)
        Me.nudEndYear.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudEndYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudEndYear.Name = "nudEndYear"
        Me.nudEndYear.Size = New System.Drawing.Size(58, 24)
        Me.nudEndYear.TabIndex = 3
        Me.nudEndYear.Value = New Decimal(New Integer() {2013, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Start year"
        '
        'nudStartYear
        '
        Me.nudStartYear.Location = New System.Drawing.Point(6, 20)
        Me.nudStartYear.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudStartYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudStartYear.Name = "nudStartYear"
        Me.nudStartYear.Size = New System.Drawing.Size(58, 24)
        Me.nudStartYear.TabIndex = 1
        Me.nudStartYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'pnlMonths
        '
        Me.pnlMonths.Controls.Add(Me.Label25)
        Me.pnlMonths.Controls.Add(Me.nudSplitMonth)
        Me.pnlMonths.Controls.Add(Me.Label11)
        Me.pnlMonths.Controls.Add(Me.nudEndMonth)
        Me.pnlMonths.Controls.Add(Me.Label12)
        Me.pnlMonths.Controls.Add(Me.nudStartMonth)
        Me.pnlMonths.Enabled = False
        Me.pnlMonths.ForeColor = System.Drawing.Color.Black
        Me.pnlMonths.Location = New System.Drawing.Point(159, 7)
        Me.pnlMonths.Name = "pnlMonths"
        Me.pnlMonths.Size = New System.Drawing.Size(77, 159)
        Me.pnlMonths.TabIndex = 4
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(5, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(69, 15)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Split Month"
        '
        'nudSplitMonth
        '
        Me.nudSplitMonth.Location = New System.Drawing.Point(8, 72)
        Me.nudSplitMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudSplitMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSplitMonth.Name = "nudSplitMonth"
        Me.nudSplitMonth.Size = New System.Drawing.Size(58, 24)
        Me.nudSplitMonth.TabIndex = 4
        Me.nudSplitMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "End Month"
        '
        'nudEndMonth
        '
        Me.nudEndMonth.Location = New System.Drawing.Point(7, 125)
        Me.nudEndMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudEndMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndMonth.Name = "nudEndMonth"
        Me.nudEndMonth.Size = New System.Drawing.Size(58, 24)
        Me.nudEndMonth.TabIndex = 0
        Me.nudEndMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Start Month"
        '
        'nudStartMonth
        '
        Me.nudStartMonth.Location = New System.Drawing.Point(7, 19)
        Me.nudStartMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudStartMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartMonth.Name = "nudStartMonth"
        Me.nudStartMonth.Size = New System.Drawing.Size(58, 24)
        Me.nudStartMonth.TabIndex = 2
        Me.nudStartMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlWeeks
        '
        Me.pnlWeeks.Controls.Add(Me.Label26)
        Me.pnlWeeks.Controls.Add(Me.nudSplitWeek)
        Me.pnlWeeks.Controls.Add(Me.Label13)
        Me.pnlWeeks.Controls.Add(Me.nudEndWeek)
        Me.pnlWeeks.Controls.Add(Me.Label14)
        Me.pnlWeeks.Controls.Add(Me.nudStartWeek)
        Me.pnlWeeks.Enabled = False
        Me.pnlWeeks.ForeColor = System.Drawing.Color.Black
        Me.pnlWeeks.Location = New System.Drawing.Point(237, 7)
        Me.pnlWeeks.Name = "pnlWeeks"
        Me.pnlWeeks.Size = New System.Drawing.Size(78, 159)
        Me.pnlWeeks.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 15)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Split Week"
        '
        'nudSplitWeek
        '
        Me.nudSplitWeek.Location = New System.Drawing.Point(6, 72)
        Me.nudSplitWeek.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.nudSplitWeek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSplitWeek.Name = "nudSplitWeek"
        Me.nudSplitWeek.Size = New System.Drawing.Size(58, 24)
        Me.nudSplitWeek.TabIndex = 4
        Me.nudSplitWeek.Value = New Decimal(New Integer() {52, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 15)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "End Week"
        '
        'nudEndWeek
        '
        Me.nudEndWeek.Location = New System.Drawing.Point(6, 125)
        Me.nudEndWeek.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.nudEndWeek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndWeek.Name = "nudEndWeek"
        Me.nudEndWeek.Size = New System.Drawing.Size(58, 24)
        Me.nudEndWeek.TabIndex = 3
        Me.nudEndWeek.Value = New Decimal(New Integer() {52, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 15)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Start Week"
        '
        'nudStartWeek
        '
        Me.nudStartWeek.Location = New System.Drawing.Point(6, 20)
        Me.nudStartWeek.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.nudStartWeek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartWeek.Name = "nudStartWeek"
        Me.nudStartWeek.Size = New System.Drawing.Size(58, 24)
        Me.nudStartWeek.TabIndex = 1
        Me.nudStartWeek.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboDataSource2
        '
        Me.cboDataSource2.FormattingEnabled = True
        Me.cboDataSource2.Location = New System.Drawing.Point(242, 301)
        Me.cboDataSource2.Name = "cboDataSource2"
        Me.cboDataSource2.Size = New System.Drawing.Size(192, 26)
        Me.cboDataSource2.TabIndex = 77
        '
        'cboDataSource
        '
        Me.cboDataSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataSource.FormattingEnabled = True
        Me.cboDataSource.Location = New System.Drawing.Point(14, 301)
        Me.cboDataSource.Name = "cboDataSource"
        Me.cboDataSource.Size = New System.Drawing.Size(188, 26)
        Me.cboDataSource.TabIndex = 76
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Firebrick
        Me.Label21.Location = New System.Drawing.Point(11, 240)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(388, 38)
        Me.Label21.TabIndex = 75
        Me.Label21.Text = "You may select 2 tables. If you have selected 2 please ensure you enter the termi" & _
    "nating (split) date for the first dataset."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(239, 280)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(184, 18)
        Me.Label20.TabIndex = 74
        Me.Label20.Text = "You may select a 2nd table"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Firebrick
        Me.Label19.Location = New System.Drawing.Point(216, 157)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 15)
        Me.Label19.TabIndex = 73
        Me.Label19.Text = "mb/ML >> Mw"
        '
        'chkConvertEnergy
        '
        Me.chkConvertEnergy.AutoSize = True
        Me.chkConvertEnergy.ForeColor = System.Drawing.Color.Black
        Me.chkConvertEnergy.Location = New System.Drawing.Point(215, 132)
        Me.chkConvertEnergy.Name = "chkConvertEnergy"
        Me.chkConvertEnergy.Size = New System.Drawing.Size(172, 22)
        Me.chkConvertEnergy.TabIndex = 72
        Me.chkConvertEnergy.Text = "Convert Values to Mw"
        Me.chkConvertEnergy.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(14, 280)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 18)
        Me.Label15.TabIndex = 69
        Me.Label15.Text = "Selected 1st Data Source"
        '
        'chkGlobal
        '
        Me.chkGlobal.BackColor = System.Drawing.Color.Gainsboro
        Me.chkGlobal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGlobal.ForeColor = System.Drawing.Color.Firebrick
        Me.chkGlobal.Location = New System.Drawing.Point(14, 53)
        Me.chkGlobal.Name = "chkGlobal"
        Me.chkGlobal.Size = New System.Drawing.Size(409, 45)
        Me.chkGlobal.TabIndex = 59
        Me.chkGlobal.Text = "Global Calculation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Overrides any period and/or element selections"
        Me.chkGlobal.UseVisualStyleBackColor = False
        '
        'chkGroupedMagnitude
        '
        Me.chkGroupedMagnitude.AutoSize = True
        Me.chkGroupedMagnitude.Checked = True
        Me.chkGroupedMagnitude.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroupedMagnitude.ForeColor = System.Drawing.Color.Black
        Me.chkGroupedMagnitude.Location = New System.Drawing.Point(14, 132)
        Me.chkGroupedMagnitude.Name = "chkGroupedMagnitude"
        Me.chkGroupedMagnitude.Size = New System.Drawing.Size(176, 22)
        Me.chkGroupedMagnitude.TabIndex = 65
        Me.chkGroupedMagnitude.Text = "No Magnitude Banding"
        Me.chkGroupedMagnitude.UseVisualStyleBackColor = True
        '
        'chkMagEquiv
        '
        Me.chkMagEquiv.Checked = True
        Me.chkMagEquiv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMagEquiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMagEquiv.ForeColor = System.Drawing.Color.Black
        Me.chkMagEquiv.Location = New System.Drawing.Point(14, 210)
        Me.chkMagEquiv.Name = "chkMagEquiv"
        Me.chkMagEquiv.Size = New System.Drawing.Size(418, 27)
        Me.chkMagEquiv.TabIndex = 68
        Me.chkMagEquiv.Text = "&Show Period Magnitude Equivalent (Energy as single quake)"
        Me.chkMagEquiv.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(11, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 18)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Period Selection"
        '
        'cboPeriod
        '
        Me.cboPeriod.BackColor = System.Drawing.Color.White
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Location = New System.Drawing.Point(14, 23)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(188, 26)
        Me.cboPeriod.TabIndex = 57
        '
        'chkCalcEnergy
        '
        Me.chkCalcEnergy.AutoSize = True
        Me.chkCalcEnergy.Checked = True
        Me.chkCalcEnergy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalcEnergy.ForeColor = System.Drawing.Color.Black
        Me.chkCalcEnergy.Location = New System.Drawing.Point(229, 185)
        Me.chkCalcEnergy.Name = "chkCalcEnergy"
        Me.chkCalcEnergy.Size = New System.Drawing.Size(186, 22)
        Me.chkCalcEnergy.TabIndex = 67
        Me.chkCalcEnergy.Text = "&Calculate Energy Values"
        Me.chkCalcEnergy.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(212, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 18)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Element Selection Type"
        '
        'cboScaleFactor
        '
        Me.cboScaleFactor.BackColor = System.Drawing.Color.White
        Me.cboScaleFactor.FormattingEnabled = True
        Me.cboScaleFactor.Location = New System.Drawing.Point(14, 183)
        Me.cboScaleFactor.Name = "cboScaleFactor"
        Me.cboScaleFactor.Size = New System.Drawing.Size(187, 26)
        Me.cboScaleFactor.TabIndex = 66
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(14, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 18)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Output Scale Factor"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(221, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(145, 18)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Maximum Magnitude"
        '
        'nudMaxMag
        '
        Me.nudMaxMag.DecimalPlaces = 2
        Me.nudMaxMag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMaxMag.Location = New System.Drawing.Point(372, 104)
        Me.nudMaxMag.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMaxMag.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxMag.Name = "nudMaxMag"
        Me.nudMaxMag.Size = New System.Drawing.Size(51, 24)
        Me.nudMaxMag.TabIndex = 63
        Me.nudMaxMag.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 18)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Minimum Magnitude"
        '
        'nudMinMag
        '
        Me.nudMinMag.DecimalPlaces = 2
        Me.nudMinMag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMinMag.Location = New System.Drawing.Point(161, 104)
        Me.nudMinMag.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudMinMag.Name = "nudMinMag"
        Me.nudMinMag.Size = New System.Drawing.Size(51, 24)
        Me.nudMinMag.TabIndex = 61
        Me.nudMinMag.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'cboElement
        '
        Me.cboElement.BackColor = System.Drawing.Color.White
        Me.cboElement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboElement.FormattingEnabled = True
        Me.cboElement.Location = New System.Drawing.Point(215, 23)
        Me.cboElement.Name = "cboElement"
        Me.cboElement.Size = New System.Drawing.Size(208, 26)
        Me.cboElement.TabIndex = 58
        '
        'lstChkElements
        '
        Me.lstChkElements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstChkElements.CheckOnClick = True
        Me.lstChkElements.FormattingEnabled = True
        Me.lstChkElements.Location = New System.Drawing.Point(11, 23)
        Me.lstChkElements.Name = "lstChkElements"
        Me.lstChkElements.Size = New System.Drawing.Size(278, 327)
        Me.lstChkElements.TabIndex = 1
        '
        'tabMainCharts
        '
        Me.tabMainCharts.Controls.Add(Me.tabCharts)
        Me.tabMainCharts.Location = New System.Drawing.Point(4, 27)
        Me.tabMainCharts.Name = "tabMainCharts"
        Me.tabMainCharts.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMainCharts.Size = New System.Drawing.Size(784, 606)
        Me.tabMainCharts.TabIndex = 1
        Me.tabMainCharts.Text = "Charts"
        Me.tabMainCharts.UseVisualStyleBackColor = True
        '
        'tabCharts
        '
        Me.tabCharts.Controls.Add(Me.tabChart1)
        Me.tabCharts.Controls.Add(Me.tabChart2)
        Me.tabCharts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCharts.Location = New System.Drawing.Point(3, 3)
        Me.tabCharts.Name = "tabCharts"
        Me.tabCharts.SelectedIndex = 0
        Me.tabCharts.Size = New System.Drawing.Size(778, 600)
        Me.tabCharts.TabIndex = 1
        '
        'tabChart1
        '
        Me.tabChart1.Controls.Add(Me.Chart1)
        Me.tabChart1.Controls.Add(Me.chart01Strip)
        Me.tabChart1.Location = New System.Drawing.Point(4, 27)
        Me.tabChart1.Name = "tabChart1"
        Me.tabChart1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabChart1.Size = New System.Drawing.Size(770, 569)
        Me.tabChart1.TabIndex = 0
        Me.tabChart1.Text = "Chart 1"
        Me.tabChart1.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(3, 28)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(764, 538)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'chart01Strip
        '
        Me.chart01Strip.BackColor = System.Drawing.Color.White
        Me.chart01Strip.Enabled = False
        Me.chart01Strip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.chart01Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbtn01JPG, Me.tsbtn01PNG, Me.tsbtn01GIF})
        Me.chart01Strip.Location = New System.Drawing.Point(3, 3)
        Me.chart01Strip.Name = "chart01Strip"
        Me.chart01Strip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.chart01Strip.Size = New System.Drawing.Size(764, 25)
        Me.chart01Strip.TabIndex = 1
        Me.chart01Strip.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripLabel1.Text = "Save the Chart as:"
        '
        'tsbtn01JPG
        '
        Me.tsbtn01JPG.Image = My.Resources.Resources.pictures_16
        Me.tsbtn01JPG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn01JPG.Name = "tsbtn01JPG"
        Me.tsbtn01JPG.Size = New System.Drawing.Size(48, 22)
        Me.tsbtn01JPG.Text = "JPG"
        '
        'tsbtn01PNG
        '
        Me.tsbtn01PNG.Image = My.Resources.Resources.pictures_16
        Me.tsbtn01PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn01PNG.Name = "tsbtn01PNG"
        Me.tsbtn01PNG.Size = New System.Drawing.Size(51, 22)
        Me.tsbtn01PNG.Text = "PNG"
        '
        'tsbtn01GIF
        '
        Me.tsbtn01GIF.Image = My.Resources.Resources.pictures_16
        Me.tsbtn01GIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn01GIF.Name = "tsbtn01GIF"
        Me.tsbtn01GIF.Size = New System.Drawing.Size(47, 22)
        Me.tsbtn01GIF.Text = "GIF"
        '
        'tabChart2
        '
        Me.tabChart2.Controls.Add(Me.Chart2)
        Me.tabChart2.Controls.Add(Me.chart02Strip)
        Me.tabChart2.Location = New System.Drawing.Point(4, 27)
        Me.tabChart2.Name = "tabChart2"
        Me.tabChart2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabChart2.Size = New System.Drawing.Size(770, 569)
        Me.tabChart2.TabIndex = 1
        Me.tabChart2.Text = "Chart 2"
        Me.tabChart2.UseVisualStyleBackColor = True
        '
        'Chart2
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend2)
        Me.Chart2.Location = New System.Drawing.Point(3, 28)
        Me.Chart2.Name = "Chart2"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart2.Series.Add(Series2)
        Me.Chart2.Size = New System.Drawing.Size(764, 538)
        Me.Chart2.TabIndex = 0
        Me.Chart2.Text = "Chart2"
        '
        'chart02Strip
        '
        Me.chart02Strip.BackColor = System.Drawing.Color.White
        Me.chart02Strip.Enabled = False
        Me.chart02Strip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.chart02Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tsbtn02JPG, Me.tsbtn02PNG, Me.tsbtn02GIF})
        Me.chart02Strip.Location = New System.Drawing.Point(3, 3)
        Me.chart02Strip.Name = "chart02Strip"
        Me.chart02Strip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.chart02Strip.Size = New System.Drawing.Size(764, 25)
        Me.chart02Strip.TabIndex = 1
        Me.chart02Strip.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripLabel2.Text = "Save the Chart as:"
        '
        'tsbtn02JPG
        '
        Me.tsbtn02JPG.Image = My.Resources.Resources.pictures_16
        Me.tsbtn02JPG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn02JPG.Name = "tsbtn02JPG"
        Me.tsbtn02JPG.Size = New System.Drawing.Size(48, 22)
        Me.tsbtn02JPG.Text = "JPG"
        '
        'tsbtn02PNG
        '
        Me.tsbtn02PNG.Image = My.Resources.Resources.pictures_16
        Me.tsbtn02PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn02PNG.Name = "tsbtn02PNG"
        Me.tsbtn02PNG.Size = New System.Drawing.Size(51, 22)
        Me.tsbtn02PNG.Text = "PNG"
        '
        'tsbtn02GIF
        '
        Me.tsbtn02GIF.Image = My.Resources.Resources.pictures_16
        Me.tsbtn02GIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn02GIF.Name = "tsbtn02GIF"
        Me.tsbtn02GIF.Size = New System.Drawing.Size(47, 22)
        Me.tsbtn02GIF.Text = "GIF"
        '
        'tabMainData
        '
        Me.tabMainData.Controls.Add(Me.dgvData)
        Me.tabMainData.Location = New System.Drawing.Point(4, 27)
        Me.tabMainData.Name = "tabMainData"
        Me.tabMainData.Size = New System.Drawing.Size(784, 606)
        Me.tabMainData.TabIndex = 2
        Me.tabMainData.Text = "Data"
        Me.tabMainData.UseVisualStyleBackColor = True
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(0, 0)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.Size = New System.Drawing.Size(784, 606)
        Me.dgvData.TabIndex = 0
        '
        'tstripMain
        '
        Me.tstripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnPerformAnalysis, Me.tsbtnClose, Me.tsbtnSaveSettings})
        Me.tstripMain.Location = New System.Drawing.Point(0, 0)
        Me.tstripMain.Name = "tstripMain"
        Me.tstripMain.Size = New System.Drawing.Size(792, 25)
        Me.tstripMain.TabIndex = 0
        Me.tstripMain.Text = "Main Tool Strip"
        '
        'tsbtnPerformAnalysis
        '
        Me.tsbtnPerformAnalysis.Image = My.Resources.Resources.admin_16_nb
        Me.tsbtnPerformAnalysis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPerformAnalysis.Name = "tsbtnPerformAnalysis"
        Me.tsbtnPerformAnalysis.Size = New System.Drawing.Size(145, 22)
        Me.tsbtnPerformAnalysis.Text = "&Perform the analysis"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.Image = My.Resources.Resources.close_16
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(119, 22)
        Me.tsbtnClose.Text = "&Close The Form"
        '
        'tsbtnSaveSettings
        '
        Me.tsbtnSaveSettings.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnSaveSettings.Image = My.Resources.Resources.confirm_16
        Me.tsbtnSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveSettings.Name = "tsbtnSaveSettings"
        Me.tsbtnSaveSettings.Size = New System.Drawing.Size(145, 22)
        Me.tsbtnSaveSettings.Text = "&Save These Settings"
        '
        'chkGrpSelOnly
        '
        Me.chkGrpSelOnly.AutoSize = True
        Me.chkGrpSelOnly.Location = New System.Drawing.Point(108, 169)
        Me.chkGrpSelOnly.Name = "chkGrpSelOnly"
        Me.chkGrpSelOnly.Size = New System.Drawing.Size(222, 22)
        Me.chkGrpSelOnly.TabIndex = 9
        Me.chkGrpSelOnly.Text = "Group for selected range only"
        Me.ToolTip1.SetToolTip(Me.chkGrpSelOnly, "Restricts the grouping to the selected dates instead of the complete year periods.")
        Me.chkGrpSelOnly.UseVisualStyleBackColor = True
        '
        'QuakeAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 662)
        Me.Controls.Add(Me.tctrlMain)
        Me.Controls.Add(Me.tstripMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(800, 700)
        Me.Name = "QuakeAnalysis"
        Me.Text = "Quake Analysis"
        Me.tctrlMain.ResumeLayout(False)
        Me.tabMainSetup.ResumeLayout(False)
        Me.pnlChartControls.ResumeLayout(False)
        Me.pnlChartControls.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gboxCriteria.ResumeLayout(False)
        Me.pnlCriteria.ResumeLayout(False)
        Me.pnlCriteria.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.tabLists.ResumeLayout(False)
        Me.pnlDates.ResumeLayout(False)
        Me.pnlDates.PerformLayout()
        Me.tabPeriodic.ResumeLayout(False)
        Me.tabPeriodic.PerformLayout()
        Me.pnlQtrs.ResumeLayout(False)
        Me.pnlQtrs.PerformLayout()
        CType(Me.nudSplitQtr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndQtr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartQtr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDays.ResumeLayout(False)
        Me.pnlDays.PerformLayout()
        CType(Me.nudSplitDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlYear.ResumeLayout(False)
        Me.pnlYear.PerformLayout()
        CType(Me.nudSplitYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMonths.ResumeLayout(False)
        Me.pnlMonths.PerformLayout()
        CType(Me.nudSplitMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWeeks.ResumeLayout(False)
        Me.pnlWeeks.PerformLayout()
        CType(Me.nudSplitWeek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndWeek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartWeek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxMag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinMag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMainCharts.ResumeLayout(False)
        Me.tabCharts.ResumeLayout(False)
        Me.tabChart1.ResumeLayout(False)
        Me.tabChart1.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.chart01Strip.ResumeLayout(False)
        Me.chart01Strip.PerformLayout()
        Me.tabChart2.ResumeLayout(False)
        Me.tabChart2.PerformLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.chart02Strip.ResumeLayout(False)
        Me.chart02Strip.PerformLayout()
        Me.tabMainData.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tstripMain.ResumeLayout(False)
        Me.tstripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
