Imports QVSData
Namespace Global.CynoZa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLoadSeismo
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
        Me.tsbtnLoadData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnRefreshCurrent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnBatch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnOutputCSV = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGraph = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnWaveAuto = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblNet = New System.Windows.Forms.Label()
        Me.lblElevation = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDeltaValue = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblLatitude = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLongitude = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblComponent = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDataElements = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDataDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStation = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.chkLaunchAudacity = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblNeedsRefresh = New System.Windows.Forms.Label()
        Me.chkProportional = New System.Windows.Forms.CheckBox()
        Me.chkNormalise = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblClipped = New System.Windows.Forms.Label()
        Me.cmdClipHelp = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudClipping = New System.Windows.Forms.NumericUpDown()
        Me.chkClipIncoming = New System.Windows.Forms.CheckBox()
        Me.cmdCreateWave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblConcatenating = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbarVolume = New System.Windows.Forms.TrackBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nudEchoOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblPlayTime = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkEcho2 = New System.Windows.Forms.CheckBox()
        Me.cboChannels = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudSampleRate = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboBits = New System.Windows.Forms.ComboBox()
        Me.chkAdjustOffset = New System.Windows.Forms.CheckBox()
        Me.lblMaxPoint = New System.Windows.Forms.Label()
        Me.lblMinPoint = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pbarWrite = New System.Windows.Forms.ProgressBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.zgrphWave = New ZedGraph.ZedGraphControl()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudClipping, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tbarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEchoOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSampleRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnLoadData, Me.ToolStripSeparator1, Me.tsbtnRefreshCurrent, Me.ToolStripSeparator2, Me.tsbtnBatch, Me.ToolStripSeparator3, Me.tsbtnOutputCSV, Me.tsbtnGraph, Me.tsbtnWaveAuto, Me.tsbtnClose, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(892, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnLoadData
        '
        Me.tsbtnLoadData.Image = My.Resources.Resources.arrow_up_16_nb
        Me.tsbtnLoadData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLoadData.Name = "tsbtnLoadData"
        Me.tsbtnLoadData.Size = New System.Drawing.Size(85, 22)
        Me.tsbtnLoadData.Text = "&Load Data"
        Me.tsbtnLoadData.ToolTipText = "Loads a seismo data file"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnRefreshCurrent
        '
        Me.tsbtnRefreshCurrent.Enabled = False
        Me.tsbtnRefreshCurrent.Image = My.Resources.Resources.refresh_16
        Me.tsbtnRefreshCurrent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRefreshCurrent.Name = "tsbtnRefreshCurrent"
        Me.tsbtnRefreshCurrent.Size = New System.Drawing.Size(96, 22)
        Me.tsbtnRefreshCurrent.Text = "&Refresh File"
        Me.tsbtnRefreshCurrent.ToolTipText = "Re-loads the current data file from disk"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnBatch
        '
        Me.tsbtnBatch.Image = My.Resources.Resources.copy_16
        Me.tsbtnBatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBatch.Name = "tsbtnBatch"
        Me.tsbtnBatch.Size = New System.Drawing.Size(107, 22)
        Me.tsbtnBatch.Text = "&Batch Process"
        Me.tsbtnBatch.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator3.Visible = False
        '
        'tsbtnOutputCSV
        '
        Me.tsbtnOutputCSV.Enabled = False
        Me.tsbtnOutputCSV.Image = My.Resources.Resources.documents_16
        Me.tsbtnOutputCSV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOutputCSV.Name = "tsbtnOutputCSV"
        Me.tsbtnOutputCSV.Size = New System.Drawing.Size(139, 22)
        Me.tsbtnOutputCSV.Text = "&Create CSV of Data"
        '
        'tsbtnGraph
        '
        Me.tsbtnGraph.Image = My.Resources.Resources.Graph_16
        Me.tsbtnGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGraph.Name = "tsbtnGraph"
        Me.tsbtnGraph.Size = New System.Drawing.Size(83, 22)
        Me.tsbtnGraph.Text = "Graph ON"
        '
        'tsbtnWaveAuto
        '
        Me.tsbtnWaveAuto.Image = My.Resources.Resources.Sound
        Me.tsbtnWaveAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWaveAuto.Name = "tsbtnWaveAuto"
        Me.tsbtnWaveAuto.Size = New System.Drawing.Size(105, 22)
        Me.tsbtnWaveAuto.Text = "Wave Manual"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.Image = My.Resources.Resources.close_16
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(48, 22)
        Me.tsbtnClose.Text = "&Exit"
        Me.tsbtnClose.ToolTipText = "Closes this screen"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(53, 22)
        Me.tsbtnHelp.Text = "&Help"
        Me.tsbtnHelp.ToolTipText = "Show the Audio centre help"
        '
        'pnlTop
        '
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTop.Controls.Add(Me.lblNet)
        Me.pnlTop.Controls.Add(Me.lblElevation)
        Me.pnlTop.Controls.Add(Me.Label7)
        Me.pnlTop.Controls.Add(Me.lblDeltaValue)
        Me.pnlTop.Controls.Add(Me.Label10)
        Me.pnlTop.Controls.Add(Me.lblLatitude)
        Me.pnlTop.Controls.Add(Me.Label5)
        Me.pnlTop.Controls.Add(Me.lblLongitude)
        Me.pnlTop.Controls.Add(Me.Label8)
        Me.pnlTop.Controls.Add(Me.lblComponent)
        Me.pnlTop.Controls.Add(Me.Label4)
        Me.pnlTop.Controls.Add(Me.lblDataElements)
        Me.pnlTop.Controls.Add(Me.Label6)
        Me.pnlTop.Controls.Add(Me.lblDataDate)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.lblStation)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 25)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(892, 63)
        Me.pnlTop.TabIndex = 2
        '
        'lblNet
        '
        Me.lblNet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNet.Location = New System.Drawing.Point(225, 9)
        Me.lblNet.Name = "lblNet"
        Me.lblNet.Size = New System.Drawing.Size(45, 18)
        Me.lblNet.TabIndex = 16
        Me.lblNet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblElevation
        '
        Me.lblElevation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblElevation.Location = New System.Drawing.Point(756, 9)
        Me.lblElevation.Name = "lblElevation"
        Me.lblElevation.Size = New System.Drawing.Size(111, 18)
        Me.lblElevation.TabIndex = 15
        Me.lblElevation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(676, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Elev"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeltaValue
        '
        Me.lblDeltaValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeltaValue.Location = New System.Drawing.Point(756, 35)
        Me.lblDeltaValue.Name = "lblDeltaValue"
        Me.lblDeltaValue.Size = New System.Drawing.Size(111, 18)
        Me.lblDeltaValue.TabIndex = 13
        Me.lblDeltaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(676, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "File Hz rate"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLatitude
        '
        Me.lblLatitude.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLatitude.Location = New System.Drawing.Point(556, 9)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(115, 18)
        Me.lblLatitude.TabIndex = 11
        Me.lblLatitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(505, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Lat"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLongitude
        '
        Me.lblLongitude.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLongitude.Location = New System.Drawing.Point(556, 35)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(115, 18)
        Me.lblLongitude.TabIndex = 9
        Me.lblLongitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(505, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Lon"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComponent
        '
        Me.lblComponent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComponent.Location = New System.Drawing.Point(401, 9)
        Me.lblComponent.Name = "lblComponent"
        Me.lblComponent.Size = New System.Drawing.Size(97, 18)
        Me.lblComponent.TabIndex = 7
        Me.lblComponent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(289, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Component"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataElements
        '
        Me.lblDataElements.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataElements.Location = New System.Drawing.Point(401, 35)
        Me.lblDataElements.Name = "lblDataElements"
        Me.lblDataElements.Size = New System.Drawing.Size(97, 18)
        Me.lblDataElements.TabIndex = 5
        Me.lblDataElements.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(249, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Data Elements Loaded"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataDate
        '
        Me.lblDataDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDate.Location = New System.Drawing.Point(87, 35)
        Me.lblDataDate.Name = "lblDataDate"
        Me.lblDataDate.Size = New System.Drawing.Size(156, 18)
        Me.lblDataDate.TabIndex = 3
        Me.lblDataDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Data Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStation
        '
        Me.lblStation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStation.Location = New System.Drawing.Point(122, 9)
        Me.lblStation.Name = "lblStation"
        Me.lblStation.Size = New System.Drawing.Size(97, 18)
        Me.lblStation.TabIndex = 1
        Me.lblStation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selected Station"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBottom.Controls.Add(Me.chkLaunchAudacity)
        Me.pnlBottom.Controls.Add(Me.Label12)
        Me.pnlBottom.Controls.Add(Me.lblNeedsRefresh)
        Me.pnlBottom.Controls.Add(Me.chkProportional)
        Me.pnlBottom.Controls.Add(Me.chkNormalise)
        Me.pnlBottom.Controls.Add(Me.GroupBox2)
        Me.pnlBottom.Controls.Add(Me.cmdCreateWave)
        Me.pnlBottom.Controls.Add(Me.GroupBox1)
        Me.pnlBottom.Controls.Add(Me.chkAdjustOffset)
        Me.pnlBottom.Controls.Add(Me.lblMaxPoint)
        Me.pnlBottom.Controls.Add(Me.lblMinPoint)
        Me.pnlBottom.Controls.Add(Me.Label9)
        Me.pnlBottom.Controls.Add(Me.Label2)
        Me.pnlBottom.Controls.Add(Me.pbarWrite)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 367)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(892, 203)
        Me.pnlBottom.TabIndex = 4
        '
        'chkLaunchAudacity
        '
        Me.chkLaunchAudacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLaunchAudacity.AutoSize = True
        Me.chkLaunchAudacity.Location = New System.Drawing.Point(691, 116)
        Me.chkLaunchAudacity.Name = "chkLaunchAudacity"
        Me.chkLaunchAudacity.Size = New System.Drawing.Size(141, 20)
        Me.chkLaunchAudacity.TabIndex = 34
        Me.chkLaunchAudacity.Text = "Launch file on finish"
        Me.chkLaunchAudacity.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(256, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(199, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Required parameters for 16 bit wave files"
        '
        'lblNeedsRefresh
        '
        Me.lblNeedsRefresh.BackColor = System.Drawing.Color.Yellow
        Me.lblNeedsRefresh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNeedsRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNeedsRefresh.Location = New System.Drawing.Point(508, 41)
        Me.lblNeedsRefresh.Name = "lblNeedsRefresh"
        Me.lblNeedsRefresh.Size = New System.Drawing.Size(149, 21)
        Me.lblNeedsRefresh.TabIndex = 32
        Me.lblNeedsRefresh.Text = "* Refresh Needed *"
        Me.lblNeedsRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNeedsRefresh, "Will automatically refresh if you create a wave file")
        Me.lblNeedsRefresh.Visible = False
        '
        'chkProportional
        '
        Me.chkProportional.AutoSize = True
        Me.chkProportional.Location = New System.Drawing.Point(511, 11)
        Me.chkProportional.Name = "chkProportional"
        Me.chkProportional.Size = New System.Drawing.Size(129, 20)
        Me.chkProportional.TabIndex = 29
        Me.chkProportional.Text = "As Output Values"
        Me.chkProportional.UseVisualStyleBackColor = True
        '
        'chkNormalise
        '
        Me.chkNormalise.AutoSize = True
        Me.chkNormalise.Checked = True
        Me.chkNormalise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNormalise.Enabled = False
        Me.chkNormalise.Location = New System.Drawing.Point(241, 31)
        Me.chkNormalise.Name = "chkNormalise"
        Me.chkNormalise.Size = New System.Drawing.Size(231, 20)
        Me.chkNormalise.TabIndex = 26
        Me.chkNormalise.Text = "Normalise the incoming waveform."
        Me.chkNormalise.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblClipped)
        Me.GroupBox2.Controls.Add(Me.cmdClipHelp)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.nudClipping)
        Me.GroupBox2.Controls.Add(Me.chkClipIncoming)
        Me.GroupBox2.Location = New System.Drawing.Point(673, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(193, 104)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Clipping"
        '
        'lblClipped
        '
        Me.lblClipped.BackColor = System.Drawing.Color.Red
        Me.lblClipped.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClipped.ForeColor = System.Drawing.Color.White
        Me.lblClipped.Location = New System.Drawing.Point(13, 69)
        Me.lblClipped.Name = "lblClipped"
        Me.lblClipped.Size = New System.Drawing.Size(160, 31)
        Me.lblClipped.TabIndex = 28
        Me.lblClipped.Text = "Incoming Data Clipped"
        Me.lblClipped.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblClipped.Visible = False
        '
        'cmdClipHelp
        '
        Me.cmdClipHelp.Image = My.Resources.Resources.help_16
        Me.cmdClipHelp.Location = New System.Drawing.Point(148, 40)
        Me.cmdClipHelp.Name = "cmdClipHelp"
        Me.cmdClipHelp.Size = New System.Drawing.Size(26, 24)
        Me.cmdClipHelp.TabIndex = 27
        Me.cmdClipHelp.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(98, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 16)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "+/-"
        '
        'nudClipping
        '
        Me.nudClipping.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudClipping.Location = New System.Drawing.Point(11, 41)
        Me.nudClipping.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudClipping.Minimum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudClipping.Name = "nudClipping"
        Me.nudClipping.Size = New System.Drawing.Size(81, 22)
        Me.nudClipping.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.nudClipping, "Clip value of the FILE data")
        Me.nudClipping.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'chkClipIncoming
        '
        Me.chkClipIncoming.AutoSize = True
        Me.chkClipIncoming.Location = New System.Drawing.Point(11, 19)
        Me.chkClipIncoming.Name = "chkClipIncoming"
        Me.chkClipIncoming.Size = New System.Drawing.Size(171, 20)
        Me.chkClipIncoming.TabIndex = 24
        Me.chkClipIncoming.Text = "Clip incoming wave form"
        Me.chkClipIncoming.UseVisualStyleBackColor = True
        '
        'cmdCreateWave
        '
        Me.cmdCreateWave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateWave.Location = New System.Drawing.Point(684, 141)
        Me.cmdCreateWave.Name = "cmdCreateWave"
        Me.cmdCreateWave.Size = New System.Drawing.Size(171, 40)
        Me.cmdCreateWave.TabIndex = 18
        Me.cmdCreateWave.Text = "Create WAVE File"
        Me.cmdCreateWave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblConcatenating)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.tbarVolume)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.nudEchoOffset)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.lblPlayTime)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.chkEcho2)
        Me.GroupBox1.Controls.Add(Me.cboChannels)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.nudSampleRate)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cboBits)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 113)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wave File Properties"
        '
        'lblConcatenating
        '
        Me.lblConcatenating.BackColor = System.Drawing.Color.DarkViolet
        Me.lblConcatenating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConcatenating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConcatenating.ForeColor = System.Drawing.Color.White
        Me.lblConcatenating.Location = New System.Drawing.Point(6, 20)
        Me.lblConcatenating.Name = "lblConcatenating"
        Me.lblConcatenating.Size = New System.Drawing.Size(138, 20)
        Me.lblConcatenating.TabIndex = 27
        Me.lblConcatenating.Text = "Concatenating"
        Me.lblConcatenating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblConcatenating.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(602, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 16)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Max"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(288, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 16)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Min"
        '
        'tbarVolume
        '
        Me.tbarVolume.AutoSize = False
        Me.tbarVolume.Location = New System.Drawing.Point(323, 15)
        Me.tbarVolume.Maximum = 32
        Me.tbarVolume.Name = "tbarVolume"
        Me.tbarVolume.Size = New System.Drawing.Size(273, 36)
        Me.tbarVolume.TabIndex = 24
        Me.tbarVolume.Value = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(160, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 16)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Adjust the volume"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(515, 87)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 16)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Bytes"
        '
        'nudEchoOffset
        '
        Me.nudEchoOffset.Enabled = False
        Me.nudEchoOffset.Location = New System.Drawing.Point(455, 85)
        Me.nudEchoOffset.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudEchoOffset.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEchoOffset.Name = "nudEchoOffset"
        Me.nudEchoOffset.Size = New System.Drawing.Size(54, 22)
        Me.nudEchoOffset.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.nudEchoOffset, "More offset = more echo")
        Me.nudEchoOffset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(386, 87)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 16)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Offset by:"
        '
        'lblPlayTime
        '
        Me.lblPlayTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPlayTime.Location = New System.Drawing.Point(521, 56)
        Me.lblPlayTime.Name = "lblPlayTime"
        Me.lblPlayTime.Size = New System.Drawing.Size(111, 19)
        Me.lblPlayTime.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(374, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(141, 16)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Approximate play time"
        '
        'chkEcho2
        '
        Me.chkEcho2.AutoSize = True
        Me.chkEcho2.Enabled = False
        Me.chkEcho2.Location = New System.Drawing.Point(204, 86)
        Me.chkEcho2.Name = "chkEcho2"
        Me.chkEcho2.Size = New System.Drawing.Size(156, 20)
        Me.chkEcho2.TabIndex = 7
        Me.chkEcho2.Text = "Echo second channel"
        Me.chkEcho2.UseVisualStyleBackColor = True
        '
        'cboChannels
        '
        Me.cboChannels.FormattingEnabled = True
        Me.cboChannels.Items.AddRange(New Object() {"Mono", "Stereo"})
        Me.cboChannels.Location = New System.Drawing.Point(98, 84)
        Me.cboChannels.Name = "cboChannels"
        Me.cboChannels.Size = New System.Drawing.Size(84, 24)
        Me.cboChannels.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 87)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 16)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Mono/Stereo"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(163, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Output wave Hz"
        '
        'nudSampleRate
        '
        Me.nudSampleRate.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSampleRate.Location = New System.Drawing.Point(269, 55)
        Me.nudSampleRate.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nudSampleRate.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSampleRate.Name = "nudSampleRate"
        Me.nudSampleRate.Size = New System.Drawing.Size(91, 22)
        Me.nudSampleRate.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nudSampleRate, "Sets the speed of playback.")
        Me.nudSampleRate.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Sample Bits"
        '
        'cboBits
        '
        Me.cboBits.FormattingEnabled = True
        Me.cboBits.Items.AddRange(New Object() {"8", "16"})
        Me.cboBits.Location = New System.Drawing.Point(98, 54)
        Me.cboBits.Name = "cboBits"
        Me.cboBits.Size = New System.Drawing.Size(51, 24)
        Me.cboBits.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboBits, "Sets the size of sample for the wave file.")
        '
        'chkAdjustOffset
        '
        Me.chkAdjustOffset.AutoSize = True
        Me.chkAdjustOffset.Checked = True
        Me.chkAdjustOffset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAdjustOffset.Enabled = False
        Me.chkAdjustOffset.Location = New System.Drawing.Point(241, 11)
        Me.chkAdjustOffset.Name = "chkAdjustOffset"
        Me.chkAdjustOffset.Size = New System.Drawing.Size(229, 20)
        Me.chkAdjustOffset.TabIndex = 10
        Me.chkAdjustOffset.Text = "Adjust V.Offset (Centre about zero)"
        Me.ToolTip1.SetToolTip(Me.chkAdjustOffset, "Makes the wave evenly spaced around 0. If off may cause clipping depending on oth" & _
                "er variables.")
        Me.chkAdjustOffset.UseVisualStyleBackColor = True
        '
        'lblMaxPoint
        '
        Me.lblMaxPoint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxPoint.Location = New System.Drawing.Point(113, 11)
        Me.lblMaxPoint.Name = "lblMaxPoint"
        Me.lblMaxPoint.Size = New System.Drawing.Size(97, 18)
        Me.lblMaxPoint.TabIndex = 9
        Me.lblMaxPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMinPoint
        '
        Me.lblMinPoint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMinPoint.Location = New System.Drawing.Point(113, 42)
        Me.lblMinPoint.Name = "lblMinPoint"
        Me.lblMinPoint.Size = New System.Drawing.Size(97, 18)
        Me.lblMinPoint.TabIndex = 8
        Me.lblMinPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Minimum point"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Maximum point"
        '
        'pbarWrite
        '
        Me.pbarWrite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbarWrite.Location = New System.Drawing.Point(18, 186)
        Me.pbarWrite.Name = "pbarWrite"
        Me.pbarWrite.Size = New System.Drawing.Size(849, 10)
        Me.pbarWrite.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbarWrite.TabIndex = 0
        Me.pbarWrite.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'zgrphWave
        '
        Me.zgrphWave.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zgrphWave.IsAutoScrollRange = True
        Me.zgrphWave.IsShowHScrollBar = True
        Me.zgrphWave.IsShowVScrollBar = True
        Me.zgrphWave.Location = New System.Drawing.Point(0, 86)
        Me.zgrphWave.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.zgrphWave.Name = "zgrphWave"
        Me.zgrphWave.ScrollGrace = 0R
        Me.zgrphWave.ScrollMaxX = 0R
        Me.zgrphWave.ScrollMaxY = 0R
        Me.zgrphWave.ScrollMaxY2 = 0R
        Me.zgrphWave.ScrollMinX = 0R
        Me.zgrphWave.ScrollMinY = 0R
        Me.zgrphWave.ScrollMinY2 = 0R
        Me.zgrphWave.Size = New System.Drawing.Size(892, 282)
        Me.zgrphWave.TabIndex = 5
        '
        'FLoadSeismo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(892, 572)
        Me.Controls.Add(Me.zgrphWave)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(900, 610)
        Me.Name = "FLoadSeismo"
        Me.Text = "Seismographic Audio Data Centre"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudClipping, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.tbarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEchoOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSampleRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnLoadData As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblStation As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDataDate As System.Windows.Forms.Label
    Friend WithEvents lblDataElements As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblComponent As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblElevation As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDeltaValue As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNet As System.Windows.Forms.Label
    Friend WithEvents pbarWrite As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMaxPoint As System.Windows.Forms.Label
    Friend WithEvents lblMinPoint As System.Windows.Forms.Label
    Friend WithEvents chkAdjustOffset As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCreateWave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboBits As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents nudSampleRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboChannels As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkEcho2 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnOutputCSV As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPlayTime As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nudEchoOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents tsbtnRefreshCurrent As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblClipped As System.Windows.Forms.Label
    Friend WithEvents cmdClipHelp As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudClipping As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkClipIncoming As System.Windows.Forms.CheckBox
    Friend WithEvents chkNormalise As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbarVolume As System.Windows.Forms.TrackBar
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkProportional As System.Windows.Forms.CheckBox
    Friend WithEvents lblNeedsRefresh As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tsbtnBatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblConcatenating As System.Windows.Forms.Label
    Friend WithEvents zgrphWave As ZedGraph.ZedGraphControl
    Friend WithEvents tsbtnGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnWaveAuto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkLaunchAudacity As System.Windows.Forms.CheckBox


End Class
End Namespace
