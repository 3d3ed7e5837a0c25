<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWebSounds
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FWebSounds))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkUseDuration = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudDuration = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAdvanced = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboLocations = New System.Windows.Forms.ComboBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.optManual = New System.Windows.Forms.RadioButton
        Me.optDropdown = New System.Windows.Forms.RadioButton
        Me.cboStations = New System.Windows.Forms.ComboBox
        Me.cboNetworks = New System.Windows.Forms.ComboBox
        Me.txtChan = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLoc = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkDRCompression = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtHZValue = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlScaling = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.optCorrect = New System.Windows.Forms.RadioButton
        Me.txtDivScale = New System.Windows.Forms.TextBox
        Me.txtScale = New System.Windows.Forms.TextBox
        Me.optNoScale = New System.Windows.Forms.RadioButton
        Me.optAutoScale = New System.Windows.Forms.RadioButton
        Me.optDivscale = New System.Windows.Forms.RadioButton
        Me.optScale = New System.Windows.Forms.RadioButton
        Me.pnlFilters = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmdBPReload = New System.Windows.Forms.Button
        Me.optNoFilter = New System.Windows.Forms.RadioButton
        Me.optBandPass = New System.Windows.Forms.RadioButton
        Me.optHighPass = New System.Windows.Forms.RadioButton
        Me.optLowPass = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtHighValue = New System.Windows.Forms.TextBox
        Me.lblUBPCap = New System.Windows.Forms.Label
        Me.txtLowValue = New System.Windows.Forms.TextBox
        Me.chkDemean = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.optAudacity = New System.Windows.Forms.RadioButton
        Me.optDefaultPlayer = New System.Windows.Forms.RadioButton
        Me.cmdPlayNote = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.optSavePlay = New System.Windows.Forms.RadioButton
        Me.optSave = New System.Windows.Forms.RadioButton
        Me.optPlay = New System.Windows.Forms.RadioButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbtnReload = New System.Windows.Forms.ToolStripButton
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCloseNoSave = New System.Windows.Forms.ToolStripButton
        Me.tmrLBD = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.cmdFetch = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlScaling.SuspendLayout()
        Me.pnlFilters.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(12, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(825, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.GroupBox2.Location = New System.Drawing.Point(14, 275)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(373, 220)
        Me.GroupBox2.TabIndex = 3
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
        Me.GroupBox1.Controls.Add(Me.chkAdvanced)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.cboLocations)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.cboStations)
        Me.GroupBox1.Controls.Add(Me.cboNetworks)
        Me.GroupBox1.Controls.Add(Me.txtChan)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtLoc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 70)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(373, 195)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Station/Channel Data"
        '
        'chkAdvanced
        '
        Me.chkAdvanced.AutoSize = True
        Me.chkAdvanced.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdvanced.Location = New System.Drawing.Point(11, 157)
        Me.chkAdvanced.Name = "chkAdvanced"
        Me.chkAdvanced.Size = New System.Drawing.Size(341, 20)
        Me.chkAdvanced.TabIndex = 19
        Me.chkAdvanced.Text = "Advanced mode (Enables Filter and Scaling options)"
        Me.chkAdvanced.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(229, 126)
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
        'txtChan
        '
        Me.txtChan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChan.Enabled = False
        Me.txtChan.Location = New System.Drawing.Point(280, 123)
        Me.txtChan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChan.MaxLength = 5
        Me.txtChan.Name = "txtChan"
        Me.txtChan.Size = New System.Drawing.Size(69, 24)
        Me.txtChan.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(129, 126)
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
        Me.txtLoc.Location = New System.Drawing.Point(170, 123)
        Me.txtLoc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLoc.MaxLength = 3
        Me.txtLoc.Name = "txtLoc"
        Me.txtLoc.Size = New System.Drawing.Size(50, 24)
        Me.txtLoc.TabIndex = 2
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Network"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkDRCompression)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtHZValue)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.pnlScaling)
        Me.GroupBox3.Controls.Add(Me.pnlFilters)
        Me.GroupBox3.Controls.Add(Me.chkDemean)
        Me.GroupBox3.Location = New System.Drawing.Point(395, 70)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(442, 425)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Filter && Output Options"
        '
        'chkDRCompression
        '
        Me.chkDRCompression.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDRCompression.Location = New System.Drawing.Point(291, 378)
        Me.chkDRCompression.Name = "chkDRCompression"
        Me.chkDRCompression.Size = New System.Drawing.Size(144, 37)
        Me.chkDRCompression.TabIndex = 14
        Me.chkDRCompression.Text = "Dynamic Range Compression"
        Me.chkDRCompression.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Firebrick
        Me.Label16.Location = New System.Drawing.Point(95, 407)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 15)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Defaults to 16,000Hz if no entry"
        '
        'txtHZValue
        '
        Me.txtHZValue.Location = New System.Drawing.Point(156, 382)
        Me.txtHZValue.Name = "txtHZValue"
        Me.txtHZValue.Size = New System.Drawing.Size(115, 24)
        Me.txtHZValue.TabIndex = 10
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 385)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 18)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Output File Hz value"
        '
        'pnlScaling
        '
        Me.pnlScaling.Controls.Add(Me.Label14)
        Me.pnlScaling.Controls.Add(Me.optCorrect)
        Me.pnlScaling.Controls.Add(Me.txtDivScale)
        Me.pnlScaling.Controls.Add(Me.txtScale)
        Me.pnlScaling.Controls.Add(Me.optNoScale)
        Me.pnlScaling.Controls.Add(Me.optAutoScale)
        Me.pnlScaling.Controls.Add(Me.optDivscale)
        Me.pnlScaling.Controls.Add(Me.optScale)
        Me.pnlScaling.Enabled = False
        Me.pnlScaling.Location = New System.Drawing.Point(9, 226)
        Me.pnlScaling.Name = "pnlScaling"
        Me.pnlScaling.Size = New System.Drawing.Size(427, 148)
        Me.pnlScaling.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Firebrick
        Me.Label14.Location = New System.Drawing.Point(247, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(171, 78)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "These settings are probably not usuful when producing sound files."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'pnlFilters
        '
        Me.pnlFilters.Controls.Add(Me.Label20)
        Me.pnlFilters.Controls.Add(Me.cmdBPReload)
        Me.pnlFilters.Controls.Add(Me.optNoFilter)
        Me.pnlFilters.Controls.Add(Me.optBandPass)
        Me.pnlFilters.Controls.Add(Me.optHighPass)
        Me.pnlFilters.Controls.Add(Me.optLowPass)
        Me.pnlFilters.Controls.Add(Me.Label11)
        Me.pnlFilters.Controls.Add(Me.txtHighValue)
        Me.pnlFilters.Controls.Add(Me.lblUBPCap)
        Me.pnlFilters.Controls.Add(Me.txtLowValue)
        Me.pnlFilters.Enabled = False
        Me.pnlFilters.Location = New System.Drawing.Point(9, 57)
        Me.pnlFilters.Name = "pnlFilters"
        Me.pnlFilters.Size = New System.Drawing.Size(427, 170)
        Me.pnlFilters.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Firebrick
        Me.Label20.Location = New System.Drawing.Point(193, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(231, 21)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Normally best for sound"
        '
        'cmdBPReload
        '
        Me.cmdBPReload.Image = My.Resources.Resources.applications_16
        Me.cmdBPReload.Location = New System.Drawing.Point(391, 125)
        Me.cmdBPReload.Name = "cmdBPReload"
        Me.cmdBPReload.Size = New System.Drawing.Size(23, 26)
        Me.cmdBPReload.TabIndex = 13
        Me.cmdBPReload.UseVisualStyleBackColor = True
        Me.cmdBPReload.Visible = False
        '
        'optNoFilter
        '
        Me.optNoFilter.AutoSize = True
        Me.optNoFilter.Checked = True
        Me.optNoFilter.Location = New System.Drawing.Point(46, 4)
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
        Me.optBandPass.Location = New System.Drawing.Point(46, 87)
        Me.optBandPass.Name = "optBandPass"
        Me.optBandPass.Size = New System.Drawing.Size(373, 22)
        Me.optBandPass.TabIndex = 3
        Me.optBandPass.Text = "Band pass filter (Allow frequencies between 2 values)"
        Me.optBandPass.UseVisualStyleBackColor = True
        '
        'optHighPass
        '
        Me.optHighPass.AutoSize = True
        Me.optHighPass.Location = New System.Drawing.Point(46, 59)
        Me.optHighPass.Name = "optHighPass"
        Me.optHighPass.Size = New System.Drawing.Size(337, 22)
        Me.optHighPass.TabIndex = 2
        Me.optHighPass.Text = "High pass filter (filter frequencies below a value)"
        Me.optHighPass.UseVisualStyleBackColor = True
        '
        'optLowPass
        '
        Me.optLowPass.AutoSize = True
        Me.optLowPass.Location = New System.Drawing.Point(46, 31)
        Me.optLowPass.Name = "optLowPass"
        Me.optLowPass.Size = New System.Drawing.Size(336, 22)
        Me.optLowPass.TabIndex = 1
        Me.optLowPass.Text = "Low pass filter (filter frequencies above a value)"
        Me.optLowPass.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(246, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Lower, Low pass or high Pass value"
        '
        'txtHighValue
        '
        Me.txtHighValue.Enabled = False
        Me.txtHighValue.Location = New System.Drawing.Point(296, 140)
        Me.txtHighValue.Name = "txtHighValue"
        Me.txtHighValue.Size = New System.Drawing.Size(90, 24)
        Me.txtHighValue.TabIndex = 5
        '
        'lblUBPCap
        '
        Me.lblUBPCap.AutoSize = True
        Me.lblUBPCap.Enabled = False
        Me.lblUBPCap.Location = New System.Drawing.Point(30, 143)
        Me.lblUBPCap.Name = "lblUBPCap"
        Me.lblUBPCap.Size = New System.Drawing.Size(158, 18)
        Me.lblUBPCap.TabIndex = 4
        Me.lblUBPCap.Text = "Upper band pass value"
        '
        'txtLowValue
        '
        Me.txtLowValue.Location = New System.Drawing.Point(296, 114)
        Me.txtLowValue.Name = "txtLowValue"
        Me.txtLowValue.Size = New System.Drawing.Size(90, 24)
        Me.txtLowValue.TabIndex = 3
        '
        'chkDemean
        '
        Me.chkDemean.AutoSize = True
        Me.chkDemean.Enabled = False
        Me.chkDemean.Location = New System.Drawing.Point(55, 22)
        Me.chkDemean.Name = "chkDemean"
        Me.chkDemean.Size = New System.Drawing.Size(293, 22)
        Me.chkDemean.TabIndex = 0
        Me.chkDemean.Text = "De-mean (Centres the data. Applied first)"
        Me.chkDemean.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.cmdPlayNote)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.optSavePlay)
        Me.Panel1.Controls.Add(Me.optSave)
        Me.Panel1.Controls.Add(Me.optPlay)
        Me.Panel1.Location = New System.Drawing.Point(14, 501)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(823, 69)
        Me.Panel1.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.optAudacity)
        Me.Panel5.Controls.Add(Me.optDefaultPlayer)
        Me.Panel5.Location = New System.Drawing.Point(586, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(234, 63)
        Me.Panel5.TabIndex = 6
        '
        'optAudacity
        '
        Me.optAudacity.AutoSize = True
        Me.optAudacity.Location = New System.Drawing.Point(15, 32)
        Me.optAudacity.Name = "optAudacity"
        Me.optAudacity.Size = New System.Drawing.Size(161, 22)
        Me.optAudacity.TabIndex = 1
        Me.optAudacity.Text = "Launch into Audacity"
        Me.optAudacity.UseVisualStyleBackColor = True
        '
        'optDefaultPlayer
        '
        Me.optDefaultPlayer.AutoSize = True
        Me.optDefaultPlayer.Checked = True
        Me.optDefaultPlayer.Location = New System.Drawing.Point(15, 4)
        Me.optDefaultPlayer.Name = "optDefaultPlayer"
        Me.optDefaultPlayer.Size = New System.Drawing.Size(188, 22)
        Me.optDefaultPlayer.TabIndex = 0
        Me.optDefaultPlayer.TabStop = True
        Me.optDefaultPlayer.Text = "Use default sound player"
        Me.optDefaultPlayer.UseVisualStyleBackColor = True
        '
        'cmdPlayNote
        '
        Me.cmdPlayNote.FlatAppearance.BorderSize = 0
        Me.cmdPlayNote.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPlayNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPlayNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlayNote.Location = New System.Drawing.Point(395, 39)
        Me.cmdPlayNote.Name = "cmdPlayNote"
        Me.cmdPlayNote.Size = New System.Drawing.Size(161, 23)
        Me.cmdPlayNote.TabIndex = 5
        Me.cmdPlayNote.Text = "Note about Playing"
        Me.cmdPlayNote.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Firebrick
        Me.Label13.Location = New System.Drawing.Point(49, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(317, 15)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Folder will be requested after the 'Fetch' button is clicked."
        '
        'optSavePlay
        '
        Me.optSavePlay.AutoSize = True
        Me.optSavePlay.Location = New System.Drawing.Point(9, 7)
        Me.optSavePlay.Margin = New System.Windows.Forms.Padding(4)
        Me.optSavePlay.Name = "optSavePlay"
        Me.optSavePlay.Size = New System.Drawing.Size(156, 22)
        Me.optSavePlay.TabIndex = 0
        Me.optSavePlay.Text = "Save to Disk && Play"
        Me.optSavePlay.UseVisualStyleBackColor = True
        '
        'optSave
        '
        Me.optSave.AutoSize = True
        Me.optSave.Location = New System.Drawing.Point(215, 7)
        Me.optSave.Margin = New System.Windows.Forms.Padding(4)
        Me.optSave.Name = "optSave"
        Me.optSave.Size = New System.Drawing.Size(184, 22)
        Me.optSave.TabIndex = 1
        Me.optSave.Text = "Save Sound File to Disk"
        Me.optSave.UseVisualStyleBackColor = True
        '
        'optPlay
        '
        Me.optPlay.AutoSize = True
        Me.optPlay.Checked = True
        Me.optPlay.Location = New System.Drawing.Point(421, 7)
        Me.optPlay.Margin = New System.Windows.Forms.Padding(4)
        Me.optPlay.Name = "optPlay"
        Me.optPlay.Size = New System.Drawing.Size(135, 22)
        Me.optPlay.TabIndex = 2
        Me.optPlay.TabStop = True
        Me.optPlay.Text = "Play Sound Only"
        Me.optPlay.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnReload, Me.tsbtnClose, Me.tsbtnCloseNoSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(849, 25)
        Me.ToolStrip1.TabIndex = 9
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
        'tmrLBD
        '
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(6, 30)
        Me.LinkLabel1.Location = New System.Drawing.Point(33, 580)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(276, 22)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Go to IRIS Time Series Web Page Help"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'cmdFetch
        '
        Me.cmdFetch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFetch.Location = New System.Drawing.Point(725, 577)
        Me.cmdFetch.Name = "cmdFetch"
        Me.cmdFetch.Size = New System.Drawing.Size(106, 51)
        Me.cmdFetch.TabIndex = 10
        Me.cmdFetch.Text = "&Fetch"
        Me.cmdFetch.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(24, 602)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(691, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "IRIS Time Series web services are betond the control of IxneNex and use of thi" & _
            "s form will depend upon IRIS web service availability."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FWebSounds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(849, 640)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdFetch)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.Name = "FWebSounds"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IRIS timeseries Web Sounds"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlScaling.ResumeLayout(False)
        Me.pnlScaling.PerformLayout()
        Me.pnlFilters.ResumeLayout(False)
        Me.pnlFilters.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseDuration As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboLocations As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents optManual As System.Windows.Forms.RadioButton
    Friend WithEvents optDropdown As System.Windows.Forms.RadioButton
    Friend WithEvents cboStations As System.Windows.Forms.ComboBox
    Friend WithEvents cboNetworks As System.Windows.Forms.ComboBox
    Friend WithEvents txtChan As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLoc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBPReload As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtHZValue As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlScaling As System.Windows.Forms.Panel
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
    Friend WithEvents pnlFilters As System.Windows.Forms.Panel
    Friend WithEvents optNoFilter As System.Windows.Forms.RadioButton
    Friend WithEvents optBandPass As System.Windows.Forms.RadioButton
    Friend WithEvents optHighPass As System.Windows.Forms.RadioButton
    Friend WithEvents optLowPass As System.Windows.Forms.RadioButton
    Friend WithEvents chkDemean As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdPlayNote As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents optSavePlay As System.Windows.Forms.RadioButton
    Friend WithEvents optSave As System.Windows.Forms.RadioButton
    Friend WithEvents optPlay As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tmrLBD As System.Windows.Forms.Timer
    Friend WithEvents tsbtnReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCloseNoSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkDRCompression As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents optAudacity As System.Windows.Forms.RadioButton
    Friend WithEvents optDefaultPlayer As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdFetch As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkAdvanced As System.Windows.Forms.CheckBox
End Class
