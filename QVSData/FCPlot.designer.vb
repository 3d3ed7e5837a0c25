<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCPlot
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnPlot = New System.Windows.Forms.ToolStripButton()
        Me.tssep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslblDS = New System.Windows.Forms.ToolStripLabel()
        Me.tscboDataSource = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkShowBarValues = New System.Windows.Forms.CheckBox()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSD1EndCap = New System.Windows.Forms.Label()
        Me.lblSD1StartCap = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tcCriteria = New System.Windows.Forms.TabControl()
        Me.tabText = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabLoc = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlProLoc = New System.Windows.Forms.Panel()
        Me.cmdPlaceHelp = New System.Windows.Forms.Button()
        Me.optGL757 = New System.Windows.Forms.RadioButton()
        Me.optFE757 = New System.Windows.Forms.RadioButton()
        Me.optPlace = New System.Windows.Forms.RadioButton()
        Me.lblLocTypeCap = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.tabShape = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboStoredShapes = New System.Windows.Forms.ComboBox()
        Me.tabLatLon = New System.Windows.Forms.TabPage()
        Me.txtLonMin = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLatMin = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLonMax = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLatMax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tabOpt = New System.Windows.Forms.TabPage()
        Me.chkAttribution = New System.Windows.Forms.CheckBox()
        Me.chkTNT = New System.Windows.Forms.CheckBox()
        Me.chkDayOfWeek = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblJoulCap = New System.Windows.Forms.Label()
        Me.optMJ = New System.Windows.Forms.RadioButton()
        Me.optPJ = New System.Windows.Forms.RadioButton()
        Me.optEJ = New System.Windows.Forms.RadioButton()
        Me.optTJ = New System.Windows.Forms.RadioButton()
        Me.optGJ = New System.Windows.Forms.RadioButton()
        Me.chkGlobalPlot = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudMagMax = New System.Windows.Forms.NumericUpDown()
        Me.nudMag = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.zgrphPlot = New ZedGraph.ZedGraphControl()
        Me.dlgGetCSV = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sslblMsgCap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.tcCriteria.SuspendLayout()
        Me.tabText.SuspendLayout()
        Me.tabLoc.SuspendLayout()
        Me.pnlProLoc.SuspendLayout()
        Me.tabShape.SuspendLayout()
        Me.tabLatLon.SuspendLayout()
        Me.tabOpt.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nudMagMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnPlot, Me.tssep1, Me.tslblDS, Me.tscboDataSource, Me.tsbtnExit, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 26)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnPlot
        '
        Me.tsbtnPlot.Image = My.Resources.Resources.Graph_16
        Me.tsbtnPlot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPlot.Name = "tsbtnPlot"
        Me.tsbtnPlot.Size = New System.Drawing.Size(136, 23)
        Me.tsbtnPlot.Text = "&Plot The Graph"
        Me.tsbtnPlot.ToolTipText = "Load the data and plot The Graph"
        '
        'tssep1
        '
        Me.tssep1.Name = "tssep1"
        Me.tssep1.Size = New System.Drawing.Size(6, 26)
        '
        'tslblDS
        '
        Me.tslblDS.Name = "tslblDS"
        Me.tslblDS.Size = New System.Drawing.Size(94, 23)
        Me.tslblDS.Text = "Data Source"
        '
        'tscboDataSource
        '
        Me.tscboDataSource.Name = "tscboDataSource"
        Me.tscboDataSource.Size = New System.Drawing.Size(130, 26)
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(55, 23)
        Me.tsbtnExit.Text = "&Exit"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(61, 23)
        Me.tsbtnHelp.Text = "&Help"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkShowBarValues)
        Me.Panel1.Controls.Add(Me.dtpEndDate)
        Me.Panel1.Controls.Add(Me.dtpStartDate)
        Me.Panel1.Controls.Add(Me.lblSD1EndCap)
        Me.Panel1.Controls.Add(Me.lblSD1StartCap)
        Me.Panel1.Controls.Add(Me.pnlMain)
        Me.Panel1.Controls.Add(Me.chkGlobalPlot)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.nudMagMax)
        Me.Panel1.Controls.Add(Me.nudMag)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 140)
        Me.Panel1.TabIndex = 1
        '
        'chkShowBarValues
        '
        Me.chkShowBarValues.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowBarValues.Location = New System.Drawing.Point(12, 110)
        Me.chkShowBarValues.Name = "chkShowBarValues"
        Me.chkShowBarValues.Size = New System.Drawing.Size(135, 20)
        Me.chkShowBarValues.TabIndex = 35
        Me.chkShowBarValues.Text = "Show Bar Labels"
        Me.chkShowBarValues.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkShowBarValues, "If there are more than 99 data points this will be turned off.")
        Me.chkShowBarValues.UseVisualStyleBackColor = True
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Location = New System.Drawing.Point(12, 78)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(148, 22)
        Me.dtpEndDate.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.dtpEndDate, "This should be the UTC date for the end of the data.")
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Location = New System.Drawing.Point(12, 27)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(148, 22)
        Me.dtpStartDate.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.dtpStartDate, "This should be the UTC date for the start of the data")
        '
        'lblSD1EndCap
        '
        Me.lblSD1EndCap.AutoSize = True
        Me.lblSD1EndCap.Location = New System.Drawing.Point(12, 60)
        Me.lblSD1EndCap.Name = "lblSD1EndCap"
        Me.lblSD1EndCap.Size = New System.Drawing.Size(64, 16)
        Me.lblSD1EndCap.TabIndex = 34
        Me.lblSD1EndCap.Text = "End Date"
        '
        'lblSD1StartCap
        '
        Me.lblSD1StartCap.AutoSize = True
        Me.lblSD1StartCap.Location = New System.Drawing.Point(12, 9)
        Me.lblSD1StartCap.Name = "lblSD1StartCap"
        Me.lblSD1StartCap.Size = New System.Drawing.Size(67, 16)
        Me.lblSD1StartCap.TabIndex = 33
        Me.lblSD1StartCap.Text = "Start Date"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.Label12)
        Me.pnlMain.Controls.Add(Me.tcCriteria)
        Me.pnlMain.Location = New System.Drawing.Point(TABS_LEFT_POS, 8)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(469, 127)
        Me.pnlMain.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(390, 16)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Selection criteria. (Uses the detail from the currently selected tab)"
        '
        'tcCriteria
        '
        Me.tcCriteria.Controls.Add(Me.tabText)
        Me.tcCriteria.Controls.Add(Me.tabLoc)
        Me.tcCriteria.Controls.Add(Me.tabShape)
        Me.tcCriteria.Controls.Add(Me.tabLatLon)
        Me.tcCriteria.Controls.Add(Me.tabOpt)
        Me.tcCriteria.Location = New System.Drawing.Point(6, 25)
        Me.tcCriteria.Name = "tcCriteria"
        Me.tcCriteria.SelectedIndex = 0
        Me.tcCriteria.Size = New System.Drawing.Size(458, 97)
        Me.tcCriteria.TabIndex = 31
        '
        'tabText
        '
        Me.tabText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabText.Controls.Add(Me.Label14)
        Me.tabText.Controls.Add(Me.txtSearch)
        Me.tabText.Controls.Add(Me.Label13)
        Me.tabText.Location = New System.Drawing.Point(4, 25)
        Me.tabText.Name = "tabText"
        Me.tabText.Size = New System.Drawing.Size(450, 68)
        Me.tabText.TabIndex = 3
        Me.tabText.Text = "From Text"
        Me.tabText.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Firebrick
        Me.Label14.Location = New System.Drawing.Point(28, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(407, 14)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "This uses the location field to do a search for locations LIKE this text"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(31, 28)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(260, 22)
        Me.txtSearch.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Search for:"
        '
        'tabLoc
        '
        Me.tabLoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabLoc.Controls.Add(Me.Label1)
        Me.tabLoc.Controls.Add(Me.pnlProLoc)
        Me.tabLoc.Controls.Add(Me.Label5)
        Me.tabLoc.Controls.Add(Me.cboLocation)
        Me.tabLoc.Location = New System.Drawing.Point(4, 25)
        Me.tabLoc.Name = "tabLoc"
        Me.tabLoc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoc.Size = New System.Drawing.Size(450, 68)
        Me.tabLoc.TabIndex = 0
        Me.tabLoc.Text = "From Location"
        Me.tabLoc.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(28, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 14)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "The new USGS locations are not useful locations!"
        '
        'pnlProLoc
        '
        Me.pnlProLoc.Controls.Add(Me.cmdPlaceHelp)
        Me.pnlProLoc.Controls.Add(Me.optGL757)
        Me.pnlProLoc.Controls.Add(Me.optFE757)
        Me.pnlProLoc.Controls.Add(Me.optPlace)
        Me.pnlProLoc.Controls.Add(Me.lblLocTypeCap)
        Me.pnlProLoc.Location = New System.Drawing.Point(301, 2)
        Me.pnlProLoc.Name = "pnlProLoc"
        Me.pnlProLoc.Size = New System.Drawing.Size(145, 64)
        Me.pnlProLoc.TabIndex = 22
        Me.pnlProLoc.Visible = False
        '
        'cmdPlaceHelp
        '
        Me.cmdPlaceHelp.BackgroundImage = My.Resources.Resources.help_16
        Me.cmdPlaceHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPlaceHelp.FlatAppearance.BorderSize = 0
        Me.cmdPlaceHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPlaceHelp.Location = New System.Drawing.Point(13, 30)
        Me.cmdPlaceHelp.Name = "cmdPlaceHelp"
        Me.cmdPlaceHelp.Size = New System.Drawing.Size(26, 24)
        Me.cmdPlaceHelp.TabIndex = 29
        Me.cmdPlaceHelp.UseVisualStyleBackColor = True
        '
        'optGL757
        '
        Me.optGL757.AutoSize = True
        Me.optGL757.Enabled = False
        Me.optGL757.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGL757.Location = New System.Drawing.Point(59, 38)
        Me.optGL757.Name = "optGL757"
        Me.optGL757.Size = New System.Drawing.Size(60, 17)
        Me.optGL757.TabIndex = 28
        Me.optGL757.Text = "GL 757"
        Me.optGL757.UseVisualStyleBackColor = True
        '
        'optFE757
        '
        Me.optFE757.AutoSize = True
        Me.optFE757.Enabled = False
        Me.optFE757.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFE757.Location = New System.Drawing.Point(59, 21)
        Me.optFE757.Name = "optFE757"
        Me.optFE757.Size = New System.Drawing.Size(59, 17)
        Me.optFE757.TabIndex = 27
        Me.optFE757.Text = "FE 757"
        Me.optFE757.UseVisualStyleBackColor = True
        '
        'optPlace
        '
        Me.optPlace.AutoSize = True
        Me.optPlace.Checked = True
        Me.optPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlace.Location = New System.Drawing.Point(59, 4)
        Me.optPlace.Name = "optPlace"
        Me.optPlace.Size = New System.Drawing.Size(52, 17)
        Me.optPlace.TabIndex = 26
        Me.optPlace.TabStop = True
        Me.optPlace.Text = "Place"
        Me.optPlace.UseVisualStyleBackColor = True
        '
        'lblLocTypeCap
        '
        Me.lblLocTypeCap.AutoSize = True
        Me.lblLocTypeCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocTypeCap.Location = New System.Drawing.Point(9, 6)
        Me.lblLocTypeCap.Name = "lblLocTypeCap"
        Me.lblLocTypeCap.Size = New System.Drawing.Size(31, 13)
        Me.lblLocTypeCap.TabIndex = 25
        Me.lblLocTypeCap.Text = "Type"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Location"
        '
        'cboLocation
        '
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(31, 28)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(266, 24)
        Me.cboLocation.TabIndex = 20
        '
        'tabShape
        '
        Me.tabShape.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabShape.Controls.Add(Me.Label4)
        Me.tabShape.Controls.Add(Me.cboStoredShapes)
        Me.tabShape.Location = New System.Drawing.Point(4, 25)
        Me.tabShape.Name = "tabShape"
        Me.tabShape.Padding = New System.Windows.Forms.Padding(3)
        Me.tabShape.Size = New System.Drawing.Size(450, 68)
        Me.tabShape.TabIndex = 1
        Me.tabShape.Text = "From My Shapes"
        Me.tabShape.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Shape Name"
        '
        'cboStoredShapes
        '
        Me.cboStoredShapes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStoredShapes.FormattingEnabled = True
        Me.cboStoredShapes.Location = New System.Drawing.Point(31, 28)
        Me.cboStoredShapes.Name = "cboStoredShapes"
        Me.cboStoredShapes.Size = New System.Drawing.Size(266, 24)
        Me.cboStoredShapes.Sorted = True
        Me.cboStoredShapes.TabIndex = 21
        '
        'tabLatLon
        '
        Me.tabLatLon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabLatLon.Controls.Add(Me.txtLonMin)
        Me.tabLatLon.Controls.Add(Me.Label9)
        Me.tabLatLon.Controls.Add(Me.txtLatMin)
        Me.tabLatLon.Controls.Add(Me.Label10)
        Me.tabLatLon.Controls.Add(Me.txtLonMax)
        Me.tabLatLon.Controls.Add(Me.Label8)
        Me.tabLatLon.Controls.Add(Me.txtLatMax)
        Me.tabLatLon.Controls.Add(Me.Label7)
        Me.tabLatLon.Controls.Add(Me.Label11)
        Me.tabLatLon.Location = New System.Drawing.Point(4, 25)
        Me.tabLatLon.Name = "tabLatLon"
        Me.tabLatLon.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLatLon.Size = New System.Drawing.Size(450, 68)
        Me.tabLatLon.TabIndex = 2
        Me.tabLatLon.Text = "From Lat/Lon"
        Me.tabLatLon.UseVisualStyleBackColor = True
        '
        'txtLonMin
        '
        Me.txtLonMin.Location = New System.Drawing.Point(334, 6)
        Me.txtLonMin.Name = "txtLonMin"
        Me.txtLonMin.Size = New System.Drawing.Size(72, 22)
        Me.txtLonMin.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(213, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 16)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Min Lon (Dec)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLatMin
        '
        Me.txtLatMin.Location = New System.Drawing.Point(135, 6)
        Me.txtLatMin.Name = "txtLatMin"
        Me.txtLatMin.Size = New System.Drawing.Size(72, 22)
        Me.txtLatMin.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(7, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Min Lat (Dec)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLonMax
        '
        Me.txtLonMax.Location = New System.Drawing.Point(334, 29)
        Me.txtLonMax.Name = "txtLonMax"
        Me.txtLonMax.Size = New System.Drawing.Size(72, 22)
        Me.txtLonMax.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(213, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Max Lon (Dec)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLatMax
        '
        Me.txtLatMax.Location = New System.Drawing.Point(135, 29)
        Me.txtLatMax.Name = "txtLatMax"
        Me.txtLatMax.Size = New System.Drawing.Size(72, 22)
        Me.txtLatMax.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Max Lat (Dec)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Firebrick
        Me.Label11.Location = New System.Drawing.Point(6, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(466, 14)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Southern Latitudes and Western Longitudes should be entered as negative."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabOpt
        '
        Me.tabOpt.Controls.Add(Me.chkAttribution)
        Me.tabOpt.Controls.Add(Me.chkTNT)
        Me.tabOpt.Controls.Add(Me.chkDayOfWeek)
        Me.tabOpt.Controls.Add(Me.Panel2)
        Me.tabOpt.Location = New System.Drawing.Point(4, 25)
        Me.tabOpt.Name = "tabOpt"
        Me.tabOpt.Size = New System.Drawing.Size(450, 68)
        Me.tabOpt.TabIndex = 4
        Me.tabOpt.Text = "Options"
        Me.tabOpt.UseVisualStyleBackColor = True
        '
        'chkAttribution
        '
        Me.chkAttribution.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAttribution.Location = New System.Drawing.Point(239, 43)
        Me.chkAttribution.Name = "chkAttribution"
        Me.chkAttribution.Size = New System.Drawing.Size(184, 19)
        Me.chkAttribution.TabIndex = 3
        Me.chkAttribution.Text = "Attribution Text"
        Me.chkAttribution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkAttribution, "Show data attribution in the chart title")
        Me.chkAttribution.UseVisualStyleBackColor = True
        '
        'chkTNT
        '
        Me.chkTNT.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTNT.Location = New System.Drawing.Point(239, 24)
        Me.chkTNT.Name = "chkTNT"
        Me.chkTNT.Size = New System.Drawing.Size(184, 19)
        Me.chkTNT.TabIndex = 2
        Me.chkTNT.Text = "As TNT"
        Me.chkTNT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkTNT, "Display values as TNT equivalents")
        Me.chkTNT.UseVisualStyleBackColor = True
        '
        'chkDayOfWeek
        '
        Me.chkDayOfWeek.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDayOfWeek.Location = New System.Drawing.Point(239, 5)
        Me.chkDayOfWeek.Name = "chkDayOfWeek"
        Me.chkDayOfWeek.Size = New System.Drawing.Size(184, 19)
        Me.chkDayOfWeek.TabIndex = 1
        Me.chkDayOfWeek.Text = "Show Day Of Week"
        Me.chkDayOfWeek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkDayOfWeek, "If there are more than 99 data points this will be turned off.")
        Me.chkDayOfWeek.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblJoulCap)
        Me.Panel2.Controls.Add(Me.optMJ)
        Me.Panel2.Controls.Add(Me.optPJ)
        Me.Panel2.Controls.Add(Me.optEJ)
        Me.Panel2.Controls.Add(Me.optTJ)
        Me.Panel2.Controls.Add(Me.optGJ)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 64)
        Me.Panel2.TabIndex = 0
        '
        'lblJoulCap
        '
        Me.lblJoulCap.AutoSize = True
        Me.lblJoulCap.Location = New System.Drawing.Point(6, 9)
        Me.lblJoulCap.Name = "lblJoulCap"
        Me.lblJoulCap.Size = New System.Drawing.Size(48, 16)
        Me.lblJoulCap.TabIndex = 5
        Me.lblJoulCap.Text = "Joules"
        '
        'optMJ
        '
        Me.optMJ.AutoSize = True
        Me.optMJ.Location = New System.Drawing.Point(9, 33)
        Me.optMJ.Name = "optMJ"
        Me.optMJ.Size = New System.Drawing.Size(52, 17)
        Me.optMJ.TabIndex = 0
        Me.optMJ.Text = "Mega"
        Me.optMJ.UseVisualStyleBackColor = True
        '
        'optPJ
        '
        Me.optPJ.AutoSize = True
        Me.optPJ.Location = New System.Drawing.Point(169, 7)
        Me.optPJ.Name = "optPJ"
        Me.optPJ.Size = New System.Drawing.Size(47, 17)
        Me.optPJ.TabIndex = 3
        Me.optPJ.Text = "Peta"
        Me.optPJ.UseVisualStyleBackColor = True
        '
        'optEJ
        '
        Me.optEJ.AutoSize = True
        Me.optEJ.Location = New System.Drawing.Point(169, 33)
        Me.optEJ.Name = "optEJ"
        Me.optEJ.Size = New System.Drawing.Size(43, 17)
        Me.optEJ.TabIndex = 4
        Me.optEJ.Text = "Exa"
        Me.optEJ.UseVisualStyleBackColor = True
        '
        'optTJ
        '
        Me.optTJ.AutoSize = True
        Me.optTJ.Location = New System.Drawing.Point(88, 33)
        Me.optTJ.Name = "optTJ"
        Me.optTJ.Size = New System.Drawing.Size(47, 17)
        Me.optTJ.TabIndex = 2
        Me.optTJ.Text = "Tera"
        Me.optTJ.UseVisualStyleBackColor = True
        '
        'optGJ
        '
        Me.optGJ.AutoSize = True
        Me.optGJ.Checked = True
        Me.optGJ.Location = New System.Drawing.Point(88, 7)
        Me.optGJ.Name = "optGJ"
        Me.optGJ.Size = New System.Drawing.Size(47, 17)
        Me.optGJ.TabIndex = 1
        Me.optGJ.TabStop = True
        Me.optGJ.Text = "Giga"
        Me.optGJ.UseVisualStyleBackColor = True
        '
        'chkGlobalPlot
        '
        Me.chkGlobalPlot.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkGlobalPlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGlobalPlot.Location = New System.Drawing.Point(238, 26)
        Me.chkGlobalPlot.Name = "chkGlobalPlot"
        Me.chkGlobalPlot.Size = New System.Drawing.Size(74, 54)
        Me.chkGlobalPlot.TabIndex = 28
        Me.chkGlobalPlot.Text = "Global (Mag 4.5+)"
        Me.chkGlobalPlot.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.chkGlobalPlot, "This will ignore location/shapes/lat and Lon and will plot all entries in the tim" & _
        "e scale. Magnitude must be > 4.0")
        Me.chkGlobalPlot.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(176, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 16)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "to"
        '
        'nudMagMax
        '
        Me.nudMagMax.DecimalPlaces = 1
        Me.nudMagMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMagMax.Location = New System.Drawing.Point(179, 79)
        Me.nudMagMax.Maximum = New Decimal(New Integer() {11, 0, 0, 0})
        Me.nudMagMax.Name = "nudMagMax"
        Me.nudMagMax.Size = New System.Drawing.Size(53, 22)
        Me.nudMagMax.TabIndex = 13
        Me.nudMagMax.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nudMag
        '
        Me.nudMag.DecimalPlaces = 1
        Me.nudMag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMag.Location = New System.Drawing.Point(179, 28)
        Me.nudMag.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMag.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudMag.Name = "nudMag"
        Me.nudMag.Size = New System.Drawing.Size(53, 22)
        Me.nudMag.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(156, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Magnitude"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zgrphPlot
        '
        Me.zgrphPlot.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zgrphPlot.IsAutoScrollRange = True
        Me.zgrphPlot.IsShowHScrollBar = True
        Me.zgrphPlot.IsShowVScrollBar = True
        Me.zgrphPlot.Location = New System.Drawing.Point(0, 167)
        Me.zgrphPlot.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.zgrphPlot.Name = "zgrphPlot"
        Me.zgrphPlot.ScrollGrace = 0R
        Me.zgrphPlot.ScrollMaxX = 0R
        Me.zgrphPlot.ScrollMaxY = 0R
        Me.zgrphPlot.ScrollMaxY2 = 0R
        Me.zgrphPlot.ScrollMinX = 0R
        Me.zgrphPlot.ScrollMinY = 0R
        Me.zgrphPlot.ScrollMinY2 = 0R
        Me.zgrphPlot.Size = New System.Drawing.Size(792, 371)
        Me.zgrphPlot.TabIndex = 2
        '
        'dlgGetCSV
        '
        Me.dlgGetCSV.DefaultExt = "csv"
        Me.dlgGetCSV.Filter = "CSV files (*.csv)|*.csv"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblMsgCap, Me.sslblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(792, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 3
        '
        'sslblMsgCap
        '
        Me.sslblMsgCap.Name = "sslblMsgCap"
        Me.sslblMsgCap.Size = New System.Drawing.Size(110, 17)
        Me.sslblMsgCap.Text = "Messages/Status:"
        '
        'sslblMsg
        '
        Me.sslblMsg.Name = "sslblMsg"
        Me.sslblMsg.Size = New System.Drawing.Size(667, 17)
        Me.sslblMsg.Spring = True
        Me.sslblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FCPlot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.zgrphPlot)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FCPlot"
        Me.ShowInTaskbar = False
        Me.Text = "Quake Plot"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.tcCriteria.ResumeLayout(False)
        Me.tabText.ResumeLayout(False)
        Me.tabText.PerformLayout()
        Me.tabLoc.ResumeLayout(False)
        Me.tabLoc.PerformLayout()
        Me.pnlProLoc.ResumeLayout(False)
        Me.pnlProLoc.PerformLayout()
        Me.tabShape.ResumeLayout(False)
        Me.tabShape.PerformLayout()
        Me.tabLatLon.ResumeLayout(False)
        Me.tabLatLon.PerformLayout()
        Me.tabOpt.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nudMagMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudMag As System.Windows.Forms.NumericUpDown
    Friend WithEvents zgrphPlot As ZedGraph.ZedGraphControl
    Friend WithEvents tsbtnPlot As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgGetCSV As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudMagMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sslblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblMsgCap As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkGlobalPlot As System.Windows.Forms.CheckBox
    Friend WithEvents tssep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslblDS As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscboDataSource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tcCriteria As System.Windows.Forms.TabControl
    Friend WithEvents tabText As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tabLoc As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents tabShape As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboStoredShapes As System.Windows.Forms.ComboBox
    Friend WithEvents tabLatLon As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLonMin As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLatMin As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLonMax As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLatMax As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSD1EndCap As System.Windows.Forms.Label
    Friend WithEvents lblSD1StartCap As System.Windows.Forms.Label
    Friend WithEvents chkShowBarValues As System.Windows.Forms.CheckBox
    Friend WithEvents tabOpt As System.Windows.Forms.TabPage
    Friend WithEvents chkDayOfWeek As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optEJ As System.Windows.Forms.RadioButton
    Friend WithEvents optTJ As System.Windows.Forms.RadioButton
    Friend WithEvents optGJ As System.Windows.Forms.RadioButton
    Friend WithEvents chkTNT As System.Windows.Forms.CheckBox
    Friend WithEvents optPJ As System.Windows.Forms.RadioButton
    Friend WithEvents lblJoulCap As System.Windows.Forms.Label
    Friend WithEvents optMJ As System.Windows.Forms.RadioButton
    Friend WithEvents chkAttribution As System.Windows.Forms.CheckBox
    Friend WithEvents pnlProLoc As System.Windows.Forms.Panel
    Friend WithEvents optFE757 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlace As System.Windows.Forms.RadioButton
    Friend WithEvents lblLocTypeCap As System.Windows.Forms.Label
    Friend WithEvents optGL757 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdPlaceHelp As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
