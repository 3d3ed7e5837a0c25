Partial Class FGMapper
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FGMapper))
        Me.gboxSource = New System.Windows.Forms.GroupBox
        Me.optKMZIN = New System.Windows.Forms.RadioButton
        Me.cmdReadData = New System.Windows.Forms.Button
        Me.pnlOutput = New System.Windows.Forms.Panel
        Me.chkRetainKML = New System.Windows.Forms.CheckBox
        Me.lblOutFmtCap = New System.Windows.Forms.Label
        Me.optKML = New System.Windows.Forms.RadioButton
        Me.optKMZ = New System.Windows.Forms.RadioButton
        Me.pnlInProg = New System.Windows.Forms.Panel
        Me.tctrlNamesOrShapes = New System.Windows.Forms.TabControl
        Me.tabpName = New System.Windows.Forms.TabPage
        Me.txtName = New System.Windows.Forms.TextBox
        Me.tabpShp = New System.Windows.Forms.TabPage
        Me.cboShape = New System.Windows.Forms.ComboBox
        Me.tabpLL = New System.Windows.Forms.TabPage
        Me.txtLonMax = New System.Windows.Forms.TextBox
        Me.txtLonMin = New System.Windows.Forms.TextBox
        Me.txtLatMax = New System.Windows.Forms.TextBox
        Me.txtLatMin = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.tabGeoArea = New System.Windows.Forms.TabPage
        Me.optGL = New System.Windows.Forms.RadioButton
        Me.optFE = New System.Windows.Forms.RadioButton
        Me.cboFEGL = New System.Windows.Forms.ComboBox
        Me.nudMinMag = New System.Windows.Forms.NumericUpDown
        Me.nudMaxMag = New System.Windows.Forms.NumericUpDown
        Me.lblMaxMagCap = New System.Windows.Forms.Label
        Me.lblMinMagCap = New System.Windows.Forms.Label
        Me.lblEndDateCap = New System.Windows.Forms.Label
        Me.lblStartDateCap = New System.Windows.Forms.Label
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.cboProviders = New System.Windows.Forms.ComboBox
        Me.lblProvCboNameCap = New System.Windows.Forms.Label
        Me.optProgram = New System.Windows.Forms.RadioButton
        Me.chkHasHeader = New System.Windows.Forms.CheckBox
        Me.optFixed = New System.Windows.Forms.RadioButton
        Me.optTab = New System.Windows.Forms.RadioButton
        Me.optCSV = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdGetFile = New System.Windows.Forms.Button
        Me.lblImportFile = New System.Windows.Forms.Label
        Me.lblInfileNameCap = New System.Windows.Forms.Label
        Me.gboxOutType = New System.Windows.Forms.GroupBox
        Me.txtHeightPixels = New System.Windows.Forms.TextBox
        Me.txtWidthPixels = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.optGEOutput = New System.Windows.Forms.RadioButton
        Me.optIFrame = New System.Windows.Forms.RadioButton
        Me.optWordpress = New System.Windows.Forms.RadioButton
        Me.txtOutFile = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdGetOutFolder = New System.Windows.Forms.Button
        Me.lblOutputFolder = New System.Windows.Forms.Label
        Me.gboxIconSources = New System.Windows.Forms.GroupBox
        Me.cmdSetIcons = New System.Windows.Forms.Button
        Me.optAssignIcons = New System.Windows.Forms.RadioButton
        Me.optInFileIcons = New System.Windows.Forms.RadioButton
        Me.cmdCreateFile = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabpDocTitle = New System.Windows.Forms.TabPage
        Me.tctrlDoc = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.txtDocDescription = New System.Windows.Forms.TextBox
        Me.cmsHtmlCodes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.chcDescription = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHTable = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHTR = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHTD = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHBold = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHUnder = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHUnorderList = New System.Windows.Forms.ToolStripMenuItem
        Me.chcHListElement = New System.Windows.Forms.ToolStripMenuItem
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.nudDocSnippetLines = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.optDTtagHCtxt = New System.Windows.Forms.RadioButton
        Me.optDTtagFCtxt = New System.Windows.Forms.RadioButton
        Me.txtDocSnippetText = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmdDocCDataSnipWiz = New System.Windows.Forms.Button
        Me.cmdDocTitleHelp = New System.Windows.Forms.Button
        Me.txtDocTitle = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.chkDocOpen = New System.Windows.Forms.CheckBox
        Me.chkDocVisible = New System.Windows.Forms.CheckBox
        Me.tabpSchemes = New System.Windows.Forms.TabPage
        Me.optStabHCtxt = New System.Windows.Forms.RadioButton
        Me.optStabFCtxt = New System.Windows.Forms.RadioButton
        Me.pnlHighlight = New System.Windows.Forms.Panel
        Me.nudHighltTxtScale = New System.Windows.Forms.NumericUpDown
        Me.Label49 = New System.Windows.Forms.Label
        Me.chkTextVisibleHighlght = New System.Windows.Forms.CheckBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.chkUseHighlighting = New System.Windows.Forms.CheckBox
        Me.pnlNormal = New System.Windows.Forms.Panel
        Me.nudNormTxtScale = New System.Windows.Forms.NumericUpDown
        Me.Label48 = New System.Windows.Forms.Label
        Me.chkTextVisibleNormal = New System.Windows.Forms.CheckBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmdWayPntWiz = New System.Windows.Forms.Button
        Me.txtWaypointText = New System.Windows.Forms.TextBox
        Me.cmsWiz = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cwzEQID = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzDateTimeFields = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvDateTime = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvDateOnly = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvDay = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvMonth = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvYear = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvTime = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvHour = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvMinute = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzEvSeconds = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzLatitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzLongitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzDepth = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzPlace = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzFEGLRegion = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzOtherInfoFields = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzIEconCost = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzIDeaths = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzIInjured = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzDisplaced = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzIOther1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzIOther2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzFelt = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzOtherInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzMagData1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Value = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1TNT = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM1Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzMagData2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Value = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2TNT = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM2Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzMagData3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Value = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3TNT = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM3Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzMagData4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Value = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4TNT = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM4Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzMagData5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Value = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5TNT = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cwzM5Version = New System.Windows.Forms.ToolStripMenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSchemePlaceMkHelp = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboIconScheme = New System.Windows.Forms.ComboBox
        Me.cboScheme = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tabpFormats = New System.Windows.Forms.TabPage
        Me.optFtabHCtxt = New System.Windows.Forms.RadioButton
        Me.optFtabFCtxt = New System.Windows.Forms.RadioButton
        Me.cmdFmtHelp = New System.Windows.Forms.Button
        Me.txtBalloonFormat = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDescText = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmdContentsWiz = New System.Windows.Forms.Button
        Me.cmdBalloonWiz = New System.Windows.Forms.Button
        Me.tabpFolderTitle = New System.Windows.Forms.TabPage
        Me.optFTtagHCtxt = New System.Windows.Forms.RadioButton
        Me.optFTtagFCtxt = New System.Windows.Forms.RadioButton
        Me.cmdFolderTitleHelp = New System.Windows.Forms.Button
        Me.nudFolderSnippetLines = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboFolderInstances = New System.Windows.Forms.ComboBox
        Me.chkFolderVisible = New System.Windows.Forms.CheckBox
        Me.chkFolderOpen = New System.Windows.Forms.CheckBox
        Me.txtFolderText = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmdFldrCDataSnipWiz = New System.Windows.Forms.Button
        Me.tabpFields = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.dgvInputRows = New System.Windows.Forms.DataGridView
        Me.cmsFields = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuEQID = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDateFields = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDateTime = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDateOnly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDay = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMonth = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuYear = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuTimeOnly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuHours = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMinutes = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuSeconds = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuLatitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuLongitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDepth = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuLocation = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuInfoFields = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuEconCost = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDeaths = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuInjuries = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDisplaced = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuOtherInfoField1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuOtherInfoField2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuFelt = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMoreInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMag1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Magnitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM1Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMag2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Magnitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM2Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMag3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Magnitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM3Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMag4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Magnitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM4Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuMag5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Magnitude = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Type = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Stations = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Source = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Revised = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Version = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuM5Energy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuUnmap = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuWhatTag = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuLastDataLine = New System.Windows.Forms.ToolStripMenuItem
        Me.tabpOther = New System.Windows.Forms.TabPage
        Me.cmdLatLonLock = New System.Windows.Forms.Button
        Me.cboAltMode = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtTilt = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.cmdMapStuffHelp = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtRange = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSpanLon = New System.Windows.Forms.TextBox
        Me.txtSpanLatAlt = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtCLon = New System.Windows.Forms.TextBox
        Me.txtCLat = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cboMapStyle = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.tabPlaces = New System.Windows.Forms.TabPage
        Me.cmdPlacesHelp = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.optGLNames = New System.Windows.Forms.RadioButton
        Me.optFENames = New System.Windows.Forms.RadioButton
        Me.optCreateNFill = New System.Windows.Forms.RadioButton
        Me.optOverwrite = New System.Windows.Forms.RadioButton
        Me.optFillMissing = New System.Windows.Forms.RadioButton
        Me.optDoNothing = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSaveAsScheme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdAbandonShip = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.gboxSource.SuspendLayout()
        Me.pnlOutput.SuspendLayout()
        Me.pnlInProg.SuspendLayout()
        Me.tctrlNamesOrShapes.SuspendLayout()
        Me.tabpName.SuspendLayout()
        Me.tabpShp.SuspendLayout()
        Me.tabpLL.SuspendLayout()
        Me.tabGeoArea.SuspendLayout()
        CType(Me.nudMinMag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxMag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxOutType.SuspendLayout()
        Me.gboxIconSources.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabpDocTitle.SuspendLayout()
        Me.tctrlDoc.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.cmsHtmlCodes.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudDocSnippetLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpSchemes.SuspendLayout()
        Me.pnlHighlight.SuspendLayout()
        CType(Me.nudHighltTxtScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNormal.SuspendLayout()
        CType(Me.nudNormTxtScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsWiz.SuspendLayout()
        Me.tabpFormats.SuspendLayout()
        Me.tabpFolderTitle.SuspendLayout()
        CType(Me.nudFolderSnippetLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpFields.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvInputRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsFields.SuspendLayout()
        Me.tabpOther.SuspendLayout()
        Me.tabPlaces.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxSource
        '
        Me.gboxSource.Controls.Add(Me.optKMZIN)
        Me.gboxSource.Controls.Add(Me.cmdReadData)
        Me.gboxSource.Controls.Add(Me.pnlOutput)
        Me.gboxSource.Controls.Add(Me.pnlInProg)
        Me.gboxSource.Controls.Add(Me.optProgram)
        Me.gboxSource.Controls.Add(Me.chkHasHeader)
        Me.gboxSource.Controls.Add(Me.optFixed)
        Me.gboxSource.Controls.Add(Me.optTab)
        Me.gboxSource.Controls.Add(Me.optCSV)
        Me.gboxSource.Controls.Add(Me.Label3)
        Me.gboxSource.Controls.Add(Me.cmdGetFile)
        Me.gboxSource.Controls.Add(Me.lblImportFile)
        Me.gboxSource.Controls.Add(Me.lblInfileNameCap)
        Me.gboxSource.ForeColor = System.Drawing.Color.Yellow
        Me.gboxSource.Location = New System.Drawing.Point(12, 3)
        Me.gboxSource.Name = "gboxSource"
        Me.gboxSource.Size = New System.Drawing.Size(854, 199)
        Me.gboxSource.TabIndex = 1
        Me.gboxSource.TabStop = False
        Me.gboxSource.Text = "Source details"
        '
        'optKMZIN
        '
        Me.optKMZIN.AutoSize = True
        Me.optKMZIN.Enabled = False
        Me.optKMZIN.ForeColor = System.Drawing.Color.White
        Me.optKMZIN.Location = New System.Drawing.Point(588, 72)
        Me.optKMZIN.Name = "optKMZIN"
        Me.optKMZIN.Size = New System.Drawing.Size(75, 17)
        Me.optKMZIN.TabIndex = 15
        Me.optKMZIN.Text = "KMZ/KML"
        Me.optKMZIN.UseVisualStyleBackColor = True
        '
        'cmdReadData
        '
        Me.cmdReadData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadData.ForeColor = System.Drawing.Color.Black
        Me.cmdReadData.Location = New System.Drawing.Point(754, 26)
        Me.cmdReadData.Name = "cmdReadData"
        Me.cmdReadData.Size = New System.Drawing.Size(94, 43)
        Me.cmdReadData.TabIndex = 14
        Me.cmdReadData.Text = "&Read File/Data"
        Me.ToolTip1.SetToolTip(Me.cmdReadData, "The file format MUST be set before clicking this.")
        Me.cmdReadData.UseVisualStyleBackColor = True
        '
        'pnlOutput
        '
        Me.pnlOutput.Controls.Add(Me.chkRetainKML)
        Me.pnlOutput.Controls.Add(Me.lblOutFmtCap)
        Me.pnlOutput.Controls.Add(Me.optKML)
        Me.pnlOutput.Controls.Add(Me.optKMZ)
        Me.pnlOutput.ForeColor = System.Drawing.Color.White
        Me.pnlOutput.Location = New System.Drawing.Point(5, 135)
        Me.pnlOutput.Name = "pnlOutput"
        Me.pnlOutput.Size = New System.Drawing.Size(327, 56)
        Me.pnlOutput.TabIndex = 13
        '
        'chkRetainKML
        '
        Me.chkRetainKML.AutoSize = True
        Me.chkRetainKML.Location = New System.Drawing.Point(7, 31)
        Me.chkRetainKML.Name = "chkRetainKML"
        Me.chkRetainKML.Size = New System.Drawing.Size(104, 22)
        Me.chkRetainKML.TabIndex = 16
        Me.chkRetainKML.Text = "Retain KML"
        Me.chkRetainKML.UseVisualStyleBackColor = True
        '
        'lblOutFmtCap
        '
        Me.lblOutFmtCap.AutoSize = True
        Me.lblOutFmtCap.Location = New System.Drawing.Point(4, 7)
        Me.lblOutFmtCap.Name = "lblOutFmtCap"
        Me.lblOutFmtCap.Size = New System.Drawing.Size(99, 18)
        Me.lblOutFmtCap.TabIndex = 15
        Me.lblOutFmtCap.Text = "Output format"
        '
        'optKML
        '
        Me.optKML.AutoSize = True
        Me.optKML.Location = New System.Drawing.Point(130, 30)
        Me.optKML.Name = "optKML"
        Me.optKML.Size = New System.Drawing.Size(154, 22)
        Me.optKML.TabIndex = 14
        Me.optKML.Text = "KML document File"
        Me.optKML.UseVisualStyleBackColor = True
        '
        'optKMZ
        '
        Me.optKMZ.AutoSize = True
        Me.optKMZ.Checked = True
        Me.optKMZ.Location = New System.Drawing.Point(130, 5)
        Me.optKMZ.Name = "optKMZ"
        Me.optKMZ.Size = New System.Drawing.Size(185, 22)
        Me.optKMZ.TabIndex = 13
        Me.optKMZ.TabStop = True
        Me.optKMZ.Text = "KMZ (Compressed) File"
        Me.optKMZ.UseVisualStyleBackColor = True
        '
        'pnlInProg
        '
        Me.pnlInProg.Controls.Add(Me.tctrlNamesOrShapes)
        Me.pnlInProg.Controls.Add(Me.nudMinMag)
        Me.pnlInProg.Controls.Add(Me.nudMaxMag)
        Me.pnlInProg.Controls.Add(Me.lblMaxMagCap)
        Me.pnlInProg.Controls.Add(Me.lblMinMagCap)
        Me.pnlInProg.Controls.Add(Me.lblEndDateCap)
        Me.pnlInProg.Controls.Add(Me.lblStartDateCap)
        Me.pnlInProg.Controls.Add(Me.dtpEnd)
        Me.pnlInProg.Controls.Add(Me.dtpStart)
        Me.pnlInProg.Controls.Add(Me.cboProviders)
        Me.pnlInProg.Controls.Add(Me.lblProvCboNameCap)
        Me.pnlInProg.ForeColor = System.Drawing.Color.White
        Me.pnlInProg.Location = New System.Drawing.Point(341, 102)
        Me.pnlInProg.Name = "pnlInProg"
        Me.pnlInProg.Size = New System.Drawing.Size(507, 89)
        Me.pnlInProg.TabIndex = 9
        '
        'tctrlNamesOrShapes
        '
        Me.tctrlNamesOrShapes.Controls.Add(Me.tabpName)
        Me.tctrlNamesOrShapes.Controls.Add(Me.tabpShp)
        Me.tctrlNamesOrShapes.Controls.Add(Me.tabpLL)
        Me.tctrlNamesOrShapes.Controls.Add(Me.tabGeoArea)
        Me.tctrlNamesOrShapes.Enabled = False
        Me.tctrlNamesOrShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tctrlNamesOrShapes.ItemSize = New System.Drawing.Size(79, 19)
        Me.tctrlNamesOrShapes.Location = New System.Drawing.Point(181, 30)
        Me.tctrlNamesOrShapes.Name = "tctrlNamesOrShapes"
        Me.tctrlNamesOrShapes.SelectedIndex = 0
        Me.tctrlNamesOrShapes.Size = New System.Drawing.Size(323, 54)
        Me.tctrlNamesOrShapes.TabIndex = 10
        '
        'tabpName
        '
        Me.tabpName.Controls.Add(Me.txtName)
        Me.tabpName.Location = New System.Drawing.Point(4, 23)
        Me.tabpName.Name = "tabpName"
        Me.tabpName.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpName.Size = New System.Drawing.Size(315, 27)
        Me.tabpName.TabIndex = 0
        Me.tabpName.Text = "From Name"
        Me.tabpName.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(309, 21)
        Me.txtName.TabIndex = 0
        '
        'tabpShp
        '
        Me.tabpShp.Controls.Add(Me.cboShape)
        Me.tabpShp.Location = New System.Drawing.Point(4, 23)
        Me.tabpShp.Name = "tabpShp"
        Me.tabpShp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpShp.Size = New System.Drawing.Size(315, 27)
        Me.tabpShp.TabIndex = 1
        Me.tabpShp.Text = "Shape"
        Me.tabpShp.UseVisualStyleBackColor = True
        '
        'cboShape
        '
        Me.cboShape.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape.FormattingEnabled = True
        Me.cboShape.Location = New System.Drawing.Point(3, 3)
        Me.cboShape.Name = "cboShape"
        Me.cboShape.Size = New System.Drawing.Size(309, 23)
        Me.cboShape.TabIndex = 0
        '
        'tabpLL
        '
        Me.tabpLL.Controls.Add(Me.txtLonMax)
        Me.tabpLL.Controls.Add(Me.txtLonMin)
        Me.tabpLL.Controls.Add(Me.txtLatMax)
        Me.tabpLL.Controls.Add(Me.txtLatMin)
        Me.tabpLL.Controls.Add(Me.Label14)
        Me.tabpLL.Controls.Add(Me.Label15)
        Me.tabpLL.Controls.Add(Me.Label13)
        Me.tabpLL.Controls.Add(Me.Label12)
        Me.tabpLL.Location = New System.Drawing.Point(4, 23)
        Me.tabpLL.Name = "tabpLL"
        Me.tabpLL.Size = New System.Drawing.Size(315, 27)
        Me.tabpLL.TabIndex = 2
        Me.tabpLL.Text = "Lat/Lon"
        Me.tabpLL.UseVisualStyleBackColor = True
        '
        'txtLonMax
        '
        Me.txtLonMax.Location = New System.Drawing.Point(278, 4)
        Me.txtLonMax.Name = "txtLonMax"
        Me.txtLonMax.Size = New System.Drawing.Size(36, 21)
        Me.txtLonMax.TabIndex = 7
        '
        'txtLonMin
        '
        Me.txtLonMin.Location = New System.Drawing.Point(197, 3)
        Me.txtLonMin.Name = "txtLonMin"
        Me.txtLonMin.Size = New System.Drawing.Size(36, 21)
        Me.txtLonMin.TabIndex = 6
        '
        'txtLatMax
        '
        Me.txtLatMax.Location = New System.Drawing.Point(117, 3)
        Me.txtLatMax.Name = "txtLatMax"
        Me.txtLatMax.Size = New System.Drawing.Size(36, 21)
        Me.txtLatMax.TabIndex = 5
        '
        'txtLatMin
        '
        Me.txtLatMin.Location = New System.Drawing.Point(41, 4)
        Me.txtLatMin.Name = "txtLatMin"
        Me.txtLatMin.Size = New System.Drawing.Size(36, 21)
        Me.txtLatMin.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(158, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "LO>="
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(239, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "LO<="
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "LA>="
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(79, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "LA<="
        '
        'tabGeoArea
        '
        Me.tabGeoArea.Controls.Add(Me.optGL)
        Me.tabGeoArea.Controls.Add(Me.optFE)
        Me.tabGeoArea.Controls.Add(Me.cboFEGL)
        Me.tabGeoArea.Location = New System.Drawing.Point(4, 23)
        Me.tabGeoArea.Name = "tabGeoArea"
        Me.tabGeoArea.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeoArea.Size = New System.Drawing.Size(315, 27)
        Me.tabGeoArea.TabIndex = 3
        Me.tabGeoArea.Text = "Geo Areas"
        Me.tabGeoArea.ToolTipText = "FE or GL geo area"
        Me.tabGeoArea.UseVisualStyleBackColor = True
        '
        'optGL
        '
        Me.optGL.AutoSize = True
        Me.optGL.ForeColor = System.Drawing.Color.Black
        Me.optGL.Location = New System.Drawing.Point(252, 5)
        Me.optGL.Name = "optGL"
        Me.optGL.Size = New System.Drawing.Size(41, 19)
        Me.optGL.TabIndex = 2
        Me.optGL.Text = "GL"
        Me.optGL.UseVisualStyleBackColor = True
        '
        'optFE
        '
        Me.optFE.AutoSize = True
        Me.optFE.Checked = True
        Me.optFE.ForeColor = System.Drawing.Color.Black
        Me.optFE.Location = New System.Drawing.Point(201, 5)
        Me.optFE.Name = "optFE"
        Me.optFE.Size = New System.Drawing.Size(40, 19)
        Me.optFE.TabIndex = 1
        Me.optFE.TabStop = True
        Me.optFE.Text = "FE"
        Me.optFE.UseVisualStyleBackColor = True
        '
        'cboFEGL
        '
        Me.cboFEGL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFEGL.FormattingEnabled = True
        Me.cboFEGL.Location = New System.Drawing.Point(3, 2)
        Me.cboFEGL.Name = "cboFEGL"
        Me.cboFEGL.Size = New System.Drawing.Size(186, 23)
        Me.cboFEGL.TabIndex = 0
        '
        'nudMinMag
        '
        Me.nudMinMag.DecimalPlaces = 1
        Me.nudMinMag.ForeColor = System.Drawing.Color.Black
        Me.nudMinMag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMinMag.Location = New System.Drawing.Point(128, 33)
        Me.nudMinMag.Maximum = New Decimal(New Integer() {98, 0, 0, 65536})
        Me.nudMinMag.Minimum = New Decimal(New Integer() {5, 0, 0, -2147418112})
        Me.nudMinMag.Name = "nudMinMag"
        Me.nudMinMag.Size = New System.Drawing.Size(47, 24)
        Me.nudMinMag.TabIndex = 9
        '
        'nudMaxMag
        '
        Me.nudMaxMag.DecimalPlaces = 1
        Me.nudMaxMag.ForeColor = System.Drawing.Color.Black
        Me.nudMaxMag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMaxMag.Location = New System.Drawing.Point(128, 61)
        Me.nudMaxMag.Maximum = New Decimal(New Integer() {99, 0, 0, 65536})
        Me.nudMaxMag.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMaxMag.Name = "nudMaxMag"
        Me.nudMaxMag.Size = New System.Drawing.Size(47, 24)
        Me.nudMaxMag.TabIndex = 8
        Me.nudMaxMag.Value = New Decimal(New Integer() {99, 0, 0, 65536})
        '
        'lblMaxMagCap
        '
        Me.lblMaxMagCap.AutoSize = True
        Me.lblMaxMagCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxMagCap.Location = New System.Drawing.Point(14, 63)
        Me.lblMaxMagCap.Name = "lblMaxMagCap"
        Me.lblMaxMagCap.Size = New System.Drawing.Size(109, 16)
        Me.lblMaxMagCap.TabIndex = 7
        Me.lblMaxMagCap.Text = "Max Magnitude <"
        '
        'lblMinMagCap
        '
        Me.lblMinMagCap.AutoSize = True
        Me.lblMinMagCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinMagCap.Location = New System.Drawing.Point(14, 35)
        Me.lblMinMagCap.Name = "lblMinMagCap"
        Me.lblMinMagCap.Size = New System.Drawing.Size(112, 16)
        Me.lblMinMagCap.TabIndex = 6
        Me.lblMinMagCap.Text = "Min Magnitude >="
        '
        'lblEndDateCap
        '
        Me.lblEndDateCap.AutoSize = True
        Me.lblEndDateCap.Location = New System.Drawing.Point(340, 5)
        Me.lblEndDateCap.Name = "lblEndDateCap"
        Me.lblEndDateCap.Size = New System.Drawing.Size(34, 18)
        Me.lblEndDateCap.TabIndex = 5
        Me.lblEndDateCap.Text = "End"
        '
        'lblStartDateCap
        '
        Me.lblStartDateCap.AutoSize = True
        Me.lblStartDateCap.Location = New System.Drawing.Point(181, 5)
        Me.lblStartDateCap.Name = "lblStartDateCap"
        Me.lblStartDateCap.Size = New System.Drawing.Size(39, 18)
        Me.lblStartDateCap.TabIndex = 4
        Me.lblStartDateCap.Text = "Start"
        '
        'dtpEnd
        '
        Me.dtpEnd.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpEnd.Enabled = False
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEnd.Location = New System.Drawing.Point(380, 2)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(108, 24)
        Me.dtpEnd.TabIndex = 3
        Me.dtpEnd.Value = New Date(2012, 6, 28, 0, 0, 0, 0)
        '
        'dtpStart
        '
        Me.dtpStart.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpStart.Enabled = False
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStart.Location = New System.Drawing.Point(226, 2)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(108, 24)
        Me.dtpStart.TabIndex = 2
        Me.dtpStart.Value = New Date(2012, 6, 28, 0, 0, 0, 0)
        '
        'cboProviders
        '
        Me.cboProviders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProviders.Enabled = False
        Me.cboProviders.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProviders.ForeColor = System.Drawing.Color.Black
        Me.cboProviders.FormattingEnabled = True
        Me.cboProviders.Location = New System.Drawing.Point(72, 4)
        Me.cboProviders.Name = "cboProviders"
        Me.cboProviders.Size = New System.Drawing.Size(103, 24)
        Me.cboProviders.TabIndex = 1
        '
        'lblProvCboNameCap
        '
        Me.lblProvCboNameCap.AutoSize = True
        Me.lblProvCboNameCap.ForeColor = System.Drawing.Color.White
        Me.lblProvCboNameCap.Location = New System.Drawing.Point(3, 5)
        Me.lblProvCboNameCap.Name = "lblProvCboNameCap"
        Me.lblProvCboNameCap.Size = New System.Drawing.Size(63, 18)
        Me.lblProvCboNameCap.TabIndex = 0
        Me.lblProvCboNameCap.Text = "Provider"
        '
        'optProgram
        '
        Me.optProgram.AutoSize = True
        Me.optProgram.ForeColor = System.Drawing.Color.White
        Me.optProgram.Location = New System.Drawing.Point(135, 100)
        Me.optProgram.Name = "optProgram"
        Me.optProgram.Size = New System.Drawing.Size(114, 17)
        Me.optProgram.TabIndex = 8
        Me.optProgram.TabStop = True
        Me.optProgram.Text = "From Program data"
        Me.optProgram.UseVisualStyleBackColor = True
        '
        'chkHasHeader
        '
        Me.chkHasHeader.AutoSize = True
        Me.chkHasHeader.Checked = True
        Me.chkHasHeader.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHasHeader.ForeColor = System.Drawing.Color.White
        Me.chkHasHeader.Location = New System.Drawing.Point(739, 73)
        Me.chkHasHeader.Name = "chkHasHeader"
        Me.chkHasHeader.Size = New System.Drawing.Size(83, 17)
        Me.chkHasHeader.TabIndex = 7
        Me.chkHasHeader.Text = "Has Header"
        Me.chkHasHeader.UseVisualStyleBackColor = True
        '
        'optFixed
        '
        Me.optFixed.AutoSize = True
        Me.optFixed.Enabled = False
        Me.optFixed.ForeColor = System.Drawing.Color.White
        Me.optFixed.Location = New System.Drawing.Point(456, 72)
        Me.optFixed.Name = "optFixed"
        Me.optFixed.Size = New System.Drawing.Size(92, 17)
        Me.optFixed.TabIndex = 6
        Me.optFixed.Text = "Fixed columns"
        Me.optFixed.UseVisualStyleBackColor = True
        '
        'optTab
        '
        Me.optTab.AutoSize = True
        Me.optTab.ForeColor = System.Drawing.Color.White
        Me.optTab.Location = New System.Drawing.Point(327, 72)
        Me.optTab.Name = "optTab"
        Me.optTab.Size = New System.Drawing.Size(88, 17)
        Me.optTab.TabIndex = 5
        Me.optTab.Text = "Tab delimited"
        Me.optTab.UseVisualStyleBackColor = True
        '
        'optCSV
        '
        Me.optCSV.AutoSize = True
        Me.optCSV.Checked = True
        Me.optCSV.ForeColor = System.Drawing.Color.White
        Me.optCSV.Location = New System.Drawing.Point(135, 72)
        Me.optCSV.Name = "optCSV"
        Me.optCSV.Size = New System.Drawing.Size(134, 17)
        Me.optCSV.TabIndex = 4
        Me.optCSV.TabStop = True
        Me.optCSV.Text = "Comma delimited (CSV)"
        Me.optCSV.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "File format"
        '
        'cmdGetFile
        '
        Me.cmdGetFile.ForeColor = System.Drawing.Color.Black
        Me.cmdGetFile.Location = New System.Drawing.Point(704, 26)
        Me.cmdGetFile.Name = "cmdGetFile"
        Me.cmdGetFile.Size = New System.Drawing.Size(44, 43)
        Me.cmdGetFile.TabIndex = 2
        Me.cmdGetFile.Text = "&Get"
        Me.cmdGetFile.UseVisualStyleBackColor = True
        '
        'lblImportFile
        '
        Me.lblImportFile.BackColor = System.Drawing.Color.LightGray
        Me.lblImportFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImportFile.ForeColor = System.Drawing.Color.Black
        Me.lblImportFile.Location = New System.Drawing.Point(135, 26)
        Me.lblImportFile.Name = "lblImportFile"
        Me.lblImportFile.Size = New System.Drawing.Size(563, 43)
        Me.lblImportFile.TabIndex = 1
        '
        'lblInfileNameCap
        '
        Me.lblInfileNameCap.AutoSize = True
        Me.lblInfileNameCap.ForeColor = System.Drawing.Color.White
        Me.lblInfileNameCap.Location = New System.Drawing.Point(9, 26)
        Me.lblInfileNameCap.Name = "lblInfileNameCap"
        Me.lblInfileNameCap.Size = New System.Drawing.Size(102, 18)
        Me.lblInfileNameCap.TabIndex = 0
        Me.lblInfileNameCap.Text = "Input file name"
        '
        'gboxOutType
        '
        Me.gboxOutType.Controls.Add(Me.txtHeightPixels)
        Me.gboxOutType.Controls.Add(Me.txtWidthPixels)
        Me.gboxOutType.Controls.Add(Me.Label44)
        Me.gboxOutType.Controls.Add(Me.Label43)
        Me.gboxOutType.Controls.Add(Me.optGEOutput)
        Me.gboxOutType.Controls.Add(Me.optIFrame)
        Me.gboxOutType.Controls.Add(Me.optWordpress)
        Me.gboxOutType.Controls.Add(Me.txtOutFile)
        Me.gboxOutType.Controls.Add(Me.Label5)
        Me.gboxOutType.Controls.Add(Me.cmdGetOutFolder)
        Me.gboxOutType.Controls.Add(Me.lblOutputFolder)
        Me.gboxOutType.ForeColor = System.Drawing.Color.Yellow
        Me.gboxOutType.Location = New System.Drawing.Point(12, 543)
        Me.gboxOutType.Name = "gboxOutType"
        Me.gboxOutType.Size = New System.Drawing.Size(852, 99)
        Me.gboxOutType.TabIndex = 3
        Me.gboxOutType.TabStop = False
        Me.gboxOutType.Text = "Output Location && Filename"
        '
        'txtHeightPixels
        '
        Me.txtHeightPixels.Location = New System.Drawing.Point(765, 44)
        Me.txtHeightPixels.MaxLength = 4
        Me.txtHeightPixels.Name = "txtHeightPixels"
        Me.txtHeightPixels.Size = New System.Drawing.Size(53, 24)
        Me.txtHeightPixels.TabIndex = 12
        Me.txtHeightPixels.Text = "360"
        '
        'txtWidthPixels
        '
        Me.txtWidthPixels.Location = New System.Drawing.Point(567, 44)
        Me.txtWidthPixels.MaxLength = 4
        Me.txtWidthPixels.Name = "txtWidthPixels"
        Me.txtWidthPixels.Size = New System.Drawing.Size(53, 24)
        Me.txtWidthPixels.TabIndex = 11
        Me.txtWidthPixels.Text = "480"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(645, 47)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 18)
        Me.Label44.TabIndex = 10
        Me.Label44.Text = "Height (pixels)"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(453, 47)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(97, 18)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "Width (pixels)"
        '
        'optGEOutput
        '
        Me.optGEOutput.AutoSize = True
        Me.optGEOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGEOutput.ForeColor = System.Drawing.Color.White
        Me.optGEOutput.Location = New System.Drawing.Point(739, 73)
        Me.optGEOutput.Name = "optGEOutput"
        Me.optGEOutput.Size = New System.Drawing.Size(105, 20)
        Me.optGEOutput.TabIndex = 8
        Me.optGEOutput.Text = "Google Earth"
        Me.optGEOutput.UseVisualStyleBackColor = True
        '
        'optIFrame
        '
        Me.optIFrame.AutoSize = True
        Me.optIFrame.Checked = True
        Me.optIFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIFrame.ForeColor = System.Drawing.Color.White
        Me.optIFrame.Location = New System.Drawing.Point(443, 73)
        Me.optIFrame.Name = "optIFrame"
        Me.optIFrame.Size = New System.Drawing.Size(140, 20)
        Me.optIFrame.TabIndex = 7
        Me.optIFrame.TabStop = True
        Me.optIFrame.Text = "HTML iFrame (GM)"
        Me.optIFrame.UseVisualStyleBackColor = True
        '
        'optWordpress
        '
        Me.optWordpress.AutoSize = True
        Me.optWordpress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWordpress.ForeColor = System.Drawing.Color.White
        Me.optWordpress.Location = New System.Drawing.Point(600, 73)
        Me.optWordpress.Name = "optWordpress"
        Me.optWordpress.Size = New System.Drawing.Size(125, 20)
        Me.optWordpress.TabIndex = 6
        Me.optWordpress.Text = "Wordpress (GM)"
        Me.optWordpress.UseVisualStyleBackColor = True
        '
        'txtOutFile
        '
        Me.txtOutFile.ForeColor = System.Drawing.Color.Black
        Me.txtOutFile.Location = New System.Drawing.Point(569, 15)
        Me.txtOutFile.MaxLength = 100
        Me.txtOutFile.Name = "txtOutFile"
        Me.txtOutFile.Size = New System.Drawing.Size(275, 24)
        Me.txtOutFile.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtOutFile, "Do not add a file extension. It will be ignored!")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(448, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Output file name"
        '
        'cmdGetOutFolder
        '
        Me.cmdGetOutFolder.ForeColor = System.Drawing.Color.Black
        Me.cmdGetOutFolder.Location = New System.Drawing.Point(389, 26)
        Me.cmdGetOutFolder.Name = "cmdGetOutFolder"
        Me.cmdGetOutFolder.Size = New System.Drawing.Size(44, 49)
        Me.cmdGetOutFolder.TabIndex = 3
        Me.cmdGetOutFolder.Text = "&Get"
        Me.cmdGetOutFolder.UseVisualStyleBackColor = True
        '
        'lblOutputFolder
        '
        Me.lblOutputFolder.BackColor = System.Drawing.Color.LightGray
        Me.lblOutputFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutputFolder.ForeColor = System.Drawing.Color.Black
        Me.lblOutputFolder.Location = New System.Drawing.Point(9, 26)
        Me.lblOutputFolder.Name = "lblOutputFolder"
        Me.lblOutputFolder.Size = New System.Drawing.Size(374, 60)
        Me.lblOutputFolder.TabIndex = 0
        '
        'gboxIconSources
        '
        Me.gboxIconSources.Controls.Add(Me.cmdSetIcons)
        Me.gboxIconSources.Controls.Add(Me.optAssignIcons)
        Me.gboxIconSources.Controls.Add(Me.optInFileIcons)
        Me.gboxIconSources.ForeColor = System.Drawing.Color.Yellow
        Me.gboxIconSources.Location = New System.Drawing.Point(9, 484)
        Me.gboxIconSources.Name = "gboxIconSources"
        Me.gboxIconSources.Size = New System.Drawing.Size(853, 53)
        Me.gboxIconSources.TabIndex = 4
        Me.gboxIconSources.TabStop = False
        Me.gboxIconSources.Text = "Icon sources"
        '
        'cmdSetIcons
        '
        Me.cmdSetIcons.ForeColor = System.Drawing.Color.Black
        Me.cmdSetIcons.Location = New System.Drawing.Point(706, 18)
        Me.cmdSetIcons.Name = "cmdSetIcons"
        Me.cmdSetIcons.Size = New System.Drawing.Size(137, 28)
        Me.cmdSetIcons.TabIndex = 2
        Me.cmdSetIcons.Text = "&Set Up Icons"
        Me.cmdSetIcons.UseVisualStyleBackColor = True
        '
        'optAssignIcons
        '
        Me.optAssignIcons.AutoSize = True
        Me.optAssignIcons.Checked = True
        Me.optAssignIcons.ForeColor = System.Drawing.Color.White
        Me.optAssignIcons.Location = New System.Drawing.Point(233, 24)
        Me.optAssignIcons.Name = "optAssignIcons"
        Me.optAssignIcons.Size = New System.Drawing.Size(299, 17)
        Me.optAssignIcons.TabIndex = 1
        Me.optAssignIcons.TabStop = True
        Me.optAssignIcons.Text = "Assign Icons based on Magnitude / Felt / Info information."
        Me.optAssignIcons.UseVisualStyleBackColor = True
        '
        'optInFileIcons
        '
        Me.optInFileIcons.AutoSize = True
        Me.optInFileIcons.ForeColor = System.Drawing.Color.White
        Me.optInFileIcons.Location = New System.Drawing.Point(12, 21)
        Me.optInFileIcons.Name = "optInFileIcons"
        Me.optInFileIcons.Size = New System.Drawing.Size(130, 17)
        Me.optInFileIcons.TabIndex = 0
        Me.optInFileIcons.Text = "Icon information in file."
        Me.optInFileIcons.UseVisualStyleBackColor = True
        '
        'cmdCreateFile
        '
        Me.cmdCreateFile.ForeColor = System.Drawing.Color.Black
        Me.cmdCreateFile.Location = New System.Drawing.Point(600, 649)
        Me.cmdCreateFile.Name = "cmdCreateFile"
        Me.cmdCreateFile.Size = New System.Drawing.Size(266, 34)
        Me.cmdCreateFile.TabIndex = 6
        Me.cmdCreateFile.Text = "&Create the file"
        Me.ToolTip1.SetToolTip(Me.cmdCreateFile, "Start the asynchronous file creating process")
        Me.cmdCreateFile.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabpDocTitle)
        Me.TabControl1.Controls.Add(Me.tabpSchemes)
        Me.TabControl1.Controls.Add(Me.tabpFormats)
        Me.TabControl1.Controls.Add(Me.tabpFolderTitle)
        Me.TabControl1.Controls.Add(Me.tabpFields)
        Me.TabControl1.Controls.Add(Me.tabpOther)
        Me.TabControl1.Controls.Add(Me.tabPlaces)
        Me.TabControl1.Location = New System.Drawing.Point(11, 208)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(857, 272)
        Me.TabControl1.TabIndex = 7
        '
        'tabpDocTitle
        '
        Me.tabpDocTitle.Controls.Add(Me.tctrlDoc)
        Me.tabpDocTitle.Controls.Add(Me.cmdDocTitleHelp)
        Me.tabpDocTitle.Controls.Add(Me.txtDocTitle)
        Me.tabpDocTitle.Controls.Add(Me.Label22)
        Me.tabpDocTitle.Controls.Add(Me.chkDocOpen)
        Me.tabpDocTitle.Controls.Add(Me.chkDocVisible)
        Me.tabpDocTitle.Location = New System.Drawing.Point(4, 27)
        Me.tabpDocTitle.Name = "tabpDocTitle"
        Me.tabpDocTitle.Size = New System.Drawing.Size(849, 241)
        Me.tabpDocTitle.TabIndex = 2
        Me.tabpDocTitle.Text = "Doc attributes"
        Me.tabpDocTitle.ToolTipText = "Document attribute - not part of any schemes."
        Me.tabpDocTitle.UseVisualStyleBackColor = True
        '
        'tctrlDoc
        '
        Me.tctrlDoc.Controls.Add(Me.TabPage2)
        Me.tctrlDoc.Controls.Add(Me.TabPage1)
        Me.tctrlDoc.Location = New System.Drawing.Point(3, 58)
        Me.tctrlDoc.Name = "tctrlDoc"
        Me.tctrlDoc.SelectedIndex = 0
        Me.tctrlDoc.Size = New System.Drawing.Size(840, 180)
        Me.tctrlDoc.TabIndex = 28
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RadioButton1)
        Me.TabPage2.Controls.Add(Me.RadioButton2)
        Me.TabPage2.Controls.Add(Me.txtDocDescription)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(832, 149)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Description"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(677, 10)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(103, 19)
        Me.RadioButton1.TabIndex = 37
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "HTML Context"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(547, 10)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(102, 19)
        Me.RadioButton2.TabIndex = 36
        Me.RadioButton2.Text = "Fields Context"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'txtDocDescription
        '
        Me.txtDocDescription.ContextMenuStrip = Me.cmsHtmlCodes
        Me.txtDocDescription.Location = New System.Drawing.Point(5, 36)
        Me.txtDocDescription.MaxLength = 2000
        Me.txtDocDescription.Multiline = True
        Me.txtDocDescription.Name = "txtDocDescription"
        Me.txtDocDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDocDescription.Size = New System.Drawing.Size(826, 107)
        Me.txtDocDescription.TabIndex = 34
        Me.txtDocDescription.Text = "This is a description of the document that appears when the document element is d" & _
            "ouble clicked."
        Me.txtDocDescription.WordWrap = False
        '
        'cmsHtmlCodes
        '
        Me.cmsHtmlCodes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chcDescription, Me.chcHTable, Me.chcHTR, Me.chcHTD, Me.chcHBold, Me.chcHUnder, Me.chcHUnorderList, Me.chcHListElement})
        Me.cmsHtmlCodes.Name = "ContextMenuStrip1"
        Me.cmsHtmlCodes.Size = New System.Drawing.Size(197, 180)
        '
        'chcDescription
        '
        Me.chcDescription.Name = "chcDescription"
        Me.chcDescription.Size = New System.Drawing.Size(196, 22)
        Me.chcDescription.Tag = "<description></description>"
        Me.chcDescription.Text = "description tags"
        Me.chcDescription.ToolTipText = "Everything should be inside this pair"
        '
        'chcHTable
        '
        Me.chcHTable.Name = "chcHTable"
        Me.chcHTable.Size = New System.Drawing.Size(196, 22)
        Me.chcHTable.Tag = "<table></table>"
        Me.chcHTable.Text = "table tags"
        Me.chcHTable.ToolTipText = "A table declaration"
        '
        'chcHTR
        '
        Me.chcHTR.Name = "chcHTR"
        Me.chcHTR.Size = New System.Drawing.Size(196, 22)
        Me.chcHTR.Tag = "<tr></tr>"
        Me.chcHTR.Text = "table row tags"
        Me.chcHTR.ToolTipText = "A row in a table"
        '
        'chcHTD
        '
        Me.chcHTD.Name = "chcHTD"
        Me.chcHTD.Size = New System.Drawing.Size(196, 22)
        Me.chcHTD.Tag = "<td></td>"
        Me.chcHTD.Text = "table cell tags"
        Me.chcHTD.ToolTipText = "Cell in a table row"
        '
        'chcHBold
        '
        Me.chcHBold.Name = "chcHBold"
        Me.chcHBold.Size = New System.Drawing.Size(196, 22)
        Me.chcHBold.Tag = "<b></b>"
        Me.chcHBold.Text = "bold font tags"
        Me.chcHBold.ToolTipText = "Bold font"
        '
        'chcHUnder
        '
        Me.chcHUnder.Name = "chcHUnder"
        Me.chcHUnder.Size = New System.Drawing.Size(196, 22)
        Me.chcHUnder.Tag = "<u></u>"
        Me.chcHUnder.Text = "underline font tags"
        Me.chcHUnder.ToolTipText = "Underlined text"
        '
        'chcHUnorderList
        '
        Me.chcHUnorderList.Name = "chcHUnorderList"
        Me.chcHUnorderList.Size = New System.Drawing.Size(196, 22)
        Me.chcHUnorderList.Tag = "<ul></ul>"
        Me.chcHUnorderList.Text = "Unordered List"
        '
        'chcHListElement
        '
        Me.chcHListElement.Name = "chcHListElement"
        Me.chcHListElement.Size = New System.Drawing.Size(196, 22)
        Me.chcHListElement.Tag = "<li></li>"
        Me.chcHListElement.Text = "List element"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(345, 18)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Document description (Add CDATA tags if required)"
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.wand_2_black_16
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.Location = New System.Drawing.Point(796, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 30)
        Me.Button1.TabIndex = 35
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nudDocSnippetLines)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.optDTtagHCtxt)
        Me.TabPage1.Controls.Add(Me.optDTtagFCtxt)
        Me.TabPage1.Controls.Add(Me.txtDocSnippetText)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.cmdDocCDataSnipWiz)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(832, 149)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Snippet"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nudDocSnippetLines
        '
        Me.nudDocSnippetLines.Location = New System.Drawing.Point(776, 115)
        Me.nudDocSnippetLines.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDocSnippetLines.Name = "nudDocSnippetLines"
        Me.nudDocSnippetLines.Size = New System.Drawing.Size(45, 24)
        Me.nudDocSnippetLines.TabIndex = 34
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(457, 117)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(282, 18)
        Me.Label23.TabIndex = 33
        Me.Label23.Text = "Maximum number of lines for this snippet."
        '
        'optDTtagHCtxt
        '
        Me.optDTtagHCtxt.AutoSize = True
        Me.optDTtagHCtxt.Checked = True
        Me.optDTtagHCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDTtagHCtxt.Location = New System.Drawing.Point(677, 10)
        Me.optDTtagHCtxt.Name = "optDTtagHCtxt"
        Me.optDTtagHCtxt.Size = New System.Drawing.Size(103, 19)
        Me.optDTtagHCtxt.TabIndex = 32
        Me.optDTtagHCtxt.TabStop = True
        Me.optDTtagHCtxt.Text = "HTML Context"
        Me.optDTtagHCtxt.UseVisualStyleBackColor = True
        '
        'optDTtagFCtxt
        '
        Me.optDTtagFCtxt.AutoSize = True
        Me.optDTtagFCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDTtagFCtxt.Location = New System.Drawing.Point(547, 10)
        Me.optDTtagFCtxt.Name = "optDTtagFCtxt"
        Me.optDTtagFCtxt.Size = New System.Drawing.Size(102, 19)
        Me.optDTtagFCtxt.TabIndex = 31
        Me.optDTtagFCtxt.Text = "Fields Context"
        Me.optDTtagFCtxt.UseVisualStyleBackColor = True
        '
        'txtDocSnippetText
        '
        Me.txtDocSnippetText.ContextMenuStrip = Me.cmsHtmlCodes
        Me.txtDocSnippetText.Location = New System.Drawing.Point(5, 36)
        Me.txtDocSnippetText.MaxLength = 1000
        Me.txtDocSnippetText.Multiline = True
        Me.txtDocSnippetText.Name = "txtDocSnippetText"
        Me.txtDocSnippetText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDocSnippetText.Size = New System.Drawing.Size(826, 73)
        Me.txtDocSnippetText.TabIndex = 29
        Me.txtDocSnippetText.Text = "<![CDATA[This is a text line that appears as a snippet of text under the documen" & _
            "t title]]>"
        Me.txtDocSnippetText.WordWrap = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(2, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(320, 18)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Document snippet (Add CDATA tags if required)"
        '
        'cmdDocCDataSnipWiz
        '
        Me.cmdDocCDataSnipWiz.BackgroundImage = My.Resources.Resources.wand_2_black_16
        Me.cmdDocCDataSnipWiz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdDocCDataSnipWiz.Location = New System.Drawing.Point(796, 3)
        Me.cmdDocCDataSnipWiz.Name = "cmdDocCDataSnipWiz"
        Me.cmdDocCDataSnipWiz.Size = New System.Drawing.Size(35, 30)
        Me.cmdDocCDataSnipWiz.TabIndex = 30
        Me.cmdDocCDataSnipWiz.UseVisualStyleBackColor = True
        Me.cmdDocCDataSnipWiz.Visible = False
        '
        'cmdDocTitleHelp
        '
        Me.cmdDocTitleHelp.Location = New System.Drawing.Point(760, 10)
        Me.cmdDocTitleHelp.Name = "cmdDocTitleHelp"
        Me.cmdDocTitleHelp.Size = New System.Drawing.Size(80, 33)
        Me.cmdDocTitleHelp.TabIndex = 25
        Me.cmdDocTitleHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdDocTitleHelp, "Loads the online help for this item")
        Me.cmdDocTitleHelp.UseVisualStyleBackColor = True
        '
        'txtDocTitle
        '
        Me.txtDocTitle.Location = New System.Drawing.Point(63, 14)
        Me.txtDocTitle.MaxLength = 100
        Me.txtDocTitle.Name = "txtDocTitle"
        Me.txtDocTitle.Size = New System.Drawing.Size(299, 24)
        Me.txtDocTitle.TabIndex = 22
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 18)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Title"
        Me.ToolTip1.SetToolTip(Me.Label22, "The title or name of the Document")
        '
        'chkDocOpen
        '
        Me.chkDocOpen.AutoSize = True
        Me.chkDocOpen.Checked = True
        Me.chkDocOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDocOpen.Location = New System.Drawing.Point(398, 33)
        Me.chkDocOpen.Name = "chkDocOpen"
        Me.chkDocOpen.Size = New System.Drawing.Size(267, 22)
        Me.chkDocOpen.TabIndex = 17
        Me.chkDocOpen.Text = "Elements are to be visible on loading"
        Me.chkDocOpen.UseVisualStyleBackColor = True
        '
        'chkDocVisible
        '
        Me.chkDocVisible.AutoSize = True
        Me.chkDocVisible.Checked = True
        Me.chkDocVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDocVisible.Location = New System.Drawing.Point(398, 7)
        Me.chkDocVisible.Name = "chkDocVisible"
        Me.chkDocVisible.Size = New System.Drawing.Size(283, 22)
        Me.chkDocVisible.TabIndex = 16
        Me.chkDocVisible.Text = "The document is to be open on loading"
        Me.chkDocVisible.UseVisualStyleBackColor = True
        '
        'tabpSchemes
        '
        Me.tabpSchemes.Controls.Add(Me.optStabHCtxt)
        Me.tabpSchemes.Controls.Add(Me.optStabFCtxt)
        Me.tabpSchemes.Controls.Add(Me.pnlHighlight)
        Me.tabpSchemes.Controls.Add(Me.pnlNormal)
        Me.tabpSchemes.Controls.Add(Me.Label45)
        Me.tabpSchemes.Controls.Add(Me.cmdWayPntWiz)
        Me.tabpSchemes.Controls.Add(Me.txtWaypointText)
        Me.tabpSchemes.Controls.Add(Me.Label2)
        Me.tabpSchemes.Controls.Add(Me.cmdSchemePlaceMkHelp)
        Me.tabpSchemes.Controls.Add(Me.Label17)
        Me.tabpSchemes.Controls.Add(Me.cboIconScheme)
        Me.tabpSchemes.Controls.Add(Me.cboScheme)
        Me.tabpSchemes.Controls.Add(Me.Label16)
        Me.tabpSchemes.Location = New System.Drawing.Point(4, 27)
        Me.tabpSchemes.Name = "tabpSchemes"
        Me.tabpSchemes.Size = New System.Drawing.Size(849, 241)
        Me.tabpSchemes.TabIndex = 5
        Me.tabpSchemes.Text = "Schemes && Placemarks"
        Me.tabpSchemes.UseVisualStyleBackColor = True
        '
        'optStabHCtxt
        '
        Me.optStabHCtxt.AutoSize = True
        Me.optStabHCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStabHCtxt.Location = New System.Drawing.Point(359, 76)
        Me.optStabHCtxt.Name = "optStabHCtxt"
        Me.optStabHCtxt.Size = New System.Drawing.Size(103, 19)
        Me.optStabHCtxt.TabIndex = 20
        Me.optStabHCtxt.Text = "HTML Context"
        Me.optStabHCtxt.UseVisualStyleBackColor = True
        '
        'optStabFCtxt
        '
        Me.optStabFCtxt.AutoSize = True
        Me.optStabFCtxt.Checked = True
        Me.optStabFCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStabFCtxt.Location = New System.Drawing.Point(229, 76)
        Me.optStabFCtxt.Name = "optStabFCtxt"
        Me.optStabFCtxt.Size = New System.Drawing.Size(102, 19)
        Me.optStabFCtxt.TabIndex = 19
        Me.optStabFCtxt.TabStop = True
        Me.optStabFCtxt.Text = "Fields Context"
        Me.optStabFCtxt.UseVisualStyleBackColor = True
        '
        'pnlHighlight
        '
        Me.pnlHighlight.Controls.Add(Me.nudHighltTxtScale)
        Me.pnlHighlight.Controls.Add(Me.Label49)
        Me.pnlHighlight.Controls.Add(Me.chkTextVisibleHighlght)
        Me.pnlHighlight.Controls.Add(Me.Label47)
        Me.pnlHighlight.Controls.Add(Me.chkUseHighlighting)
        Me.pnlHighlight.Enabled = False
        Me.pnlHighlight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHighlight.Location = New System.Drawing.Point(524, 156)
        Me.pnlHighlight.Name = "pnlHighlight"
        Me.pnlHighlight.Size = New System.Drawing.Size(315, 79)
        Me.pnlHighlight.TabIndex = 18
        '
        'nudHighltTxtScale
        '
        Me.nudHighltTxtScale.DecimalPlaces = 1
        Me.nudHighltTxtScale.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudHighltTxtScale.Location = New System.Drawing.Point(238, 53)
        Me.nudHighltTxtScale.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudHighltTxtScale.Name = "nudHighltTxtScale"
        Me.nudHighltTxtScale.Size = New System.Drawing.Size(55, 22)
        Me.nudHighltTxtScale.TabIndex = 6
        Me.nudHighltTxtScale.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(12, 54)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(220, 19)
        Me.Label49.TabIndex = 5
        Me.Label49.Text = "The scale of the text"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTextVisibleHighlght
        '
        Me.chkTextVisibleHighlght.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTextVisibleHighlght.Location = New System.Drawing.Point(112, 28)
        Me.chkTextVisibleHighlght.Name = "chkTextVisibleHighlght"
        Me.chkTextVisibleHighlght.Size = New System.Drawing.Size(181, 18)
        Me.chkTextVisibleHighlght.TabIndex = 4
        Me.chkTextVisibleHighlght.Text = "The text is visible"
        Me.chkTextVisibleHighlght.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTextVisibleHighlght.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(9, 4)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(97, 39)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Highlight Text" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(GE Only)"
        '
        'chkUseHighlighting
        '
        Me.chkUseHighlighting.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseHighlighting.Location = New System.Drawing.Point(112, 4)
        Me.chkUseHighlighting.Name = "chkUseHighlighting"
        Me.chkUseHighlighting.Size = New System.Drawing.Size(181, 21)
        Me.chkUseHighlighting.TabIndex = 0
        Me.chkUseHighlighting.Text = "Use highlight"
        Me.chkUseHighlighting.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseHighlighting.UseVisualStyleBackColor = True
        '
        'pnlNormal
        '
        Me.pnlNormal.Controls.Add(Me.nudNormTxtScale)
        Me.pnlNormal.Controls.Add(Me.Label48)
        Me.pnlNormal.Controls.Add(Me.chkTextVisibleNormal)
        Me.pnlNormal.Controls.Add(Me.Label46)
        Me.pnlNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlNormal.Location = New System.Drawing.Point(524, 62)
        Me.pnlNormal.Name = "pnlNormal"
        Me.pnlNormal.Size = New System.Drawing.Size(315, 79)
        Me.pnlNormal.TabIndex = 17
        '
        'nudNormTxtScale
        '
        Me.nudNormTxtScale.DecimalPlaces = 1
        Me.nudNormTxtScale.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudNormTxtScale.Location = New System.Drawing.Point(238, 49)
        Me.nudNormTxtScale.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudNormTxtScale.Name = "nudNormTxtScale"
        Me.nudNormTxtScale.Size = New System.Drawing.Size(55, 22)
        Me.nudNormTxtScale.TabIndex = 3
        Me.nudNormTxtScale.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(12, 50)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(220, 19)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "The scale of the text"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTextVisibleNormal
        '
        Me.chkTextVisibleNormal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTextVisibleNormal.Checked = True
        Me.chkTextVisibleNormal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTextVisibleNormal.Location = New System.Drawing.Point(12, 24)
        Me.chkTextVisibleNormal.Name = "chkTextVisibleNormal"
        Me.chkTextVisibleNormal.Size = New System.Drawing.Size(281, 18)
        Me.chkTextVisibleNormal.TabIndex = 1
        Me.chkTextVisibleNormal.Text = "The text is visible"
        Me.chkTextVisibleNormal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTextVisibleNormal.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(9, 5)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(274, 16)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Normal Text (This box controls the Maps text)"
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label45.Location = New System.Drawing.Point(97, 171)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(418, 64)
        Me.Label45.TabIndex = 16
        Me.Label45.Text = "Generally this name of the place holder will be plain text. This is the text that " & _
            "appears next to the button/orb/paddle either all the time or when hovered over."
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdWayPntWiz
        '
        Me.cmdWayPntWiz.BackgroundImage = My.Resources.Resources.wand_2_black_16
        Me.cmdWayPntWiz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdWayPntWiz.Location = New System.Drawing.Point(480, 71)
        Me.cmdWayPntWiz.Name = "cmdWayPntWiz"
        Me.cmdWayPntWiz.Size = New System.Drawing.Size(35, 30)
        Me.cmdWayPntWiz.TabIndex = 15
        Me.cmdWayPntWiz.UseVisualStyleBackColor = True
        Me.cmdWayPntWiz.Visible = False
        '
        'txtWaypointText
        '
        Me.txtWaypointText.ContextMenuStrip = Me.cmsWiz
        Me.txtWaypointText.Location = New System.Drawing.Point(11, 102)
        Me.txtWaypointText.MaxLength = 1000
        Me.txtWaypointText.Multiline = True
        Me.txtWaypointText.Name = "txtWaypointText"
        Me.txtWaypointText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtWaypointText.Size = New System.Drawing.Size(504, 66)
        Me.txtWaypointText.TabIndex = 14
        Me.txtWaypointText.Text = "Magnitude {MAG1}{M1TYPE} {EVDATETIME}"
        '
        'cmsWiz
        '
        Me.cmsWiz.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzEQID, Me.cwzDateTimeFields, Me.cwzLatitude, Me.cwzLongitude, Me.cwzDepth, Me.cwzPlace, Me.cwzFEGLRegion, Me.cwzOtherInfoFields, Me.cwzFelt, Me.cwzStatus, Me.cwzOtherInfo, Me.cwzMagData1, Me.cwzMagData2, Me.cwzMagData3, Me.cwzMagData4, Me.cwzMagData5})
        Me.cmsWiz.Name = "cmsWiz"
        Me.cmsWiz.Size = New System.Drawing.Size(229, 356)
        '
        'cwzEQID
        '
        Me.cwzEQID.Name = "cwzEQID"
        Me.cwzEQID.Size = New System.Drawing.Size(228, 22)
        Me.cwzEQID.Tag = "{EQID}"
        Me.cwzEQID.Text = "Earthquake ID"
        '
        'cwzDateTimeFields
        '
        Me.cwzDateTimeFields.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzEvDateTime, Me.cwzEvDateOnly, Me.cwzEvDay, Me.cwzEvMonth, Me.cwzEvYear, Me.cwzEvTime, Me.cwzEvHour, Me.cwzEvMinute, Me.cwzEvSeconds})
        Me.cwzDateTimeFields.Name = "cwzDateTimeFields"
        Me.cwzDateTimeFields.Size = New System.Drawing.Size(228, 22)
        Me.cwzDateTimeFields.Text = "Date && Time Fields"
        '
        'cwzEvDateTime
        '
        Me.cwzEvDateTime.Name = "cwzEvDateTime"
        Me.cwzEvDateTime.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvDateTime.Tag = "{EVDATETIME}"
        Me.cwzEvDateTime.Text = "Date && Time"
        '
        'cwzEvDateOnly
        '
        Me.cwzEvDateOnly.Name = "cwzEvDateOnly"
        Me.cwzEvDateOnly.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvDateOnly.Tag = "{EVDATE}"
        Me.cwzEvDateOnly.Text = "Date Only"
        '
        'cwzEvDay
        '
        Me.cwzEvDay.Name = "cwzEvDay"
        Me.cwzEvDay.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvDay.Tag = "{EVDAY}"
        Me.cwzEvDay.Text = "Day"
        '
        'cwzEvMonth
        '
        Me.cwzEvMonth.Name = "cwzEvMonth"
        Me.cwzEvMonth.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvMonth.Tag = "{EVMONTH}"
        Me.cwzEvMonth.Text = "Month"
        '
        'cwzEvYear
        '
        Me.cwzEvYear.Name = "cwzEvYear"
        Me.cwzEvYear.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvYear.Tag = "{EVYEAR}"
        Me.cwzEvYear.Text = "Year"
        '
        'cwzEvTime
        '
        Me.cwzEvTime.Name = "cwzEvTime"
        Me.cwzEvTime.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvTime.Tag = "{EVTIME}"
        Me.cwzEvTime.Text = "Time Only"
        '
        'cwzEvHour
        '
        Me.cwzEvHour.Name = "cwzEvHour"
        Me.cwzEvHour.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvHour.Tag = "{EVHOUR}"
        Me.cwzEvHour.Text = "Hour"
        '
        'cwzEvMinute
        '
        Me.cwzEvMinute.Name = "cwzEvMinute"
        Me.cwzEvMinute.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvMinute.Tag = "{EVMIN}"
        Me.cwzEvMinute.Text = "Minute"
        '
        'cwzEvSeconds
        '
        Me.cwzEvSeconds.Name = "cwzEvSeconds"
        Me.cwzEvSeconds.Size = New System.Drawing.Size(161, 22)
        Me.cwzEvSeconds.Tag = "{EVSECS}"
        Me.cwzEvSeconds.Text = "Second"
        '
        'cwzLatitude
        '
        Me.cwzLatitude.Name = "cwzLatitude"
        Me.cwzLatitude.Size = New System.Drawing.Size(228, 22)
        Me.cwzLatitude.Tag = "{LAT}"
        Me.cwzLatitude.Text = "Latitude"
        '
        'cwzLongitude
        '
        Me.cwzLongitude.Name = "cwzLongitude"
        Me.cwzLongitude.Size = New System.Drawing.Size(228, 22)
        Me.cwzLongitude.Tag = "{LON}"
        Me.cwzLongitude.Text = "Longitude"
        '
        'cwzDepth
        '
        Me.cwzDepth.Name = "cwzDepth"
        Me.cwzDepth.Size = New System.Drawing.Size(228, 22)
        Me.cwzDepth.Tag = "{DEPTH}"
        Me.cwzDepth.Text = "Depth"
        '
        'cwzPlace
        '
        Me.cwzPlace.Name = "cwzPlace"
        Me.cwzPlace.Size = New System.Drawing.Size(228, 22)
        Me.cwzPlace.Tag = "{PLACE}"
        Me.cwzPlace.Text = "Location (Place)"
        '
        'cwzFEGLRegion
        '
        Me.cwzFEGLRegion.Name = "cwzFEGLRegion"
        Me.cwzFEGLRegion.Size = New System.Drawing.Size(228, 22)
        Me.cwzFEGLRegion.Tag = "{FEGLREGION}"
        Me.cwzFEGLRegion.Text = "FEGL Geographic Region"
        '
        'cwzOtherInfoFields
        '
        Me.cwzOtherInfoFields.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzIEconCost, Me.cwzIDeaths, Me.cwzIInjured, Me.cwzDisplaced, Me.cwzIOther1, Me.cwzIOther2})
        Me.cwzOtherInfoFields.Name = "cwzOtherInfoFields"
        Me.cwzOtherInfoFields.Size = New System.Drawing.Size(228, 22)
        Me.cwzOtherInfoFields.Text = "Other Information Fields"
        '
        'cwzIEconCost
        '
        Me.cwzIEconCost.Name = "cwzIEconCost"
        Me.cwzIEconCost.Size = New System.Drawing.Size(256, 22)
        Me.cwzIEconCost.Tag = "{ECONCOST}"
        Me.cwzIEconCost.Text = "Economic Cost"
        Me.cwzIEconCost.ToolTipText = "Economic cost of the earthquake"
        '
        'cwzIDeaths
        '
        Me.cwzIDeaths.Name = "cwzIDeaths"
        Me.cwzIDeaths.Size = New System.Drawing.Size(256, 22)
        Me.cwzIDeaths.Tag = "{DEATHS}"
        Me.cwzIDeaths.Text = "Number Of Deaths"
        Me.cwzIDeaths.ToolTipText = "Number of deaths resulting"
        '
        'cwzIInjured
        '
        Me.cwzIInjured.Name = "cwzIInjured"
        Me.cwzIInjured.Size = New System.Drawing.Size(256, 22)
        Me.cwzIInjured.Tag = "{INJURED}"
        Me.cwzIInjured.Text = "Number Of Injuries"
        '
        'cwzDisplaced
        '
        Me.cwzDisplaced.Name = "cwzDisplaced"
        Me.cwzDisplaced.Size = New System.Drawing.Size(256, 22)
        Me.cwzDisplaced.Tag = "{DISPLACED}"
        Me.cwzDisplaced.Text = "Number of Displaced Persons"
        '
        'cwzIOther1
        '
        Me.cwzIOther1.Name = "cwzIOther1"
        Me.cwzIOther1.Size = New System.Drawing.Size(256, 22)
        Me.cwzIOther1.Tag = "{OTHERINFO1}"
        Me.cwzIOther1.Text = "Other Info Field 1"
        '
        'cwzIOther2
        '
        Me.cwzIOther2.Name = "cwzIOther2"
        Me.cwzIOther2.Size = New System.Drawing.Size(256, 22)
        Me.cwzIOther2.Tag = "{OTHERINFO2}"
        Me.cwzIOther2.Text = "Other Info Field 2"
        '
        'cwzFelt
        '
        Me.cwzFelt.Name = "cwzFelt"
        Me.cwzFelt.Size = New System.Drawing.Size(228, 22)
        Me.cwzFelt.Tag = "{FELT}"
        Me.cwzFelt.Text = "Felt indicator"
        Me.cwzFelt.ToolTipText = "A value or a yes|no, 0|1, True|False field indicating felt"
        '
        'cwzStatus
        '
        Me.cwzStatus.Name = "cwzStatus"
        Me.cwzStatus.Size = New System.Drawing.Size(228, 22)
        Me.cwzStatus.Tag = "{STATUS}"
        Me.cwzStatus.Text = "Status indicator"
        Me.cwzStatus.ToolTipText = "Unknown, Reviewed, Manual, Automatic etc"
        '
        'cwzOtherInfo
        '
        Me.cwzOtherInfo.Name = "cwzOtherInfo"
        Me.cwzOtherInfo.Size = New System.Drawing.Size(228, 22)
        Me.cwzOtherInfo.Tag = "{INFO}"
        Me.cwzOtherInfo.Text = "More Info indicator"
        Me.cwzOtherInfo.ToolTipText = "Yes|No, True|False, 0|1 flag field for more info"
        '
        'cwzMagData1
        '
        Me.cwzMagData1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzM1Value, Me.cwzM1Type, Me.cwzM1Energy, Me.cwzM1TNT, Me.cwzM1Stations, Me.cwzM1Source, Me.cwzM1Revised, Me.cwzM1Version})
        Me.cwzMagData1.Name = "cwzMagData1"
        Me.cwzMagData1.Size = New System.Drawing.Size(228, 22)
        Me.cwzMagData1.Text = "Magnitude 1"
        '
        'cwzM1Value
        '
        Me.cwzM1Value.Name = "cwzM1Value"
        Me.cwzM1Value.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Value.Tag = "{MAG1}"
        Me.cwzM1Value.Text = "Magnitude"
        Me.cwzM1Value.ToolTipText = "Column containing the first or only magnitude"
        '
        'cwzM1Type
        '
        Me.cwzM1Type.Name = "cwzM1Type"
        Me.cwzM1Type.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Type.Tag = "{M1TYPE}"
        Me.cwzM1Type.Text = "Magnitude Type"
        Me.cwzM1Type.ToolTipText = "Column containing the magnitude type"
        '
        'cwzM1Energy
        '
        Me.cwzM1Energy.Name = "cwzM1Energy"
        Me.cwzM1Energy.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Energy.Tag = "{M1ENER}"
        Me.cwzM1Energy.Text = "Energy"
        Me.cwzM1Energy.ToolTipText = "The column containing the first magnitude energy value"
        '
        'cwzM1TNT
        '
        Me.cwzM1TNT.Name = "cwzM1TNT"
        Me.cwzM1TNT.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1TNT.Tag = "{M1TNT}"
        Me.cwzM1TNT.Text = "TNT (From Magnitude)"
        Me.cwzM1TNT.ToolTipText = "The mag field must be marked as normal. This converts any value to TNT"
        '
        'cwzM1Stations
        '
        Me.cwzM1Stations.Name = "cwzM1Stations"
        Me.cwzM1Stations.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Stations.Tag = "{M1STNS}"
        Me.cwzM1Stations.Text = "Number Of Stations"
        '
        'cwzM1Source
        '
        Me.cwzM1Source.Name = "cwzM1Source"
        Me.cwzM1Source.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Source.Tag = "{M1SRC}"
        Me.cwzM1Source.Text = "Source"
        Me.cwzM1Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cwzM1Revised
        '
        Me.cwzM1Revised.Name = "cwzM1Revised"
        Me.cwzM1Revised.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Revised.Tag = "{M1REV}"
        Me.cwzM1Revised.Text = "Revision Field"
        '
        'cwzM1Version
        '
        Me.cwzM1Version.Name = "cwzM1Version"
        Me.cwzM1Version.Size = New System.Drawing.Size(220, 22)
        Me.cwzM1Version.Tag = "{M1VER}"
        Me.cwzM1Version.Text = "Version Number"
        '
        'cwzMagData2
        '
        Me.cwzMagData2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzM2Value, Me.cwzM2Type, Me.cwzM2Energy, Me.cwzM2TNT, Me.cwzM2Stations, Me.cwzM2Source, Me.cwzM2Revised, Me.cwzM2Version})
        Me.cwzMagData2.Name = "cwzMagData2"
        Me.cwzMagData2.Size = New System.Drawing.Size(228, 22)
        Me.cwzMagData2.Text = "Magnitude 2"
        '
        'cwzM2Value
        '
        Me.cwzM2Value.Name = "cwzM2Value"
        Me.cwzM2Value.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Value.Tag = "{MAG2}"
        Me.cwzM2Value.Text = "Magnitude"
        Me.cwzM2Value.ToolTipText = "Column containing the second magnitude"
        '
        'cwzM2Type
        '
        Me.cwzM2Type.Name = "cwzM2Type"
        Me.cwzM2Type.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Type.Tag = "{M2TYPE}"
        Me.cwzM2Type.Text = "Magnitude Type"
        Me.cwzM2Type.ToolTipText = "Column containing the magnitude type"
        '
        'cwzM2Energy
        '
        Me.cwzM2Energy.Name = "cwzM2Energy"
        Me.cwzM2Energy.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Energy.Tag = "{M2ENER}"
        Me.cwzM2Energy.Text = "Energy"
        Me.cwzM2Energy.ToolTipText = "The column containing the 2nd magnitude energy value"
        '
        'cwzM2TNT
        '
        Me.cwzM2TNT.Name = "cwzM2TNT"
        Me.cwzM2TNT.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2TNT.Tag = "{M2TNT}"
        Me.cwzM2TNT.Text = "TNT (From Magnitude)"
        Me.cwzM2TNT.ToolTipText = "The mag field must be marked as normal. This converts any value to TNT"
        '
        'cwzM2Stations
        '
        Me.cwzM2Stations.Name = "cwzM2Stations"
        Me.cwzM2Stations.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Stations.Tag = "{M2STNS}"
        Me.cwzM2Stations.Text = "Number Of Stations"
        '
        'cwzM2Source
        '
        Me.cwzM2Source.Name = "cwzM2Source"
        Me.cwzM2Source.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Source.Tag = "{M2SRC}"
        Me.cwzM2Source.Text = "Source"
        Me.cwzM2Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cwzM2Revised
        '
        Me.cwzM2Revised.Name = "cwzM2Revised"
        Me.cwzM2Revised.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Revised.Tag = "{M2REV}"
        Me.cwzM2Revised.Text = "Revision Field"
        '
        'cwzM2Version
        '
        Me.cwzM2Version.Name = "cwzM2Version"
        Me.cwzM2Version.Size = New System.Drawing.Size(220, 22)
        Me.cwzM2Version.Tag = "{M2VER}"
        Me.cwzM2Version.Text = "Version Number"
        '
        'cwzMagData3
        '
        Me.cwzMagData3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzM3Value, Me.cwzM3Type, Me.cwzM3Energy, Me.cwzM3TNT, Me.cwzM3Stations, Me.cwzM3Source, Me.cwzM3Revised, Me.cwzM3Version})
        Me.cwzMagData3.Name = "cwzMagData3"
        Me.cwzMagData3.Size = New System.Drawing.Size(228, 22)
        Me.cwzMagData3.Text = "Magnitude 3"
        '
        'cwzM3Value
        '
        Me.cwzM3Value.Name = "cwzM3Value"
        Me.cwzM3Value.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Value.Tag = "{MAG3}"
        Me.cwzM3Value.Text = "Magnitude"
        Me.cwzM3Value.ToolTipText = "Column containing the third magnitude"
        '
        'cwzM3Type
        '
        Me.cwzM3Type.Name = "cwzM3Type"
        Me.cwzM3Type.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Type.Tag = "{M3TYPE}"
        Me.cwzM3Type.Text = "Magnitude Type"
        Me.cwzM3Type.ToolTipText = "Column containing the magnitude type"
        '
        'cwzM3Energy
        '
        Me.cwzM3Energy.Name = "cwzM3Energy"
        Me.cwzM3Energy.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Energy.Tag = "{M3ENER}"
        Me.cwzM3Energy.Text = "Energy"
        Me.cwzM3Energy.ToolTipText = "The column containing the 3rd magnitude energy value"
        '
        'cwzM3TNT
        '
        Me.cwzM3TNT.Name = "cwzM3TNT"
        Me.cwzM3TNT.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3TNT.Tag = "{M3TNT}"
        Me.cwzM3TNT.Text = "TNT (From Magnitude)"
        Me.cwzM3TNT.ToolTipText = "The mag field must be marked as normal. This converts any value to TNT"
        '
        'cwzM3Stations
        '
        Me.cwzM3Stations.Name = "cwzM3Stations"
        Me.cwzM3Stations.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Stations.Tag = "{M3STNS}"
        Me.cwzM3Stations.Text = "Number Of Stations"
        '
        'cwzM3Source
        '
        Me.cwzM3Source.Name = "cwzM3Source"
        Me.cwzM3Source.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Source.Tag = "{M3SRC}"
        Me.cwzM3Source.Text = "Source"
        Me.cwzM3Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cwzM3Revised
        '
        Me.cwzM3Revised.Name = "cwzM3Revised"
        Me.cwzM3Revised.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Revised.Tag = "{M3REV}"
        Me.cwzM3Revised.Text = "Revision Field"
        '
        'cwzM3Version
        '
        Me.cwzM3Version.Name = "cwzM3Version"
        Me.cwzM3Version.Size = New System.Drawing.Size(220, 22)
        Me.cwzM3Version.Tag = "{M3VER}"
        Me.cwzM3Version.Text = "Version Number"
        '
        'cwzMagData4
        '
        Me.cwzMagData4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzM4Value, Me.cwzM4Type, Me.cwzM4Energy, Me.cwzM4TNT, Me.cwzM4Stations, Me.cwzM4Source, Me.cwzM4Revised, Me.cwzM4Version})
        Me.cwzMagData4.Name = "cwzMagData4"
        Me.cwzMagData4.Size = New System.Drawing.Size(228, 22)
        Me.cwzMagData4.Text = "Magnitude 4"
        '
        'cwzM4Value
        '
        Me.cwzM4Value.Name = "cwzM4Value"
        Me.cwzM4Value.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Value.Tag = "{MAG4}"
        Me.cwzM4Value.Text = "Magnitude"
        Me.cwzM4Value.ToolTipText = "Column containing the fourth magnitude"
        '
        'cwzM4Type
        '
        Me.cwzM4Type.Name = "cwzM4Type"
        Me.cwzM4Type.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Type.Tag = "{M4TYPE}"
        Me.cwzM4Type.Text = "Magnitude Type"
        Me.cwzM4Type.ToolTipText = "Column containing the magnitude type"
        '
        'cwzM4Energy
        '
        Me.cwzM4Energy.Name = "cwzM4Energy"
        Me.cwzM4Energy.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Energy.Tag = "{M4ENER}"
        Me.cwzM4Energy.Text = "Energy"
        Me.cwzM4Energy.ToolTipText = "The column containing the 4th magnitude energy value"
        '
        'cwzM4TNT
        '
        Me.cwzM4TNT.Name = "cwzM4TNT"
        Me.cwzM4TNT.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4TNT.Tag = "{M4TNT}"
        Me.cwzM4TNT.Text = "TNT (From Magnitude)"
        Me.cwzM4TNT.ToolTipText = "The mag field must be marked as normal. This converts any value to TNT"
        '
        'cwzM4Stations
        '
        Me.cwzM4Stations.Name = "cwzM4Stations"
        Me.cwzM4Stations.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Stations.Tag = "{M4STNS}"
        Me.cwzM4Stations.Text = "Number Of Stations"
        '
        'cwzM4Source
        '
        Me.cwzM4Source.Name = "cwzM4Source"
        Me.cwzM4Source.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Source.Tag = "{M4SRC}"
        Me.cwzM4Source.Text = "Source"
        Me.cwzM4Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cwzM4Revised
        '
        Me.cwzM4Revised.Name = "cwzM4Revised"
        Me.cwzM4Revised.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Revised.Tag = "{M4REV}"
        Me.cwzM4Revised.Text = "Revision Field"
        '
        'cwzM4Version
        '
        Me.cwzM4Version.Name = "cwzM4Version"
        Me.cwzM4Version.Size = New System.Drawing.Size(220, 22)
        Me.cwzM4Version.Tag = "{M4VER}"
        Me.cwzM4Version.Text = "Version Number"
        '
        'cwzMagData5
        '
        Me.cwzMagData5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cwzM5Value, Me.cwzM5Type, Me.cwzM5Energy, Me.cwzM5TNT, Me.cwzM5Stations, Me.cwzM5Source, Me.cwzM5Revised, Me.cwzM5Version})
        Me.cwzMagData5.Name = "cwzMagData5"
        Me.cwzMagData5.Size = New System.Drawing.Size(228, 22)
        Me.cwzMagData5.Text = "Magnitude 5"
        '
        'cwzM5Value
        '
        Me.cwzM5Value.Name = "cwzM5Value"
        Me.cwzM5Value.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Value.Tag = "{MAG5}"
        Me.cwzM5Value.Text = "Magnitude"
        Me.cwzM5Value.ToolTipText = "Column containing the fifth magnitude"
        '
        'cwzM5Type
        '
        Me.cwzM5Type.Name = "cwzM5Type"
        Me.cwzM5Type.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Type.Tag = "{M5TYPE}"
        Me.cwzM5Type.Text = "Magnitude Type"
        Me.cwzM5Type.ToolTipText = "Column containing the magnitude type"
        '
        'cwzM5Energy
        '
        Me.cwzM5Energy.Name = "cwzM5Energy"
        Me.cwzM5Energy.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Energy.Tag = "{M5ENER}"
        Me.cwzM5Energy.Text = "Energy"
        Me.cwzM5Energy.ToolTipText = "The column containing the 5th magnitude energy value"
        '
        'cwzM5TNT
        '
        Me.cwzM5TNT.Name = "cwzM5TNT"
        Me.cwzM5TNT.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5TNT.Tag = "{M5TNT}"
        Me.cwzM5TNT.Text = "TNT (From Magnitude)"
        Me.cwzM5TNT.ToolTipText = "The mag field must be marked as normal. This converts any value to TNT"
        '
        'cwzM5Stations
        '
        Me.cwzM5Stations.Name = "cwzM5Stations"
        Me.cwzM5Stations.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Stations.Tag = "{M5STNS}"
        Me.cwzM5Stations.Text = "Number Of Stations"
        '
        'cwzM5Source
        '
        Me.cwzM5Source.Name = "cwzM5Source"
        Me.cwzM5Source.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Source.Tag = "{M5SRC}"
        Me.cwzM5Source.Text = "Source"
        Me.cwzM5Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cwzM5Revised
        '
        Me.cwzM5Revised.Name = "cwzM5Revised"
        Me.cwzM5Revised.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Revised.Tag = "{M5REV}"
        Me.cwzM5Revised.Text = "Revision Field"
        '
        'cwzM5Version
        '
        Me.cwzM5Version.Name = "cwzM5Version"
        Me.cwzM5Version.Size = New System.Drawing.Size(220, 22)
        Me.cwzM5Version.Tag = "{M5VER}"
        Me.cwzM5Version.Text = "Version Number"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Placemark (Waypoint) text"
        '
        'cmdSchemePlaceMkHelp
        '
        Me.cmdSchemePlaceMkHelp.Location = New System.Drawing.Point(11, 202)
        Me.cmdSchemePlaceMkHelp.Name = "cmdSchemePlaceMkHelp"
        Me.cmdSchemePlaceMkHelp.Size = New System.Drawing.Size(80, 33)
        Me.cmdSchemePlaceMkHelp.TabIndex = 12
        Me.cmdSchemePlaceMkHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdSchemePlaceMkHelp, "Loads the online help for this item")
        Me.cmdSchemePlaceMkHelp.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(433, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(159, 18)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Uses this icon scheme"
        '
        'cboIconScheme
        '
        Me.cboIconScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIconScheme.FormattingEnabled = True
        Me.cboIconScheme.Location = New System.Drawing.Point(436, 30)
        Me.cboIconScheme.Name = "cboIconScheme"
        Me.cboIconScheme.Size = New System.Drawing.Size(404, 26)
        Me.cboIconScheme.TabIndex = 7
        '
        'cboScheme
        '
        Me.cboScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScheme.FormattingEnabled = True
        Me.cboScheme.Location = New System.Drawing.Point(11, 30)
        Me.cboScheme.Name = "cboScheme"
        Me.cboScheme.Size = New System.Drawing.Size(407, 26)
        Me.cboScheme.Sorted = True
        Me.cboScheme.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(193, 18)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Current map maker scheme"
        '
        'tabpFormats
        '
        Me.tabpFormats.Controls.Add(Me.optFtabHCtxt)
        Me.tabpFormats.Controls.Add(Me.optFtabFCtxt)
        Me.tabpFormats.Controls.Add(Me.cmdFmtHelp)
        Me.tabpFormats.Controls.Add(Me.txtBalloonFormat)
        Me.tabpFormats.Controls.Add(Me.Label19)
        Me.tabpFormats.Controls.Add(Me.txtDescText)
        Me.tabpFormats.Controls.Add(Me.Label18)
        Me.tabpFormats.Controls.Add(Me.cmdContentsWiz)
        Me.tabpFormats.Controls.Add(Me.cmdBalloonWiz)
        Me.tabpFormats.Location = New System.Drawing.Point(4, 27)
        Me.tabpFormats.Name = "tabpFormats"
        Me.tabpFormats.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpFormats.Size = New System.Drawing.Size(849, 241)
        Me.tabpFormats.TabIndex = 0
        Me.tabpFormats.Text = "Formatting"
        Me.tabpFormats.UseVisualStyleBackColor = True
        '
        'optFtabHCtxt
        '
        Me.optFtabHCtxt.AutoSize = True
        Me.optFtabHCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFtabHCtxt.Location = New System.Drawing.Point(647, 27)
        Me.optFtabHCtxt.Name = "optFtabHCtxt"
        Me.optFtabHCtxt.Size = New System.Drawing.Size(103, 19)
        Me.optFtabHCtxt.TabIndex = 13
        Me.optFtabHCtxt.Text = "HTML Context"
        Me.optFtabHCtxt.UseVisualStyleBackColor = True
        '
        'optFtabFCtxt
        '
        Me.optFtabFCtxt.AutoSize = True
        Me.optFtabFCtxt.Checked = True
        Me.optFtabFCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFtabFCtxt.Location = New System.Drawing.Point(647, 3)
        Me.optFtabFCtxt.Name = "optFtabFCtxt"
        Me.optFtabFCtxt.Size = New System.Drawing.Size(102, 19)
        Me.optFtabFCtxt.TabIndex = 12
        Me.optFtabFCtxt.TabStop = True
        Me.optFtabFCtxt.Text = "Fields Context"
        Me.optFtabFCtxt.UseVisualStyleBackColor = True
        '
        'cmdFmtHelp
        '
        Me.cmdFmtHelp.Location = New System.Drawing.Point(11, 202)
        Me.cmdFmtHelp.Name = "cmdFmtHelp"
        Me.cmdFmtHelp.Size = New System.Drawing.Size(80, 33)
        Me.cmdFmtHelp.TabIndex = 11
        Me.cmdFmtHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdFmtHelp, "Loads the online help for this item")
        Me.cmdFmtHelp.UseVisualStyleBackColor = True
        '
        'txtBalloonFormat
        '
        Me.txtBalloonFormat.ContextMenuStrip = Me.cmsWiz
        Me.txtBalloonFormat.Location = New System.Drawing.Point(11, 49)
        Me.txtBalloonFormat.MaxLength = 1000
        Me.txtBalloonFormat.Multiline = True
        Me.txtBalloonFormat.Name = "txtBalloonFormat"
        Me.txtBalloonFormat.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBalloonFormat.Size = New System.Drawing.Size(407, 143)
        Me.txtBalloonFormat.TabIndex = 8
        Me.txtBalloonFormat.Text = "<![CDATA[<b><font color=""#CC0000"" size=""+2"">$[name]</font></b><br/><br/>$[descript" & _
            "ion]]]>"
        Me.txtBalloonFormat.WordWrap = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(155, 18)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Balloon text formatting"
        '
        'txtDescText
        '
        Me.txtDescText.ContextMenuStrip = Me.cmsWiz
        Me.txtDescText.Location = New System.Drawing.Point(433, 49)
        Me.txtDescText.MaxLength = 4000
        Me.txtDescText.Multiline = True
        Me.txtDescText.Name = "txtDescText"
        Me.txtDescText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDescText.Size = New System.Drawing.Size(407, 186)
        Me.txtDescText.TabIndex = 6
        Me.txtDescText.Text = resources.GetString("txtDescText.Text")
        Me.txtDescText.WordWrap = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(430, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(189, 41)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Popup box formatting (contents of $description)"
        '
        'cmdContentsWiz
        '
        Me.cmdContentsWiz.BackgroundImage = My.Resources.Resources.wand_2_black_16
        Me.cmdContentsWiz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdContentsWiz.Location = New System.Drawing.Point(805, 13)
        Me.cmdContentsWiz.Name = "cmdContentsWiz"
        Me.cmdContentsWiz.Size = New System.Drawing.Size(35, 30)
        Me.cmdContentsWiz.TabIndex = 10
        Me.cmdContentsWiz.UseVisualStyleBackColor = True
        Me.cmdContentsWiz.Visible = False
        '
        'cmdBalloonWiz
        '
        Me.cmdBalloonWiz.BackgroundImage = My.Resources.Resources.wand_2_black_16
        Me.cmdBalloonWiz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdBalloonWiz.Location = New System.Drawing.Point(383, 13)
        Me.cmdBalloonWiz.Name = "cmdBalloonWiz"
        Me.cmdBalloonWiz.Size = New System.Drawing.Size(35, 30)
        Me.cmdBalloonWiz.TabIndex = 9
        Me.cmdBalloonWiz.UseVisualStyleBackColor = True
        Me.cmdBalloonWiz.Visible = False
        '
        'tabpFolderTitle
        '
        Me.tabpFolderTitle.Controls.Add(Me.optFTtagHCtxt)
        Me.tabpFolderTitle.Controls.Add(Me.optFTtagFCtxt)
        Me.tabpFolderTitle.Controls.Add(Me.cmdFolderTitleHelp)
        Me.tabpFolderTitle.Controls.Add(Me.nudFolderSnippetLines)
        Me.tabpFolderTitle.Controls.Add(Me.Label25)
        Me.tabpFolderTitle.Controls.Add(Me.Label24)
        Me.tabpFolderTitle.Controls.Add(Me.cboFolderInstances)
        Me.tabpFolderTitle.Controls.Add(Me.chkFolderVisible)
        Me.tabpFolderTitle.Controls.Add(Me.chkFolderOpen)
        Me.tabpFolderTitle.Controls.Add(Me.txtFolderText)
        Me.tabpFolderTitle.Controls.Add(Me.Label21)
        Me.tabpFolderTitle.Controls.Add(Me.cmdFldrCDataSnipWiz)
        Me.tabpFolderTitle.Location = New System.Drawing.Point(4, 27)
        Me.tabpFolderTitle.Name = "tabpFolderTitle"
        Me.tabpFolderTitle.Size = New System.Drawing.Size(849, 241)
        Me.tabpFolderTitle.TabIndex = 3
        Me.tabpFolderTitle.Text = "Folder attributes"
        Me.tabpFolderTitle.UseVisualStyleBackColor = True
        '
        'optFTtagHCtxt
        '
        Me.optFTtagHCtxt.AutoSize = True
        Me.optFTtagHCtxt.Checked = True
        Me.optFTtagHCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFTtagHCtxt.Location = New System.Drawing.Point(683, 62)
        Me.optFTtagHCtxt.Name = "optFTtagHCtxt"
        Me.optFTtagHCtxt.Size = New System.Drawing.Size(103, 19)
        Me.optFTtagHCtxt.TabIndex = 32
        Me.optFTtagHCtxt.TabStop = True
        Me.optFTtagHCtxt.Text = "HTML Context"
        Me.optFTtagHCtxt.UseVisualStyleBackColor = True
        '
        'optFTtagFCtxt
        '
        Me.optFTtagFCtxt.AutoSize = True
        Me.optFTtagFCtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFTtagFCtxt.Location = New System.Drawing.Point(553, 62)
        Me.optFTtagFCtxt.Name = "optFTtagFCtxt"
        Me.optFTtagFCtxt.Size = New System.Drawing.Size(102, 19)
        Me.optFTtagFCtxt.TabIndex = 31
        Me.optFTtagFCtxt.Text = "Fields Context"
        Me.optFTtagFCtxt.UseVisualStyleBackColor = True
        '
        'cmdFolderTitleHelp
        '
        Me.cmdFolderTitleHelp.Location = New System.Drawing.Point(11, 202)
        Me.cmdFolderTitleHelp.Name = "cmdFolderTitleHelp"
        Me.cmdFolderTitleHelp.Size = New System.Drawing.Size(80, 33)
        Me.cmdFolderTitleHelp.TabIndex = 30
        Me.cmdFolderTitleHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdFolderTitleHelp, "Loads the online help for this item")
        Me.cmdFolderTitleHelp.UseVisualStyleBackColor = True
        '
        'nudFolderSnippetLines
        '
        Me.nudFolderSnippetLines.Location = New System.Drawing.Point(784, 207)
        Me.nudFolderSnippetLines.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudFolderSnippetLines.Name = "nudFolderSnippetLines"
        Me.nudFolderSnippetLines.Size = New System.Drawing.Size(45, 24)
        Me.nudFolderSnippetLines.TabIndex = 29
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(465, 209)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(282, 18)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "Maximum number of lines for this snippet."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(107, 18)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Folder creation"
        '
        'cboFolderInstances
        '
        Me.cboFolderInstances.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFolderInstances.FormattingEnabled = True
        Me.cboFolderInstances.Location = New System.Drawing.Point(134, 12)
        Me.cboFolderInstances.Name = "cboFolderInstances"
        Me.cboFolderInstances.Size = New System.Drawing.Size(248, 26)
        Me.cboFolderInstances.TabIndex = 26
        '
        'chkFolderVisible
        '
        Me.chkFolderVisible.Checked = True
        Me.chkFolderVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolderVisible.Location = New System.Drawing.Point(398, 35)
        Me.chkFolderVisible.Name = "chkFolderVisible"
        Me.chkFolderVisible.Size = New System.Drawing.Size(399, 22)
        Me.chkFolderVisible.TabIndex = 25
        Me.chkFolderVisible.Text = "The elements of this folder are to be visible on loading"
        Me.chkFolderVisible.UseVisualStyleBackColor = True
        '
        'chkFolderOpen
        '
        Me.chkFolderOpen.AutoSize = True
        Me.chkFolderOpen.Checked = True
        Me.chkFolderOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolderOpen.Location = New System.Drawing.Point(398, 7)
        Me.chkFolderOpen.Name = "chkFolderOpen"
        Me.chkFolderOpen.Size = New System.Drawing.Size(190, 17)
        Me.chkFolderOpen.TabIndex = 24
        Me.chkFolderOpen.Text = "The folder is to be open on loading"
        Me.chkFolderOpen.UseVisualStyleBackColor = True
        '
        'txtFolderText
        '
        Me.txtFolderText.ContextMenuStrip = Me.cmsHtmlCodes
        Me.txtFolderText.Location = New System.Drawing.Point(11, 88)
        Me.txtFolderText.MaxLength = 1000
        Me.txtFolderText.Multiline = True
        Me.txtFolderText.Name = "txtFolderText"
        Me.txtFolderText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFolderText.Size = New System.Drawing.Size(826, 107)
        Me.txtFolderText.TabIndex = 22
        Me.txtFolderText.Text = "<![CDATA[This is a text line that appears as a snippet of text under the folder t" & _
            "itle]]>"
        Me.txtFolderText.WordWrap = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(319, 18)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Folder snippet line (Add CDATA tags if required)"
        '
        'cmdFldrCDataSnipWiz
        '
        Me.cmdFldrCDataSnipWiz.BackgroundImage = My.Resources.Resources.wand_2_black_16
        Me.cmdFldrCDataSnipWiz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFldrCDataSnipWiz.Location = New System.Drawing.Point(802, 55)
        Me.cmdFldrCDataSnipWiz.Name = "cmdFldrCDataSnipWiz"
        Me.cmdFldrCDataSnipWiz.Size = New System.Drawing.Size(35, 30)
        Me.cmdFldrCDataSnipWiz.TabIndex = 23
        Me.cmdFldrCDataSnipWiz.UseVisualStyleBackColor = True
        Me.cmdFldrCDataSnipWiz.Visible = False
        '
        'tabpFields
        '
        Me.tabpFields.Controls.Add(Me.Panel2)
        Me.tabpFields.Controls.Add(Me.dgvInputRows)
        Me.tabpFields.Location = New System.Drawing.Point(4, 27)
        Me.tabpFields.Name = "tabpFields"
        Me.tabpFields.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpFields.Size = New System.Drawing.Size(849, 241)
        Me.tabpFields.TabIndex = 1
        Me.tabpFields.Text = "Field Mapper"
        Me.tabpFields.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 222)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(843, 16)
        Me.Panel2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(843, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Date fields, or Date/Time fields should preferably use standard separators - or /" & _
            " and : for time. Unexpected results may occur using other formats."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvInputRows
        '
        Me.dgvInputRows.AllowUserToAddRows = False
        Me.dgvInputRows.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInputRows.ContextMenuStrip = Me.cmsFields
        Me.dgvInputRows.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvInputRows.Location = New System.Drawing.Point(3, 3)
        Me.dgvInputRows.MultiSelect = False
        Me.dgvInputRows.Name = "dgvInputRows"
        Me.dgvInputRows.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvInputRows.Size = New System.Drawing.Size(843, 218)
        Me.dgvInputRows.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.dgvInputRows, "Right click for fields contect menu")
        '
        'cmsFields
        '
        Me.cmsFields.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuEQID, Me.cmnuDateFields, Me.cmnuLatitude, Me.cmnuLongitude, Me.cmnuDepth, Me.cmnuLocation, Me.cmnuInfoFields, Me.cmnuFelt, Me.cmnuStatus, Me.cmnuMoreInfo, Me.cmnuMag1, Me.cmnuMag2, Me.cmnuMag3, Me.cmnuMag4, Me.cmnuMag5, Me.cmnuIcon, Me.ToolStripSeparator1, Me.cmnuUnmap, Me.cmnuWhatTag, Me.ToolStripSeparator2, Me.cmnuLastDataLine})
        Me.cmsFields.Name = "cmsFields"
        Me.cmsFields.Size = New System.Drawing.Size(229, 434)
        '
        'cmnuEQID
        '
        Me.cmnuEQID.Name = "cmnuEQID"
        Me.cmnuEQID.Size = New System.Drawing.Size(228, 22)
        Me.cmnuEQID.Tag = "{EQID}"
        Me.cmnuEQID.Text = "Earthquake ID"
        '
        'cmnuDateFields
        '
        Me.cmnuDateFields.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuDateTime, Me.cmnuDateOnly, Me.cmnuDay, Me.cmnuMonth, Me.cmnuYear, Me.cmnuTimeOnly, Me.cmnuHours, Me.cmnuMinutes, Me.cmnuSeconds})
        Me.cmnuDateFields.Name = "cmnuDateFields"
        Me.cmnuDateFields.Size = New System.Drawing.Size(228, 22)
        Me.cmnuDateFields.Text = "Date && Time Fields"
        '
        'cmnuDateTime
        '
        Me.cmnuDateTime.Name = "cmnuDateTime"
        Me.cmnuDateTime.Size = New System.Drawing.Size(161, 22)
        Me.cmnuDateTime.Tag = "{EVDATETIME}"
        Me.cmnuDateTime.Text = "Date && Time"
        '
        'cmnuDateOnly
        '
        Me.cmnuDateOnly.Name = "cmnuDateOnly"
        Me.cmnuDateOnly.Size = New System.Drawing.Size(161, 22)
        Me.cmnuDateOnly.Tag = "{EVDATE}"
        Me.cmnuDateOnly.Text = "Date Only"
        '
        'cmnuDay
        '
        Me.cmnuDay.Name = "cmnuDay"
        Me.cmnuDay.Size = New System.Drawing.Size(161, 22)
        Me.cmnuDay.Tag = "{EVDAY}"
        Me.cmnuDay.Text = "Day"
        '
        'cmnuMonth
        '
        Me.cmnuMonth.Name = "cmnuMonth"
        Me.cmnuMonth.Size = New System.Drawing.Size(161, 22)
        Me.cmnuMonth.Tag = "{EVMONTH}"
        Me.cmnuMonth.Text = "Month"
        '
        'cmnuYear
        '
        Me.cmnuYear.Name = "cmnuYear"
        Me.cmnuYear.Size = New System.Drawing.Size(161, 22)
        Me.cmnuYear.Tag = "{EVYEAR}"
        Me.cmnuYear.Text = "Year"
        '
        'cmnuTimeOnly
        '
        Me.cmnuTimeOnly.Name = "cmnuTimeOnly"
        Me.cmnuTimeOnly.Size = New System.Drawing.Size(161, 22)
        Me.cmnuTimeOnly.Tag = "{EVTIME}"
        Me.cmnuTimeOnly.Text = "Time Only"
        '
        'cmnuHours
        '
        Me.cmnuHours.Name = "cmnuHours"
        Me.cmnuHours.Size = New System.Drawing.Size(161, 22)
        Me.cmnuHours.Tag = "{EVHOUR}"
        Me.cmnuHours.Text = "Hour"
        '
        'cmnuMinutes
        '
        Me.cmnuMinutes.Name = "cmnuMinutes"
        Me.cmnuMinutes.Size = New System.Drawing.Size(161, 22)
        Me.cmnuMinutes.Tag = "{EVMIN}"
        Me.cmnuMinutes.Text = "Minute"
        '
        'cmnuSeconds
        '
        Me.cmnuSeconds.Name = "cmnuSeconds"
        Me.cmnuSeconds.Size = New System.Drawing.Size(161, 22)
        Me.cmnuSeconds.Tag = "{EVSECS}"
        Me.cmnuSeconds.Text = "Second"
        '
        'cmnuLatitude
        '
        Me.cmnuLatitude.Name = "cmnuLatitude"
        Me.cmnuLatitude.Size = New System.Drawing.Size(228, 22)
        Me.cmnuLatitude.Tag = "{LAT}"
        Me.cmnuLatitude.Text = "Latitude"
        '
        'cmnuLongitude
        '
        Me.cmnuLongitude.Name = "cmnuLongitude"
        Me.cmnuLongitude.Size = New System.Drawing.Size(228, 22)
        Me.cmnuLongitude.Tag = "{LON}"
        Me.cmnuLongitude.Text = "Longitude"
        '
        'cmnuDepth
        '
        Me.cmnuDepth.Name = "cmnuDepth"
        Me.cmnuDepth.Size = New System.Drawing.Size(228, 22)
        Me.cmnuDepth.Tag = "{DEPTH}"
        Me.cmnuDepth.Text = "Depth"
        '
        'cmnuLocation
        '
        Me.cmnuLocation.Name = "cmnuLocation"
        Me.cmnuLocation.Size = New System.Drawing.Size(228, 22)
        Me.cmnuLocation.Tag = "{PLACE}"
        Me.cmnuLocation.Text = "Location (Place)"
        '
        'cmnuInfoFields
        '
        Me.cmnuInfoFields.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuEconCost, Me.cmnuDeaths, Me.cmnuInjuries, Me.cmnuDisplaced, Me.cmnuOtherInfoField1, Me.cmnuOtherInfoField2})
        Me.cmnuInfoFields.Name = "cmnuInfoFields"
        Me.cmnuInfoFields.Size = New System.Drawing.Size(228, 22)
        Me.cmnuInfoFields.Text = "Other Information Fields"
        '
        'cmnuEconCost
        '
        Me.cmnuEconCost.Name = "cmnuEconCost"
        Me.cmnuEconCost.Size = New System.Drawing.Size(256, 22)
        Me.cmnuEconCost.Tag = "{ECONCOST}"
        Me.cmnuEconCost.Text = "Economic Cost"
        Me.cmnuEconCost.ToolTipText = "Economic cost of the earthquake"
        '
        'cmnuDeaths
        '
        Me.cmnuDeaths.Name = "cmnuDeaths"
        Me.cmnuDeaths.Size = New System.Drawing.Size(256, 22)
        Me.cmnuDeaths.Tag = "{DEATHS}"
        Me.cmnuDeaths.Text = "Number Of Deaths"
        Me.cmnuDeaths.ToolTipText = "Number of deaths resulting"
        '
        'cmnuInjuries
        '
        Me.cmnuInjuries.Name = "cmnuInjuries"
        Me.cmnuInjuries.Size = New System.Drawing.Size(256, 22)
        Me.cmnuInjuries.Tag = "{INJURED}"
        Me.cmnuInjuries.Text = "Number Of Injuries"
        '
        'cmnuDisplaced
        '
        Me.cmnuDisplaced.Name = "cmnuDisplaced"
        Me.cmnuDisplaced.Size = New System.Drawing.Size(256, 22)
        Me.cmnuDisplaced.Tag = "{DISPLACED}"
        Me.cmnuDisplaced.Text = "Number of Displaced Persons"
        '
        'cmnuOtherInfoField1
        '
        Me.cmnuOtherInfoField1.Name = "cmnuOtherInfoField1"
        Me.cmnuOtherInfoField1.Size = New System.Drawing.Size(256, 22)
        Me.cmnuOtherInfoField1.Tag = "{OTHERINFO1}"
        Me.cmnuOtherInfoField1.Text = "Other Info Field 1"
        '
        'cmnuOtherInfoField2
        '
        Me.cmnuOtherInfoField2.Name = "cmnuOtherInfoField2"
        Me.cmnuOtherInfoField2.Size = New System.Drawing.Size(256, 22)
        Me.cmnuOtherInfoField2.Tag = "{OTHERINFO2}"
        Me.cmnuOtherInfoField2.Text = "Other Info Field 2"
        '
        'cmnuFelt
        '
        Me.cmnuFelt.Name = "cmnuFelt"
        Me.cmnuFelt.Size = New System.Drawing.Size(228, 22)
        Me.cmnuFelt.Tag = "{FELT}"
        Me.cmnuFelt.Text = "Felt indicator"
        Me.cmnuFelt.ToolTipText = "A yes|no, 0|1, True|False field indicating felt"
        '
        'cmnuStatus
        '
        Me.cmnuStatus.Name = "cmnuStatus"
        Me.cmnuStatus.Size = New System.Drawing.Size(228, 22)
        Me.cmnuStatus.Tag = "{STATUS}"
        Me.cmnuStatus.Text = "Status indicator"
        Me.cmnuStatus.ToolTipText = "Unknown, Reviewed, Manual etc"
        '
        'cmnuMoreInfo
        '
        Me.cmnuMoreInfo.Name = "cmnuMoreInfo"
        Me.cmnuMoreInfo.Size = New System.Drawing.Size(228, 22)
        Me.cmnuMoreInfo.Tag = "{INFO}"
        Me.cmnuMoreInfo.Text = "More Info indicator"
        Me.cmnuMoreInfo.ToolTipText = "Yes|No, True|False, 0|1 flag field for more info"
        '
        'cmnuMag1
        '
        Me.cmnuMag1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuM1Magnitude, Me.cmnuM1Type, Me.cmnuM1Energy, Me.cmnuM1Stations, Me.cmnuM1Source, Me.cmnuM1Revised, Me.cmnuM1Version})
        Me.cmnuMag1.Name = "cmnuMag1"
        Me.cmnuMag1.Size = New System.Drawing.Size(228, 22)
        Me.cmnuMag1.Text = "Magnitude 1"
        '
        'cmnuM1Magnitude
        '
        Me.cmnuM1Magnitude.Name = "cmnuM1Magnitude"
        Me.cmnuM1Magnitude.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Magnitude.Tag = "{MAG1}"
        Me.cmnuM1Magnitude.Text = "Magnitude"
        Me.cmnuM1Magnitude.ToolTipText = "Column containing the first or only magnitude"
        '
        'cmnuM1Type
        '
        Me.cmnuM1Type.Name = "cmnuM1Type"
        Me.cmnuM1Type.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Type.Tag = "{M1TYPE}"
        Me.cmnuM1Type.Text = "Magnitude Type"
        Me.cmnuM1Type.ToolTipText = "Column containing the magnitude type"
        '
        'cmnuM1Energy
        '
        Me.cmnuM1Energy.Name = "cmnuM1Energy"
        Me.cmnuM1Energy.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Energy.Tag = "{M1ENER}"
        Me.cmnuM1Energy.Text = "Energy"
        Me.cmnuM1Energy.ToolTipText = "The column containing the firts magnitude energy value"
        '
        'cmnuM1Stations
        '
        Me.cmnuM1Stations.Name = "cmnuM1Stations"
        Me.cmnuM1Stations.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Stations.Tag = "{M1STNS}"
        Me.cmnuM1Stations.Text = "Number Of Stations"
        '
        'cmnuM1Source
        '
        Me.cmnuM1Source.Name = "cmnuM1Source"
        Me.cmnuM1Source.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Source.Tag = "{M1SRC}"
        Me.cmnuM1Source.Text = "Source"
        Me.cmnuM1Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cmnuM1Revised
        '
        Me.cmnuM1Revised.Name = "cmnuM1Revised"
        Me.cmnuM1Revised.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Revised.Tag = "{M1REV}"
        Me.cmnuM1Revised.Text = "Revision Field"
        Me.cmnuM1Revised.ToolTipText = "Expects a boolean style flag"
        '
        'cmnuM1Version
        '
        Me.cmnuM1Version.Name = "cmnuM1Version"
        Me.cmnuM1Version.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM1Version.Tag = "{M1VER}"
        Me.cmnuM1Version.Text = "Version Number"
        '
        'cmnuMag2
        '
        Me.cmnuMag2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuM2Magnitude, Me.cmnuM2Type, Me.cmnuM2Energy, Me.cmnuM2Stations, Me.cmnuM2Source, Me.cmnuM2Revised, Me.cmnuM2Version})
        Me.cmnuMag2.Name = "cmnuMag2"
        Me.cmnuMag2.Size = New System.Drawing.Size(228, 22)
        Me.cmnuMag2.Text = "Magnitude 2"
        '
        'cmnuM2Magnitude
        '
        Me.cmnuM2Magnitude.Name = "cmnuM2Magnitude"
        Me.cmnuM2Magnitude.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Magnitude.Tag = "{MAG2}"
        Me.cmnuM2Magnitude.Text = "Magnitude"
        Me.cmnuM2Magnitude.ToolTipText = "Column containing the second magnitude"
        '
        'cmnuM2Type
        '
        Me.cmnuM2Type.Name = "cmnuM2Type"
        Me.cmnuM2Type.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Type.Tag = "{M2TYPE}"
        Me.cmnuM2Type.Text = "Magnitude Type"
        Me.cmnuM2Type.ToolTipText = "Column containing the magnitude type"
        '
        'cmnuM2Energy
        '
        Me.cmnuM2Energy.Name = "cmnuM2Energy"
        Me.cmnuM2Energy.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Energy.Tag = "{M2ENER}"
        Me.cmnuM2Energy.Text = "Energy"
        Me.cmnuM2Energy.ToolTipText = "The column containing the 2nd magnitude energy value"
        '
        'cmnuM2Stations
        '
        Me.cmnuM2Stations.Name = "cmnuM2Stations"
        Me.cmnuM2Stations.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Stations.Tag = "{M2STNS}"
        Me.cmnuM2Stations.Text = "Number Of Stations"
        '
        'cmnuM2Source
        '
        Me.cmnuM2Source.Name = "cmnuM2Source"
        Me.cmnuM2Source.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Source.Tag = "{M2SRC}"
        Me.cmnuM2Source.Text = "Source"
        Me.cmnuM2Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cmnuM2Revised
        '
        Me.cmnuM2Revised.Name = "cmnuM2Revised"
        Me.cmnuM2Revised.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Revised.Tag = "{M2REV}"
        Me.cmnuM2Revised.Text = "Revision Field"
        '
        'cmnuM2Version
        '
        Me.cmnuM2Version.Name = "cmnuM2Version"
        Me.cmnuM2Version.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM2Version.Tag = "{M2VER}"
        Me.cmnuM2Version.Text = "Version Number"
        '
        'cmnuMag3
        '
        Me.cmnuMag3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuM3Magnitude, Me.cmnuM3Type, Me.cmnuM3Energy, Me.cmnuM3Stations, Me.cmnuM3Source, Me.cmnuM3Revised, Me.cmnuM3Version})
        Me.cmnuMag3.Name = "cmnuMag3"
        Me.cmnuMag3.Size = New System.Drawing.Size(228, 22)
        Me.cmnuMag3.Text = "Magnitude 3"
        '
        'cmnuM3Magnitude
        '
        Me.cmnuM3Magnitude.Name = "cmnuM3Magnitude"
        Me.cmnuM3Magnitude.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Magnitude.Tag = "{MAG3}"
        Me.cmnuM3Magnitude.Text = "Magnitude"
        Me.cmnuM3Magnitude.ToolTipText = "Column containing the third magnitude"
        '
        'cmnuM3Type
        '
        Me.cmnuM3Type.Name = "cmnuM3Type"
        Me.cmnuM3Type.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Type.Tag = "{M3TYPE}"
        Me.cmnuM3Type.Text = "Magnitude Type"
        Me.cmnuM3Type.ToolTipText = "Column containing the magnitude type"
        '
        'cmnuM3Energy
        '
        Me.cmnuM3Energy.Name = "cmnuM3Energy"
        Me.cmnuM3Energy.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Energy.Tag = "{M3ENER}"
        Me.cmnuM3Energy.Text = "Energy"
        Me.cmnuM3Energy.ToolTipText = "The field containing the 3rd magnitude energy value"
        '
        'cmnuM3Stations
        '
        Me.cmnuM3Stations.Name = "cmnuM3Stations"
        Me.cmnuM3Stations.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Stations.Tag = "{M3STNS}"
        Me.cmnuM3Stations.Text = "Number Of Stations"
        '
        'cmnuM3Source
        '
        Me.cmnuM3Source.Name = "cmnuM3Source"
        Me.cmnuM3Source.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Source.Tag = "{M3SRC}"
        Me.cmnuM3Source.Text = "Source"
        Me.cmnuM3Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cmnuM3Revised
        '
        Me.cmnuM3Revised.Name = "cmnuM3Revised"
        Me.cmnuM3Revised.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Revised.Tag = "{M3REV}"
        Me.cmnuM3Revised.Text = "Revision Field"
        '
        'cmnuM3Version
        '
        Me.cmnuM3Version.Name = "cmnuM3Version"
        Me.cmnuM3Version.Size = New System.Drawing.Size(205, 22)
        Me.cmnuM3Version.Tag = "{M3VER}"
        Me.cmnuM3Version.Text = "Version Number"
        '
        'cmnuMag4
        '
        Me.cmnuMag4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuM4Magnitude, Me.cmnuM4Type, Me.cmnuM4Energy, Me.cmnuM4Stations, Me.cmnuM4Source, Me.cmnuM4Revised, Me.cmnuM4Version})
        Me.cmnuMag4.Name = "cmnuMag4"
        Me.cmnuMag4.Size = New System.Drawing.Size(228, 22)
        Me.cmnuMag4.Text = "Magnitude 4"
        '
        'cmnuM4Magnitude
        '
        Me.cmnuM4Magnitude.Name = "cmnuM4Magnitude"
        Me.cmnuM4Magnitude.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Magnitude.Tag = "{MAG4}"
        Me.cmnuM4Magnitude.Text = "Magnitude"
        Me.cmnuM4Magnitude.ToolTipText = "Column containing the fourth magnitude"
        '
        'cmnuM4Type
        '
        Me.cmnuM4Type.Name = "cmnuM4Type"
        Me.cmnuM4Type.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Type.Tag = "{M4TYPE}"
        Me.cmnuM4Type.Text = "Magnitude Type"
        Me.cmnuM4Type.ToolTipText = "Column containing the magnitude type"
        '
        'cmnuM4Energy
        '
        Me.cmnuM4Energy.Name = "cmnuM4Energy"
        Me.cmnuM4Energy.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Energy.Tag = "{M4ENER}"
        Me.cmnuM4Energy.Text = "Energy"
        Me.cmnuM4Energy.ToolTipText = "The column containing the 4th magnitude energy value"
        '
        'cmnuM4Stations
        '
        Me.cmnuM4Stations.Name = "cmnuM4Stations"
        Me.cmnuM4Stations.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Stations.Tag = "{M4STNS}"
        Me.cmnuM4Stations.Text = "Number Of Stations"
        '
        'cmnuM4Source
        '
        Me.cmnuM4Source.Name = "cmnuM4Source"
        Me.cmnuM4Source.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Source.Tag = "{M4SRC}"
        Me.cmnuM4Source.Text = "Source"
        Me.cmnuM4Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cmnuM4Revised
        '
        Me.cmnuM4Revised.Name = "cmnuM4Revised"
        Me.cmnuM4Revised.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Revised.Tag = "{M4REV}"
        Me.cmnuM4Revised.Text = "Revision Field"
        '
        'cmnuM4Version
        '
        Me.cmnuM4Version.Name = "cmnuM4Version"
        Me.cmnuM4Version.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM4Version.Tag = "{M4VER}"
        Me.cmnuM4Version.Text = "Version Number"
        '
        'cmnuMag5
        '
        Me.cmnuMag5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuM5Magnitude, Me.cmnuM5Type, Me.cmnuM5Stations, Me.cmnuM5Source, Me.cmnuM5Revised, Me.cmnuM5Version, Me.cmnuM5Energy})
        Me.cmnuMag5.Name = "cmnuMag5"
        Me.cmnuMag5.Size = New System.Drawing.Size(228, 22)
        Me.cmnuMag5.Text = "Magnitude 5"
        '
        'cmnuM5Magnitude
        '
        Me.cmnuM5Magnitude.Name = "cmnuM5Magnitude"
        Me.cmnuM5Magnitude.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Magnitude.Tag = "{MAG5}"
        Me.cmnuM5Magnitude.Text = "Magnitude"
        Me.cmnuM5Magnitude.ToolTipText = "Column containing the fifth magnitude"
        '
        'cmnuM5Type
        '
        Me.cmnuM5Type.Name = "cmnuM5Type"
        Me.cmnuM5Type.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Type.Tag = "{M5TYPE}"
        Me.cmnuM5Type.Text = "Magnitude Type"
        Me.cmnuM5Type.ToolTipText = "Column containing the magnitude type"
        '
        'cmnuM5Stations
        '
        Me.cmnuM5Stations.Name = "cmnuM5Stations"
        Me.cmnuM5Stations.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Stations.Tag = "{M5STNS}"
        Me.cmnuM5Stations.Text = "Number Of Stations"
        '
        'cmnuM5Source
        '
        Me.cmnuM5Source.Name = "cmnuM5Source"
        Me.cmnuM5Source.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Source.Tag = "{M5SRC}"
        Me.cmnuM5Source.Text = "Source"
        Me.cmnuM5Source.ToolTipText = "Provider, catalog etc as a formatted string."
        '
        'cmnuM5Revised
        '
        Me.cmnuM5Revised.Name = "cmnuM5Revised"
        Me.cmnuM5Revised.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Revised.Tag = "{M5REV}"
        Me.cmnuM5Revised.Text = "Revision Field"
        '
        'cmnuM5Version
        '
        Me.cmnuM5Version.Name = "cmnuM5Version"
        Me.cmnuM5Version.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Version.Tag = "{M5VER}"
        Me.cmnuM5Version.Text = "Version Number"
        '
        'cmnuM5Energy
        '
        Me.cmnuM5Energy.Name = "cmnuM5Energy"
        Me.cmnuM5Energy.Size = New System.Drawing.Size(201, 22)
        Me.cmnuM5Energy.Tag = "{M5ENER}"
        Me.cmnuM5Energy.Text = "Energy"
        Me.cmnuM5Energy.ToolTipText = "The column containing the 5th magnitude energy value"
        '
        'cmnuIcon
        '
        Me.cmnuIcon.Name = "cmnuIcon"
        Me.cmnuIcon.Size = New System.Drawing.Size(228, 22)
        Me.cmnuIcon.Tag = "{ICONFIELD}"
        Me.cmnuIcon.Text = "Icon Field"
        Me.cmnuIcon.ToolTipText = "Flagged if the Icon source is given in the file. This overrides the defaults. "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(225, 6)
        '
        'cmnuUnmap
        '
        Me.cmnuUnmap.Name = "cmnuUnmap"
        Me.cmnuUnmap.Size = New System.Drawing.Size(228, 22)
        Me.cmnuUnmap.Tag = "@unmap"
        Me.cmnuUnmap.Text = "Un-map column"
        '
        'cmnuWhatTag
        '
        Me.cmnuWhatTag.Name = "cmnuWhatTag"
        Me.cmnuWhatTag.Size = New System.Drawing.Size(228, 22)
        Me.cmnuWhatTag.Tag = "@what"
        Me.cmnuWhatTag.Text = "What tags?"
        Me.cmnuWhatTag.ToolTipText = "Query the tag for this column"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(225, 6)
        '
        'cmnuLastDataLine
        '
        Me.cmnuLastDataLine.Name = "cmnuLastDataLine"
        Me.cmnuLastDataLine.Size = New System.Drawing.Size(228, 22)
        Me.cmnuLastDataLine.Text = "Last Data Line to Use"
        '
        'tabpOther
        '
        Me.tabpOther.Controls.Add(Me.cmdLatLonLock)
        Me.tabpOther.Controls.Add(Me.cboAltMode)
        Me.tabpOther.Controls.Add(Me.Label42)
        Me.tabpOther.Controls.Add(Me.Label39)
        Me.tabpOther.Controls.Add(Me.txtTilt)
        Me.tabpOther.Controls.Add(Me.Label40)
        Me.tabpOther.Controls.Add(Me.Label41)
        Me.tabpOther.Controls.Add(Me.cmdMapStuffHelp)
        Me.tabpOther.Controls.Add(Me.Label37)
        Me.tabpOther.Controls.Add(Me.txtRange)
        Me.tabpOther.Controls.Add(Me.Label38)
        Me.tabpOther.Controls.Add(Me.Label36)
        Me.tabpOther.Controls.Add(Me.Label32)
        Me.tabpOther.Controls.Add(Me.txtSpanLon)
        Me.tabpOther.Controls.Add(Me.txtSpanLatAlt)
        Me.tabpOther.Controls.Add(Me.Label33)
        Me.tabpOther.Controls.Add(Me.Label34)
        Me.tabpOther.Controls.Add(Me.Label35)
        Me.tabpOther.Controls.Add(Me.Label31)
        Me.tabpOther.Controls.Add(Me.txtCLon)
        Me.tabpOther.Controls.Add(Me.txtCLat)
        Me.tabpOther.Controls.Add(Me.Label30)
        Me.tabpOther.Controls.Add(Me.Label29)
        Me.tabpOther.Controls.Add(Me.Label28)
        Me.tabpOther.Controls.Add(Me.cboMapStyle)
        Me.tabpOther.Controls.Add(Me.Label27)
        Me.tabpOther.Controls.Add(Me.Label26)
        Me.tabpOther.Location = New System.Drawing.Point(4, 27)
        Me.tabpOther.Name = "tabpOther"
        Me.tabpOther.Size = New System.Drawing.Size(849, 241)
        Me.tabpOther.TabIndex = 4
        Me.tabpOther.Text = "Mapping Stuff"
        Me.tabpOther.UseVisualStyleBackColor = True
        '
        'cmdLatLonLock
        '
        Me.cmdLatLonLock.BackgroundImage = My.Resources.Resources.security_unlocked_16
        Me.cmdLatLonLock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdLatLonLock.Location = New System.Drawing.Point(511, 55)
        Me.cmdLatLonLock.Name = "cmdLatLonLock"
        Me.cmdLatLonLock.Size = New System.Drawing.Size(26, 26)
        Me.cmdLatLonLock.TabIndex = 25
        Me.cmdLatLonLock.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.cmdLatLonLock, "Unlocked. The latitude and longitude centering and spans may be amended by the pr" & _
                "ogram.")
        Me.cmdLatLonLock.UseVisualStyleBackColor = True
        '
        'cboAltMode
        '
        Me.cboAltMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAltMode.FormattingEnabled = True
        Me.cboAltMode.Items.AddRange(New Object() {"Relative to ground", "Absolute (above sea level)", "Clamped to ground"})
        Me.cboAltMode.Location = New System.Drawing.Point(194, 211)
        Me.cboAltMode.Name = "cboAltMode"
        Me.cboAltMode.Size = New System.Drawing.Size(252, 26)
        Me.cboAltMode.TabIndex = 6
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(18, 214)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(167, 18)
        Me.Label42.TabIndex = 14
        Me.Label42.Text = "Altitude Mode (GE Only)"
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label39.Location = New System.Drawing.Point(360, 168)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(443, 40)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Degrees of tilt from overhead the lookup position. 0=above, 90=horizontal. Cannot" & _
            " be negative."
        '
        'txtTilt
        '
        Me.txtTilt.Location = New System.Drawing.Point(253, 175)
        Me.txtTilt.MaxLength = 10
        Me.txtTilt.Name = "txtTilt"
        Me.txtTilt.Size = New System.Drawing.Size(82, 24)
        Me.txtTilt.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtTilt, "Degrees of longitude  span for the map. Decimal values only.")
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(181, 178)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(64, 18)
        Me.Label40.TabIndex = 24
        Me.Label40.Text = "Degrees"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(18, 178)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(123, 18)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "Tilt (G.Earth only)"
        '
        'cmdMapStuffHelp
        '
        Me.cmdMapStuffHelp.Location = New System.Drawing.Point(783, 8)
        Me.cmdMapStuffHelp.Name = "cmdMapStuffHelp"
        Me.cmdMapStuffHelp.Size = New System.Drawing.Size(58, 38)
        Me.cmdMapStuffHelp.TabIndex = 19
        Me.cmdMapStuffHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdMapStuffHelp, "Web help for this page")
        Me.cmdMapStuffHelp.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label37.Location = New System.Drawing.Point(360, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(443, 45)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Distance in metres from the point specified by <longitude>, <latitude>, and <alti" & _
            "tude> to the LookAt position."
        '
        'txtRange
        '
        Me.txtRange.Location = New System.Drawing.Point(253, 130)
        Me.txtRange.MaxLength = 10
        Me.txtRange.Name = "txtRange"
        Me.txtRange.Size = New System.Drawing.Size(82, 24)
        Me.txtRange.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtRange, "Degrees of longitude  span for the map. Decimal values only.")
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(181, 133)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(54, 18)
        Me.Label38.TabIndex = 23
        Me.Label38.Text = "Metres"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(18, 133)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(147, 18)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Range (G.Earth only)"
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label32.Location = New System.Drawing.Point(548, 68)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(289, 54)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "This (latitude box only) is also used as the input values for altitude for the '" & _
            "lookat'"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpanLon
        '
        Me.txtSpanLon.Location = New System.Drawing.Point(423, 81)
        Me.txtSpanLon.MaxLength = 10
        Me.txtSpanLon.Name = "txtSpanLon"
        Me.txtSpanLon.Size = New System.Drawing.Size(82, 24)
        Me.txtSpanLon.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtSpanLon, "Degrees of longitude  span for the map. Decimal values only.")
        '
        'txtSpanLatAlt
        '
        Me.txtSpanLatAlt.Location = New System.Drawing.Point(250, 81)
        Me.txtSpanLatAlt.MaxLength = 10
        Me.txtSpanLatAlt.Name = "txtSpanLatAlt"
        Me.txtSpanLatAlt.Size = New System.Drawing.Size(82, 24)
        Me.txtSpanLatAlt.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtSpanLatAlt, "Degrees of latitude  span for the map. Decimal values only.")
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(341, 84)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 18)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Longitude"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(181, 84)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 18)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Latitude"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(18, 65)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(158, 57)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "Span of the map" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If just lat is filled this is considered altitud" & _
            "e"
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label31.Location = New System.Drawing.Point(548, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(225, 39)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "This is also used for the Google Earth 'lookat' value"
        '
        'txtCLon
        '
        Me.txtCLon.Location = New System.Drawing.Point(423, 32)
        Me.txtCLon.MaxLength = 10
        Me.txtCLon.Name = "txtCLon"
        Me.txtCLon.Size = New System.Drawing.Size(82, 24)
        Me.txtCLon.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCLon, "Centre longitude. Decimal only and negative for West.")
        '
        'txtCLat
        '
        Me.txtCLat.Location = New System.Drawing.Point(250, 32)
        Me.txtCLat.MaxLength = 10
        Me.txtCLat.Name = "txtCLat"
        Me.txtCLat.Size = New System.Drawing.Size(82, 24)
        Me.txtCLat.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCLat, "Centre latitude. Decimal only and negative for South.")
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(341, 35)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 18)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "Longitude"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(181, 35)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 18)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "Latitude"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(18, 35)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 18)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Centre of the map"
        '
        'cboMapStyle
        '
        Me.cboMapStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMapStyle.FormattingEnabled = True
        Me.cboMapStyle.Items.AddRange(New Object() {"Satellite", "Roadmap", "Hybrid", "Terrain"})
        Me.cboMapStyle.Location = New System.Drawing.Point(675, 211)
        Me.cboMapStyle.Name = "cboMapStyle"
        Me.cboMapStyle.Size = New System.Drawing.Size(165, 26)
        Me.cboMapStyle.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(452, 214)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(206, 18)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "Map style (Google maps only)"
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label26.Location = New System.Drawing.Point(8, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(749, 21)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "If not otherwise noted all items here apply to both Google Maps and Google Earth"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabPlaces
        '
        Me.tabPlaces.Controls.Add(Me.cmdPlacesHelp)
        Me.tabPlaces.Controls.Add(Me.Panel1)
        Me.tabPlaces.Controls.Add(Me.optCreateNFill)
        Me.tabPlaces.Controls.Add(Me.optOverwrite)
        Me.tabPlaces.Controls.Add(Me.optFillMissing)
        Me.tabPlaces.Controls.Add(Me.optDoNothing)
        Me.tabPlaces.Controls.Add(Me.Label1)
        Me.tabPlaces.Location = New System.Drawing.Point(4, 27)
        Me.tabPlaces.Name = "tabPlaces"
        Me.tabPlaces.Size = New System.Drawing.Size(849, 241)
        Me.tabPlaces.TabIndex = 6
        Me.tabPlaces.Text = "Places"
        Me.tabPlaces.UseVisualStyleBackColor = True
        '
        'cmdPlacesHelp
        '
        Me.cmdPlacesHelp.Location = New System.Drawing.Point(781, 25)
        Me.cmdPlacesHelp.Name = "cmdPlacesHelp"
        Me.cmdPlacesHelp.Size = New System.Drawing.Size(55, 30)
        Me.cmdPlacesHelp.TabIndex = 6
        Me.cmdPlacesHelp.Text = "&Help"
        Me.cmdPlacesHelp.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optGLNames)
        Me.Panel1.Controls.Add(Me.optFENames)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 214)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(849, 27)
        Me.Panel1.TabIndex = 5
        '
        'optGLNames
        '
        Me.optGLNames.AutoSize = True
        Me.optGLNames.Location = New System.Drawing.Point(455, 2)
        Me.optGLNames.Name = "optGLNames"
        Me.optGLNames.Size = New System.Drawing.Size(138, 17)
        Me.optGLNames.TabIndex = 1
        Me.optGLNames.Text = "Gabbitas-Loring Naming"
        Me.optGLNames.UseVisualStyleBackColor = True
        '
        'optFENames
        '
        Me.optFENames.AutoSize = True
        Me.optFENames.Checked = True
        Me.optFENames.Location = New System.Drawing.Point(211, 2)
        Me.optFENames.Name = "optFENames"
        Me.optFENames.Size = New System.Drawing.Size(128, 17)
        Me.optFENames.TabIndex = 0
        Me.optFENames.TabStop = True
        Me.optFENames.Text = "Flinn-Engdahl Naming"
        Me.optFENames.UseVisualStyleBackColor = True
        '
        'optCreateNFill
        '
        Me.optCreateNFill.AutoSize = True
        Me.optCreateNFill.Location = New System.Drawing.Point(114, 180)
        Me.optCreateNFill.Name = "optCreateNFill"
        Me.optCreateNFill.Size = New System.Drawing.Size(419, 17)
        Me.optCreateNFill.TabIndex = 4
        Me.optCreateNFill.Text = "The file has no field for the locations. Create and fill a new field at the end o" & _
            "f the file."
        Me.optCreateNFill.UseVisualStyleBackColor = True
        '
        'optOverwrite
        '
        Me.optOverwrite.AutoSize = True
        Me.optOverwrite.Location = New System.Drawing.Point(114, 152)
        Me.optOverwrite.Name = "optOverwrite"
        Me.optOverwrite.Size = New System.Drawing.Size(482, 17)
        Me.optOverwrite.TabIndex = 3
        Me.optOverwrite.Text = "The file has some / no locations. There is a field for them. Fill ALL fields with " & _
            "the selected naming."
        Me.optOverwrite.UseVisualStyleBackColor = True
        '
        'optFillMissing
        '
        Me.optFillMissing.AutoSize = True
        Me.optFillMissing.Location = New System.Drawing.Point(114, 124)
        Me.optFillMissing.Name = "optFillMissing"
        Me.optFillMissing.Size = New System.Drawing.Size(484, 17)
        Me.optFillMissing.TabIndex = 2
        Me.optFillMissing.Text = "The file has some locations/place names which I want to retain, but fill in those" & _
            " which are missing."
        Me.optFillMissing.UseVisualStyleBackColor = True
        '
        'optDoNothing
        '
        Me.optDoNothing.AutoSize = True
        Me.optDoNothing.Checked = True
        Me.optDoNothing.Location = New System.Drawing.Point(114, 96)
        Me.optDoNothing.Name = "optDoNothing"
        Me.optDoNothing.Size = New System.Drawing.Size(467, 17)
        Me.optDoNothing.TabIndex = 1
        Me.optDoNothing.TabStop = True
        Me.optDoNothing.Text = "Do nothing. The file already has locations/place names which I want to retain. (D" & _
            "efault action)"
        Me.optDoNothing.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(756, 83)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'cmdSaveAsScheme
        '
        Me.cmdSaveAsScheme.Location = New System.Drawing.Point(12, 649)
        Me.cmdSaveAsScheme.Name = "cmdSaveAsScheme"
        Me.cmdSaveAsScheme.Size = New System.Drawing.Size(288, 34)
        Me.cmdSaveAsScheme.TabIndex = 8
        Me.cmdSaveAsScheme.Text = "&Save current settings"
        Me.ToolTip1.SetToolTip(Me.cmdSaveAsScheme, "Saves everything to a new or existing scheme.")
        Me.cmdSaveAsScheme.UseVisualStyleBackColor = True
        '
        'cmdAbandonShip
        '
        Me.cmdAbandonShip.ForeColor = System.Drawing.Color.Black
        Me.cmdAbandonShip.Location = New System.Drawing.Point(425, 649)
        Me.cmdAbandonShip.Name = "cmdAbandonShip"
        Me.cmdAbandonShip.Size = New System.Drawing.Size(170, 34)
        Me.cmdAbandonShip.TabIndex = 9
        Me.cmdAbandonShip.Text = "&Abandon"
        Me.ToolTip1.SetToolTip(Me.cmdAbandonShip, "Cancel the run completely")
        Me.cmdAbandonShip.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdHelp.ForeColor = System.Drawing.Color.Black
        Me.cmdHelp.Location = New System.Drawing.Point(305, 649)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(114, 34)
        Me.cmdHelp.TabIndex = 10
        Me.cmdHelp.TabStop = False
        Me.cmdHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "Cancel the run completely")
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'tmrStartup
        '
        Me.tmrStartup.Interval = 300
        '
        'FGMapper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(878, 695)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCreateFile)
        Me.Controls.Add(Me.cmdSaveAsScheme)
        Me.Controls.Add(Me.cmdAbandonShip)
        Me.Controls.Add(Me.gboxIconSources)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.gboxOutType)
        Me.Controls.Add(Me.gboxSource)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FGMapper"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Google Map/Google Earth File Maker"
        Me.gboxSource.ResumeLayout(False)
        Me.gboxSource.PerformLayout()
        Me.pnlOutput.ResumeLayout(False)
        Me.pnlOutput.PerformLayout()
        Me.pnlInProg.ResumeLayout(False)
        Me.pnlInProg.PerformLayout()
        Me.tctrlNamesOrShapes.ResumeLayout(False)
        Me.tabpName.ResumeLayout(False)
        Me.tabpName.PerformLayout()
        Me.tabpShp.ResumeLayout(False)
        Me.tabpLL.ResumeLayout(False)
        Me.tabpLL.PerformLayout()
        Me.tabGeoArea.ResumeLayout(False)
        Me.tabGeoArea.PerformLayout()
        CType(Me.nudMinMag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxMag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxOutType.ResumeLayout(False)
        Me.gboxOutType.PerformLayout()
        Me.gboxIconSources.ResumeLayout(False)
        Me.gboxIconSources.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabpDocTitle.ResumeLayout(False)
        Me.tabpDocTitle.PerformLayout()
        Me.tctrlDoc.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.cmsHtmlCodes.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudDocSnippetLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpSchemes.ResumeLayout(False)
        Me.tabpSchemes.PerformLayout()
        Me.pnlHighlight.ResumeLayout(False)
        CType(Me.nudHighltTxtScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNormal.ResumeLayout(False)
        Me.pnlNormal.PerformLayout()
        CType(Me.nudNormTxtScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsWiz.ResumeLayout(False)
        Me.tabpFormats.ResumeLayout(False)
        Me.tabpFormats.PerformLayout()
        Me.tabpFolderTitle.ResumeLayout(False)
        Me.tabpFolderTitle.PerformLayout()
        CType(Me.nudFolderSnippetLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpFields.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvInputRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsFields.ResumeLayout(False)
        Me.tabpOther.ResumeLayout(False)
        Me.tabpOther.PerformLayout()
        Me.tabPlaces.ResumeLayout(False)
        Me.tabPlaces.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
