<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTSPlot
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTSPlot))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkUseDuration = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboLocations = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.optManual = New System.Windows.Forms.RadioButton()
        Me.optDropdown = New System.Windows.Forms.RadioButton()
        Me.cboStations = New System.Windows.Forms.ComboBox()
        Me.cboNetworks = New System.Windows.Forms.ComboBox()
        Me.opt12Z = New System.Windows.Forms.RadioButton()
        Me.optENZ = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtChan = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLoc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdBPReload = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.chkAA = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.optCorrect = New System.Windows.Forms.RadioButton()
        Me.txtDivScale = New System.Windows.Forms.TextBox()
        Me.txtScale = New System.Windows.Forms.TextBox()
        Me.optNoScale = New System.Windows.Forms.RadioButton()
        Me.optAutoScale = New System.Windows.Forms.RadioButton()
        Me.optDivscale = New System.Windows.Forms.RadioButton()
        Me.optScale = New System.Windows.Forms.RadioButton()
        Me.txtHighValue = New System.Windows.Forms.TextBox()
        Me.txtLowValue = New System.Windows.Forms.TextBox()
        Me.lblUBPCap = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optNoFilter = New System.Windows.Forms.RadioButton()
        Me.optBandPass = New System.Windows.Forms.RadioButton()
        Me.optHighPass = New System.Windows.Forms.RadioButton()
        Me.optLowPass = New System.Windows.Forms.RadioButton()
        Me.chkDemean = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdPrevNote = New System.Windows.Forms.Button()
        Me.cmdPlot = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.optSaveDisplay = New System.Windows.Forms.RadioButton()
        Me.optSave = New System.Windows.Forms.RadioButton()
        Me.optDisplay = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrLBD = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnReload = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCloseNoSave = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(16, 31)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(837, 66)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = resources.GetString("Label8.Text")
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Firebrick
        Me.Label7.Location = New System.Drawing.Point(15, 638)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(857, 20)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "IRIS Time Series web services are betond the control of IxneNex and use of thi" & _
            "s form will depend upon IRIS web service availability."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(6, 30)
        Me.LinkLabel1.Location = New System.Drawing.Point(27, 614)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(276, 22)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Go to IRIS Time Series Web Page Help"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkUseDuration)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.dtpEnd)
        Me.GroupBox2.Controls.Add(Me.dtpStart)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.nudDuration)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 309)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(373, 220)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Date/Time Parameters"
        '
        'chkUseDuration
        '
        Me.chkUseDuration.AutoSize = True
        Me.chkUseDuration.Location = New System.Drawing.Point(215, 120)
        Me.chkUseDuration.Name = "chkUseDuration"
        Me.chkUseDuration.Size = New System.Drawing.Size(88, 17)
        Me.chkUseDuration.TabIndex = 2
        Me.chkUseDuration.Text = "Use Duration"
        Me.chkUseDuration.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Firebrick
        Me.Label18.Location = New System.Drawing.Point(264, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 15)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "(1 - 86400)"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Firebrick
        Me.Label17.Location = New System.Drawing.Point(286, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 50)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Maximum duration is 31 days"
        '
        'dtpEnd
        '
        Me.dtpEnd.CustomFormat = "yyyy-MM-ddTHH:mm:ss"
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEnd.Location = New System.Drawing.Point(13, 118)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(196, 24)
        Me.dtpEnd.TabIndex = 1
        '
        'dtpStart
        '
        Me.dtpStart.CustomFormat = "yyyy-MM-ddTHH:mm:ss"
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStart.Location = New System.Drawing.Point(13, 56)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(196, 24)
        Me.dtpStart.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Firebrick
        Me.Label10.Location = New System.Drawing.Point(9, 183)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(313, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "If the check box above is ticked the duration will be used."
        '
        'nudDuration
        '
        Me.nudDuration.Location = New System.Drawing.Point(178, 149)
        Me.nudDuration.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.nudDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDuration.Name = "nudDuration"
        Me.nudDuration.Size = New System.Drawing.Size(80, 24)
        Me.nudDuration.TabIndex = 3
        Me.nudDuration.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "or duration in seconds"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 94)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(235, 18)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "End time (yyyy-mm-ddThh:mm:ss)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 31)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Start time (yyyy-mm-ddThh:mm:ss)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.cboLocations)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.cboStations)
        Me.GroupBox1.Controls.Add(Me.cboNetworks)
        Me.GroupBox1.Controls.Add(Me.opt12Z)
        Me.GroupBox1.Controls.Add(Me.optENZ)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtChan)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtLoc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 104)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(373, 195)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Station/Channel Data"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(108, 140)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 18)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Chan"
        '
        'cboLocations
        '
        Me.cboLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocations.FormattingEnabled = True
        Me.cboLocations.Location = New System.Drawing.Point(130, 90)
        Me.cboLocations.Name = "cboLocations"
        Me.cboLocations.Size = New System.Drawing.Size(233, 26)
        Me.cboLocations.TabIndex = 17
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.optManual)
        Me.Panel4.Controls.Add(Me.optDropdown)
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(243, 14)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(120, 66)
        Me.Panel4.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 15)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Entry Style"
        '
        'optManual
        '
        Me.optManual.AutoSize = True
        Me.optManual.Location = New System.Drawing.Point(7, 43)
        Me.optManual.Name = "optManual"
        Me.optManual.Size = New System.Drawing.Size(67, 19)
        Me.optManual.TabIndex = 1
        Me.optManual.Text = "Manual"
        Me.optManual.UseVisualStyleBackColor = True
        '
        'optDropdown
        '
        Me.optDropdown.AutoSize = True
        Me.optDropdown.Checked = True
        Me.optDropdown.Location = New System.Drawing.Point(7, 21)
        Me.optDropdown.Name = "optDropdown"
        Me.optDropdown.Size = New System.Drawing.Size(87, 19)
        Me.optDropdown.TabIndex = 0
        Me.optDropdown.TabStop = True
        Me.optDropdown.Text = "Drop Down"
        Me.optDropdown.UseVisualStyleBackColor = True
        '
        'cboStations
        '
        Me.cboStations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStations.FormattingEnabled = True
        Me.cboStations.Location = New System.Drawing.Point(130, 56)
        Me.cboStations.Name = "cboStations"
        Me.cboStations.Size = New System.Drawing.Size(85, 26)
        Me.cboStations.TabIndex = 15
        '
        'cboNetworks
        '
        Me.cboNetworks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNetworks.FormattingEnabled = True
        Me.cboNetworks.Location = New System.Drawing.Point(130, 24)
        Me.cboNetworks.MaxDropDownItems = 12
        Me.cboNetworks.MaxLength = 6
        Me.cboNetworks.Name = "cboNetworks"
        Me.cboNetworks.Size = New System.Drawing.Size(85, 26)
        Me.cboNetworks.TabIndex = 14
        '
        'opt12Z
        '
        Me.opt12Z.AutoSize = True
        Me.opt12Z.Enabled = False
        Me.opt12Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt12Z.Location = New System.Drawing.Point(311, 140)
        Me.opt12Z.Name = "opt12Z"
        Me.opt12Z.Size = New System.Drawing.Size(48, 20)
        Me.opt12Z.TabIndex = 13
        Me.opt12Z.Text = "12Z"
        Me.opt12Z.UseVisualStyleBackColor = True
        '
        'optENZ
        '
        Me.optENZ.AutoSize = True
        Me.optENZ.Checked = True
        Me.optENZ.Enabled = False
        Me.optENZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optENZ.Location = New System.Drawing.Point(251, 140)
        Me.optENZ.Name = "optENZ"
        Me.optENZ.Size = New System.Drawing.Size(53, 20)
        Me.optENZ.TabIndex = 12
        Me.optENZ.TabStop = True
        Me.optENZ.Text = "ENZ"
        Me.optENZ.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Firebrick
        Me.Label19.Location = New System.Drawing.Point(151, 169)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(208, 19)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = ". Use the Options to select BH1 or BHE"
        '
        'txtChan
        '
        Me.txtChan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChan.Enabled = False
        Me.txtChan.Location = New System.Drawing.Point(159, 137)
        Me.txtChan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChan.MaxLength = 5
        Me.txtChan.Name = "txtChan"
        Me.txtChan.Size = New System.Drawing.Size(69, 24)
        Me.txtChan.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtChan, "e.g. BHZ or BH? or BH* etc")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 140)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 18)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Loc"
        '
        'txtLoc
        '
        Me.txtLoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLoc.Enabled = False
        Me.txtLoc.Location = New System.Drawing.Point(49, 137)
        Me.txtLoc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLoc.MaxLength = 3
        Me.txtLoc.Name = "txtLoc"
        Me.txtLoc.Size = New System.Drawing.Size(50, 24)
        Me.txtLoc.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtLoc, "e.g. 00, 01 etc or blank")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 93)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Loc/Channel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 18)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Station"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Network"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdBPReload)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtWidth)
        Me.GroupBox3.Controls.Add(Me.txtHeight)
        Me.GroupBox3.Controls.Add(Me.chkAA)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Controls.Add(Me.txtHighValue)
        Me.GroupBox3.Controls.Add(Me.txtLowValue)
        Me.GroupBox3.Controls.Add(Me.lblUBPCap)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.chkDemean)
        Me.GroupBox3.Location = New System.Drawing.Point(415, 104)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(442, 425)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Filter && Output Options"
        '
        'cmdBPReload
        '
        Me.cmdBPReload.Image = My.Resources.Resources.applications_16
        Me.cmdBPReload.Location = New System.Drawing.Point(412, 185)
        Me.cmdBPReload.Name = "cmdBPReload"
        Me.cmdBPReload.Size = New System.Drawing.Size(23, 26)
        Me.cmdBPReload.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdBPReload, "Load the current saved settings for band pass")
        Me.cmdBPReload.UseVisualStyleBackColor = True
        Me.cmdBPReload.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Firebrick
        Me.Label16.Location = New System.Drawing.Point(71, 406)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(208, 15)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Defaults to h=700, w=1000 if no entry"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(244, 378)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(76, 24)
        Me.txtWidth.TabIndex = 10
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(74, 378)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(76, 24)
        Me.txtHeight.TabIndex = 8
        '
        'chkAA
        '
        Me.chkAA.AutoSize = True
        Me.chkAA.Location = New System.Drawing.Point(337, 380)
        Me.chkAA.Name = "chkAA"
        Me.chkAA.Size = New System.Drawing.Size(68, 17)
        Me.chkAA.TabIndex = 11
        Me.chkAA.Text = "Anti alias"
        Me.chkAA.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(186, 381)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 18)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Width"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 381)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 18)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Height"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.optCorrect)
        Me.Panel3.Controls.Add(Me.txtDivScale)
        Me.Panel3.Controls.Add(Me.txtScale)
        Me.Panel3.Controls.Add(Me.optNoScale)
        Me.Panel3.Controls.Add(Me.optAutoScale)
        Me.Panel3.Controls.Add(Me.optDivscale)
        Me.Panel3.Controls.Add(Me.optScale)
        Me.Panel3.Location = New System.Drawing.Point(9, 226)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(427, 148)
        Me.Panel3.TabIndex = 6
        '
        'optCorrect
        '
        Me.optCorrect.AutoSize = True
        Me.optCorrect.Location = New System.Drawing.Point(46, 119)
        Me.optCorrect.Name = "optCorrect"
        Me.optCorrect.Size = New System.Drawing.Size(364, 22)
        Me.optCorrect.TabIndex = 6
        Me.optCorrect.Text = "Apply instrument correction to convert to earth units"
        Me.optCorrect.UseVisualStyleBackColor = True
        '
        'txtDivScale
        '
        Me.txtDivScale.Location = New System.Drawing.Point(167, 62)
        Me.txtDivScale.Name = "txtDivScale"
        Me.txtDivScale.Size = New System.Drawing.Size(60, 24)
        Me.txtDivScale.TabIndex = 4
        '
        'txtScale
        '
        Me.txtScale.Location = New System.Drawing.Point(167, 34)
        Me.txtScale.Name = "txtScale"
        Me.txtScale.Size = New System.Drawing.Size(60, 24)
        Me.txtScale.TabIndex = 2
        '
        'optNoScale
        '
        Me.optNoScale.AutoSize = True
        Me.optNoScale.Location = New System.Drawing.Point(46, 7)
        Me.optNoScale.Name = "optNoScale"
        Me.optNoScale.Size = New System.Drawing.Size(265, 22)
        Me.optNoScale.TabIndex = 0
        Me.optNoScale.Text = "Default scaling (removes parameter)"
        Me.optNoScale.UseVisualStyleBackColor = True
        '
        'optAutoScale
        '
        Me.optAutoScale.AutoSize = True
        Me.optAutoScale.Checked = True
        Me.optAutoScale.Location = New System.Drawing.Point(46, 91)
        Me.optAutoScale.Name = "optAutoScale"
        Me.optAutoScale.Size = New System.Drawing.Size(95, 22)
        Me.optAutoScale.TabIndex = 5
        Me.optAutoScale.TabStop = True
        Me.optAutoScale.Text = "Auto scale"
        Me.optAutoScale.UseVisualStyleBackColor = True
        '
        'optDivscale
        '
        Me.optDivscale.AutoSize = True
        Me.optDivscale.Location = New System.Drawing.Point(46, 63)
        Me.optDivscale.Name = "optDivscale"
        Me.optDivscale.Size = New System.Drawing.Size(82, 22)
        Me.optDivscale.TabIndex = 3
        Me.optDivscale.Text = "Divscale"
        Me.optDivscale.UseVisualStyleBackColor = True
        '
        'optScale
        '
        Me.optScale.AutoSize = True
        Me.optScale.Location = New System.Drawing.Point(46, 35)
        Me.optScale.Name = "optScale"
        Me.optScale.Size = New System.Drawing.Size(63, 22)
        Me.optScale.TabIndex = 1
        Me.optScale.Text = "Scale"
        Me.optScale.UseVisualStyleBackColor = True
        '
        'txtHighValue
        '
        Me.txtHighValue.Enabled = False
        Me.txtHighValue.Location = New System.Drawing.Point(318, 200)
        Me.txtHighValue.Name = "txtHighValue"
        Me.txtHighValue.Size = New System.Drawing.Size(90, 24)
        Me.txtHighValue.TabIndex = 5
        '
        'txtLowValue
        '
        Me.txtLowValue.Location = New System.Drawing.Point(318, 174)
        Me.txtLowValue.Name = "txtLowValue"
        Me.txtLowValue.Size = New System.Drawing.Size(90, 24)
        Me.txtLowValue.TabIndex = 3
        '
        'lblUBPCap
        '
        Me.lblUBPCap.AutoSize = True
        Me.lblUBPCap.Enabled = False
        Me.lblUBPCap.Location = New System.Drawing.Point(52, 203)
        Me.lblUBPCap.Name = "lblUBPCap"
        Me.lblUBPCap.Size = New System.Drawing.Size(158, 18)
        Me.lblUBPCap.TabIndex = 4
        Me.lblUBPCap.Text = "Upper band pass value"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(52, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(246, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Lower, Low pass or high Pass value"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optNoFilter)
        Me.Panel2.Controls.Add(Me.optBandPass)
        Me.Panel2.Controls.Add(Me.optHighPass)
        Me.Panel2.Controls.Add(Me.optLowPass)
        Me.Panel2.Location = New System.Drawing.Point(9, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(427, 116)
        Me.Panel2.TabIndex = 1
        '
        'optNoFilter
        '
        Me.optNoFilter.AutoSize = True
        Me.optNoFilter.Checked = True
        Me.optNoFilter.Location = New System.Drawing.Point(46, 6)
        Me.optNoFilter.Name = "optNoFilter"
        Me.optNoFilter.Size = New System.Drawing.Size(77, 22)
        Me.optNoFilter.TabIndex = 0
        Me.optNoFilter.TabStop = True
        Me.optNoFilter.Text = "No filter"
        Me.optNoFilter.UseVisualStyleBackColor = True
        '
        'optBandPass
        '
        Me.optBandPass.AutoSize = True
        Me.optBandPass.Location = New System.Drawing.Point(46, 89)
        Me.optBandPass.Name = "optBandPass"
        Me.optBandPass.Size = New System.Drawing.Size(373, 22)
        Me.optBandPass.TabIndex = 3
        Me.optBandPass.Text = "Band pass filter (Allow frequencies between 2 values)"
        Me.optBandPass.UseVisualStyleBackColor = True
        '
        'optHighPass
        '
        Me.optHighPass.AutoSize = True
        Me.optHighPass.Location = New System.Drawing.Point(46, 61)
        Me.optHighPass.Name = "optHighPass"
        Me.optHighPass.Size = New System.Drawing.Size(337, 22)
        Me.optHighPass.TabIndex = 2
        Me.optHighPass.Text = "High pass filter (filter frequencies below a value)"
        Me.optHighPass.UseVisualStyleBackColor = True
        '
        'optLowPass
        '
        Me.optLowPass.AutoSize = True
        Me.optLowPass.Location = New System.Drawing.Point(46, 33)
        Me.optLowPass.Name = "optLowPass"
        Me.optLowPass.Size = New System.Drawing.Size(336, 22)
        Me.optLowPass.TabIndex = 1
        Me.optLowPass.Text = "Low pass filter (filter frequencies above a value)"
        Me.optLowPass.UseVisualStyleBackColor = True
        '
        'chkDemean
        '
        Me.chkDemean.AutoSize = True
        Me.chkDemean.Location = New System.Drawing.Point(55, 22)
        Me.chkDemean.Name = "chkDemean"
        Me.chkDemean.Size = New System.Drawing.Size(216, 17)
        Me.chkDemean.TabIndex = 0
        Me.chkDemean.Text = "De-mean (Centres the data. Applied first)"
        Me.chkDemean.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdPrevNote)
        Me.Panel1.Controls.Add(Me.cmdPlot)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.optSaveDisplay)
        Me.Panel1.Controls.Add(Me.optSave)
        Me.Panel1.Controls.Add(Me.optDisplay)
        Me.Panel1.Location = New System.Drawing.Point(16, 538)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(841, 69)
        Me.Panel1.TabIndex = 3
        '
        'cmdPrevNote
        '
        Me.cmdPrevNote.FlatAppearance.BorderSize = 0
        Me.cmdPrevNote.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPrevNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrevNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevNote.Location = New System.Drawing.Point(497, 42)
        Me.cmdPrevNote.Name = "cmdPrevNote"
        Me.cmdPrevNote.Size = New System.Drawing.Size(161, 23)
        Me.cmdPrevNote.TabIndex = 5
        Me.cmdPrevNote.Text = "Note about Preview"
        Me.cmdPrevNote.UseVisualStyleBackColor = True
        '
        'cmdPlot
        '
        Me.cmdPlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlot.Location = New System.Drawing.Point(721, 5)
        Me.cmdPlot.Name = "cmdPlot"
        Me.cmdPlot.Size = New System.Drawing.Size(106, 60)
        Me.cmdPlot.TabIndex = 3
        Me.cmdPlot.Text = "&Plot"
        Me.cmdPlot.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Firebrick
        Me.Label13.Location = New System.Drawing.Point(101, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(307, 15)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Folder will be requested after the 'plot' button is clicked."
        '
        'optSaveDisplay
        '
        Me.optSaveDisplay.AutoSize = True
        Me.optSaveDisplay.Location = New System.Drawing.Point(104, 16)
        Me.optSaveDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.optSaveDisplay.Name = "optSaveDisplay"
        Me.optSaveDisplay.Size = New System.Drawing.Size(176, 22)
        Me.optSaveDisplay.TabIndex = 0
        Me.optSaveDisplay.Text = "Save to Disk && Display"
        Me.optSaveDisplay.UseVisualStyleBackColor = True
        '
        'optSave
        '
        Me.optSave.AutoSize = True
        Me.optSave.Location = New System.Drawing.Point(314, 16)
        Me.optSave.Margin = New System.Windows.Forms.Padding(4)
        Me.optSave.Name = "optSave"
        Me.optSave.Size = New System.Drawing.Size(154, 22)
        Me.optSave.TabIndex = 1
        Me.optSave.Text = "Save Image to Disk"
        Me.optSave.UseVisualStyleBackColor = True
        '
        'optDisplay
        '
        Me.optDisplay.AutoSize = True
        Me.optDisplay.Checked = True
        Me.optDisplay.Location = New System.Drawing.Point(517, 16)
        Me.optDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.optDisplay.Name = "optDisplay"
        Me.optDisplay.Size = New System.Drawing.Size(118, 22)
        Me.optDisplay.TabIndex = 2
        Me.optDisplay.TabStop = True
        Me.optDisplay.Text = "Display Image"
        Me.optDisplay.UseVisualStyleBackColor = True
        '
        'tmrLBD
        '
        Me.tmrLBD.Interval = 500
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnReload, Me.tsbtnClose, Me.tsbtnCloseNoSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnReload
        '
        Me.tsbtnReload.Image = My.Resources.Resources.applications_16
        Me.tsbtnReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnReload.Name = "tsbtnReload"
        Me.tsbtnReload.Size = New System.Drawing.Size(138, 22)
        Me.tsbtnReload.Text = "Reload inital values"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.Image = My.Resources.Resources.close_16
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(59, 22)
        Me.tsbtnClose.Text = "Close"
        '
        'tsbtnCloseNoSave
        '
        Me.tsbtnCloseNoSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCloseNoSave.Image = My.Resources.Resources.close_16
        Me.tsbtnCloseNoSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCloseNoSave.Name = "tsbtnCloseNoSave"
        Me.tsbtnCloseNoSave.Size = New System.Drawing.Size(208, 22)
        Me.tsbtnCloseNoSave.Text = "Close WITHOUT saving settings"
        '
        'FTSPlot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(869, 668)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FTSPlot"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Series Plot"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtChan As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLoc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents optCorrect As System.Windows.Forms.RadioButton
    Friend WithEvents txtDivScale As System.Windows.Forms.TextBox
    Friend WithEvents txtScale As System.Windows.Forms.TextBox
    Friend WithEvents optNoScale As System.Windows.Forms.RadioButton
    Friend WithEvents optAutoScale As System.Windows.Forms.RadioButton
    Friend WithEvents optDivscale As System.Windows.Forms.RadioButton
    Friend WithEvents optScale As System.Windows.Forms.RadioButton
    Friend WithEvents txtHighValue As System.Windows.Forms.TextBox
    Friend WithEvents txtLowValue As System.Windows.Forms.TextBox
    Friend WithEvents lblUBPCap As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optNoFilter As System.Windows.Forms.RadioButton
    Friend WithEvents optBandPass As System.Windows.Forms.RadioButton
    Friend WithEvents optHighPass As System.Windows.Forms.RadioButton
    Friend WithEvents optLowPass As System.Windows.Forms.RadioButton
    Friend WithEvents chkDemean As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents optSaveDisplay As System.Windows.Forms.RadioButton
    Friend WithEvents optSave As System.Windows.Forms.RadioButton
    Friend WithEvents optDisplay As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents chkAA As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdPlot As System.Windows.Forms.Button
    Friend WithEvents chkUseDuration As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents opt12Z As System.Windows.Forms.RadioButton
    Friend WithEvents optENZ As System.Windows.Forms.RadioButton
    Friend WithEvents cmdPrevNote As System.Windows.Forms.Button
    Friend WithEvents cboStations As System.Windows.Forms.ComboBox
    Friend WithEvents cboNetworks As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents optManual As System.Windows.Forms.RadioButton
    Friend WithEvents optDropdown As System.Windows.Forms.RadioButton
    Friend WithEvents cboLocations As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmrLBD As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCloseNoSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdBPReload As Button
End Class
