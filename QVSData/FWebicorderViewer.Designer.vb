Partial Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FWebicorderViewer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtStation = New System.Windows.Forms.TextBox()
        Me.txtNetwork = New System.Windows.Forms.TextBox()
        Me.txtChannel = New System.Windows.Forms.TextBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdProcessSelections = New System.Windows.Forms.Button()
        Me.lstFavs01 = New System.Windows.Forms.ListBox()
        Me.cmsList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsmnuDisplayListPlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsmnuListDisplayIMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsmnuListRemoveItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlTracePic = New System.Windows.Forms.Panel()
        Me.picTrace = New System.Windows.Forms.PictureBox()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdFly = New System.Windows.Forms.Button()
        Me.cmdFindStationInfo = New System.Windows.Forms.Button()
        Me.cmdStationSelect = New System.Windows.Forms.Button()
        Me.cmsPic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPmnuSavePlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsPmnuGetLatestPic = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPmnuGetStationInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPmnuPutPlotInfoInBoxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblStnCap = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tstripLower = New System.Windows.Forms.ToolStrip()
        Me.tsbtnViewPlot = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAddToFavs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSavePlot = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSaveLastXDays = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnViewStored = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsddbtnClipboard = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmnuLinkOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuBBStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuWebStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuBBImgStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuHTMLImgStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuWebLaunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnImageToClipboard = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExitViewer = New System.Windows.Forms.ToolStripButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tstripUpper = New System.Windows.Forms.ToolStrip()
        Me.tsbtnIRISWeb = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnIRISMonitor = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnITTO = New System.Windows.Forms.ToolStripButton()
        Me.tsddbtnMaintPRO = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmnuEditStations = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuReloadStations = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsddbtnMultiView = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmnuStoredSlideShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuStoredSideBySide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuGetFavNViewSlides = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuGetFavNViewSBS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtn100 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnFit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.pnlTOP = New System.Windows.Forms.Panel()
        Me.tabctrlSettings = New System.Windows.Forms.TabControl()
        Me.tabMainSet = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblJulian = New System.Windows.Forms.Label()
        Me.tabOutSet = New System.Windows.Forms.TabPage()
        Me.cmdMainFolder = New System.Windows.Forms.Button()
        Me.cboMainType = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdP2Folder = New System.Windows.Forms.Button()
        Me.cboPic2Type = New System.Windows.Forms.ComboBox()
        Me.chkScaledMono = New System.Windows.Forms.CheckBox()
        Me.lblP2Percent = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudP2ScalePercent = New System.Windows.Forms.NumericUpDown()
        Me.chkCreatePic2 = New System.Windows.Forms.CheckBox()
        Me.chkMainMono = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkScaleActive = New System.Windows.Forms.CheckBox()
        Me.txt06s = New System.Windows.Forms.TextBox()
        Me.nudHeight = New System.Windows.Forms.NumericUpDown()
        Me.txt05s = New System.Windows.Forms.TextBox()
        Me.cmdSDwn = New System.Windows.Forms.Button()
        Me.txt04s = New System.Windows.Forms.TextBox()
        Me.nudWidth = New System.Windows.Forms.NumericUpDown()
        Me.txt03s = New System.Windows.Forms.TextBox()
        Me.cmdSUp = New System.Windows.Forms.Button()
        Me.txt02s = New System.Windows.Forms.TextBox()
        Me.txt01s = New System.Windows.Forms.TextBox()
        Me.tabThumbs = New System.Windows.Forms.TabPage()
        Me.chkUseMainFolder = New System.Windows.Forms.CheckBox()
        Me.chkUseP2 = New System.Windows.Forms.CheckBox()
        Me.lblThumbPercent = New System.Windows.Forms.Label()
        Me.chkCreateThumb = New System.Windows.Forms.CheckBox()
        Me.cmdThumbFolder = New System.Windows.Forms.Button()
        Me.cboThumbType = New System.Windows.Forms.ComboBox()
        Me.chkThumbMono = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudThumSize = New System.Windows.Forms.NumericUpDown()
        Me.tabctrlFavs = New System.Windows.Forms.TabControl()
        Me.tabList01 = New System.Windows.Forms.TabPage()
        Me.tabList02 = New System.Windows.Forms.TabPage()
        Me.lstFavs02 = New System.Windows.Forms.ListBox()
        Me.tabList03 = New System.Windows.Forms.TabPage()
        Me.lstFavs03 = New System.Windows.Forms.ListBox()
        Me.tabSpecials = New System.Windows.Forms.TabPage()
        Me.lstFavsSpecial = New System.Windows.Forms.ListBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.tabctrlMain = New System.Windows.Forms.TabControl()
        Me.tabRealtime = New System.Windows.Forms.TabPage()
        Me.tabOther = New System.Windows.Forms.TabPage()
        Me.tabOther1 = New System.Windows.Forms.TabControl()
        Me.tabNZDrums = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdShowNZD = New System.Windows.Forms.Button()
        Me.chkTMode = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lstGeoNet = New System.Windows.Forms.ListBox()
        Me.tabBGS = New System.Windows.Forms.TabPage()
        Me.dtpBGS = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmdShowBGS = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dgvBGS = New System.Windows.Forms.DataGridView()
        Me.ukregion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.station = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.latitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.longitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shortcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.longcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboBGSPeriod = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tabCERI = New System.Windows.Forms.TabPage()
        Me.cboSlot = New System.Windows.Forms.ComboBox()
        Me.cmdShowCeri = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dgvCERI = New System.Windows.Forms.DataGridView()
        Me.state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.helilocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.heli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.networkPartCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tabSpain = New System.Windows.Forms.TabPage()
        Me.cmdShowSpain = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.optSpSpectro = New System.Windows.Forms.RadioButton()
        Me.optSpSeismo = New System.Windows.Forms.RadioButton()
        Me.lstSpain = New System.Windows.Forms.ListBox()
        Me.mcalSpain = New System.Windows.Forms.MonthCalendar()
        Me.tabGreece = New System.Windows.Forms.TabPage()
        Me.dgvBBNet = New System.Windows.Forms.DataGridView()
        Me.bbnetLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plotCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bbnetlat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bbnetLon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bbnetelev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.earlyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpBBNet = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tabLISS = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lstLISS = New System.Windows.Forms.ListBox()
        Me.tabFree = New System.Windows.Forms.TabPage()
        Me.lstFreeList = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdAddNewFree = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdInfoFly = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsIFStationInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsIFFlyTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cmsList.SuspendLayout()
        Me.pnlTracePic.SuspendLayout()
        CType(Me.picTrace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPic.SuspendLayout()
        Me.tstripLower.SuspendLayout()
        Me.tstripUpper.SuspendLayout()
        Me.pnlTOP.SuspendLayout()
        Me.tabctrlSettings.SuspendLayout()
        Me.tabMainSet.SuspendLayout()
        Me.tabOutSet.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudP2ScalePercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabThumbs.SuspendLayout()
        CType(Me.nudThumSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabctrlFavs.SuspendLayout()
        Me.tabList01.SuspendLayout()
        Me.tabList02.SuspendLayout()
        Me.tabList03.SuspendLayout()
        Me.tabSpecials.SuspendLayout()
        Me.tabctrlMain.SuspendLayout()
        Me.tabRealtime.SuspendLayout()
        Me.tabOther.SuspendLayout()
        Me.tabOther1.SuspendLayout()
        Me.tabNZDrums.SuspendLayout()
        Me.tabBGS.SuspendLayout()
        CType(Me.dgvBGS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCERI.SuspendLayout()
        CType(Me.dgvCERI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSpain.SuspendLayout()
        Me.tabGreece.SuspendLayout()
        CType(Me.dgvBBNet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLISS.SuspendLayout()
        Me.tabFree.SuspendLayout()
        Me.cmdInfoFly.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtStation
        '
        Me.txtStation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStation.Location = New System.Drawing.Point(9, 49)
        Me.txtStation.Name = "txtStation"
        Me.txtStation.Size = New System.Drawing.Size(72, 22)
        Me.txtStation.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtStation, "Enter the name of the station, e.g. B206")
        '
        'txtNetwork
        '
        Me.txtNetwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNetwork.Location = New System.Drawing.Point(90, 49)
        Me.txtNetwork.Name = "txtNetwork"
        Me.txtNetwork.Size = New System.Drawing.Size(69, 22)
        Me.txtNetwork.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtNetwork, "Enter the name of the network, e.g. PB")
        '
        'txtChannel
        '
        Me.txtChannel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChannel.Location = New System.Drawing.Point(235, 49)
        Me.txtChannel.Name = "txtChannel"
        Me.txtChannel.Size = New System.Drawing.Size(65, 22)
        Me.txtChannel.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtChannel, "Enter the name of the channel, e.g. EHZ")
        '
        'txtLocation
        '
        Me.txtLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLocation.Location = New System.Drawing.Point(168, 49)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(58, 22)
        Me.txtLocation.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtLocation, "LEAVE BLANK unless required")
        '
        'cmdClear
        '
        Me.cmdClear.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(311, 49)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(64, 22)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.TabStop = False
        Me.cmdClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear the text fields and unhighlight the lists.")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdProcessSelections
        '
        Me.cmdProcessSelections.Enabled = False
        Me.cmdProcessSelections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessSelections.Location = New System.Drawing.Point(308, 6)
        Me.cmdProcessSelections.Name = "cmdProcessSelections"
        Me.cmdProcessSelections.Size = New System.Drawing.Size(73, 40)
        Me.cmdProcessSelections.TabIndex = 4
        Me.cmdProcessSelections.TabStop = False
        Me.cmdProcessSelections.Text = "&Process Selection"
        Me.ToolTip1.SetToolTip(Me.cmdProcessSelections, "Removes highlighting")
        Me.cmdProcessSelections.UseVisualStyleBackColor = True
        Me.cmdProcessSelections.Visible = False
        '
        'lstFavs01
        '
        Me.lstFavs01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstFavs01.ContextMenuStrip = Me.cmsList
        Me.lstFavs01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFavs01.FormattingEnabled = True
        Me.lstFavs01.ItemHeight = 16
        Me.lstFavs01.Location = New System.Drawing.Point(0, 0)
        Me.lstFavs01.Name = "lstFavs01"
        Me.lstFavs01.Size = New System.Drawing.Size(368, 341)
        Me.lstFavs01.Sorted = True
        Me.lstFavs01.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lstFavs01, "Double click a line to view the plot.")
        '
        'cmsList
        '
        Me.cmsList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsmnuDisplayListPlot, Me.cmsmnuListDisplayIMonitor, Me.ToolStripSeparator8, Me.cmsmnuListRemoveItem})
        Me.cmsList.Name = "cmsList"
        Me.cmsList.Size = New System.Drawing.Size(252, 98)
        '
        'cmsmnuDisplayListPlot
        '
        Me.cmsmnuDisplayListPlot.Image = My.Resources.Resources.Plot48
        Me.cmsmnuDisplayListPlot.Name = "cmsmnuDisplayListPlot"
        Me.cmsmnuDisplayListPlot.Size = New System.Drawing.Size(251, 22)
        Me.cmsmnuDisplayListPlot.Text = "&Display the latest Webicorder plot"
        '
        'cmsmnuListDisplayIMonitor
        '
        Me.cmsmnuListDisplayIMonitor.Image = My.Resources.Resources.esmc
        Me.cmsmnuListDisplayIMonitor.Name = "cmsmnuListDisplayIMonitor"
        Me.cmsmnuListDisplayIMonitor.Size = New System.Drawing.Size(251, 22)
        Me.cmsmnuListDisplayIMonitor.Text = "Display the IRIS Station Monitor"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(248, 6)
        '
        'cmsmnuListRemoveItem
        '
        Me.cmsmnuListRemoveItem.Image = My.Resources.Resources.delete_16
        Me.cmsmnuListRemoveItem.Name = "cmsmnuListRemoveItem"
        Me.cmsmnuListRemoveItem.Size = New System.Drawing.Size(251, 22)
        Me.cmsmnuListRemoveItem.Text = "&Remove this item from the list."
        '
        'pnlTracePic
        '
        Me.pnlTracePic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTracePic.AutoScroll = True
        Me.pnlTracePic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTracePic.Controls.Add(Me.picTrace)
        Me.pnlTracePic.Location = New System.Drawing.Point(413, 59)
        Me.pnlTracePic.Name = "pnlTracePic"
        Me.pnlTracePic.Size = New System.Drawing.Size(534, 592)
        Me.pnlTracePic.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.pnlTracePic, "Webicorder display area. Right click for menu")
        '
        'picTrace
        '
        Me.picTrace.BackColor = System.Drawing.Color.Transparent
        Me.picTrace.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picTrace.Location = New System.Drawing.Point(3, 3)
        Me.picTrace.Name = "picTrace"
        Me.picTrace.Size = New System.Drawing.Size(319, 485)
        Me.picTrace.TabIndex = 1
        Me.picTrace.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTrace, "Webicorder display area. Right click for menu")
        '
        'dtpDate
        '
        Me.dtpDate.Location = New System.Drawing.Point(17, 25)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(161, 22)
        Me.dtpDate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpDate, "The UTC date for the plot.")
        Me.dtpDate.Value = New Date(2010, 3, 14, 0, 0, 0, 0)
        '
        'cmdFly
        '
        Me.cmdFly.BackColor = System.Drawing.Color.Transparent
        Me.cmdFly.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdFly.FlatAppearance.BorderSize = 0
        Me.cmdFly.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cmdFly.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdFly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFly.Image = My.Resources.Resources.google_earth_icon
        Me.cmdFly.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFly.Location = New System.Drawing.Point(208, 48)
        Me.cmdFly.Name = "cmdFly"
        Me.cmdFly.Size = New System.Drawing.Size(163, 25)
        Me.cmdFly.TabIndex = 7
        Me.cmdFly.Text = "View in Google Earth"
        Me.cmdFly.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdFly, "Fly to this station in Google Earth")
        Me.cmdFly.UseVisualStyleBackColor = False
        '
        'cmdFindStationInfo
        '
        Me.cmdFindStationInfo.BackColor = System.Drawing.Color.Transparent
        Me.cmdFindStationInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdFindStationInfo.FlatAppearance.BorderSize = 0
        Me.cmdFindStationInfo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cmdFindStationInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdFindStationInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFindStationInfo.Image = My.Resources.Resources.info_16
        Me.cmdFindStationInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFindStationInfo.Location = New System.Drawing.Point(91, 48)
        Me.cmdFindStationInfo.Name = "cmdFindStationInfo"
        Me.cmdFindStationInfo.Size = New System.Drawing.Size(104, 25)
        Me.cmdFindStationInfo.TabIndex = 6
        Me.cmdFindStationInfo.Text = "Station Info"
        Me.cmdFindStationInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdFindStationInfo, "Information on a station")
        Me.cmdFindStationInfo.UseVisualStyleBackColor = False
        '
        'cmdStationSelect
        '
        Me.cmdStationSelect.BackColor = System.Drawing.Color.Transparent
        Me.cmdStationSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdStationSelect.FlatAppearance.BorderSize = 0
        Me.cmdStationSelect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cmdStationSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdStationSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStationSelect.Image = My.Resources.Resources.FindHS
        Me.cmdStationSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdStationSelect.Location = New System.Drawing.Point(9, 48)
        Me.cmdStationSelect.Name = "cmdStationSelect"
        Me.cmdStationSelect.Size = New System.Drawing.Size(67, 25)
        Me.cmdStationSelect.TabIndex = 22
        Me.cmdStationSelect.Text = "Find"
        Me.cmdStationSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdStationSelect, "Find a station")
        Me.cmdStationSelect.UseVisualStyleBackColor = False
        '
        'cmsPic
        '
        Me.cmsPic.Enabled = True
        Me.cmsPic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPmnuSavePlot, Me.ToolStripSeparator7, Me.cmsPmnuGetLatestPic, Me.cmsPmnuGetStationInfo, Me.cmsPmnuPutPlotInfoInBoxes})
        Me.cmsPic.Name = "cmsPic"
        Me.cmsPic.Size = New System.Drawing.Size(248, 98)
        '
        'cmsPmnuSavePlot
        '
        Me.cmsPmnuSavePlot.Enabled = True
        Me.cmsPmnuSavePlot.Image = My.Resources.Resources.save_16
        Me.cmsPmnuSavePlot.Name = "cmsPmnuSavePlot"
        Me.cmsPmnuSavePlot.Size = New System.Drawing.Size(247, 22)
        Me.cmsPmnuSavePlot.Text = "&Save this plot to disk"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(244, 6)
        '
        'cmsPmnuGetLatestPic
        '
        Me.cmsPmnuGetLatestPic.Enabled = True
        Me.cmsPmnuGetLatestPic.Image = My.Resources.Resources.Plot48
        Me.cmsPmnuGetLatestPic.Name = "cmsPmnuGetLatestPic"
        Me.cmsPmnuGetLatestPic.Size = New System.Drawing.Size(247, 22)
        Me.cmsPmnuGetLatestPic.Text = "&Get the latest version of this plot."
        '
        'cmsPmnuGetStationInfo
        '
        Me.cmsPmnuGetStationInfo.Enabled = True
        Me.cmsPmnuGetStationInfo.Image = My.Resources.Resources.info_16
        Me.cmsPmnuGetStationInfo.Name = "cmsPmnuGetStationInfo"
        Me.cmsPmnuGetStationInfo.Size = New System.Drawing.Size(247, 22)
        Me.cmsPmnuGetStationInfo.Text = "Get the &Station information"
        '
        'cmsPmnuPutPlotInfoInBoxes
        '
        Me.cmsPmnuPutPlotInfoInBoxes.Enabled = True
        Me.cmsPmnuPutPlotInfoInBoxes.Image = My.Resources.Resources.txt
        Me.cmsPmnuPutPlotInfoInBoxes.Name = "cmsPmnuPutPlotInfoInBoxes"
        Me.cmsPmnuPutPlotInfoInBoxes.Size = New System.Drawing.Size(247, 22)
        Me.cmsPmnuPutPlotInfoInBoxes.Text = "&Put the plot info into the boxes."
        '
        'lblStnCap
        '
        Me.lblStnCap.BackColor = System.Drawing.Color.Transparent
        Me.lblStnCap.Location = New System.Drawing.Point(6, 5)
        Me.lblStnCap.Name = "lblStnCap"
        Me.lblStnCap.Size = New System.Drawing.Size(75, 42)
        Me.lblStnCap.TabIndex = 10
        Me.lblStnCap.Text = "Name of the station"
        Me.lblStnCap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(87, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 42)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Network code"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(232, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Channel"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tstripLower
        '
        Me.tstripLower.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstripLower.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnViewPlot, Me.tsbtnAddToFavs, Me.ToolStripSeparator1, Me.tsbtnSavePlot, Me.tsbtnSaveLastXDays, Me.tsbtnViewStored, Me.ToolStripSeparator2, Me.tsddbtnClipboard, Me.tsbtnImageToClipboard, Me.tsbtnExitViewer})
        Me.tstripLower.Location = New System.Drawing.Point(0, 25)
        Me.tstripLower.Name = "tstripLower"
        Me.tstripLower.Size = New System.Drawing.Size(954, 25)
        Me.tstripLower.TabIndex = 15
        Me.tstripLower.Text = "ToolStrip1"
        '
        'tsbtnViewPlot
        '
        Me.tsbtnViewPlot.Image = My.Resources.Resources.Plot48
        Me.tsbtnViewPlot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnViewPlot.Name = "tsbtnViewPlot"
        Me.tsbtnViewPlot.Size = New System.Drawing.Size(76, 22)
        Me.tsbtnViewPlot.Text = "&View Plot"
        Me.tsbtnViewPlot.ToolTipText = "View the plot"
        '
        'tsbtnAddToFavs
        '
        Me.tsbtnAddToFavs.Image = My.Resources.Resources.favorites_add_16
        Me.tsbtnAddToFavs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAddToFavs.Name = "tsbtnAddToFavs"
        Me.tsbtnAddToFavs.Size = New System.Drawing.Size(122, 22)
        Me.tsbtnAddToFavs.Text = "Add To Favourites"
        Me.tsbtnAddToFavs.ToolTipText = "Adds the station to the current Favourites list"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnSavePlot
        '
        Me.tsbtnSavePlot.Image = My.Resources.Resources.save_16
        Me.tsbtnSavePlot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSavePlot.Name = "tsbtnSavePlot"
        Me.tsbtnSavePlot.Size = New System.Drawing.Size(75, 22)
        Me.tsbtnSavePlot.Text = "&Save Plot"
        '
        'tsbtnSaveLastXDays
        '
        Me.tsbtnSaveLastXDays.Image = My.Resources.Resources.pro16
        Me.tsbtnSaveLastXDays.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveLastXDays.Name = "tsbtnSaveLastXDays"
        Me.tsbtnSaveLastXDays.Size = New System.Drawing.Size(113, 22)
        Me.tsbtnSaveLastXDays.Text = "Save Last X Days"
        Me.tsbtnSaveLastXDays.ToolTipText = "Save up to the last 14 days for the selected seismo"
        '
        'tsbtnViewStored
        '
        Me.tsbtnViewStored.Image = My.Resources.Resources.Plot48
        Me.tsbtnViewStored.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnViewStored.Name = "tsbtnViewStored"
        Me.tsbtnViewStored.Size = New System.Drawing.Size(113, 22)
        Me.tsbtnViewStored.Text = "View Stored &Plot"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsddbtnClipboard
        '
        Me.tsddbtnClipboard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuLinkOnly, Me.ToolStripSeparator10, Me.tsmnuBBStyle, Me.tsmnuWebStyle, Me.tsmnuBBImgStyle, Me.tsmnuHTMLImgStyle, Me.ToolStripSeparator9, Me.tsmnuWebLaunch})
        Me.tsddbtnClipboard.Image = My.Resources.Resources.clipboard
        Me.tsddbtnClipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnClipboard.Name = "tsddbtnClipboard"
        Me.tsddbtnClipboard.Size = New System.Drawing.Size(160, 22)
        Me.tsddbtnClipboard.Text = "&Copy Link To Clipboard"
        '
        'tsmnuLinkOnly
        '
        Me.tsmnuLinkOnly.Image = My.Resources.Resources.clipboard_trnsp
        Me.tsmnuLinkOnly.Name = "tsmnuLinkOnly"
        Me.tsmnuLinkOnly.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuLinkOnly.Text = "&Link Only (No Formatting)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(210, 6)
        '
        'tsmnuBBStyle
        '
        Me.tsmnuBBStyle.Image = My.Resources.Resources.html
        Me.tsmnuBBStyle.Name = "tsmnuBBStyle"
        Me.tsmnuBBStyle.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuBBStyle.Text = "&Bulletin Board Style"
        Me.tsmnuBBStyle.ToolTipText = "Creates a BB style code for posting on a forum"
        '
        'tsmnuWebStyle
        '
        Me.tsmnuWebStyle.Image = My.Resources.Resources.html
        Me.tsmnuWebStyle.Name = "tsmnuWebStyle"
        Me.tsmnuWebStyle.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuWebStyle.Text = "&HTML Web Page Style"
        Me.tsmnuWebStyle.ToolTipText = "Creates a web style entry for posting in a web page"
        '
        'tsmnuBBImgStyle
        '
        Me.tsmnuBBImgStyle.Image = My.Resources.Resources.InsertPictureHS
        Me.tsmnuBBImgStyle.Name = "tsmnuBBImgStyle"
        Me.tsmnuBBImgStyle.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuBBImgStyle.Text = "Bulletin Board &Img Style"
        Me.tsmnuBBImgStyle.Visible = True
        '
        'tsmnuHTMLImgStyle
        '
        Me.tsmnuHTMLImgStyle.Image = My.Resources.Resources.InsertPictureHS
        Me.tsmnuHTMLImgStyle.Name = "tsmnuHTMLImgStyle"
        Me.tsmnuHTMLImgStyle.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuHTMLImgStyle.Text = "HTML &Web Img Style"
        Me.tsmnuHTMLImgStyle.Visible = True
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(210, 6)
        '
        'tsmnuWebLaunch
        '
        Me.tsmnuWebLaunch.Image = My.Resources.Resources.web_16
        Me.tsmnuWebLaunch.Name = "tsmnuWebLaunch"
        Me.tsmnuWebLaunch.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuWebLaunch.Text = "Web Launch"
        '
        'tsbtnImageToClipboard
        '
        Me.tsbtnImageToClipboard.Image = My.Resources.Resources.pro16
        Me.tsbtnImageToClipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnImageToClipboard.Name = "tsbtnImageToClipboard"
        Me.tsbtnImageToClipboard.Size = New System.Drawing.Size(129, 22)
        Me.tsbtnImageToClipboard.Text = "&Image to Clipboard"
        '
        'tsbtnExitViewer
        '
        Me.tsbtnExitViewer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExitViewer.Image = My.Resources.Resources.close_16
        Me.tsbtnExitViewer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExitViewer.Name = "tsbtnExitViewer"
        Me.tsbtnExitViewer.Size = New System.Drawing.Size(83, 22)
        Me.tsbtnExitViewer.Text = "&Exit Viewer"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(165, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 25)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Location"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tstripUpper
        '
        Me.tstripUpper.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstripUpper.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnIRISWeb, Me.tsbtnIRISMonitor, Me.tsbtnITTO, Me.tsddbtnMaintPRO, Me.tsddbtnMultiView, Me.ToolStripSeparator4, Me.tsbtnZoomIn, Me.tsbtnZoomOut, Me.ToolStripSeparator5, Me.tsbtn100, Me.ToolStripSeparator6, Me.tsbtnFit, Me.tsbtnHelp})
        Me.tstripUpper.Location = New System.Drawing.Point(0, 0)
        Me.tstripUpper.Name = "tstripUpper"
        Me.tstripUpper.Size = New System.Drawing.Size(954, 25)
        Me.tstripUpper.TabIndex = 0
        Me.tstripUpper.Text = "ToolStrip2"
        '
        'tsbtnIRISWeb
        '
        Me.tsbtnIRISWeb.Image = My.Resources.Resources.web_16
        Me.tsbtnIRISWeb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnIRISWeb.Name = "tsbtnIRISWeb"
        Me.tsbtnIRISWeb.Size = New System.Drawing.Size(185, 22)
        Me.tsbtnIRISWeb.Text = "IRIS DMC Metadata Web Page"
        Me.tsbtnIRISWeb.ToolTipText = "Left click=In browser / Right click=In program"
        '
        'tsbtnIRISMonitor
        '
        Me.tsbtnIRISMonitor.Image = My.Resources.Resources.web_16
        Me.tsbtnIRISMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnIRISMonitor.Name = "tsbtnIRISMonitor"
        Me.tsbtnIRISMonitor.Size = New System.Drawing.Size(112, 22)
        Me.tsbtnIRISMonitor.Text = "IRIS Stn Monitor"
        Me.tsbtnIRISMonitor.ToolTipText = "Left click=In browser / Right click=In program"
        '
        'tsbtnITTO
        '
        Me.tsbtnITTO.Image = My.Resources.Resources.isthisthingon
        Me.tsbtnITTO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnITTO.Name = "tsbtnITTO"
        Me.tsbtnITTO.Size = New System.Drawing.Size(132, 22)
        Me.tsbtnITTO.Text = "IsThsThingOn (YFT)"
        Me.tsbtnITTO.ToolTipText = "Yellowstone National Park seismos web site"
        '
        'tsddbtnMaintPRO
        '
        Me.tsddbtnMaintPRO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuEditStations, Me.tsmnuReloadStations})
        Me.tsddbtnMaintPRO.Image = My.Resources.Resources.admin_16_nb
        Me.tsddbtnMaintPRO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnMaintPRO.Name = "tsddbtnMaintPRO"
        Me.tsddbtnMaintPRO.Size = New System.Drawing.Size(128, 22)
        Me.tsddbtnMaintPRO.Text = "Maintain Stations"
        Me.tsddbtnMaintPRO.Visible = False
        '
        'tsmnuEditStations
        '
        Me.tsmnuEditStations.Image = My.Resources.Resources.edit_16_nb
        Me.tsmnuEditStations.Name = "tsmnuEditStations"
        Me.tsmnuEditStations.Size = New System.Drawing.Size(216, 22)
        Me.tsmnuEditStations.Text = "&Edit Stations..."
        '
        'tsmnuReloadStations
        '
        Me.tsmnuReloadStations.Image = My.Resources.Resources.web_16
        Me.tsmnuReloadStations.Name = "tsmnuReloadStations"
        Me.tsmnuReloadStations.Size = New System.Drawing.Size(216, 22)
        Me.tsmnuReloadStations.Text = "&Re-load Stations from Web"
        '
        'tsddbtnMultiView
        '
        Me.tsddbtnMultiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuStoredSlideShow, Me.tsmnuStoredSideBySide, Me.ToolStripSeparator3, Me.tsmnuGetFavNViewSlides, Me.tsmnuGetFavNViewSBS})
        Me.tsddbtnMultiView.Image = My.Resources.Resources.Plot48
        Me.tsddbtnMultiView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnMultiView.Name = "tsddbtnMultiView"
        Me.tsddbtnMultiView.Size = New System.Drawing.Size(97, 22)
        Me.tsddbtnMultiView.Text = "Multi Views"
        '
        'tsmnuStoredSlideShow
        '
        Me.tsmnuStoredSlideShow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmnuStoredSlideShow.Name = "tsmnuStoredSlideShow"
        Me.tsmnuStoredSlideShow.Size = New System.Drawing.Size(258, 22)
        Me.tsmnuStoredSlideShow.Text = "Slide Show Of &Stored"
        Me.tsmnuStoredSlideShow.ToolTipText = "Select stored plots and view in a slide show"
        '
        'tsmnuStoredSideBySide
        '
        Me.tsmnuStoredSideBySide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmnuStoredSideBySide.Name = "tsmnuStoredSideBySide"
        Me.tsmnuStoredSideBySide.Size = New System.Drawing.Size(258, 22)
        Me.tsmnuStoredSideBySide.Text = "View Stored Plots Side By Side"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(255, 6)
        '
        'tsmnuGetFavNViewSlides
        '
        Me.tsmnuGetFavNViewSlides.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmnuGetFavNViewSlides.Name = "tsmnuGetFavNViewSlides"
        Me.tsmnuGetFavNViewSlides.Size = New System.Drawing.Size(258, 22)
        Me.tsmnuGetFavNViewSlides.Text = "Get 'N View Slides From &Favs"
        Me.tsmnuGetFavNViewSlides.ToolTipText = "Select favourites and get the latest plots in slide show"
        '
        'tsmnuGetFavNViewSBS
        '
        Me.tsmnuGetFavNViewSBS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmnuGetFavNViewSBS.Name = "tsmnuGetFavNViewSBS"
        Me.tsmnuGetFavNViewSBS.Size = New System.Drawing.Size(258, 22)
        Me.tsmnuGetFavNViewSBS.Text = "&Get 'N View Side By Side From Favs"
        Me.tsmnuGetFavNViewSBS.ToolTipText = "Select favourites and get latest plots in side by side view."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnZoomIn
        '
        Me.tsbtnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoomIn.Image = My.Resources.Resources.zoom_in_16
        Me.tsbtnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoomIn.Name = "tsbtnZoomIn"
        Me.tsbtnZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoomIn.Text = "Zoom In"
        '
        'tsbtnZoomOut
        '
        Me.tsbtnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoomOut.Image = My.Resources.Resources.zoom_out_16
        Me.tsbtnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoomOut.Name = "tsbtnZoomOut"
        Me.tsbtnZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoomOut.Text = "Zoom Out"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtn100
        '
        Me.tsbtn100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn100.Image = CType(resources.GetObject("tsbtn100.Image"), System.Drawing.Image)
        Me.tsbtn100.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn100.Name = "tsbtn100"
        Me.tsbtn100.Size = New System.Drawing.Size(72, 22)
        Me.tsbtn100.Text = "Set to 100%"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnFit
        '
        Me.tsbtnFit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnFit.Image = CType(resources.GetObject("tsbtnFit.Image"), System.Drawing.Image)
        Me.tsbtnFit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFit.Name = "tsbtnFit"
        Me.tsbtnFit.Size = New System.Drawing.Size(24, 22)
        Me.tsbtnFit.Text = "Fit"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(52, 22)
        Me.tsbtnHelp.Text = "&Help"
        '
        'pnlTOP
        '
        Me.pnlTOP.Controls.Add(Me.tabctrlSettings)
        Me.pnlTOP.Location = New System.Drawing.Point(6, 76)
        Me.pnlTOP.Name = "pnlTOP"
        Me.pnlTOP.Size = New System.Drawing.Size(381, 108)
        Me.pnlTOP.TabIndex = 5
        '
        'tabctrlSettings
        '
        Me.tabctrlSettings.Controls.Add(Me.tabMainSet)
        Me.tabctrlSettings.Controls.Add(Me.tabOutSet)
        Me.tabctrlSettings.Controls.Add(Me.tabThumbs)
        Me.tabctrlSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlSettings.Location = New System.Drawing.Point(0, 0)
        Me.tabctrlSettings.Name = "tabctrlSettings"
        Me.tabctrlSettings.SelectedIndex = 0
        Me.tabctrlSettings.Size = New System.Drawing.Size(381, 108)
        Me.tabctrlSettings.TabIndex = 6
        '
        'tabMainSet
        '
        Me.tabMainSet.Controls.Add(Me.cmdFly)
        Me.tabMainSet.Controls.Add(Me.cmdFindStationInfo)
        Me.tabMainSet.Controls.Add(Me.cmdStationSelect)
        Me.tabMainSet.Controls.Add(Me.dtpDate)
        Me.tabMainSet.Controls.Add(Me.Label2)
        Me.tabMainSet.Controls.Add(Me.lblJulian)
        Me.tabMainSet.Location = New System.Drawing.Point(4, 25)
        Me.tabMainSet.Name = "tabMainSet"
        Me.tabMainSet.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMainSet.Size = New System.Drawing.Size(373, 79)
        Me.tabMainSet.TabIndex = 0
        Me.tabMainSet.Text = "Main Settings"
        Me.tabMainSet.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Select the date required (UTC)"
        '
        'lblJulian
        '
        Me.lblJulian.BackColor = System.Drawing.Color.Transparent
        Me.lblJulian.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJulian.ForeColor = System.Drawing.Color.Firebrick
        Me.lblJulian.Location = New System.Drawing.Point(184, 26)
        Me.lblJulian.Name = "lblJulian"
        Me.lblJulian.Size = New System.Drawing.Size(68, 19)
        Me.lblJulian.TabIndex = 2
        '
        'tabOutSet
        '
        Me.tabOutSet.Controls.Add(Me.cmdMainFolder)
        Me.tabOutSet.Controls.Add(Me.cboMainType)
        Me.tabOutSet.Controls.Add(Me.Panel1)
        Me.tabOutSet.Controls.Add(Me.chkMainMono)
        Me.tabOutSet.Controls.Add(Me.Label10)
        Me.tabOutSet.Controls.Add(Me.Label11)
        Me.tabOutSet.Controls.Add(Me.chkScaleActive)
        Me.tabOutSet.Controls.Add(Me.txt06s)
        Me.tabOutSet.Controls.Add(Me.nudHeight)
        Me.tabOutSet.Controls.Add(Me.txt05s)
        Me.tabOutSet.Controls.Add(Me.cmdSDwn)
        Me.tabOutSet.Controls.Add(Me.txt04s)
        Me.tabOutSet.Controls.Add(Me.nudWidth)
        Me.tabOutSet.Controls.Add(Me.txt03s)
        Me.tabOutSet.Controls.Add(Me.cmdSUp)
        Me.tabOutSet.Controls.Add(Me.txt02s)
        Me.tabOutSet.Controls.Add(Me.txt01s)
        Me.tabOutSet.Location = New System.Drawing.Point(4, 25)
        Me.tabOutSet.Name = "tabOutSet"
        Me.tabOutSet.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOutSet.Size = New System.Drawing.Size(373, 79)
        Me.tabOutSet.TabIndex = 1
        Me.tabOutSet.Text = "Other Settings"
        Me.tabOutSet.UseVisualStyleBackColor = True
        '
        'cmdMainFolder
        '
        Me.cmdMainFolder.Image = My.Resources.Resources.folder_open_16
        Me.cmdMainFolder.Location = New System.Drawing.Point(183, 53)
        Me.cmdMainFolder.Name = "cmdMainFolder"
        Me.cmdMainFolder.Size = New System.Drawing.Size(24, 22)
        Me.cmdMainFolder.TabIndex = 16
        Me.cmdMainFolder.Tag = "*Default*"
        Me.cmdMainFolder.UseVisualStyleBackColor = True
        '
        'cboMainType
        '
        Me.cboMainType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMainType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMainType.FormattingEnabled = True
        Me.cboMainType.Items.AddRange(New Object() {"PNG", "GIF", "JPG"})
        Me.cboMainType.Location = New System.Drawing.Point(119, 54)
        Me.cboMainType.Name = "cboMainType"
        Me.cboMainType.Size = New System.Drawing.Size(48, 21)
        Me.cboMainType.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.cmdP2Folder)
        Me.Panel1.Controls.Add(Me.cboPic2Type)
        Me.Panel1.Controls.Add(Me.chkScaledMono)
        Me.Panel1.Controls.Add(Me.lblP2Percent)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.nudP2ScalePercent)
        Me.Panel1.Controls.Add(Me.chkCreatePic2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(223, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(147, 73)
        Me.Panel1.TabIndex = 15
        '
        'cmdP2Folder
        '
        Me.cmdP2Folder.Image = My.Resources.Resources.folder_open_16
        Me.cmdP2Folder.Location = New System.Drawing.Point(115, 51)
        Me.cmdP2Folder.Name = "cmdP2Folder"
        Me.cmdP2Folder.Size = New System.Drawing.Size(24, 22)
        Me.cmdP2Folder.TabIndex = 6
        Me.cmdP2Folder.Tag = "*Default*"
        Me.cmdP2Folder.UseVisualStyleBackColor = True
        '
        'cboPic2Type
        '
        Me.cboPic2Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPic2Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPic2Type.FormattingEnabled = True
        Me.cboPic2Type.Items.AddRange(New Object() {"PNG", "GIF", "JPG"})
        Me.cboPic2Type.Location = New System.Drawing.Point(61, 51)
        Me.cboPic2Type.Name = "cboPic2Type"
        Me.cboPic2Type.Size = New System.Drawing.Size(48, 21)
        Me.cboPic2Type.TabIndex = 5
        '
        'chkScaledMono
        '
        Me.chkScaledMono.AutoSize = True
        Me.chkScaledMono.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScaledMono.Location = New System.Drawing.Point(2, 53)
        Me.chkScaledMono.Name = "chkScaledMono"
        Me.chkScaledMono.Size = New System.Drawing.Size(53, 17)
        Me.chkScaledMono.TabIndex = 4
        Me.chkScaledMono.Text = "Mono"
        Me.chkScaledMono.UseVisualStyleBackColor = True
        '
        'lblP2Percent
        '
        Me.lblP2Percent.AutoSize = True
        Me.lblP2Percent.Location = New System.Drawing.Point(122, 26)
        Me.lblP2Percent.Name = "lblP2Percent"
        Me.lblP2Percent.Size = New System.Drawing.Size(20, 16)
        Me.lblP2Percent.TabIndex = 3
        Me.lblP2Percent.Text = "%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Scaled"
        '
        'nudP2ScalePercent
        '
        Me.nudP2ScalePercent.Location = New System.Drawing.Point(68, 24)
        Me.nudP2ScalePercent.Name = "nudP2ScalePercent"
        Me.nudP2ScalePercent.Size = New System.Drawing.Size(48, 22)
        Me.nudP2ScalePercent.TabIndex = 2
        Me.nudP2ScalePercent.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chkCreatePic2
        '
        Me.chkCreatePic2.AutoSize = True
        Me.chkCreatePic2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreatePic2.Location = New System.Drawing.Point(3, 1)
        Me.chkCreatePic2.Name = "chkCreatePic2"
        Me.chkCreatePic2.Size = New System.Drawing.Size(136, 19)
        Me.chkCreatePic2.TabIndex = 0
        Me.chkCreatePic2.Text = "Also Output Image 2"
        Me.chkCreatePic2.UseVisualStyleBackColor = True
        '
        'chkMainMono
        '
        Me.chkMainMono.AutoSize = True
        Me.chkMainMono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMainMono.Location = New System.Drawing.Point(13, 54)
        Me.chkMainMono.Name = "chkMainMono"
        Me.chkMainMono.Size = New System.Drawing.Size(100, 19)
        Me.chkMainMono.TabIndex = 10
        Me.chkMainMono.Text = "Monochrome"
        Me.chkMainMono.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Hgt"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(116, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Wdth"
        '
        'chkScaleActive
        '
        Me.chkScaleActive.AutoSize = True
        Me.chkScaleActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkScaleActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScaleActive.Location = New System.Drawing.Point(6, 6)
        Me.chkScaleActive.Name = "chkScaleActive"
        Me.chkScaleActive.Size = New System.Drawing.Size(56, 17)
        Me.chkScaleActive.TabIndex = 12
        Me.chkScaleActive.TabStop = False
        Me.chkScaleActive.Text = "Active"
        Me.chkScaleActive.UseVisualStyleBackColor = True
        '
        'txt06s
        '
        Me.txt06s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt06s.Location = New System.Drawing.Point(153, 4)
        Me.txt06s.MaxLength = 1
        Me.txt06s.Name = "txt06s"
        Me.txt06s.Size = New System.Drawing.Size(14, 20)
        Me.txt06s.TabIndex = 5
        Me.txt06s.Tag = "6"
        Me.txt06s.Text = "0"
        '
        'nudHeight
        '
        Me.nudHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudHeight.Location = New System.Drawing.Point(44, 28)
        Me.nudHeight.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudHeight.Minimum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(57, 22)
        Me.nudHeight.TabIndex = 8
        Me.nudHeight.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'txt05s
        '
        Me.txt05s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt05s.Location = New System.Drawing.Point(136, 4)
        Me.txt05s.MaxLength = 1
        Me.txt05s.Name = "txt05s"
        Me.txt05s.Size = New System.Drawing.Size(14, 20)
        Me.txt05s.TabIndex = 4
        Me.txt05s.Tag = "5"
        Me.txt05s.Text = "0"
        '
        'cmdSDwn
        '
        Me.cmdSDwn.BackgroundImage = My.Resources.Resources.arrow_down_16_nb
        Me.cmdSDwn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSDwn.FlatAppearance.BorderSize = 0
        Me.cmdSDwn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSDwn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSDwn.Location = New System.Drawing.Point(198, 3)
        Me.cmdSDwn.Name = "cmdSDwn"
        Me.cmdSDwn.Size = New System.Drawing.Size(19, 21)
        Me.cmdSDwn.TabIndex = 7
        Me.cmdSDwn.UseVisualStyleBackColor = True
        '
        'txt04s
        '
        Me.txt04s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt04s.Location = New System.Drawing.Point(119, 4)
        Me.txt04s.MaxLength = 1
        Me.txt04s.Name = "txt04s"
        Me.txt04s.Size = New System.Drawing.Size(14, 20)
        Me.txt04s.TabIndex = 3
        Me.txt04s.Tag = "4"
        Me.txt04s.Text = "0"
        '
        'nudWidth
        '
        Me.nudWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudWidth.Location = New System.Drawing.Point(167, 28)
        Me.nudWidth.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudWidth.Minimum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(50, 22)
        Me.nudWidth.TabIndex = 8
        Me.nudWidth.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'txt03s
        '
        Me.txt03s.BackColor = System.Drawing.Color.MistyRose
        Me.txt03s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt03s.Location = New System.Drawing.Point(103, 4)
        Me.txt03s.MaxLength = 1
        Me.txt03s.Name = "txt03s"
        Me.txt03s.Size = New System.Drawing.Size(14, 20)
        Me.txt03s.TabIndex = 2
        Me.txt03s.Tag = "3"
        Me.txt03s.Text = "2"
        '
        'cmdSUp
        '
        Me.cmdSUp.BackgroundImage = My.Resources.Resources.arrow_up_16_nb
        Me.cmdSUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSUp.FlatAppearance.BorderSize = 0
        Me.cmdSUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSUp.Location = New System.Drawing.Point(173, 3)
        Me.cmdSUp.Name = "cmdSUp"
        Me.cmdSUp.Size = New System.Drawing.Size(19, 21)
        Me.cmdSUp.TabIndex = 6
        Me.cmdSUp.UseVisualStyleBackColor = True
        '
        'txt02s
        '
        Me.txt02s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt02s.Location = New System.Drawing.Point(87, 4)
        Me.txt02s.MaxLength = 1
        Me.txt02s.Name = "txt02s"
        Me.txt02s.Size = New System.Drawing.Size(14, 20)
        Me.txt02s.TabIndex = 1
        Me.txt02s.Tag = "2"
        Me.txt02s.Text = "0"
        '
        'txt01s
        '
        Me.txt01s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt01s.Location = New System.Drawing.Point(71, 4)
        Me.txt01s.MaxLength = 1
        Me.txt01s.Name = "txt01s"
        Me.txt01s.Size = New System.Drawing.Size(14, 20)
        Me.txt01s.TabIndex = 0
        Me.txt01s.Tag = "1"
        Me.txt01s.Text = "0"
        '
        'tabThumbs
        '
        Me.tabThumbs.Controls.Add(Me.chkUseMainFolder)
        Me.tabThumbs.Controls.Add(Me.chkUseP2)
        Me.tabThumbs.Controls.Add(Me.lblThumbPercent)
        Me.tabThumbs.Controls.Add(Me.chkCreateThumb)
        Me.tabThumbs.Controls.Add(Me.cmdThumbFolder)
        Me.tabThumbs.Controls.Add(Me.cboThumbType)
        Me.tabThumbs.Controls.Add(Me.chkThumbMono)
        Me.tabThumbs.Controls.Add(Me.Label13)
        Me.tabThumbs.Controls.Add(Me.nudThumSize)
        Me.tabThumbs.Location = New System.Drawing.Point(4, 25)
        Me.tabThumbs.Name = "tabThumbs"
        Me.tabThumbs.Size = New System.Drawing.Size(373, 79)
        Me.tabThumbs.TabIndex = 2
        Me.tabThumbs.Text = "Thumbnail Settings"
        Me.tabThumbs.UseVisualStyleBackColor = True
        '
        'chkUseMainFolder
        '
        Me.chkUseMainFolder.AutoSize = True
        Me.chkUseMainFolder.Location = New System.Drawing.Point(202, 56)
        Me.chkUseMainFolder.Name = "chkUseMainFolder"
        Me.chkUseMainFolder.Size = New System.Drawing.Size(126, 20)
        Me.chkUseMainFolder.TabIndex = 28
        Me.chkUseMainFolder.Text = "Use Main Folder"
        Me.chkUseMainFolder.UseVisualStyleBackColor = True
        '
        'chkUseP2
        '
        Me.chkUseP2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkUseP2.Location = New System.Drawing.Point(288, 5)
        Me.chkUseP2.Name = "chkUseP2"
        Me.chkUseP2.Size = New System.Drawing.Size(77, 42)
        Me.chkUseP2.TabIndex = 27
        Me.chkUseP2.Text = "Use Image 2"
        Me.chkUseP2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkUseP2.UseVisualStyleBackColor = True
        Me.chkUseP2.Visible = False
        '
        'lblThumbPercent
        '
        Me.lblThumbPercent.AutoSize = True
        Me.lblThumbPercent.Location = New System.Drawing.Point(264, 30)
        Me.lblThumbPercent.Name = "lblThumbPercent"
        Me.lblThumbPercent.Size = New System.Drawing.Size(20, 16)
        Me.lblThumbPercent.TabIndex = 25
        Me.lblThumbPercent.Text = "%"
        '
        'chkCreateThumb
        '
        Me.chkCreateThumb.AutoSize = True
        Me.chkCreateThumb.Location = New System.Drawing.Point(12, 5)
        Me.chkCreateThumb.Name = "chkCreateThumb"
        Me.chkCreateThumb.Size = New System.Drawing.Size(246, 20)
        Me.chkCreateThumb.TabIndex = 24
        Me.chkCreateThumb.Text = "Create a thumbnail of the main image"
        Me.chkCreateThumb.UseVisualStyleBackColor = True
        '
        'cmdThumbFolder
        '
        Me.cmdThumbFolder.Image = My.Resources.Resources.folder_open_16
        Me.cmdThumbFolder.Location = New System.Drawing.Point(172, 54)
        Me.cmdThumbFolder.Name = "cmdThumbFolder"
        Me.cmdThumbFolder.Size = New System.Drawing.Size(24, 22)
        Me.cmdThumbFolder.TabIndex = 23
        Me.cmdThumbFolder.Tag = "*Default*"
        Me.cmdThumbFolder.UseVisualStyleBackColor = True
        '
        'cboThumbType
        '
        Me.cboThumbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboThumbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboThumbType.FormattingEnabled = True
        Me.cboThumbType.Items.AddRange(New Object() {"PNG", "GIF", "JPG"})
        Me.cboThumbType.Location = New System.Drawing.Point(118, 55)
        Me.cboThumbType.Name = "cboThumbType"
        Me.cboThumbType.Size = New System.Drawing.Size(48, 21)
        Me.cboThumbType.TabIndex = 20
        '
        'chkThumbMono
        '
        Me.chkThumbMono.AutoSize = True
        Me.chkThumbMono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkThumbMono.Location = New System.Drawing.Point(12, 55)
        Me.chkThumbMono.Name = "chkThumbMono"
        Me.chkThumbMono.Size = New System.Drawing.Size(100, 19)
        Me.chkThumbMono.TabIndex = 19
        Me.chkThumbMono.Text = "Monochrome"
        Me.chkThumbMono.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(186, 16)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Percentage of the main image"
        '
        'nudThumSize
        '
        Me.nudThumSize.Location = New System.Drawing.Point(201, 28)
        Me.nudThumSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudThumSize.Name = "nudThumSize"
        Me.nudThumSize.Size = New System.Drawing.Size(57, 22)
        Me.nudThumSize.TabIndex = 17
        Me.nudThumSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'tabctrlFavs
        '
        Me.tabctrlFavs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabctrlFavs.Controls.Add(Me.tabList01)
        Me.tabctrlFavs.Controls.Add(Me.tabList02)
        Me.tabctrlFavs.Controls.Add(Me.tabList03)
        Me.tabctrlFavs.Controls.Add(Me.tabSpecials)
        Me.tabctrlFavs.Location = New System.Drawing.Point(9, 190)
        Me.tabctrlFavs.Name = "tabctrlFavs"
        Me.tabctrlFavs.SelectedIndex = 0
        Me.tabctrlFavs.Size = New System.Drawing.Size(376, 370)
        Me.tabctrlFavs.TabIndex = 7
        '
        'tabList01
        '
        Me.tabList01.Controls.Add(Me.lstFavs01)
        Me.tabList01.Location = New System.Drawing.Point(4, 25)
        Me.tabList01.Name = "tabList01"
        Me.tabList01.Size = New System.Drawing.Size(368, 341)
        Me.tabList01.TabIndex = 0
        Me.tabList01.Text = "List 1"
        Me.tabList01.UseVisualStyleBackColor = True
        '
        'tabList02
        '
        Me.tabList02.Controls.Add(Me.lstFavs02)
        Me.tabList02.Location = New System.Drawing.Point(4, 25)
        Me.tabList02.Name = "tabList02"
        Me.tabList02.Size = New System.Drawing.Size(368, 341)
        Me.tabList02.TabIndex = 1
        Me.tabList02.Text = "List 2"
        Me.tabList02.UseVisualStyleBackColor = True
        '
        'lstFavs02
        '
        Me.lstFavs02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstFavs02.ContextMenuStrip = Me.cmsList
        Me.lstFavs02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFavs02.FormattingEnabled = True
        Me.lstFavs02.ItemHeight = 16
        Me.lstFavs02.Location = New System.Drawing.Point(0, 0)
        Me.lstFavs02.Name = "lstFavs02"
        Me.lstFavs02.Size = New System.Drawing.Size(368, 341)
        Me.lstFavs02.Sorted = True
        Me.lstFavs02.TabIndex = 0
        '
        'tabList03
        '
        Me.tabList03.Controls.Add(Me.lstFavs03)
        Me.tabList03.Location = New System.Drawing.Point(4, 25)
        Me.tabList03.Name = "tabList03"
        Me.tabList03.Size = New System.Drawing.Size(368, 341)
        Me.tabList03.TabIndex = 2
        Me.tabList03.Text = "List 3"
        Me.tabList03.UseVisualStyleBackColor = True
        '
        'lstFavs03
        '
        Me.lstFavs03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstFavs03.ContextMenuStrip = Me.cmsList
        Me.lstFavs03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFavs03.FormattingEnabled = True
        Me.lstFavs03.ItemHeight = 16
        Me.lstFavs03.Location = New System.Drawing.Point(0, 0)
        Me.lstFavs03.Name = "lstFavs03"
        Me.lstFavs03.Size = New System.Drawing.Size(368, 341)
        Me.lstFavs03.TabIndex = 1
        '
        'tabSpecials
        '
        Me.tabSpecials.Controls.Add(Me.lstFavsSpecial)
        Me.tabSpecials.Location = New System.Drawing.Point(4, 25)
        Me.tabSpecials.Name = "tabSpecials"
        Me.tabSpecials.Size = New System.Drawing.Size(368, 341)
        Me.tabSpecials.TabIndex = 3
        Me.tabSpecials.Text = "Special Output Seismos"
        Me.tabSpecials.UseVisualStyleBackColor = True
        '
        'lstFavsSpecial
        '
        Me.lstFavsSpecial.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstFavsSpecial.ContextMenuStrip = Me.cmsList
        Me.lstFavsSpecial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFavsSpecial.FormattingEnabled = True
        Me.lstFavsSpecial.ItemHeight = 16
        Me.lstFavsSpecial.Location = New System.Drawing.Point(0, 0)
        Me.lstFavsSpecial.Name = "lstFavsSpecial"
        Me.lstFavsSpecial.Size = New System.Drawing.Size(368, 341)
        Me.lstFavsSpecial.TabIndex = 2
        '
        'lblMsg
        '
        Me.lblMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsg.Location = New System.Drawing.Point(-14000, 657)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(706, 18)
        Me.lblMsg.TabIndex = 16
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMsg.Visible = False
        '
        'tabctrlMain
        '
        Me.tabctrlMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabctrlMain.Controls.Add(Me.tabRealtime)
        Me.tabctrlMain.Controls.Add(Me.tabOther)
        Me.tabctrlMain.Controls.Add(Me.tabFree)
        Me.tabctrlMain.Location = New System.Drawing.Point(6, 58)
        Me.tabctrlMain.Name = "tabctrlMain"
        Me.tabctrlMain.SelectedIndex = 0
        Me.tabctrlMain.Size = New System.Drawing.Size(401, 595)
        Me.tabctrlMain.TabIndex = 17
        '
        'tabRealtime
        '
        Me.tabRealtime.Controls.Add(Me.tabctrlFavs)
        Me.tabRealtime.Controls.Add(Me.pnlTOP)
        Me.tabRealtime.Controls.Add(Me.lblStnCap)
        Me.tabRealtime.Controls.Add(Me.txtStation)
        Me.tabRealtime.Controls.Add(Me.Label3)
        Me.tabRealtime.Controls.Add(Me.txtNetwork)
        Me.tabRealtime.Controls.Add(Me.Label5)
        Me.tabRealtime.Controls.Add(Me.cmdClear)
        Me.tabRealtime.Controls.Add(Me.cmdProcessSelections)
        Me.tabRealtime.Controls.Add(Me.txtLocation)
        Me.tabRealtime.Controls.Add(Me.Label4)
        Me.tabRealtime.Controls.Add(Me.txtChannel)
        Me.tabRealtime.Location = New System.Drawing.Point(4, 25)
        Me.tabRealtime.Name = "tabRealtime"
        Me.tabRealtime.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRealtime.Size = New System.Drawing.Size(393, 566)
        Me.tabRealtime.TabIndex = 0
        Me.tabRealtime.Text = "Realtime Stations"
        Me.tabRealtime.UseVisualStyleBackColor = True
        '
        'tabOther
        '
        Me.tabOther.Controls.Add(Me.tabOther1)
        Me.tabOther.Location = New System.Drawing.Point(4, 25)
        Me.tabOther.Name = "tabOther"
        Me.tabOther.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOther.Size = New System.Drawing.Size(393, 566)
        Me.tabOther.TabIndex = 1
        Me.tabOther.Text = "Other Networks or Stations"
        Me.tabOther.UseVisualStyleBackColor = True
        '
        'tabOther1
        '
        Me.tabOther1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabOther1.Controls.Add(Me.tabNZDrums)
        Me.tabOther1.Controls.Add(Me.tabBGS)
        Me.tabOther1.Controls.Add(Me.tabCERI)
        Me.tabOther1.Controls.Add(Me.tabSpain)
        Me.tabOther1.Controls.Add(Me.tabGreece)
        Me.tabOther1.Controls.Add(Me.tabLISS)
        Me.tabOther1.Location = New System.Drawing.Point(2, 6)
        Me.tabOther1.Multiline = True
        Me.tabOther1.Name = "tabOther1"
        Me.tabOther1.SelectedIndex = 0
        Me.tabOther1.Size = New System.Drawing.Size(389, 557)
        Me.tabOther1.TabIndex = 12
        '
        'tabNZDrums
        '
        Me.tabNZDrums.Controls.Add(Me.Label18)
        Me.tabNZDrums.Controls.Add(Me.cmdShowNZD)
        Me.tabNZDrums.Controls.Add(Me.chkTMode)
        Me.tabNZDrums.Controls.Add(Me.Label7)
        Me.tabNZDrums.Controls.Add(Me.lstGeoNet)
        Me.tabNZDrums.Location = New System.Drawing.Point(4, 25)
        Me.tabNZDrums.Name = "tabNZDrums"
        Me.tabNZDrums.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNZDrums.Size = New System.Drawing.Size(381, 528)
        Me.tabNZDrums.TabIndex = 0
        Me.tabNZDrums.Tag = "NZD"
        Me.tabNZDrums.Text = "NZ Drums"
        Me.tabNZDrums.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 578)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(249, 16)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Double click a line or select and click --->"
        '
        'cmdShowNZD
        '
        Me.cmdShowNZD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdShowNZD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdShowNZD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowNZD.Location = New System.Drawing.Point(278, 572)
        Me.cmdShowNZD.Name = "cmdShowNZD"
        Me.cmdShowNZD.Size = New System.Drawing.Size(97, 28)
        Me.cmdShowNZD.TabIndex = 15
        Me.cmdShowNZD.Text = "Show Plot"
        Me.cmdShowNZD.UseVisualStyleBackColor = True
        '
        'chkTMode
        '
        Me.chkTMode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTMode.Location = New System.Drawing.Point(317, 6)
        Me.chkTMode.Name = "chkTMode"
        Me.chkTMode.Size = New System.Drawing.Size(61, 17)
        Me.chkTMode.TabIndex = 14
        Me.chkTMode.Text = "TMode"
        Me.chkTMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTMode.UseVisualStyleBackColor = True
        Me.chkTMode.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(315, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "New Zealand (Geonet) Drums (Double-click to view)"
        '
        'lstGeoNet
        '
        Me.lstGeoNet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstGeoNet.FormattingEnabled = True
        Me.lstGeoNet.ItemHeight = 16
        Me.lstGeoNet.Location = New System.Drawing.Point(4, 25)
        Me.lstGeoNet.Name = "lstGeoNet"
        Me.lstGeoNet.Size = New System.Drawing.Size(374, 436)
        Me.lstGeoNet.TabIndex = 12
        '
        'tabBGS
        '
        Me.tabBGS.Controls.Add(Me.dtpBGS)
        Me.tabBGS.Controls.Add(Me.Label21)
        Me.tabBGS.Controls.Add(Me.cmdShowBGS)
        Me.tabBGS.Controls.Add(Me.Label20)
        Me.tabBGS.Controls.Add(Me.dgvBGS)
        Me.tabBGS.Controls.Add(Me.cboBGSPeriod)
        Me.tabBGS.Controls.Add(Me.Label19)
        Me.tabBGS.Location = New System.Drawing.Point(4, 25)
        Me.tabBGS.Name = "tabBGS"
        Me.tabBGS.Size = New System.Drawing.Size(381, 528)
        Me.tabBGS.TabIndex = 4
        Me.tabBGS.Tag = "BGS"
        Me.tabBGS.Text = "BGS - UK"
        Me.tabBGS.UseVisualStyleBackColor = True
        '
        'dtpBGS
        '
        Me.dtpBGS.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBGS.Location = New System.Drawing.Point(259, 26)
        Me.dtpBGS.Name = "dtpBGS"
        Me.dtpBGS.Size = New System.Drawing.Size(114, 22)
        Me.dtpBGS.TabIndex = 11
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(247, 20)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Select the date"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdShowBGS
        '
        Me.cmdShowBGS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdShowBGS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdShowBGS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowBGS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowBGS.Location = New System.Drawing.Point(261, 576)
        Me.cmdShowBGS.Name = "cmdShowBGS"
        Me.cmdShowBGS.Size = New System.Drawing.Size(112, 22)
        Me.cmdShowBGS.TabIndex = 9
        Me.cmdShowBGS.Text = "Show Plot"
        Me.cmdShowBGS.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 579)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(249, 16)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Double click a line or select and click --->"
        '
        'dgvBGS
        '
        Me.dgvBGS.AllowUserToAddRows = False
        Me.dgvBGS.AllowUserToDeleteRows = False
        Me.dgvBGS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvBGS.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvBGS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBGS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ukregion, Me.station, Me.latitude, Me.longitude, Me.shortcode, Me.longcode})
        Me.dgvBGS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBGS.Location = New System.Drawing.Point(5, 49)
        Me.dgvBGS.MultiSelect = False
        Me.dgvBGS.Name = "dgvBGS"
        Me.dgvBGS.RowHeadersVisible = False
        Me.dgvBGS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBGS.Size = New System.Drawing.Size(372, 522)
        Me.dgvBGS.TabIndex = 7
        '
        'ukregion
        '
        Me.ukregion.HeaderText = "Country & County"
        Me.ukregion.Name = "ukregion"
        Me.ukregion.Width = 200
        '
        'station
        '
        Me.station.HeaderText = "Station Name"
        Me.station.Name = "station"
        Me.station.Width = 180
        '
        'latitude
        '
        Me.latitude.HeaderText = "Latitude"
        Me.latitude.Name = "latitude"
        Me.latitude.Visible = False
        Me.latitude.Width = 120
        '
        'longitude
        '
        Me.longitude.HeaderText = "Longitude"
        Me.longitude.Name = "longitude"
        Me.longitude.Visible = False
        '
        'shortcode
        '
        Me.shortcode.HeaderText = "Short Code"
        Me.shortcode.Name = "shortcode"
        Me.shortcode.Visible = False
        '
        'longcode
        '
        Me.longcode.HeaderText = "Long Code"
        Me.longcode.Name = "longcode"
        Me.longcode.Visible = False
        '
        'cboBGSPeriod
        '
        Me.cboBGSPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBGSPeriod.FormattingEnabled = True
        Me.cboBGSPeriod.Items.AddRange(New Object() {"Short period", "V.Long period"})
        Me.cboBGSPeriod.Location = New System.Drawing.Point(259, 2)
        Me.cboBGSPeriod.Name = "cboBGSPeriod"
        Me.cboBGSPeriod.Size = New System.Drawing.Size(114, 24)
        Me.cboBGSPeriod.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(247, 20)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Select short or very long period"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabCERI
        '
        Me.tabCERI.Controls.Add(Me.cboSlot)
        Me.tabCERI.Controls.Add(Me.cmdShowCeri)
        Me.tabCERI.Controls.Add(Me.Label16)
        Me.tabCERI.Controls.Add(Me.dgvCERI)
        Me.tabCERI.Controls.Add(Me.Label14)
        Me.tabCERI.Location = New System.Drawing.Point(4, 25)
        Me.tabCERI.Name = "tabCERI"
        Me.tabCERI.Size = New System.Drawing.Size(381, 528)
        Me.tabCERI.TabIndex = 2
        Me.tabCERI.Tag = "CERI"
        Me.tabCERI.Text = "CERI"
        Me.tabCERI.UseVisualStyleBackColor = True
        '
        'cboSlot
        '
        Me.cboSlot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSlot.FormattingEnabled = True
        Me.cboSlot.Items.AddRange(New Object() {"Current", "T -12", "T -24", "T -36", "T -48", "T -60 "})
        Me.cboSlot.Location = New System.Drawing.Point(259, 2)
        Me.cboSlot.Name = "cboSlot"
        Me.cboSlot.Size = New System.Drawing.Size(114, 24)
        Me.cboSlot.TabIndex = 4
        '
        'cmdShowCeri
        '
        Me.cmdShowCeri.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdShowCeri.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdShowCeri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowCeri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCeri.Location = New System.Drawing.Point(261, 576)
        Me.cmdShowCeri.Name = "cmdShowCeri"
        Me.cmdShowCeri.Size = New System.Drawing.Size(112, 22)
        Me.cmdShowCeri.TabIndex = 3
        Me.cmdShowCeri.Text = "Show Plot"
        Me.cmdShowCeri.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 579)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(249, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Double click a line or select and click --->"
        '
        'dgvCERI
        '
        Me.dgvCERI.AllowUserToAddRows = False
        Me.dgvCERI.AllowUserToDeleteRows = False
        Me.dgvCERI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvCERI.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvCERI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCERI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.state, Me.helilocation, Me.heli, Me.networkPartCode})
        Me.dgvCERI.Location = New System.Drawing.Point(5, 29)
        Me.dgvCERI.MultiSelect = False
        Me.dgvCERI.Name = "dgvCERI"
        Me.dgvCERI.RowHeadersVisible = False
        Me.dgvCERI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCERI.Size = New System.Drawing.Size(372, 542)
        Me.dgvCERI.TabIndex = 1
        '
        'state
        '
        Me.state.HeaderText = "State"
        Me.state.Name = "state"
        Me.state.Width = 40
        '
        'helilocation
        '
        Me.helilocation.HeaderText = "Location"
        Me.helilocation.Name = "helilocation"
        Me.helilocation.Width = 180
        '
        'heli
        '
        Me.heli.HeaderText = "Helicorder"
        Me.heli.Name = "heli"
        Me.heli.Width = 120
        '
        'networkPartCode
        '
        Me.networkPartCode.HeaderText = "Net Part Code"
        Me.networkPartCode.Name = "networkPartCode"
        Me.networkPartCode.Visible = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(247, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Select the time slot you wish to see"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabSpain
        '
        Me.tabSpain.Controls.Add(Me.cmdShowSpain)
        Me.tabSpain.Controls.Add(Me.Label17)
        Me.tabSpain.Controls.Add(Me.optSpSpectro)
        Me.tabSpain.Controls.Add(Me.optSpSeismo)
        Me.tabSpain.Controls.Add(Me.lstSpain)
        Me.tabSpain.Controls.Add(Me.mcalSpain)
        Me.tabSpain.Location = New System.Drawing.Point(4, 25)
        Me.tabSpain.Name = "tabSpain"
        Me.tabSpain.Size = New System.Drawing.Size(381, 528)
        Me.tabSpain.TabIndex = 3
        Me.tabSpain.Tag = "ESPANA"
        Me.tabSpain.Text = "Canaries"
        Me.tabSpain.UseVisualStyleBackColor = True
        '
        'cmdShowSpain
        '
        Me.cmdShowSpain.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdShowSpain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowSpain.Location = New System.Drawing.Point(210, 364)
        Me.cmdShowSpain.Name = "cmdShowSpain"
        Me.cmdShowSpain.Size = New System.Drawing.Size(97, 42)
        Me.cmdShowSpain.TabIndex = 5
        Me.cmdShowSpain.Text = "Show Plot"
        Me.cmdShowSpain.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(18, 419)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(344, 73)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Spanish seismograms go back up to 6 years from the current date in most cases."
        '
        'optSpSpectro
        '
        Me.optSpSpectro.AutoSize = True
        Me.optSpSpectro.Location = New System.Drawing.Point(73, 386)
        Me.optSpSpectro.Name = "optSpSpectro"
        Me.optSpSpectro.Size = New System.Drawing.Size(104, 20)
        Me.optSpSpectro.TabIndex = 3
        Me.optSpSpectro.Text = "Spectrogram"
        Me.optSpSpectro.UseVisualStyleBackColor = True
        '
        'optSpSeismo
        '
        Me.optSpSeismo.AutoSize = True
        Me.optSpSeismo.Checked = True
        Me.optSpSeismo.Location = New System.Drawing.Point(73, 360)
        Me.optSpSeismo.Name = "optSpSeismo"
        Me.optSpSeismo.Size = New System.Drawing.Size(103, 20)
        Me.optSpSeismo.TabIndex = 2
        Me.optSpSeismo.TabStop = True
        Me.optSpSeismo.Text = "Seismogram"
        Me.optSpSeismo.UseVisualStyleBackColor = True
        '
        'lstSpain
        '
        Me.lstSpain.FormattingEnabled = True
        Me.lstSpain.ItemHeight = 16
        Me.lstSpain.Items.AddRange(New Object() {"Tenerife - CCAN (SHZ)", "Lanzarote - EFAM (HHZ)", "Fuerteventura - CFUE (HHZ)", "Gran Canaria - EOSO (HHZ)", "La Gomera - EGOM (HHZ)", "La Palma - EHIG/TBT (SHZ)", "El Hierro - CHIE/CTIG (SHZ)"})
        Me.lstSpain.Location = New System.Drawing.Point(73, 226)
        Me.lstSpain.Name = "lstSpain"
        Me.lstSpain.Size = New System.Drawing.Size(234, 132)
        Me.lstSpain.TabIndex = 1
        '
        'mcalSpain
        '
        Me.mcalSpain.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mcalSpain.Location = New System.Drawing.Point(73, 9)
        Me.mcalSpain.Name = "mcalSpain"
        Me.mcalSpain.TabIndex = 0
        '
        'tabGreece
        '
        Me.tabGreece.Controls.Add(Me.dgvBBNet)
        Me.tabGreece.Controls.Add(Me.dtpBBNet)
        Me.tabGreece.Controls.Add(Me.Label12)
        Me.tabGreece.Location = New System.Drawing.Point(4, 25)
        Me.tabGreece.Name = "tabGreece"
        Me.tabGreece.Size = New System.Drawing.Size(381, 528)
        Me.tabGreece.TabIndex = 5
        Me.tabGreece.Tag = "BBNet"
        Me.tabGreece.Text = "Greece"
        Me.tabGreece.UseVisualStyleBackColor = True
        '
        'dgvBBNet
        '
        Me.dgvBBNet.AllowUserToAddRows = False
        Me.dgvBBNet.AllowUserToDeleteRows = False
        Me.dgvBBNet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvBBNet.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvBBNet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBBNet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bbnetLoc, Me.plotCode, Me.bbnetlat, Me.bbnetLon, Me.bbnetelev, Me.earlyDate, Me.lateDate})
        Me.dgvBBNet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBBNet.Location = New System.Drawing.Point(4, 30)
        Me.dgvBBNet.MultiSelect = False
        Me.dgvBBNet.Name = "dgvBBNet"
        Me.dgvBBNet.RowHeadersVisible = False
        Me.dgvBBNet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBBNet.Size = New System.Drawing.Size(372, 534)
        Me.dgvBBNet.TabIndex = 14
        '
        'bbnetLoc
        '
        Me.bbnetLoc.HeaderText = "Location"
        Me.bbnetLoc.Name = "bbnetLoc"
        Me.bbnetLoc.Width = 200
        '
        'plotCode
        '
        Me.plotCode.HeaderText = "PlotCode"
        Me.plotCode.Name = "plotCode"
        Me.plotCode.Width = 120
        '
        'bbnetlat
        '
        Me.bbnetlat.HeaderText = "Latitude"
        Me.bbnetlat.Name = "bbnetlat"
        Me.bbnetlat.Visible = False
        Me.bbnetlat.Width = 120
        '
        'bbnetLon
        '
        Me.bbnetLon.HeaderText = "Longitude"
        Me.bbnetLon.Name = "bbnetLon"
        Me.bbnetLon.Visible = False
        '
        'bbnetelev
        '
        Me.bbnetelev.HeaderText = "Elevation"
        Me.bbnetelev.Name = "bbnetelev"
        Me.bbnetelev.Visible = False
        '
        'earlyDate
        '
        Me.earlyDate.HeaderText = "EarlyDate"
        Me.earlyDate.Name = "earlyDate"
        Me.earlyDate.Visible = False
        '
        'lateDate
        '
        Me.lateDate.HeaderText = "LateDate"
        Me.lateDate.Name = "lateDate"
        Me.lateDate.Visible = False
        '
        'dtpBBNet
        '
        Me.dtpBBNet.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBBNet.Location = New System.Drawing.Point(260, 3)
        Me.dtpBBNet.Name = "dtpBBNet"
        Me.dtpBBNet.Size = New System.Drawing.Size(114, 22)
        Me.dtpBBNet.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(7, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(247, 20)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Select the date"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLISS
        '
        Me.tabLISS.Controls.Add(Me.Label8)
        Me.tabLISS.Controls.Add(Me.lstLISS)
        Me.tabLISS.Location = New System.Drawing.Point(4, 25)
        Me.tabLISS.Name = "tabLISS"
        Me.tabLISS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLISS.Size = New System.Drawing.Size(381, 528)
        Me.tabLISS.TabIndex = 1
        Me.tabLISS.Tag = "LISS"
        Me.tabLISS.Text = "LISS"
        Me.tabLISS.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(271, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "LISS webicorder plots. (Double-click to view)"
        '
        'lstLISS
        '
        Me.lstLISS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstLISS.FormattingEnabled = True
        Me.lstLISS.ItemHeight = 16
        Me.lstLISS.Location = New System.Drawing.Point(4, 25)
        Me.lstLISS.Name = "lstLISS"
        Me.lstLISS.Size = New System.Drawing.Size(374, 452)
        Me.lstLISS.TabIndex = 9
        '
        'tabFree
        '
        Me.tabFree.Controls.Add(Me.lstFreeList)
        Me.tabFree.Controls.Add(Me.Label9)
        Me.tabFree.Controls.Add(Me.cmdAddNewFree)
        Me.tabFree.Location = New System.Drawing.Point(4, 25)
        Me.tabFree.Name = "tabFree"
        Me.tabFree.Size = New System.Drawing.Size(393, 566)
        Me.tabFree.TabIndex = 2
        Me.tabFree.Text = "Free List"
        Me.tabFree.UseVisualStyleBackColor = True
        '
        'lstFreeList
        '
        Me.lstFreeList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstFreeList.FormattingEnabled = True
        Me.lstFreeList.ItemHeight = 16
        Me.lstFreeList.Location = New System.Drawing.Point(7, 41)
        Me.lstFreeList.Name = "lstFreeList"
        Me.lstFreeList.Size = New System.Drawing.Size(379, 500)
        Me.lstFreeList.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Free Listing"
        '
        'cmdAddNewFree
        '
        Me.cmdAddNewFree.Location = New System.Drawing.Point(193, 6)
        Me.cmdAddNewFree.Name = "cmdAddNewFree"
        Me.cmdAddNewFree.Size = New System.Drawing.Size(189, 26)
        Me.cmdAddNewFree.TabIndex = 0
        Me.cmdAddNewFree.Text = "Add a new item"
        Me.cmdAddNewFree.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.BackColor = System.Drawing.Color.LightGreen
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(719, 656)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(223, 18)
        Me.lblStatus.TabIndex = 18
        Me.lblStatus.Text = "."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Visible = False
        '
        'cmdInfoFly
        '
        Me.cmdInfoFly.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsIFStationInfo, Me.cmsIFFlyTo})
        Me.cmdInfoFly.Name = "cmdInfoFly"
        Me.cmdInfoFly.Size = New System.Drawing.Size(183, 48)
        '
        'cmsIFStationInfo
        '
        Me.cmsIFStationInfo.Image = My.Resources.Resources.info_16
        Me.cmsIFStationInfo.Name = "cmsIFStationInfo"
        Me.cmsIFStationInfo.Size = New System.Drawing.Size(182, 22)
        Me.cmsIFStationInfo.Text = "&Station Information"
        '
        'cmsIFFlyTo
        '
        Me.cmsIFFlyTo.Image = My.Resources.Resources.google_earth_icon
        Me.cmsIFFlyTo.Name = "cmsIFFlyTo"
        Me.cmsIFFlyTo.Size = New System.Drawing.Size(182, 22)
        Me.cmsIFFlyTo.Text = "&Fly to (Google Earth)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(7, 657)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(706, 17)
        Me.LinkLabel1.TabIndex = 19
        '
        'FWebicorderViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(954, 681)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.tstripLower)
        Me.Controls.Add(Me.tabctrlMain)
        Me.Controls.Add(Me.pnlTracePic)
        Me.Controls.Add(Me.tstripUpper)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(970, 720)
        Me.Name = "FWebicorderViewer"
        Me.ShowInTaskbar = False
        Me.Text = "Webicorder Viewer"
        Me.cmsList.ResumeLayout(False)
        Me.pnlTracePic.ResumeLayout(False)
        CType(Me.picTrace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPic.ResumeLayout(False)
        Me.tstripLower.ResumeLayout(False)
        Me.tstripLower.PerformLayout()
        Me.tstripUpper.ResumeLayout(False)
        Me.tstripUpper.PerformLayout()
        Me.pnlTOP.ResumeLayout(False)
        Me.tabctrlSettings.ResumeLayout(False)
        Me.tabMainSet.ResumeLayout(False)
        Me.tabMainSet.PerformLayout()
        Me.tabOutSet.ResumeLayout(False)
        Me.tabOutSet.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudP2ScalePercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabThumbs.ResumeLayout(False)
        Me.tabThumbs.PerformLayout()
        CType(Me.nudThumSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabctrlFavs.ResumeLayout(False)
        Me.tabList01.ResumeLayout(False)
        Me.tabList02.ResumeLayout(False)
        Me.tabList03.ResumeLayout(False)
        Me.tabSpecials.ResumeLayout(False)
        Me.tabctrlMain.ResumeLayout(False)
        Me.tabRealtime.ResumeLayout(False)
        Me.tabRealtime.PerformLayout()
        Me.tabOther.ResumeLayout(False)
        Me.tabOther1.ResumeLayout(False)
        Me.tabNZDrums.ResumeLayout(False)
        Me.tabNZDrums.PerformLayout()
        Me.tabBGS.ResumeLayout(False)
        Me.tabBGS.PerformLayout()
        CType(Me.dgvBGS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCERI.ResumeLayout(False)
        Me.tabCERI.PerformLayout()
        CType(Me.dgvCERI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSpain.ResumeLayout(False)
        Me.tabSpain.PerformLayout()
        Me.tabGreece.ResumeLayout(False)
        CType(Me.dgvBBNet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLISS.ResumeLayout(False)
        Me.tabLISS.PerformLayout()
        Me.tabFree.ResumeLayout(False)
        Me.tabFree.PerformLayout()
        Me.cmdInfoFly.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
