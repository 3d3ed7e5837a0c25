Partial Class FQDMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FQDMain))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sslblStatusCap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblYellowDelta = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.pnlRED = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdREDCopy = New System.Windows.Forms.Button()
        Me.chkAlertSounds = New System.Windows.Forms.CheckBox()
        Me.cmdCloseRED = New System.Windows.Forms.Button()
        Me.lblREDStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstRedQuakes = New System.Windows.Forms.ListBox()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstrpMain = New System.Windows.Forms.MenuStrip()
        Me.mnuDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuakeData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSevenDayView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThirtyDayView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomDayView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThreeSixFiveView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPastDayNumberView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRED = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAchivedRevisions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeletedEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCumulative = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMagnitude = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMagnitudeAndDepth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDailyEner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCumulativeEnergy = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepMagReports = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMagnitudeReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWebicorderPngs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimeSeriesPlots = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCamSnagger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewLogFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewAdminNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuakeWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW106 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW107 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW108 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW109 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW110 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepQW01 = New System.Windows.Forms.ToolStripSeparator()
        Me.QW111 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepQW02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOtherQWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW201 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW214 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW224 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW215 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW216 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW217 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW204 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW218 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW206 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW219 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW220 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW209 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW212 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW205 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW221 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW225 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW207 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW213 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW226 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW211 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW223 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.QW210 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW208 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.QW222 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW227 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW228 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QW229 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepQUsers = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMyQuakeWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVolcanoWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadVAAC = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW106 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW107 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW108 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW109 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW110 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW111 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepVOther = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOtherVWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW201 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VW204 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVolcanoWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepVCams = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuVWCams = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAFRI = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAFRI101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER106 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCAMER107 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCASIA = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCASIA101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCASIA102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCCARI = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCEURO = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCEURO101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCEURO102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCEURO103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCEURO104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCEURO105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCMEST = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCOCEA = New System.Windows.Forms.ToolStripMenuItem()
        Me.WCOCEA101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepVUsers = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMyVolcanoWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpaceWeather = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW109 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW106 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW107 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOtherSWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW201 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SW204 = New System.Windows.Forms.ToolStripMenuItem()
        Me.swSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.SW108 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepSUsers = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMySolarWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClimateWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAfrica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAntarctica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArctic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAustralasia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEurope = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJapanChina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNZFiji = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNorthAmerica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNorthernAtlantic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSouthAmerica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSouthernAtlantic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCW101Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepCW01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CW105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW106 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepCW02 = New System.Windows.Forms.ToolStripSeparator()
        Me.CW107 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW108 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CW109 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepCW03 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOtherCWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepCUsers = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMyClimateWebs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMY = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMyWebCams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMyWebUrls = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMyHelis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoToWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepMy1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSIA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainDataRaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAUSTData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEMSCData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNZData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSGSData = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepRawData01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuJapanData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBGSData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNRCANData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGFZData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNOAData = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepRawData02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCentCatData = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepRawData03 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReadFormerData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadDeletedData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSingleFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataDownloads = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGreekDataCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEMSCDatedFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNZDatedFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChileDatedFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportIceList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportTaiwan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuANSSImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPROFillCentennial = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepNIED = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuParseNIED = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataReview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReviewDuplicates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeduplication = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeDupeMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeDupeResolver = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClean = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCleanDeleted = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCleanFV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintFull = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintNarrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutputCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutputMAPPER = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutputShortCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShortToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlogCSVToClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHTMLLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListTableStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListUnorderedStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCSVMapLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEQDCon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThirtyDayCheckLaunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepData01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDBConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDBMaintCompact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepDBMC01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCompactDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepairDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepDBMC02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreateDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSQLToCompact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataServiceJobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImageJobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepServices01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuServiceStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepData02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSearchArchives = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAudioCentre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIRISAudio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadSeismoData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLocateEventInFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlayFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepPlayStop = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStopPlaying = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuURLBuilder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMapMaker = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImageViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuISDownloader = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMagDiffCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlaceNameFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFENameFinder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreateSIA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdditionalTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTauP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGM4LatLon = New System.Windows.Forms.ToolStripMenuItem()
        Me.TW101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TW102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TW103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepNZReports = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsNZFelt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetHelis = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepGeophysical = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGeophysicalReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgramSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuMaintenance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShapesMaintenance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRTNetworks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefillRTStations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefreshRTStations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadRTStations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveOrRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestoreAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRunConfigPatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateConfigDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFTFReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSGSftf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEMSCftf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNZftf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAUSTftf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTileHoriz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTileVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepWindow02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBriefGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRevisions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLastWVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAcknowledge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFdback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLocationsRefill = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFillGSData = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepTools100 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFixFormerValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuATSLinked = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlRED.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.mstrpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblStatusCap, Me.sslblStatus, Me.sslblVersion, Me.sslblYellowDelta})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 583)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(956, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sslblStatusCap
        '
        Me.sslblStatusCap.Name = "sslblStatusCap"
        Me.sslblStatusCap.Size = New System.Drawing.Size(42, 17)
        Me.sslblStatusCap.Text = "Status:"
        '
        'sslblStatus
        '
        Me.sslblStatus.AutoSize = False
        Me.sslblStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblStatus.Name = "sslblStatus"
        Me.sslblStatus.Size = New System.Drawing.Size(500, 17)
        Me.sslblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslblVersion
        '
        Me.sslblVersion.AutoSize = False
        Me.sslblVersion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblVersion.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblVersion.Name = "sslblVersion"
        Me.sslblVersion.Size = New System.Drawing.Size(150, 17)
        '
        'sslblYellowDelta
        '
        Me.sslblYellowDelta.AutoSize = False
        Me.sslblYellowDelta.Name = "sslblYellowDelta"
        Me.sslblYellowDelta.Size = New System.Drawing.Size(200, 17)
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 250
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 200
        '
        'pnlRED
        '
        Me.pnlRED.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlRED.Controls.Add(Me.Panel1)
        Me.pnlRED.Controls.Add(Me.lstRedQuakes)
        Me.pnlRED.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRED.Location = New System.Drawing.Point(0, 483)
        Me.pnlRED.Name = "pnlRED"
        Me.pnlRED.Size = New System.Drawing.Size(956, 100)
        Me.pnlRED.TabIndex = 2
        Me.pnlRED.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmdREDCopy)
        Me.Panel1.Controls.Add(Me.chkAlertSounds)
        Me.Panel1.Controls.Add(Me.cmdCloseRED)
        Me.Panel1.Controls.Add(Me.lblREDStatus)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(956, 24)
        Me.Panel1.TabIndex = 0
        '
        'cmdREDCopy
        '
        Me.cmdREDCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdREDCopy.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdREDCopy.Location = New System.Drawing.Point(695, 0)
        Me.cmdREDCopy.Name = "cmdREDCopy"
        Me.cmdREDCopy.Size = New System.Drawing.Size(100, 22)
        Me.cmdREDCopy.TabIndex = 4
        Me.cmdREDCopy.Text = "&Copy List"
        Me.cmdREDCopy.UseVisualStyleBackColor = True
        '
        'chkAlertSounds
        '
        Me.chkAlertSounds.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAlertSounds.AutoSize = True
        Me.chkAlertSounds.Checked = True
        Me.chkAlertSounds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAlertSounds.Location = New System.Drawing.Point(823, 3)
        Me.chkAlertSounds.Name = "chkAlertSounds"
        Me.chkAlertSounds.Size = New System.Drawing.Size(81, 17)
        Me.chkAlertSounds.TabIndex = 3
        Me.chkAlertSounds.Text = "Alert Sound"
        Me.chkAlertSounds.UseVisualStyleBackColor = True
        '
        'cmdCloseRED
        '
        Me.cmdCloseRED.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCloseRED.Image = My.Resources.Resources.close_16
        Me.cmdCloseRED.Location = New System.Drawing.Point(931, 0)
        Me.cmdCloseRED.Name = "cmdCloseRED"
        Me.cmdCloseRED.Size = New System.Drawing.Size(22, 21)
        Me.cmdCloseRED.TabIndex = 2
        Me.cmdCloseRED.UseVisualStyleBackColor = True
        '
        'lblREDStatus
        '
        Me.lblREDStatus.ForeColor = System.Drawing.Color.Black
        Me.lblREDStatus.Location = New System.Drawing.Point(49, 6)
        Me.lblREDStatus.Name = "lblREDStatus"
        Me.lblREDStatus.Size = New System.Drawing.Size(539, 13)
        Me.lblREDStatus.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Status:"
        '
        'lstRedQuakes
        '
        Me.lstRedQuakes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstRedQuakes.ColumnWidth = 400
        Me.lstRedQuakes.FormattingEnabled = True
        Me.lstRedQuakes.Location = New System.Drawing.Point(0, 22)
        Me.lstRedQuakes.MultiColumn = True
        Me.lstRedQuakes.Name = "lstRedQuakes"
        Me.lstRedQuakes.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstRedQuakes.Size = New System.Drawing.Size(956, 69)
        Me.lstRedQuakes.TabIndex = 1
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 250
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(354, 24)
        Me.ToolStripMenuItem2.Text = "Other Reporting Webs"
        '
        'mstrpMain
        '
        Me.mstrpMain.AutoSize = False
        Me.mstrpMain.BackgroundImage = CType(resources.GetObject("mstrpMain.BackgroundImage"), System.Drawing.Image)
        Me.mstrpMain.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mstrpMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDisplay, Me.mnuQuakeWebs, Me.mnuVolcanoWebs, Me.mnuSolarWebs, Me.mnuClimateWebs, Me.mnuMY, Me.mnuData, Me.mnuTools, Me.mnuWindow, Me.mnuExit, Me.mnuHelp, Me.mnuFdback, Me.mnuDonate})
        Me.mstrpMain.Location = New System.Drawing.Point(0, 0)
        Me.mstrpMain.MdiWindowListItem = Me.mnuWindow
        Me.mstrpMain.Name = "mstrpMain"
        Me.mstrpMain.Size = New System.Drawing.Size(956, 36)
        Me.mstrpMain.TabIndex = 0
        Me.mstrpMain.Text = "MenuStrip1"
        '
        'mnuDisplay
        '
        Me.mnuDisplay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQuakeData, Me.mnuPlot, Me.ToolStripSeparator1, Me.mnuWebicorderPngs, Me.mnuTimeSeriesPlots, Me.ToolStripSeparator16, Me.mnuCamSnagger, Me.mnuViewLogFiles, Me.mnuViewAdminNotes})
        Me.mnuDisplay.Name = "mnuDisplay"
        Me.mnuDisplay.Size = New System.Drawing.Size(55, 32)
        Me.mnuDisplay.Text = "&View"
        '
        'mnuQuakeData
        '
        Me.mnuQuakeData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSevenDayView, Me.mnuThirtyDayView, Me.mnuCustomDayView, Me.mnuThreeSixFiveView, Me.mnuPastDayNumberView, Me.ToolStripSeparator3, Me.mnuRED, Me.mnuCustomLists, Me.ToolStripSeparator7, Me.mnuAchivedRevisions, Me.mnuDeletedEvents})
        Me.mnuQuakeData.Image = My.Resources.Resources.display
        Me.mnuQuakeData.Name = "mnuQuakeData"
        Me.mnuQuakeData.Size = New System.Drawing.Size(240, 24)
        Me.mnuQuakeData.Text = "&Quake event lists"
        '
        'mnuSevenDayView
        '
        Me.mnuSevenDayView.Image = My.Resources.Resources.display
        Me.mnuSevenDayView.Name = "mnuSevenDayView"
        Me.mnuSevenDayView.Size = New System.Drawing.Size(345, 24)
        Me.mnuSevenDayView.Text = "&Open Quake Data (&7 days) [7]"
        '
        'mnuThirtyDayView
        '
        Me.mnuThirtyDayView.Image = My.Resources.Resources.display
        Me.mnuThirtyDayView.Name = "mnuThirtyDayView"
        Me.mnuThirtyDayView.Size = New System.Drawing.Size(345, 24)
        Me.mnuThirtyDayView.Text = "Open Quake Data (&1 Month) [M]"
        '
        'mnuCustomDayView
        '
        Me.mnuCustomDayView.Image = My.Resources.Resources.display
        Me.mnuCustomDayView.Name = "mnuCustomDayView"
        Me.mnuCustomDayView.Size = New System.Drawing.Size(345, 24)
        Me.mnuCustomDayView.Text = "Open Quake Data (Custom)"
        '
        'mnuThreeSixFiveView
        '
        Me.mnuThreeSixFiveView.Image = My.Resources.Resources.display
        Me.mnuThreeSixFiveView.Name = "mnuThreeSixFiveView"
        Me.mnuThreeSixFiveView.Size = New System.Drawing.Size(345, 24)
        Me.mnuThreeSixFiveView.Text = "Open Quake Data (past 365 days) [Y]"
        '
        'mnuPastDayNumberView
        '
        Me.mnuPastDayNumberView.Image = My.Resources.Resources.display
        Me.mnuPastDayNumberView.Name = "mnuPastDayNumberView"
        Me.mnuPastDayNumberView.Size = New System.Drawing.Size(345, 24)
        Me.mnuPastDayNumberView.Text = "Open Quake Data (from xx days ago)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(342, 6)
        '
        'mnuRED
        '
        Me.mnuRED.Image = My.Resources.Resources.quakeusgs
        Me.mnuRED.Name = "mnuRED"
        Me.mnuRED.Size = New System.Drawing.Size(345, 24)
        Me.mnuRED.Text = "Rapid Earthquake Display"
        '
        'mnuCustomLists
        '
        Me.mnuCustomLists.Image = My.Resources.Resources.pro16
        Me.mnuCustomLists.Name = "mnuCustomLists"
        Me.mnuCustomLists.Size = New System.Drawing.Size(345, 24)
        Me.mnuCustomLists.Text = "Custom Lists..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(342, 6)
        '
        'mnuAchivedRevisions
        '
        Me.mnuAchivedRevisions.Image = My.Resources.Resources.Doc1_32
        Me.mnuAchivedRevisions.Name = "mnuAchivedRevisions"
        Me.mnuAchivedRevisions.Size = New System.Drawing.Size(345, 24)
        Me.mnuAchivedRevisions.Text = "Open &Archived Revisions (xx days)"
        '
        'mnuDeletedEvents
        '
        Me.mnuDeletedEvents.Image = My.Resources.Resources.Doc1_32
        Me.mnuDeletedEvents.Name = "mnuDeletedEvents"
        Me.mnuDeletedEvents.Size = New System.Drawing.Size(345, 24)
        Me.mnuDeletedEvents.Text = "Open &Deleted Events (xx days)"
        '
        'mnuPlot
        '
        Me.mnuPlot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCumulative, Me.mnuMagnitude, Me.mnuMagnitudeAndDepth, Me.mnuDailyEner, Me.mnuCumulativeEnergy, Me.sepMagReports, Me.mnuMagnitudeReports})
        Me.mnuPlot.Image = My.Resources.Resources.Graph_16
        Me.mnuPlot.Name = "mnuPlot"
        Me.mnuPlot.Size = New System.Drawing.Size(240, 24)
        Me.mnuPlot.Text = "&Chart Data"
        '
        'mnuCumulative
        '
        Me.mnuCumulative.Image = My.Resources.Resources.Graph_16
        Me.mnuCumulative.Name = "mnuCumulative"
        Me.mnuCumulative.Size = New System.Drawing.Size(253, 24)
        Me.mnuCumulative.Tag = CUM_COUNT
        Me.mnuCumulative.Text = "&Cumulative Totals"
        '
        'mnuMagnitude
        '
        Me.mnuMagnitude.Image = My.Resources.Resources.Graph_16
        Me.mnuMagnitude.Name = "mnuMagnitude"
        Me.mnuMagnitude.Size = New System.Drawing.Size(253, 24)
        Me.mnuMagnitude.Tag = MAG_ONLY
        Me.mnuMagnitude.Text = "&Magnitude"
        '
        'mnuMagnitudeAndDepth
        '
        Me.mnuMagnitudeAndDepth.Image = My.Resources.Resources.Graph_16
        Me.mnuMagnitudeAndDepth.Name = "mnuMagnitudeAndDepth"
        Me.mnuMagnitudeAndDepth.Size = New System.Drawing.Size(253, 24)
        Me.mnuMagnitudeAndDepth.Text = "&Magnitude And Depth"
        '
        'mnuDailyEner
        '
        Me.mnuDailyEner.Image = My.Resources.Resources.Graph_16
        Me.mnuDailyEner.Name = "mnuDailyEner"
        Me.mnuDailyEner.Size = New System.Drawing.Size(253, 24)
        Me.mnuDailyEner.Text = "&Daily Energy"
        '
        'mnuCumulativeEnergy
        '
        Me.mnuCumulativeEnergy.Image = My.Resources.Resources.Graph_16
        Me.mnuCumulativeEnergy.Name = "mnuCumulativeEnergy"
        Me.mnuCumulativeEnergy.Size = New System.Drawing.Size(253, 24)
        Me.mnuCumulativeEnergy.Text = "Cumulative &Energy"
        Me.mnuCumulativeEnergy.ToolTipText = "Like Daily energy but with a cumulative line graph."
        '
        'sepMagReports
        '
        Me.sepMagReports.Name = "sepMagReports"
        Me.sepMagReports.Size = New System.Drawing.Size(250, 6)
        '
        'mnuMagnitudeReports
        '
        Me.mnuMagnitudeReports.Image = My.Resources.Resources.Graph_16
        Me.mnuMagnitudeReports.Name = "mnuMagnitudeReports"
        Me.mnuMagnitudeReports.Size = New System.Drawing.Size(253, 24)
        Me.mnuMagnitudeReports.Text = "Magnitude Report Charts"
        Me.mnuMagnitudeReports.ToolTipText = "The magnitude charts from the (obsolete) weekly reports"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'mnuWebicorderPngs
        '
        Me.mnuWebicorderPngs.Image = My.Resources.Resources.webicorder
        Me.mnuWebicorderPngs.Name = "mnuWebicorderPngs"
        Me.mnuWebicorderPngs.Size = New System.Drawing.Size(240, 24)
        Me.mnuWebicorderPngs.Text = "&Webicorder Files... [W]"
        '
        'mnuTimeSeriesPlots
        '
        Me.mnuTimeSeriesPlots.Image = My.Resources.Resources.strace32wht
        Me.mnuTimeSeriesPlots.Name = "mnuTimeSeriesPlots"
        Me.mnuTimeSeriesPlots.Size = New System.Drawing.Size(240, 24)
        Me.mnuTimeSeriesPlots.Text = "&IRIS Time Series Plots"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(237, 6)
        '
        'mnuCamSnagger
        '
        Me.mnuCamSnagger.Image = My.Resources.Resources.pictures_16
        Me.mnuCamSnagger.Name = "mnuCamSnagger"
        Me.mnuCamSnagger.Size = New System.Drawing.Size(240, 24)
        Me.mnuCamSnagger.Text = "Webcam Snagger"
        '
        'mnuViewLogFiles
        '
        Me.mnuViewLogFiles.Image = My.Resources.Resources.documents_16
        Me.mnuViewLogFiles.Name = "mnuViewLogFiles"
        Me.mnuViewLogFiles.Size = New System.Drawing.Size(240, 24)
        Me.mnuViewLogFiles.Text = "&Log Files"
        '
        'mnuViewAdminNotes
        '
        Me.mnuViewAdminNotes.Image = My.Resources.Resources.documents_16
        Me.mnuViewAdminNotes.Name = "mnuViewAdminNotes"
        Me.mnuViewAdminNotes.Size = New System.Drawing.Size(240, 24)
        Me.mnuViewAdminNotes.Text = "View Admin Notes"
        Me.mnuViewAdminNotes.Visible = False
        '
        'mnuQuakeWebs
        '
        Me.mnuQuakeWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QW101, Me.QW102, Me.QW103, Me.QW104, Me.QW105, Me.QW106, Me.QW107, Me.QW108, Me.QW109, Me.QW110, Me.sepQW01, Me.QW111, Me.sepQW02, Me.mnuOtherQWebs, Me.sepQUsers, Me.mnuMyQuakeWebs})
        Me.mnuQuakeWebs.Name = "mnuQuakeWebs"
        Me.mnuQuakeWebs.Size = New System.Drawing.Size(109, 32)
        Me.mnuQuakeWebs.Text = "&Quake Webs"
        Me.mnuQuakeWebs.ToolTipText = "Left click items to open in default browser, right click to open in program."
        '
        'QW101
        '
        Me.QW101.Image = My.Resources.Resources.esmc
        Me.QW101.Name = "QW101"
        Me.QW101.Size = New System.Drawing.Size(354, 24)
        Me.QW101.Tag = ""
        Me.QW101.Text = "European-Mediterranean [EMSC-CSEM]"
        '
        'QW102
        '
        Me.QW102.Image = My.Resources.Resources.quakeusgs
        Me.QW102.Name = "QW102"
        Me.QW102.Size = New System.Drawing.Size(354, 24)
        Me.QW102.Tag = ""
        Me.QW102.Text = "USGS Latest Earthquakes (Interactive)"
        '
        'QW103
        '
        Me.QW103.Image = My.Resources.Resources.geofon
        Me.QW103.Name = "QW103"
        Me.QW103.Size = New System.Drawing.Size(354, 24)
        Me.QW103.Tag = ""
        Me.QW103.Text = "GFZ Potsdam Global Seismic Monitor"
        '
        'QW104
        '
        Me.QW104.Image = My.Resources.Resources.geofon
        Me.QW104.Name = "QW104"
        Me.QW104.Size = New System.Drawing.Size(354, 24)
        Me.QW104.Text = "GFZ Potsdam Earthquake List"
        '
        'QW105
        '
        Me.QW105.Image = My.Resources.Resources.mashup
        Me.QW105.Name = "QW105"
        Me.QW105.Size = New System.Drawing.Size(354, 24)
        Me.QW105.Text = "Live Earthquake Mashup"
        '
        'QW106
        '
        Me.QW106.Image = My.Resources.Resources.web_16
        Me.QW106.Name = "QW106"
        Me.QW106.Size = New System.Drawing.Size(354, 24)
        Me.QW106.Text = "Canada (30 days)"
        '
        'QW107
        '
        Me.QW107.Image = My.Resources.Resources.web_16
        Me.QW107.Name = "QW107"
        Me.QW107.Size = New System.Drawing.Size(354, 24)
        Me.QW107.Text = "Russian Academy of Sciences"
        '
        'QW108
        '
        Me.QW108.Image = My.Resources.Resources.quakeusgs
        Me.QW108.Name = "QW108"
        Me.QW108.Size = New System.Drawing.Size(354, 24)
        Me.QW108.Text = "GSN Heliplots [LISS]"
        '
        'QW109
        '
        Me.QW109.Image = My.Resources.Resources.noaa
        Me.QW109.Name = "QW109"
        Me.QW109.Size = New System.Drawing.Size(354, 24)
        Me.QW109.Text = "Pacific Tsunami Warnings"
        '
        'QW110
        '
        Me.QW110.Image = My.Resources.Resources.iris_edu
        Me.QW110.Name = "QW110"
        Me.QW110.Size = New System.Drawing.Size(354, 24)
        Me.QW110.Text = "IRIS Earthquake Browser"
        '
        'sepQW01
        '
        Me.sepQW01.Name = "sepQW01"
        Me.sepQW01.Size = New System.Drawing.Size(351, 6)
        '
        'QW111
        '
        Me.QW111.Image = My.Resources.Resources.QVSLogo16
        Me.QW111.Name = "QW111"
        Me.QW111.Size = New System.Drawing.Size(354, 24)
        Me.QW111.Text = "QVS Quake Watch"
        '
        'sepQW02
        '
        Me.sepQW02.Name = "sepQW02"
        Me.sepQW02.Size = New System.Drawing.Size(351, 6)
        '
        'mnuOtherQWebs
        '
        Me.mnuOtherQWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QW203, Me.QW201, Me.QW214, Me.QW224, Me.QW215, Me.QW216, Me.QW217, Me.QW204, Me.QW218, Me.QW206, Me.QW202, Me.QW219, Me.QW220, Me.QW209, Me.QW212, Me.QW205, Me.QW221, Me.QW225, Me.QW207, Me.QW213, Me.QW226, Me.QW211, Me.QW223, Me.ToolStripSeparator8, Me.QW210, Me.QW208, Me.ToolStripSeparator9, Me.QW222, Me.QW227, Me.QW228, Me.QW229})
        Me.mnuOtherQWebs.Name = "mnuOtherQWebs"
        Me.mnuOtherQWebs.Size = New System.Drawing.Size(354, 24)
        Me.mnuOtherQWebs.Text = "Other Reporting Webs..."
        '
        'QW203
        '
        Me.QW203.Image = My.Resources.Resources.australia
        Me.QW203.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW203.Name = "QW203"
        Me.QW203.Size = New System.Drawing.Size(452, 24)
        Me.QW203.Text = "Australia and region — Last 7 days"
        '
        'QW201
        '
        Me.QW201.Image = My.Resources.Resources.chile
        Me.QW201.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW201.Name = "QW201"
        Me.QW201.Size = New System.Drawing.Size(452, 24)
        Me.QW201.Text = "Chile (Latest M3+)"
        '
        'QW214
        '
        Me.QW214.Image = My.Resources.Resources.web_16
        Me.QW214.Name = "QW214"
        Me.QW214.Size = New System.Drawing.Size(452, 24)
        Me.QW214.Text = "China Earthquake National Centre"
        Me.QW214.ToolTipText = "There are some good historical maps and graphs in the links"
        '
        'QW224
        '
        Me.QW224.Image = My.Resources.Resources.colombia
        Me.QW224.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW224.Name = "QW224"
        Me.QW224.Size = New System.Drawing.Size(452, 24)
        Me.QW224.Text = "Columbia - Sismicidad Preliminar Semanal"
        Me.QW224.ToolTipText = "Earthquakes in last week interactive"
        '
        'QW215
        '
        Me.QW215.Image = My.Resources.Resources.ecuador
        Me.QW215.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW215.Name = "QW215"
        Me.QW215.Size = New System.Drawing.Size(452, 24)
        Me.QW215.Text = "Ecuador - Earthquake Overview"
        Me.QW215.ToolTipText = "Uses frames for navigation so you need to find the bit you want on the menus"
        '
        'QW216
        '
        Me.QW216.Image = My.Resources.Resources.Greece
        Me.QW216.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW216.Name = "QW216"
        Me.QW216.Size = New System.Drawing.Size(452, 24)
        Me.QW216.Text = "Greek Monthly List"
        '
        'QW217
        '
        Me.QW217.Image = My.Resources.Resources.Iceland
        Me.QW217.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW217.Name = "QW217"
        Me.QW217.Size = New System.Drawing.Size(452, 24)
        Me.QW217.Text = "Iceland earthquakes last 48 hrs"
        Me.QW217.ToolTipText = "Whole country - earthquakes during the last 48 hours"
        '
        'QW204
        '
        Me.QW204.Image = My.Resources.Resources.indonesia
        Me.QW204.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW204.Name = "QW204"
        Me.QW204.Size = New System.Drawing.Size(452, 24)
        Me.QW204.Text = "Indonesia Earthquake Monitor"
        '
        'QW218
        '
        Me.QW218.Image = My.Resources.Resources.indonesia
        Me.QW218.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW218.Name = "QW218"
        Me.QW218.Size = New System.Drawing.Size(452, 24)
        Me.QW218.Text = "Indonesia - BMKG 5.0+ Listing"
        Me.QW218.ToolTipText = "Indonesian Seismological Service (in Indonesian)"
        '
        'QW206
        '
        Me.QW206.Image = My.Resources.Resources.iran
        Me.QW206.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW206.Name = "QW206"
        Me.QW206.Size = New System.Drawing.Size(452, 24)
        Me.QW206.Text = "Iran - Current Earthquakes"
        '
        'QW202
        '
        Me.QW202.Image = My.Resources.Resources.nzgeonet
        Me.QW202.Name = "QW202"
        Me.QW202.Size = New System.Drawing.Size(452, 24)
        Me.QW202.Text = "New Zealand - Recent Earthquakes"
        '
        'QW219
        '
        Me.QW219.Image = My.Resources.Resources.web_16
        Me.QW219.Name = "QW219"
        Me.QW219.Size = New System.Drawing.Size(452, 24)
        Me.QW219.Text = "Peru - Últimos sismos sentidos"
        '
        'QW220
        '
        Me.QW220.Image = My.Resources.Resources.quakefinder
        Me.QW220.Name = "QW220"
        Me.QW220.Size = New System.Drawing.Size(452, 24)
        Me.QW220.Text = "Quake Finder"
        Me.QW220.ToolTipText = "Earthquake prediction site. Use with caution."
        '
        'QW209
        '
        Me.QW209.Image = My.Resources.Resources.rsoe4
        Me.QW209.Name = "QW209"
        Me.QW209.Size = New System.Drawing.Size(452, 24)
        Me.QW209.Text = "RSOE - Emergency and Disaster Information Service"
        '
        'QW212
        '
        Me.QW212.Image = My.Resources.Resources.web_16
        Me.QW212.Name = "QW212"
        Me.QW212.Size = New System.Drawing.Size(452, 24)
        Me.QW212.Text = "Sismos en Nicaragua (Last 10 days)"
        '
        'QW205
        '
        Me.QW205.Image = CType(resources.GetObject("QW205.Image"), System.Drawing.Image)
        Me.QW205.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW205.Name = "QW205"
        Me.QW205.Size = New System.Drawing.Size(452, 24)
        Me.QW205.Text = "Thailand - Local Earthquakes"
        Me.QW205.ToolTipText = "Seismological Bureau - Thai Meteorological Department"
        '
        'QW221
        '
        Me.QW221.Image = My.Resources.Resources.turkey
        Me.QW221.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW221.Name = "QW221"
        Me.QW221.Size = New System.Drawing.Size(452, 24)
        Me.QW221.Text = "Turkish Earthquake listing (English)"
        '
        'QW225
        '
        Me.QW225.Image = My.Resources.Resources.turkey
        Me.QW225.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QW225.Name = "QW225"
        Me.QW225.Size = New System.Drawing.Size(452, 24)
        Me.QW225.Text = "Turkish Earthquake listing (Turkish)"
        '
        'QW207
        '
        Me.QW207.Image = My.Resources.Resources.bgslogo
        Me.QW207.Name = "QW207"
        Me.QW207.Size = New System.Drawing.Size(452, 24)
        Me.QW207.Text = "United Kingdom (BGS)"
        '
        'QW213
        '
        Me.QW213.Image = My.Resources.Resources.wordpress
        Me.QW213.Name = "QW213"
        Me.QW213.Size = New System.Drawing.Size(452, 24)
        Me.QW213.Text = "World Mag 7+ Project"
        '
        'QW226
        '
        Me.QW226.Image = CType(resources.GetObject("QW226.Image"), System.Drawing.Image)
        Me.QW226.Name = "QW226"
        Me.QW226.Size = New System.Drawing.Size(452, 24)
        Me.QW226.Text = "PNSN Recent Events (Quake List)"
        '
        'QW211
        '
        Me.QW211.Image = CType(resources.GetObject("QW211.Image"), System.Drawing.Image)
        Me.QW211.Name = "QW211"
        Me.QW211.Size = New System.Drawing.Size(452, 24)
        Me.QW211.Text = "PNSN Seismogram Map "
        Me.QW211.ToolTipText = "The PNSN information and webicorder site"
        '
        'QW223
        '
        Me.QW223.Image = My.Resources.Resources.ogs66
        Me.QW223.Name = "QW223"
        Me.QW223.Size = New System.Drawing.Size(452, 24)
        Me.QW223.Text = "Oklahoma Geological Survey"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(449, 6)
        '
        'QW210
        '
        Me.QW210.Image = My.Resources.Resources.web_16
        Me.QW210.Name = "QW210"
        Me.QW210.Size = New System.Drawing.Size(452, 24)
        Me.QW210.Text = "SCARDEC Analysis"
        '
        'QW208
        '
        Me.QW208.Image = My.Resources.Resources.quakeusgs
        Me.QW208.Name = "QW208"
        Me.QW208.Size = New System.Drawing.Size(452, 24)
        Me.QW208.Text = "Significant Earthquake and News Headlines"
        Me.QW208.ToolTipText = "Leads to USGS archives for previous years"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(449, 6)
        '
        'QW222
        '
        Me.QW222.Image = My.Resources.Resources.abovetopsecret1
        Me.QW222.Name = "QW222"
        Me.QW222.Size = New System.Drawing.Size(452, 24)
        Me.QW222.Text = "ATS Quake Watch Thread"
        '
        'QW227
        '
        Me.QW227.Name = "QW227"
        Me.QW227.Size = New System.Drawing.Size(452, 24)
        Me.QW227.Text = "~"
        '
        'QW228
        '
        Me.QW228.Name = "QW228"
        Me.QW228.Size = New System.Drawing.Size(452, 24)
        Me.QW228.Text = "~"
        '
        'QW229
        '
        Me.QW229.Name = "QW229"
        Me.QW229.Size = New System.Drawing.Size(452, 24)
        Me.QW229.Text = "~"
        '
        'sepQUsers
        '
        Me.sepQUsers.Name = "sepQUsers"
        Me.sepQUsers.Size = New System.Drawing.Size(351, 6)
        Me.sepQUsers.Visible = False
        '
        'mnuMyQuakeWebs
        '
        Me.mnuMyQuakeWebs.Name = "mnuMyQuakeWebs"
        Me.mnuMyQuakeWebs.Size = New System.Drawing.Size(354, 24)
        Me.mnuMyQuakeWebs.Text = "My Quake Webs..."
        Me.mnuMyQuakeWebs.Visible = False
        '
        'mnuVolcanoWebs
        '
        Me.mnuVolcanoWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReadVAAC, Me.VW101, Me.VW102, Me.VW103, Me.VW104, Me.VW105, Me.VW106, Me.VW107, Me.VW108, Me.VW109, Me.VW110, Me.VW111, Me.VW112, Me.sepVOther, Me.mnuOtherVWebs, Me.mnuVolcanoWatch, Me.sepVCams, Me.mnuVWCams, Me.sepVUsers, Me.mnuMyVolcanoWebs})
        Me.mnuVolcanoWebs.Name = "mnuVolcanoWebs"
        Me.mnuVolcanoWebs.Size = New System.Drawing.Size(120, 32)
        Me.mnuVolcanoWebs.Text = "&Volcano Webs"
        Me.mnuVolcanoWebs.ToolTipText = "Volcanoes are part of QVS Data info as well!"
        '
        'mnuReadVAAC
        '
        Me.mnuReadVAAC.Image = My.Resources.Resources.webwhere_16
        Me.mnuReadVAAC.Name = "mnuReadVAAC"
        Me.mnuReadVAAC.Size = New System.Drawing.Size(362, 24)
        Me.mnuReadVAAC.Tag = "VAAC"
        Me.mnuReadVAAC.Text = "Read Current VAAC (Darwin)"
        Me.mnuReadVAAC.ToolTipText = "Reads the current 7 day VAAC reports in Darwin VAAC"
        '
        'VW101
        '
        Me.VW101.Image = My.Resources.Resources.smithsonian
        Me.VW101.Name = "VW101"
        Me.VW101.Size = New System.Drawing.Size(362, 24)
        Me.VW101.Tag = ""
        Me.VW101.Text = "SI / USGS Volcanic Activity Reports"
        '
        'VW102
        '
        Me.VW102.Image = My.Resources.Resources.quakeusgs
        Me.VW102.Name = "VW102"
        Me.VW102.Size = New System.Drawing.Size(362, 24)
        Me.VW102.Tag = ""
        Me.VW102.Text = "Elevated Activity [USGS]"
        '
        'VW103
        '
        Me.VW103.Image = My.Resources.Resources.USA
        Me.VW103.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW103.Name = "VW103"
        Me.VW103.Size = New System.Drawing.Size(362, 24)
        Me.VW103.Tag = ""
        Me.VW103.Text = "Alaska Volcano Observatory (AVO)"
        '
        'VW104
        '
        Me.VW104.Image = My.Resources.Resources.USA
        Me.VW104.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW104.Name = "VW104"
        Me.VW104.Size = New System.Drawing.Size(362, 24)
        Me.VW104.Tag = ""
        Me.VW104.Text = "California Volcano Observatory (CalVO)"
        '
        'VW105
        '
        Me.VW105.Image = My.Resources.Resources.USA
        Me.VW105.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW105.Name = "VW105"
        Me.VW105.Size = New System.Drawing.Size(362, 24)
        Me.VW105.Tag = ""
        Me.VW105.Text = "Hawaiian Volcano Observatory"
        '
        'VW106
        '
        Me.VW106.Name = "VW106"
        Me.VW106.Size = New System.Drawing.Size(362, 24)
        Me.VW106.Tag = ""
        Me.VW106.Text = "Monserrat Volcano Ovservatory"
        '
        'VW107
        '
        Me.VW107.Name = "VW107"
        Me.VW107.Size = New System.Drawing.Size(362, 24)
        Me.VW107.Tag = ""
        Me.VW107.Text = "Erebus Volcano Observatory"
        '
        'VW108
        '
        Me.VW108.Image = My.Resources.Resources.Iceland
        Me.VW108.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW108.Name = "VW108"
        Me.VW108.Size = New System.Drawing.Size(362, 24)
        Me.VW108.Tag = ""
        Me.VW108.Text = "Nordic Volcanological Center"
        '
        'VW109
        '
        Me.VW109.Image = My.Resources.Resources.chile
        Me.VW109.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW109.Name = "VW109"
        Me.VW109.Size = New System.Drawing.Size(362, 24)
        Me.VW109.Tag = ""
        Me.VW109.Text = "Volcano Observatory Chile"
        '
        'VW110
        '
        Me.VW110.Image = My.Resources.Resources.USA
        Me.VW110.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW110.Name = "VW110"
        Me.VW110.Size = New System.Drawing.Size(362, 24)
        Me.VW110.Tag = ""
        Me.VW110.Text = "Yellowstone Volcano Observatory"
        '
        'VW111
        '
        Me.VW111.Image = My.Resources.Resources.colombia
        Me.VW111.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VW111.Name = "VW111"
        Me.VW111.Size = New System.Drawing.Size(362, 24)
        Me.VW111.Tag = ""
        Me.VW111.Text = "Colombian Volcano Observatories"
        Me.VW111.ToolTipText = "Click on one of the three Observatories to see the image on the right hand side"
        '
        'VW112
        '
        Me.VW112.Name = "VW112"
        Me.VW112.Size = New System.Drawing.Size(362, 24)
        Me.VW112.Tag = ""
        Me.VW112.Text = "~"
        '
        'sepVOther
        '
        Me.sepVOther.Name = "sepVOther"
        Me.sepVOther.Size = New System.Drawing.Size(359, 6)
        '
        'mnuOtherVWebs
        '
        Me.mnuOtherVWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VW201, Me.VW202, Me.VW203, Me.VW204})
        Me.mnuOtherVWebs.Name = "mnuOtherVWebs"
        Me.mnuOtherVWebs.Size = New System.Drawing.Size(362, 24)
        Me.mnuOtherVWebs.Text = "Other volcano related webs"
        '
        'VW201
        '
        Me.VW201.Image = My.Resources.Resources.web_16
        Me.VW201.Name = "VW201"
        Me.VW201.Size = New System.Drawing.Size(264, 24)
        Me.VW201.Tag = ""
        Me.VW201.Text = "Eruptions! (Wired)"
        '
        'VW202
        '
        Me.VW202.Image = My.Resources.Resources.web_16
        Me.VW202.Name = "VW202"
        Me.VW202.Size = New System.Drawing.Size(264, 24)
        Me.VW202.Tag = ""
        Me.VW202.Text = "Volcano Live (John Seach)"
        '
        'VW203
        '
        Me.VW203.Image = My.Resources.Resources.daleksheep_site_icon_32x32
        Me.VW203.Name = "VW203"
        Me.VW203.Size = New System.Drawing.Size(264, 24)
        Me.VW203.Tag = ""
        Me.VW203.Text = "Volcano Cafe"
        '
        'VW204
        '
        Me.VW204.Image = My.Resources.Resources.web_16
        Me.VW204.Name = "VW204"
        Me.VW204.Size = New System.Drawing.Size(264, 24)
        Me.VW204.Tag = ""
        Me.VW204.Text = "Highly Allochthonous"
        '
        'mnuVolcanoWatch
        '
        Me.mnuVolcanoWatch.Image = My.Resources.Resources.QVSLogo16
        Me.mnuVolcanoWatch.Name = "mnuVolcanoWatch"
        Me.mnuVolcanoWatch.Size = New System.Drawing.Size(362, 24)
        Me.mnuVolcanoWatch.Tag = "http://blog.example/"
        Me.mnuVolcanoWatch.Text = "QVSData Volcano Watch"
        '
        'sepVCams
        '
        Me.sepVCams.Name = "sepVCams"
        Me.sepVCams.Size = New System.Drawing.Size(359, 6)
        '
        'mnuVWCams
        '
        Me.mnuVWCams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WCAFRI, Me.WCAMER, Me.WCASIA, Me.WCCARI, Me.WCEURO, Me.WCMEST, Me.WCOCEA})
        Me.mnuVWCams.Image = My.Resources.Resources.webcam_16
        Me.mnuVWCams.Name = "mnuVWCams"
        Me.mnuVWCams.Size = New System.Drawing.Size(362, 24)
        Me.mnuVWCams.Text = "Volcano Web Cams"
        '
        'WCAFRI
        '
        Me.WCAFRI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WCAFRI101})
        Me.WCAFRI.Image = My.Resources.Resources.webcam_16
        Me.WCAFRI.Name = "WCAFRI"
        Me.WCAFRI.Size = New System.Drawing.Size(213, 24)
        Me.WCAFRI.Text = "Africa"
        '
        'WCAFRI101
        '
        Me.WCAFRI101.Image = My.Resources.Resources.france
        Me.WCAFRI101.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAFRI101.Name = "WCAFRI101"
        Me.WCAFRI101.Size = New System.Drawing.Size(188, 24)
        Me.WCAFRI101.Text = "Reunion Island"
        Me.WCAFRI101.ToolTipText = "Piton de la Fournaise"
        '
        'WCAMER
        '
        Me.WCAMER.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WCAMER101, Me.WCAMER102, Me.WCAMER103, Me.WCAMER104, Me.WCAMER105, Me.WCAMER106, Me.WCAMER107})
        Me.WCAMER.Image = My.Resources.Resources.webcam_16
        Me.WCAMER.Name = "WCAMER"
        Me.WCAMER.Size = New System.Drawing.Size(213, 24)
        Me.WCAMER.Text = "The Americas"
        '
        'WCAMER101
        '
        Me.WCAMER101.Image = My.Resources.Resources.USA
        Me.WCAMER101.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER101.Name = "WCAMER101"
        Me.WCAMER101.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER101.Tag = ""
        Me.WCAMER101.Text = "US of A (excl Hawaii)"
        Me.WCAMER101.ToolTipText = "United States excl Hawaii and outlying territories"
        '
        'WCAMER102
        '
        Me.WCAMER102.Image = My.Resources.Resources.USA
        Me.WCAMER102.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER102.Name = "WCAMER102"
        Me.WCAMER102.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER102.Tag = ""
        Me.WCAMER102.Text = "US of A - Hawaii and other territories"
        '
        'WCAMER103
        '
        Me.WCAMER103.Image = My.Resources.Resources.USA
        Me.WCAMER103.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER103.Name = "WCAMER103"
        Me.WCAMER103.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER103.Tag = ""
        Me.WCAMER103.Text = "reserved"
        '
        'WCAMER104
        '
        Me.WCAMER104.Image = My.Resources.Resources.costa_rica
        Me.WCAMER104.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER104.Name = "WCAMER104"
        Me.WCAMER104.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER104.Tag = ""
        Me.WCAMER104.Text = "Costa Rica (Turialba)"
        '
        'WCAMER105
        '
        Me.WCAMER105.Image = My.Resources.Resources.mexico
        Me.WCAMER105.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER105.Name = "WCAMER105"
        Me.WCAMER105.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER105.Text = "Mexico"
        Me.WCAMER105.ToolTipText = "Colima, Popocatapetl etc"
        '
        'WCAMER106
        '
        Me.WCAMER106.Image = My.Resources.Resources.chile
        Me.WCAMER106.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER106.Name = "WCAMER106"
        Me.WCAMER106.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER106.Text = "Chile"
        '
        'WCAMER107
        '
        Me.WCAMER107.Image = My.Resources.Resources.ecuador
        Me.WCAMER107.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCAMER107.Name = "WCAMER107"
        Me.WCAMER107.Size = New System.Drawing.Size(346, 24)
        Me.WCAMER107.Text = "Ecuador"
        '
        'WCASIA
        '
        Me.WCASIA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WCASIA101, Me.WCASIA102})
        Me.WCASIA.Image = My.Resources.Resources.webcam_16
        Me.WCASIA.Name = "WCASIA"
        Me.WCASIA.Size = New System.Drawing.Size(213, 24)
        Me.WCASIA.Text = "Asia"
        '
        'WCASIA101
        '
        Me.WCASIA101.Image = My.Resources.Resources.indonesia
        Me.WCASIA101.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCASIA101.Name = "WCASIA101"
        Me.WCASIA101.Size = New System.Drawing.Size(151, 24)
        Me.WCASIA101.Text = "Indonesia"
        '
        'WCASIA102
        '
        Me.WCASIA102.Image = My.Resources.Resources.japan
        Me.WCASIA102.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCASIA102.Name = "WCASIA102"
        Me.WCASIA102.Size = New System.Drawing.Size(151, 24)
        Me.WCASIA102.Text = "Japan"
        '
        'WCCARI
        '
        Me.WCCARI.Image = My.Resources.Resources.webcam_16
        Me.WCCARI.Name = "WCCARI"
        Me.WCCARI.Size = New System.Drawing.Size(213, 24)
        Me.WCCARI.Text = "The Caribbean"
        '
        'WCEURO
        '
        Me.WCEURO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WCEURO101, Me.WCEURO102, Me.WCEURO103, Me.WCEURO104, Me.WCEURO105})
        Me.WCEURO.Image = My.Resources.Resources.webcam_16
        Me.WCEURO.Name = "WCEURO"
        Me.WCEURO.Size = New System.Drawing.Size(213, 24)
        Me.WCEURO.Text = "Europe inc Russia"
        '
        'WCEURO101
        '
        Me.WCEURO101.Image = My.Resources.Resources.Greece
        Me.WCEURO101.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCEURO101.Name = "WCEURO101"
        Me.WCEURO101.Size = New System.Drawing.Size(357, 24)
        Me.WCEURO101.Tag = "WCEURO101"
        Me.WCEURO101.Text = "Greece - Santorini various webcams"
        Me.WCEURO101.ToolTipText = "Goes to the QVSData Volcano Watch page on Santorini"
        '
        'WCEURO102
        '
        Me.WCEURO102.Image = My.Resources.Resources.Greece
        Me.WCEURO102.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCEURO102.Name = "WCEURO102"
        Me.WCEURO102.Size = New System.Drawing.Size(357, 24)
        Me.WCEURO102.Tag = "WCEURO102"
        Me.WCEURO102.Text = "Iceland - Hekla, Katla, Bardarbunga etc"
        Me.WCEURO102.ToolTipText = "Goes to the QVSData web page on Iceland"
        '
        'WCEURO103
        '
        Me.WCEURO103.Image = My.Resources.Resources.Italy
        Me.WCEURO103.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCEURO103.Name = "WCEURO103"
        Me.WCEURO103.Size = New System.Drawing.Size(357, 24)
        Me.WCEURO103.Tag = "WCEURO103"
        Me.WCEURO103.Text = "Italy - Etna Webcams INGV"
        Me.WCEURO103.ToolTipText = "Goes to the QVSData web page on Italy"
        '
        'WCEURO104
        '
        Me.WCEURO104.Image = My.Resources.Resources.russia
        Me.WCEURO104.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCEURO104.Name = "WCEURO104"
        Me.WCEURO104.Size = New System.Drawing.Size(357, 24)
        Me.WCEURO104.Tag = "WCEURO104"
        Me.WCEURO104.Text = "Russia - Kamchatka and Kuriles"
        Me.WCEURO104.ToolTipText = "Goes to the QVSData web page on Russia"
        '
        'WCEURO105
        '
        Me.WCEURO105.Image = My.Resources.Resources.Spain
        Me.WCEURO105.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCEURO105.Name = "WCEURO105"
        Me.WCEURO105.Size = New System.Drawing.Size(357, 24)
        Me.WCEURO105.Tag = "WCEURO105"
        Me.WCEURO105.Text = "Spain - Canaries (Tenerife) - Teide"
        Me.WCEURO105.ToolTipText = "Goes to the QVSData web page on Spain"
        '
        'WCMEST
        '
        Me.WCMEST.Image = My.Resources.Resources.webcam_16
        Me.WCMEST.Name = "WCMEST"
        Me.WCMEST.Size = New System.Drawing.Size(213, 24)
        Me.WCMEST.Text = "Middle East"
        '
        'WCOCEA
        '
        Me.WCOCEA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WCOCEA101})
        Me.WCOCEA.Image = My.Resources.Resources.webcam_16
        Me.WCOCEA.Name = "WCOCEA"
        Me.WCOCEA.Size = New System.Drawing.Size(213, 24)
        Me.WCOCEA.Text = "Oceania (NZ, Aust)"
        '
        'WCOCEA101
        '
        Me.WCOCEA101.Image = My.Resources.Resources.new_zealand
        Me.WCOCEA101.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WCOCEA101.Name = "WCOCEA101"
        Me.WCOCEA101.Size = New System.Drawing.Size(249, 24)
        Me.WCOCEA101.Text = "New Zealand and Raoul"
        '
        'sepVUsers
        '
        Me.sepVUsers.Name = "sepVUsers"
        Me.sepVUsers.Size = New System.Drawing.Size(359, 6)
        Me.sepVUsers.Visible = False
        '
        'mnuMyVolcanoWebs
        '
        Me.mnuMyVolcanoWebs.Name = "mnuMyVolcanoWebs"
        Me.mnuMyVolcanoWebs.Size = New System.Drawing.Size(362, 24)
        Me.mnuMyVolcanoWebs.Text = "My Volcano Webs..."
        Me.mnuMyVolcanoWebs.Visible = False
        '
        'mnuSolarWebs
        '
        Me.mnuSolarWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSpaceWeather, Me.SW109, Me.SW101, Me.SW102, Me.SW103, Me.SW104, Me.SW105, Me.SW106, Me.SW107, Me.mnuOtherSWebs, Me.swSep01, Me.SW108, Me.sepSUsers, Me.mnuMySolarWebs})
        Me.mnuSolarWebs.Name = "mnuSolarWebs"
        Me.mnuSolarWebs.Size = New System.Drawing.Size(91, 32)
        Me.mnuSolarWebs.Text = "&Sun Webs"
        '
        'mnuSpaceWeather
        '
        Me.mnuSpaceWeather.Image = My.Resources.Resources.Graph_16
        Me.mnuSpaceWeather.Name = "mnuSpaceWeather"
        Me.mnuSpaceWeather.Size = New System.Drawing.Size(406, 24)
        Me.mnuSpaceWeather.Text = "&Space Weather Indicators"
        '
        'SW109
        '
        Me.SW109.Image = My.Resources.Resources.noaa
        Me.SW109.Name = "SW109"
        Me.SW109.Size = New System.Drawing.Size(406, 24)
        Me.SW109.Text = "NOAA/SWPC Space Weather Prediction Center"
        '
        'SW101
        '
        Me.SW101.Image = My.Resources.Resources.sun_32
        Me.SW101.Name = "SW101"
        Me.SW101.Size = New System.Drawing.Size(406, 24)
        Me.SW101.Text = "Layman’s Sunspot Count"
        Me.SW101.ToolTipText = "The real sunspot count based on the Wolf standard giving a proper comparison to h" & _
            "istorical data"
        '
        'SW102
        '
        Me.SW102.Image = My.Resources.Resources.sun_32
        Me.SW102.Name = "SW102"
        Me.SW102.Size = New System.Drawing.Size(406, 24)
        Me.SW102.Text = "Solar Ham 24"
        '
        'SW103
        '
        Me.SW103.Image = My.Resources.Resources.spaceweather
        Me.SW103.Name = "SW103"
        Me.SW103.Size = New System.Drawing.Size(406, 24)
        Me.SW103.Text = "Space Weather (Web site)"
        '
        'SW104
        '
        Me.SW104.Image = My.Resources.Resources.sun_32
        Me.SW104.Name = "SW104"
        Me.SW104.Size = New System.Drawing.Size(406, 24)
        Me.SW104.Text = "Current Solar Images"
        '
        'SW105
        '
        Me.SW105.Image = My.Resources.Resources.sohowww
        Me.SW105.Name = "SW105"
        Me.SW105.Size = New System.Drawing.Size(406, 24)
        Me.SW105.Text = "Best of SOHO Gallery"
        '
        'SW106
        '
        Me.SW106.Image = My.Resources.Resources.sohowww
        Me.SW106.Name = "SW106"
        Me.SW106.Size = New System.Drawing.Size(406, 24)
        Me.SW106.Text = "SOHO Image Search"
        '
        'SW107
        '
        Me.SW107.Image = My.Resources.Resources.sun_32
        Me.SW107.Name = "SW107"
        Me.SW107.Size = New System.Drawing.Size(406, 24)
        Me.SW107.Text = "Solar Terrestrial Activity Report"
        '
        'mnuOtherSWebs
        '
        Me.mnuOtherSWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SW201, Me.SW202, Me.SW203, Me.SW204})
        Me.mnuOtherSWebs.Name = "mnuOtherSWebs"
        Me.mnuOtherSWebs.Size = New System.Drawing.Size(406, 24)
        Me.mnuOtherSWebs.Text = "Other Solar Related Webs"
        '
        'SW201
        '
        Me.SW201.Image = My.Resources.Resources.noaa
        Me.SW201.Name = "SW201"
        Me.SW201.Size = New System.Drawing.Size(306, 24)
        Me.SW201.Text = "KP Index 3 day (Image)"
        '
        'SW202
        '
        Me.SW202.Image = My.Resources.Resources.noaa
        Me.SW202.Name = "SW202"
        Me.SW202.Size = New System.Drawing.Size(306, 24)
        Me.SW202.Text = "Satellite Environment (Image)"
        Me.SW202.ToolTipText = "See also Space Weather Indicators"
        '
        'SW203
        '
        Me.SW203.Image = My.Resources.Resources.noaa
        Me.SW203.Name = "SW203"
        Me.SW203.Size = New System.Drawing.Size(306, 24)
        Me.SW203.Text = "Aurora 30 min forcast (Ovation)"
        '
        'SW204
        '
        Me.SW204.Image = My.Resources.Resources.sun_32
        Me.SW204.Name = "SW204"
        Me.SW204.Size = New System.Drawing.Size(306, 24)
        Me.SW204.Text = "Moscow Neutron Monitor"
        '
        'swSep01
        '
        Me.swSep01.Name = "swSep01"
        Me.swSep01.Size = New System.Drawing.Size(403, 6)
        '
        'SW108
        '
        Me.SW108.Image = My.Resources.Resources.QVSLogo16
        Me.SW108.Name = "SW108"
        Me.SW108.Size = New System.Drawing.Size(406, 24)
        Me.SW108.Text = "QVS Solar Watch"
        Me.SW108.ToolTipText = "The Sun and The Solar System and Beyond"
        '
        'sepSUsers
        '
        Me.sepSUsers.Name = "sepSUsers"
        Me.sepSUsers.Size = New System.Drawing.Size(403, 6)
        Me.sepSUsers.Visible = False
        '
        'mnuMySolarWebs
        '
        Me.mnuMySolarWebs.Name = "mnuMySolarWebs"
        Me.mnuMySolarWebs.Size = New System.Drawing.Size(406, 24)
        Me.mnuMySolarWebs.Text = "My Solar Webs"
        Me.mnuMySolarWebs.Visible = False
        '
        'mnuClimateWebs
        '
        Me.mnuClimateWebs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CW101, Me.CW102, Me.CW103, Me.CW104, Me.sepCW01, Me.CW105, Me.CW106, Me.sepCW02, Me.CW107, Me.CW108, Me.CW109, Me.sepCW03, Me.mnuOtherCWebs, Me.sepCUsers, Me.mnuMyClimateWebs})
        Me.mnuClimateWebs.Image = My.Resources.Resources.new_32x32trnsp
        Me.mnuClimateWebs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuClimateWebs.Name = "mnuClimateWebs"
        Me.mnuClimateWebs.Size = New System.Drawing.Size(170, 32)
        Me.mnuClimateWebs.Text = "&Climate/Weather"
        '
        'CW101
        '
        Me.CW101.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAfrica, Me.mnuAntarctica, Me.mnuArctic, Me.mnuAustralasia, Me.mnuEurope, Me.mnuIndia, Me.mnuJapanChina, Me.mnuNZFiji, Me.mnuNorthAmerica, Me.mnuNorthernAtlantic, Me.mnuSouthAmerica, Me.mnuSouthernAtlantic, Me.mnuCW101Help})
        Me.CW101.Name = "CW101"
        Me.CW101.Size = New System.Drawing.Size(349, 24)
        Me.CW101.Text = "Glocal Weather Conditions"
        Me.CW101.ToolTipText = "earth :: an animated map of global wind, weather, and ocean conditions"
        '
        'mnuAfrica
        '
        Me.mnuAfrica.Image = My.Resources.Resources.web_16
        Me.mnuAfrica.Name = "mnuAfrica"
        Me.mnuAfrica.Size = New System.Drawing.Size(301, 24)
        Me.mnuAfrica.Tag = "13.06,3.66,579"
        Me.mnuAfrica.Text = "Africa"
        '
        'mnuAntarctica
        '
        Me.mnuAntarctica.Image = My.Resources.Resources.web_16
        Me.mnuAntarctica.Name = "mnuAntarctica"
        Me.mnuAntarctica.Size = New System.Drawing.Size(301, 24)
        Me.mnuAntarctica.Tag = "1.87,-92.50,579"
        Me.mnuAntarctica.Text = "Antarctica"
        '
        'mnuArctic
        '
        Me.mnuArctic.Image = My.Resources.Resources.web_16
        Me.mnuArctic.Name = "mnuArctic"
        Me.mnuArctic.Size = New System.Drawing.Size(301, 24)
        Me.mnuArctic.Tag = "-90.00,90.00,764"
        Me.mnuArctic.Text = "Arctic"
        '
        'mnuAustralasia
        '
        Me.mnuAustralasia.Image = My.Resources.Resources.web_16
        Me.mnuAustralasia.Name = "mnuAustralasia"
        Me.mnuAustralasia.Size = New System.Drawing.Size(301, 24)
        Me.mnuAustralasia.Tag = "130.05,-5.84,665"
        Me.mnuAustralasia.Text = "Australasia"
        '
        'mnuEurope
        '
        Me.mnuEurope.Image = My.Resources.Resources.web_16
        Me.mnuEurope.Name = "mnuEurope"
        Me.mnuEurope.Size = New System.Drawing.Size(301, 24)
        Me.mnuEurope.Tag = "17.11,40.80,1330"
        Me.mnuEurope.Text = "Europe/N.Africa"
        '
        'mnuIndia
        '
        Me.mnuIndia.Image = My.Resources.Resources.web_16
        Me.mnuIndia.Name = "mnuIndia"
        Me.mnuIndia.Size = New System.Drawing.Size(301, 24)
        Me.mnuIndia.Tag = "76.61,11.18,1008"
        Me.mnuIndia.Text = "India"
        '
        'mnuJapanChina
        '
        Me.mnuJapanChina.Image = My.Resources.Resources.web_16
        Me.mnuJapanChina.Name = "mnuJapanChina"
        Me.mnuJapanChina.Size = New System.Drawing.Size(301, 24)
        Me.mnuJapanChina.Tag = "133.27,40.34,764"
        Me.mnuJapanChina.Text = "Japan/China"
        '
        'mnuNZFiji
        '
        Me.mnuNZFiji.Image = My.Resources.Resources.web_16
        Me.mnuNZFiji.Name = "mnuNZFiji"
        Me.mnuNZFiji.Size = New System.Drawing.Size(301, 24)
        Me.mnuNZFiji.Tag = "167.31,-34.88,665"
        Me.mnuNZFiji.Text = "New Zealand/South Sea Islands"
        '
        'mnuNorthAmerica
        '
        Me.mnuNorthAmerica.Image = My.Resources.Resources.web_16
        Me.mnuNorthAmerica.Name = "mnuNorthAmerica"
        Me.mnuNorthAmerica.Size = New System.Drawing.Size(301, 24)
        Me.mnuNorthAmerica.Tag = "-100.24,37.88,579"
        Me.mnuNorthAmerica.Text = "North America"
        '
        'mnuNorthernAtlantic
        '
        Me.mnuNorthernAtlantic.Image = My.Resources.Resources.web_16
        Me.mnuNorthernAtlantic.Name = "mnuNorthernAtlantic"
        Me.mnuNorthernAtlantic.Size = New System.Drawing.Size(301, 24)
        Me.mnuNorthernAtlantic.Tag = "-25.59,55.85,1066"
        Me.mnuNorthernAtlantic.Text = "Northern Atlantic"
        '
        'mnuSouthAmerica
        '
        Me.mnuSouthAmerica.Image = My.Resources.Resources.web_16
        Me.mnuSouthAmerica.Name = "mnuSouthAmerica"
        Me.mnuSouthAmerica.Size = New System.Drawing.Size(301, 24)
        Me.mnuSouthAmerica.Tag = "-60.24,-24.93,579"
        Me.mnuSouthAmerica.Text = "South America"
        '
        'mnuSouthernAtlantic
        '
        Me.mnuSouthernAtlantic.Image = My.Resources.Resources.web_16
        Me.mnuSouthernAtlantic.Name = "mnuSouthernAtlantic"
        Me.mnuSouthernAtlantic.Size = New System.Drawing.Size(301, 24)
        Me.mnuSouthernAtlantic.Tag = "-14.53,-40.45,764"
        Me.mnuSouthernAtlantic.Text = "Southern Atlantic"
        '
        'mnuCW101Help
        '
        Me.mnuCW101Help.Image = My.Resources.Resources.help_16
        Me.mnuCW101Help.Name = "mnuCW101Help"
        Me.mnuCW101Help.Size = New System.Drawing.Size(301, 24)
        Me.mnuCW101Help.Text = "Help on the above items"
        '
        'CW102
        '
        Me.CW102.Image = My.Resources.Resources.unisys_icon
        Me.CW102.Name = "CW102"
        Me.CW102.Size = New System.Drawing.Size(349, 24)
        Me.CW102.Text = "Unisys Hurricane/Tropical Data"
        '
        'CW103
        '
        Me.CW103.Image = My.Resources.Resources.cwrs
        Me.CW103.Name = "CW103"
        Me.CW103.Size = New System.Drawing.Size(349, 24)
        Me.CW103.Text = "Jet Stream Analyses"
        '
        'CW104
        '
        Me.CW104.Image = My.Resources.Resources.cwrs
        Me.CW104.Name = "CW104"
        Me.CW104.Size = New System.Drawing.Size(349, 24)
        Me.CW104.Text = "Jet Stream Archive"
        '
        'sepCW01
        '
        Me.sepCW01.Name = "sepCW01"
        Me.sepCW01.Size = New System.Drawing.Size(346, 6)
        '
        'CW105
        '
        Me.CW105.Image = My.Resources.Resources.noaa
        Me.CW105.Name = "CW105"
        Me.CW105.Size = New System.Drawing.Size(349, 24)
        Me.CW105.Text = "NOAA Ocean Prediction Center"
        '
        'CW106
        '
        Me.CW106.Image = My.Resources.Resources.noaa
        Me.CW106.Name = "CW106"
        Me.CW106.Size = New System.Drawing.Size(349, 24)
        Me.CW106.Text = "National Data Buoy Center"
        '
        'sepCW02
        '
        Me.sepCW02.Name = "sepCW02"
        Me.sepCW02.Size = New System.Drawing.Size(346, 6)
        '
        'CW107
        '
        Me.CW107.Image = My.Resources.Resources.nsidc
        Me.CW107.Name = "CW107"
        Me.CW107.Size = New System.Drawing.Size(349, 24)
        Me.CW107.Text = "National Snow && Ice Data Center"
        '
        'CW108
        '
        Me.CW108.Image = My.Resources.Resources.norway
        Me.CW108.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CW108.Name = "CW108"
        Me.CW108.Size = New System.Drawing.Size(349, 24)
        Me.CW108.Text = "Norweigian Ice Service - MET Norway"
        Me.CW108.ToolTipText = "Ice information portal"
        '
        'CW109
        '
        Me.CW109.Image = My.Resources.Resources.summit_camp
        Me.CW109.Name = "CW109"
        Me.CW109.Size = New System.Drawing.Size(349, 24)
        Me.CW109.Text = "Summit Camp Weather"
        Me.CW109.ToolTipText = "Perched on top of the Greenland Icesheet"
        '
        'sepCW03
        '
        Me.sepCW03.Name = "sepCW03"
        Me.sepCW03.Size = New System.Drawing.Size(346, 6)
        '
        'mnuOtherCWebs
        '
        Me.mnuOtherCWebs.Name = "mnuOtherCWebs"
        Me.mnuOtherCWebs.Size = New System.Drawing.Size(349, 24)
        Me.mnuOtherCWebs.Text = "Other Climate/Weather Webs"
        '
        'sepCUsers
        '
        Me.sepCUsers.Name = "sepCUsers"
        Me.sepCUsers.Size = New System.Drawing.Size(346, 6)
        Me.sepCUsers.Visible = False
        '
        'mnuMyClimateWebs
        '
        Me.mnuMyClimateWebs.Name = "mnuMyClimateWebs"
        Me.mnuMyClimateWebs.Size = New System.Drawing.Size(349, 24)
        Me.mnuMyClimateWebs.Text = "My Climate/Weather Webs"
        '
        'mnuMY
        '
        Me.mnuMY.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMyWebCams, Me.mnuMyWebUrls, Me.mnuMyHelis, Me.mnuGoToWeb, Me.sepMy1, Me.mnuSIA})
        Me.mnuMY.Name = "mnuMY"
        Me.mnuMY.Size = New System.Drawing.Size(56, 32)
        Me.mnuMY.Text = "&My..."
        Me.mnuMY.ToolTipText = "User defined web cams, urls ans special interest areas"
        '
        'mnuMyWebCams
        '
        Me.mnuMyWebCams.Name = "mnuMyWebCams"
        Me.mnuMyWebCams.Size = New System.Drawing.Size(231, 24)
        Me.mnuMyWebCams.Text = "My Web Cams"
        '
        'mnuMyWebUrls
        '
        Me.mnuMyWebUrls.Name = "mnuMyWebUrls"
        Me.mnuMyWebUrls.Size = New System.Drawing.Size(231, 24)
        Me.mnuMyWebUrls.Text = "My Web Sites"
        '
        'mnuMyHelis
        '
        Me.mnuMyHelis.Name = "mnuMyHelis"
        Me.mnuMyHelis.Size = New System.Drawing.Size(231, 24)
        Me.mnuMyHelis.Text = "My &Helicorder List"
        '
        'mnuGoToWeb
        '
        Me.mnuGoToWeb.Name = "mnuGoToWeb"
        Me.mnuGoToWeb.Size = New System.Drawing.Size(231, 24)
        Me.mnuGoToWeb.Text = "&Go to a web site..."
        '
        'sepMy1
        '
        Me.sepMy1.Name = "sepMy1"
        Me.sepMy1.Size = New System.Drawing.Size(228, 6)
        Me.sepMy1.Visible = False
        '
        'mnuSIA
        '
        Me.mnuSIA.Name = "mnuSIA"
        Me.mnuSIA.Size = New System.Drawing.Size(231, 24)
        Me.mnuSIA.Text = "&Special Interest Areas"
        Me.mnuSIA.Visible = False
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainDataRaw, Me.mnuDataImport, Me.mnuDataReview, Me.mnuExportData, Me.mnuThirtyDayCheckLaunch, Me.sepData01, Me.mnuDBConfig, Me.sepData02, Me.mnuSearchArchives})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(53, 32)
        Me.mnuData.Text = "&Data"
        '
        'mnuMainDataRaw
        '
        Me.mnuMainDataRaw.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAUSTData, Me.mnuEMSCData, Me.mnuNZData, Me.mnuUSGSData, Me.sepRawData01, Me.mnuJapanData, Me.mnuBGSData, Me.mnuNRCANData, Me.mnuGFZData, Me.mnuNOAData, Me.sepRawData02, Me.mnuCentCatData, Me.sepRawData03, Me.mnuReadFormerData, Me.mnuReadDeletedData})
        Me.mnuMainDataRaw.Name = "mnuMainDataRaw"
        Me.mnuMainDataRaw.Size = New System.Drawing.Size(331, 24)
        Me.mnuMainDataRaw.Text = "Main Data Viewer (Raw)..."
        '
        'mnuAUSTData
        '
        Me.mnuAUSTData.Image = My.Resources.Resources.documents_16
        Me.mnuAUSTData.Name = "mnuAUSTData"
        Me.mnuAUSTData.Size = New System.Drawing.Size(255, 24)
        Me.mnuAUSTData.Tag = "AUST"
        Me.mnuAUSTData.Text = "&GeoScience (Aust) Data"
        Me.mnuAUSTData.ToolTipText = "View GeoScience data - unformatted listing"
        '
        'mnuEMSCData
        '
        Me.mnuEMSCData.Image = My.Resources.Resources.documents_16
        Me.mnuEMSCData.Name = "mnuEMSCData"
        Me.mnuEMSCData.Size = New System.Drawing.Size(255, 24)
        Me.mnuEMSCData.Tag = "EMSC"
        Me.mnuEMSCData.Text = "&EMSC Data"
        Me.mnuEMSCData.ToolTipText = "View EMSC data - unformatted listing"
        '
        'mnuNZData
        '
        Me.mnuNZData.Image = My.Resources.Resources.documents_16
        Me.mnuNZData.Name = "mnuNZData"
        Me.mnuNZData.Size = New System.Drawing.Size(255, 24)
        Me.mnuNZData.Tag = "NEWZ"
        Me.mnuNZData.Text = "&New Zealand Data"
        Me.mnuNZData.ToolTipText = "View NZ GeoNet data - unformatted listing"
        '
        'mnuUSGSData
        '
        Me.mnuUSGSData.Image = My.Resources.Resources.documents_16
        Me.mnuUSGSData.Name = "mnuUSGSData"
        Me.mnuUSGSData.Size = New System.Drawing.Size(255, 24)
        Me.mnuUSGSData.Tag = "USGS"
        Me.mnuUSGSData.Text = "&USGS Data"
        Me.mnuUSGSData.ToolTipText = "View USGS data - unformatted listing"
        '
        'sepRawData01
        '
        Me.sepRawData01.Name = "sepRawData01"
        Me.sepRawData01.Size = New System.Drawing.Size(252, 6)
        '
        'mnuJapanData
        '
        Me.mnuJapanData.Image = My.Resources.Resources.documents_16
        Me.mnuJapanData.Name = "mnuJapanData"
        Me.mnuJapanData.Size = New System.Drawing.Size(255, 24)
        Me.mnuJapanData.Tag = "JMA"
        Me.mnuJapanData.Text = "&Japanese Data (JMA)"
        Me.mnuJapanData.ToolTipText = "View JMA data - unformatted listing"
        '
        'mnuBGSData
        '
        Me.mnuBGSData.Image = My.Resources.Resources.documents_16
        Me.mnuBGSData.Name = "mnuBGSData"
        Me.mnuBGSData.Size = New System.Drawing.Size(255, 24)
        Me.mnuBGSData.Tag = "BGSUK"
        Me.mnuBGSData.Text = "&BGS UK and Ireland Data"
        Me.mnuBGSData.ToolTipText = "View UK data - unformatted listing"
        '
        'mnuNRCANData
        '
        Me.mnuNRCANData.Image = My.Resources.Resources.documents_16
        Me.mnuNRCANData.Name = "mnuNRCANData"
        Me.mnuNRCANData.Size = New System.Drawing.Size(255, 24)
        Me.mnuNRCANData.Tag = "NRCAN"
        Me.mnuNRCANData.Text = "&Canadian Data"
        Me.mnuNRCANData.ToolTipText = "View Canadian data - unformatted listing"
        '
        'mnuGFZData
        '
        Me.mnuGFZData.Image = My.Resources.Resources.documents_16
        Me.mnuGFZData.Name = "mnuGFZData"
        Me.mnuGFZData.Size = New System.Drawing.Size(255, 24)
        Me.mnuGFZData.Tag = "GFZP"
        Me.mnuGFZData.Text = "&GFZ Potsdam Data"
        Me.mnuGFZData.ToolTipText = "View GFZ Potsdam data - unformatted listing"
        '
        'mnuNOAData
        '
        Me.mnuNOAData.Image = My.Resources.Resources.documents_16
        Me.mnuNOAData.Name = "mnuNOAData"
        Me.mnuNOAData.Size = New System.Drawing.Size(255, 24)
        Me.mnuNOAData.Tag = "GRNOA"
        Me.mnuNOAData.Text = "&NOA (Greece) Data"
        Me.mnuNOAData.ToolTipText = "View NOA BBNet data - unformatted listing"
        '
        'sepRawData02
        '
        Me.sepRawData02.Name = "sepRawData02"
        Me.sepRawData02.Size = New System.Drawing.Size(252, 6)
        '
        'mnuCentCatData
        '
        Me.mnuCentCatData.Image = My.Resources.Resources.documents_16
        Me.mnuCentCatData.Name = "mnuCentCatData"
        Me.mnuCentCatData.Size = New System.Drawing.Size(255, 24)
        Me.mnuCentCatData.Tag = "CENT"
        Me.mnuCentCatData.Text = "Cente&nnial Catalog"
        Me.mnuCentCatData.ToolTipText = "View Centennial data - unformatted listing"
        '
        'sepRawData03
        '
        Me.sepRawData03.Name = "sepRawData03"
        Me.sepRawData03.Size = New System.Drawing.Size(252, 6)
        '
        'mnuReadFormerData
        '
        Me.mnuReadFormerData.Image = My.Resources.Resources.documents_16
        Me.mnuReadFormerData.Name = "mnuReadFormerData"
        Me.mnuReadFormerData.Size = New System.Drawing.Size(255, 24)
        Me.mnuReadFormerData.Text = "View &Revised Data (Raw)"
        Me.mnuReadFormerData.ToolTipText = "View Revisions data - unformatted listing"
        '
        'mnuReadDeletedData
        '
        Me.mnuReadDeletedData.Image = My.Resources.Resources.documents_16
        Me.mnuReadDeletedData.Name = "mnuReadDeletedData"
        Me.mnuReadDeletedData.Size = New System.Drawing.Size(255, 24)
        Me.mnuReadDeletedData.Text = "View &Deleted Data (Raw)"
        Me.mnuReadDeletedData.ToolTipText = "View Deleted data - unformatted listing"
        '
        'mnuDataImport
        '
        Me.mnuDataImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportData, Me.mnuSingleFileImport, Me.mnuDataDownloads, Me.mnuANSSImport, Me.mnuPROFillCentennial, Me.sepNIED, Me.mnuParseNIED})
        Me.mnuDataImport.Image = My.Resources.Resources.arrow_down_16_nb
        Me.mnuDataImport.Name = "mnuDataImport"
        Me.mnuDataImport.Size = New System.Drawing.Size(331, 24)
        Me.mnuDataImport.Text = "Data &Import && Tools..."
        '
        'mnuImportData
        '
        Me.mnuImportData.Image = CType(resources.GetObject("mnuImportData.Image"), System.Drawing.Image)
        Me.mnuImportData.Name = "mnuImportData"
        Me.mnuImportData.Size = New System.Drawing.Size(344, 24)
        Me.mnuImportData.Text = "&Import Earthquake Data (From 'jobs')"
        Me.mnuImportData.ToolTipText = "This should only be used if the service is not running."
        '
        'mnuSingleFileImport
        '
        Me.mnuSingleFileImport.Image = My.Resources.Resources.admin_16_nb
        Me.mnuSingleFileImport.Name = "mnuSingleFileImport"
        Me.mnuSingleFileImport.Size = New System.Drawing.Size(344, 24)
        Me.mnuSingleFileImport.Text = "&Import Single Data File"
        Me.mnuSingleFileImport.ToolTipText = "Imports pre-defined data files. Should not be used if the Data Service is runnin" & _
            "g."
        '
        'mnuDataDownloads
        '
        Me.mnuDataDownloads.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGreekDataCheck, Me.mnuEMSCDatedFile, Me.mnuNZDatedFile, Me.mnuChileDatedFile, Me.mnuImportIceList, Me.mnuImportTaiwan})
        Me.mnuDataDownloads.Name = "mnuDataDownloads"
        Me.mnuDataDownloads.Size = New System.Drawing.Size(344, 24)
        Me.mnuDataDownloads.Text = "Other &Data Downloads"
        '
        'mnuGreekDataCheck
        '
        Me.mnuGreekDataCheck.Image = My.Resources.Resources.documents_16
        Me.mnuGreekDataCheck.Name = "mnuGreekDataCheck"
        Me.mnuGreekDataCheck.Size = New System.Drawing.Size(310, 24)
        Me.mnuGreekDataCheck.Text = "&NOA (Greek) Data Check/Upload"
        Me.mnuGreekDataCheck.ToolTipText = "(Check and) Update the Greek data"
        '
        'mnuEMSCDatedFile
        '
        Me.mnuEMSCDatedFile.Image = My.Resources.Resources.documents_16
        Me.mnuEMSCDatedFile.Name = "mnuEMSCDatedFile"
        Me.mnuEMSCDatedFile.Size = New System.Drawing.Size(310, 24)
        Me.mnuEMSCDatedFile.Tag = "0"
        Me.mnuEMSCDatedFile.Text = "&EMSC KML File"
        '
        'mnuNZDatedFile
        '
        Me.mnuNZDatedFile.Image = My.Resources.Resources.documents_16
        Me.mnuNZDatedFile.Name = "mnuNZDatedFile"
        Me.mnuNZDatedFile.Size = New System.Drawing.Size(310, 24)
        Me.mnuNZDatedFile.Tag = "1"
        Me.mnuNZDatedFile.Text = "Get &New Zealand QuakeML File"
        '
        'mnuChileDatedFile
        '
        Me.mnuChileDatedFile.Image = My.Resources.Resources.documents_16
        Me.mnuChileDatedFile.Name = "mnuChileDatedFile"
        Me.mnuChileDatedFile.Size = New System.Drawing.Size(310, 24)
        Me.mnuChileDatedFile.Tag = "2"
        Me.mnuChileDatedFile.Text = "Get &Chilean Data as CSV"
        '
        'mnuImportIceList
        '
        Me.mnuImportIceList.Image = My.Resources.Resources.documents_16
        Me.mnuImportIceList.Name = "mnuImportIceList"
        Me.mnuImportIceList.Size = New System.Drawing.Size(310, 24)
        Me.mnuImportIceList.Text = "Get &Iceland List File(CSV format)"
        '
        'mnuImportTaiwan
        '
        Me.mnuImportTaiwan.Image = My.Resources.Resources.documents_16
        Me.mnuImportTaiwan.Name = "mnuImportTaiwan"
        Me.mnuImportTaiwan.Size = New System.Drawing.Size(310, 24)
        Me.mnuImportTaiwan.Tag = "4"
        Me.mnuImportTaiwan.Text = "Get &Taiwan File"
        '
        'mnuANSSImport
        '
        Me.mnuANSSImport.Image = My.Resources.Resources.anss
        Me.mnuANSSImport.Name = "mnuANSSImport"
        Me.mnuANSSImport.Size = New System.Drawing.Size(344, 24)
        Me.mnuANSSImport.Text = "Manipulate  &ANSS Data && Import files"
        '
        'mnuPROFillCentennial
        '
        Me.mnuPROFillCentennial.Image = My.Resources.Resources.prosql16
        Me.mnuPROFillCentennial.Name = "mnuPROFillCentennial"
        Me.mnuPROFillCentennial.Size = New System.Drawing.Size(344, 24)
        Me.mnuPROFillCentennial.Text = "&Re-fill the Centennial Data Table"
        '
        'sepNIED
        '
        Me.sepNIED.Name = "sepNIED"
        Me.sepNIED.Size = New System.Drawing.Size(341, 6)
        Me.sepNIED.Visible = False
        '
        'mnuParseNIED
        '
        Me.mnuParseNIED.Image = My.Resources.Resources.documents_16
        Me.mnuParseNIED.Name = "mnuParseNIED"
        Me.mnuParseNIED.Size = New System.Drawing.Size(344, 24)
        Me.mnuParseNIED.Text = "&Convert NIED Data"
        Me.mnuParseNIED.Visible = False
        '
        'mnuDataReview
        '
        Me.mnuDataReview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReviewDuplicates, Me.mnuDeduplication, Me.mnuClean})
        Me.mnuDataReview.Name = "mnuDataReview"
        Me.mnuDataReview.Size = New System.Drawing.Size(331, 24)
        Me.mnuDataReview.Text = "Data &Review/Clean..."
        '
        'mnuReviewDuplicates
        '
        Me.mnuReviewDuplicates.Enabled = False
        Me.mnuReviewDuplicates.Image = My.Resources.Resources.ZoomAngledRight
        Me.mnuReviewDuplicates.Name = "mnuReviewDuplicates"
        Me.mnuReviewDuplicates.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuReviewDuplicates.Size = New System.Drawing.Size(294, 24)
        Me.mnuReviewDuplicates.Text = "&Review Duplicates"
        '
        'mnuDeduplication
        '
        Me.mnuDeduplication.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeDupeMain, Me.mnuDeDupeResolver})
        Me.mnuDeduplication.Name = "mnuDeduplication"
        Me.mnuDeduplication.Size = New System.Drawing.Size(294, 24)
        Me.mnuDeduplication.Text = "Data De-duplications Tools..."
        '
        'mnuDeDupeMain
        '
        Me.mnuDeDupeMain.Image = My.Resources.Resources.Database_Active
        Me.mnuDeDupeMain.Name = "mnuDeDupeMain"
        Me.mnuDeDupeMain.Size = New System.Drawing.Size(245, 24)
        Me.mnuDeDupeMain.Text = "&De-Duplicate Main Data"
        Me.mnuDeDupeMain.ToolTipText = "Check the main database for duplicate entries"
        '
        'mnuDeDupeResolver
        '
        Me.mnuDeDupeResolver.Image = My.Resources.Resources.Database_Active
        Me.mnuDeDupeResolver.Name = "mnuDeDupeResolver"
        Me.mnuDeDupeResolver.Size = New System.Drawing.Size(245, 24)
        Me.mnuDeDupeResolver.Text = "De-duplication &Resolver"
        Me.mnuDeDupeResolver.ToolTipText = "Resolve duplications not dealt with automatically."
        '
        'mnuClean
        '
        Me.mnuClean.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCleanDeleted, Me.mnuCleanFV})
        Me.mnuClean.Name = "mnuClean"
        Me.mnuClean.Size = New System.Drawing.Size(294, 24)
        Me.mnuClean.Text = "Clean..."
        '
        'mnuCleanDeleted
        '
        Me.mnuCleanDeleted.Image = My.Resources.Resources.Database_Active
        Me.mnuCleanDeleted.Name = "mnuCleanDeleted"
        Me.mnuCleanDeleted.Size = New System.Drawing.Size(220, 24)
        Me.mnuCleanDeleted.Text = "Deleted events table"
        Me.mnuCleanDeleted.ToolTipText = "Remove all or some of the items in this table"
        '
        'mnuCleanFV
        '
        Me.mnuCleanFV.Image = My.Resources.Resources.Database_Active
        Me.mnuCleanFV.Name = "mnuCleanFV"
        Me.mnuCleanFV.Size = New System.Drawing.Size(220, 24)
        Me.mnuCleanFV.Text = "Former Values table"
        Me.mnuCleanFV.ToolTipText = "Remove all or some of the items in this table"
        '
        'mnuExportData
        '
        Me.mnuExportData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuOutputCSV, Me.mnuOutputMAPPER, Me.mnuOutputShortCSV, Me.mnuShortToClipboard, Me.mnuBlogCSVToClip, Me.mnuHTMLLists, Me.ToolStripSeparator2, Me.mnuCSVMapLink, Me.mnuEQDCon})
        Me.mnuExportData.Image = My.Resources.Resources.arrow_fwd_grn_16
        Me.mnuExportData.Name = "mnuExportData"
        Me.mnuExportData.Size = New System.Drawing.Size(331, 24)
        Me.mnuExportData.Text = "&Export Data..."
        '
        'mnuPrint
        '
        Me.mnuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintFull, Me.mnuPrintNarrow})
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(309, 24)
        Me.mnuPrint.Text = "&Print"
        '
        'mnuPrintFull
        '
        Me.mnuPrintFull.Image = My.Resources.Resources.print_16_nb
        Me.mnuPrintFull.Name = "mnuPrintFull"
        Me.mnuPrintFull.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuPrintFull.Size = New System.Drawing.Size(351, 24)
        Me.mnuPrintFull.Text = "&Full Listing (Landscape)"
        '
        'mnuPrintNarrow
        '
        Me.mnuPrintNarrow.Image = My.Resources.Resources.print_16_nb
        Me.mnuPrintNarrow.Name = "mnuPrintNarrow"
        Me.mnuPrintNarrow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuPrintNarrow.Size = New System.Drawing.Size(351, 24)
        Me.mnuPrintNarrow.Text = "Narrow Listing (Portrait)"
        '
        'mnuOutputCSV
        '
        Me.mnuOutputCSV.Image = CType(resources.GetObject("mnuOutputCSV.Image"), System.Drawing.Image)
        Me.mnuOutputCSV.Name = "mnuOutputCSV"
        Me.mnuOutputCSV.Size = New System.Drawing.Size(309, 24)
        Me.mnuOutputCSV.Text = "Output &CSV file"
        '
        'mnuOutputMAPPER
        '
        Me.mnuOutputMAPPER.Image = My.Resources.Resources.map_go_24
        Me.mnuOutputMAPPER.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuOutputMAPPER.Name = "mnuOutputMAPPER"
        Me.mnuOutputMAPPER.Size = New System.Drawing.Size(309, 24)
        Me.mnuOutputMAPPER.Text = "Output to &Map Maker"
        '
        'mnuOutputShortCSV
        '
        Me.mnuOutputShortCSV.Image = CType(resources.GetObject("mnuOutputShortCSV.Image"), System.Drawing.Image)
        Me.mnuOutputShortCSV.Name = "mnuOutputShortCSV"
        Me.mnuOutputShortCSV.Size = New System.Drawing.Size(309, 24)
        Me.mnuOutputShortCSV.Text = "Output '&Short' CSV"
        Me.mnuOutputShortCSV.ToolTipText = "Date, Lat, Lon, Mag, Location only"
        '
        'mnuShortToClipboard
        '
        Me.mnuShortToClipboard.Image = My.Resources.Resources.clipboard
        Me.mnuShortToClipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuShortToClipboard.Name = "mnuShortToClipboard"
        Me.mnuShortToClipboard.Size = New System.Drawing.Size(309, 24)
        Me.mnuShortToClipboard.Text = "'Short' CSV to &Clipboard"
        '
        'mnuBlogCSVToClip
        '
        Me.mnuBlogCSVToClip.Image = My.Resources.Resources.abovetopsecret
        Me.mnuBlogCSVToClip.Name = "mnuBlogCSVToClip"
        Me.mnuBlogCSVToClip.Size = New System.Drawing.Size(309, 24)
        Me.mnuBlogCSVToClip.Text = "'&Forum coded' List To Clipboard"
        '
        'mnuHTMLLists
        '
        Me.mnuHTMLLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuListTableStyle, Me.mnuListUnorderedStyle})
        Me.mnuHTMLLists.Name = "mnuHTMLLists"
        Me.mnuHTMLLists.Size = New System.Drawing.Size(309, 24)
        Me.mnuHTMLLists.Text = "&HTML Lists"
        '
        'mnuListTableStyle
        '
        Me.mnuListTableStyle.Image = My.Resources.Resources.web_16
        Me.mnuListTableStyle.Name = "mnuListTableStyle"
        Me.mnuListTableStyle.Size = New System.Drawing.Size(221, 24)
        Me.mnuListTableStyle.Text = "&Table Style"
        '
        'mnuListUnorderedStyle
        '
        Me.mnuListUnorderedStyle.Image = My.Resources.Resources.web_16
        Me.mnuListUnorderedStyle.Name = "mnuListUnorderedStyle"
        Me.mnuListUnorderedStyle.Size = New System.Drawing.Size(221, 24)
        Me.mnuListUnorderedStyle.Text = "&Unordered List Style"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(306, 6)
        '
        'mnuCSVMapLink
        '
        Me.mnuCSVMapLink.Image = My.Resources.Resources.excel_16
        Me.mnuCSVMapLink.Name = "mnuCSVMapLink"
        Me.mnuCSVMapLink.Size = New System.Drawing.Size(309, 24)
        Me.mnuCSVMapLink.Text = "CSV Listing With HTML Map Link"
        '
        'mnuEQDCon
        '
        Me.mnuEQDCon.Image = My.Resources.Resources.excel_16
        Me.mnuEQDCon.Name = "mnuEQDCon"
        Me.mnuEQDCon.Size = New System.Drawing.Size(309, 24)
        Me.mnuEQDCon.Text = "&Earthquake Data Assembler"
        Me.mnuEQDCon.ToolTipText = "Creates grouped analysis csv files"
        '
        'mnuThirtyDayCheckLaunch
        '
        Me.mnuThirtyDayCheckLaunch.Image = My.Resources.Resources.applications_32
        Me.mnuThirtyDayCheckLaunch.Name = "mnuThirtyDayCheckLaunch"
        Me.mnuThirtyDayCheckLaunch.Size = New System.Drawing.Size(331, 24)
        Me.mnuThirtyDayCheckLaunch.Text = "Launch 30 day check"
        '
        'sepData01
        '
        Me.sepData01.Name = "sepData01"
        Me.sepData01.Size = New System.Drawing.Size(328, 6)
        '
        'mnuDBConfig
        '
        Me.mnuDBConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDBMaintCompact, Me.mnuDataServiceJobs, Me.mnuImageJobs, Me.sepServices01, Me.mnuServiceStatus})
        Me.mnuDBConfig.Name = "mnuDBConfig"
        Me.mnuDBConfig.Size = New System.Drawing.Size(331, 24)
        Me.mnuDBConfig.Text = "&Database Configuration && Control..."
        '
        'mnuDBMaintCompact
        '
        Me.mnuDBMaintCompact.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackupDatabase, Me.sepDBMC01, Me.mnuCompactDatabase, Me.mnuRepairDatabase, Me.sepDBMC02, Me.mnuCreateDatabase, Me.mnuSQLToCompact})
        Me.mnuDBMaintCompact.Name = "mnuDBMaintCompact"
        Me.mnuDBMaintCompact.Size = New System.Drawing.Size(301, 24)
        Me.mnuDBMaintCompact.Text = "Compact Database &Maintenance"
        Me.mnuDBMaintCompact.ToolTipText = "SQL Compact database operations"
        '
        'mnuBackupDatabase
        '
        Me.mnuBackupDatabase.Image = My.Resources.Resources.Database_Active
        Me.mnuBackupDatabase.Name = "mnuBackupDatabase"
        Me.mnuBackupDatabase.Size = New System.Drawing.Size(299, 24)
        Me.mnuBackupDatabase.Text = "&Backup Compact Database"
        Me.mnuBackupDatabase.ToolTipText = "Backup the current database."
        '
        'sepDBMC01
        '
        Me.sepDBMC01.Name = "sepDBMC01"
        Me.sepDBMC01.Size = New System.Drawing.Size(296, 6)
        '
        'mnuCompactDatabase
        '
        Me.mnuCompactDatabase.Image = My.Resources.Resources.Database_Active
        Me.mnuCompactDatabase.Name = "mnuCompactDatabase"
        Me.mnuCompactDatabase.Size = New System.Drawing.Size(299, 24)
        Me.mnuCompactDatabase.Text = "&Compact The Database"
        Me.mnuCompactDatabase.ToolTipText = "Cleans up and defrags the database"
        '
        'mnuRepairDatabase
        '
        Me.mnuRepairDatabase.Image = My.Resources.Resources.Database_Active
        Me.mnuRepairDatabase.Name = "mnuRepairDatabase"
        Me.mnuRepairDatabase.Size = New System.Drawing.Size(299, 24)
        Me.mnuRepairDatabase.Text = "&Repair The Database"
        Me.mnuRepairDatabase.ToolTipText = "Attempts to repair a damaged database"
        '
        'sepDBMC02
        '
        Me.sepDBMC02.Name = "sepDBMC02"
        Me.sepDBMC02.Size = New System.Drawing.Size(296, 6)
        '
        'mnuCreateDatabase
        '
        Me.mnuCreateDatabase.Image = My.Resources.Resources.Database_Active
        Me.mnuCreateDatabase.Name = "mnuCreateDatabase"
        Me.mnuCreateDatabase.Size = New System.Drawing.Size(299, 24)
        Me.mnuCreateDatabase.Text = "&Create New Compact Database"
        Me.mnuCreateDatabase.ToolTipText = "Create a new compact database"
        '
        'mnuSQLToCompact
        '
        Me.mnuSQLToCompact.Image = My.Resources.Resources.Database_Active
        Me.mnuSQLToCompact.Name = "mnuSQLToCompact"
        Me.mnuSQLToCompact.Size = New System.Drawing.Size(299, 24)
        Me.mnuSQLToCompact.Text = "&Transfer SQL Data To Compact"
        Me.mnuSQLToCompact.ToolTipText = "Transfers selected data from the main SQL database to a compact SQL database"
        Me.mnuSQLToCompact.Visible = False
        '
        'mnuDataServiceJobs
        '
        Me.mnuDataServiceJobs.Image = My.Resources.Resources.Database_Active
        Me.mnuDataServiceJobs.Name = "mnuDataServiceJobs"
        Me.mnuDataServiceJobs.Size = New System.Drawing.Size(301, 24)
        Me.mnuDataServiceJobs.Text = "Data Service Jobs"
        '
        'mnuImageJobs
        '
        Me.mnuImageJobs.Image = My.Resources.Resources.pic_on_page
        Me.mnuImageJobs.Name = "mnuImageJobs"
        Me.mnuImageJobs.Size = New System.Drawing.Size(301, 24)
        Me.mnuImageJobs.Text = "Maintain &Image Jobs "
        '
        'sepServices01
        '
        Me.sepServices01.Name = "sepServices01"
        Me.sepServices01.Size = New System.Drawing.Size(298, 6)
        '
        'mnuServiceStatus
        '
        Me.mnuServiceStatus.Image = My.Resources.Resources.look_sml
        Me.mnuServiceStatus.Name = "mnuServiceStatus"
        Me.mnuServiceStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuServiceStatus.Size = New System.Drawing.Size(301, 24)
        Me.mnuServiceStatus.Text = "&Service Status"
        '
        'sepData02
        '
        Me.sepData02.Name = "sepData02"
        Me.sepData02.Size = New System.Drawing.Size(328, 6)
        '
        'mnuSearchArchives
        '
        Me.mnuSearchArchives.Image = My.Resources.Resources.quakeusgs
        Me.mnuSearchArchives.Name = "mnuSearchArchives"
        Me.mnuSearchArchives.Size = New System.Drawing.Size(331, 24)
        Me.mnuSearchArchives.Tag = "DW101"
        Me.mnuSearchArchives.Text = "Search Earthquake Archives"
        Me.mnuSearchArchives.ToolTipText = "(See also ANSS Import which uses the archive search)"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAudioCentre, Me.mnuURLBuilder, Me.mnuMapMaker, Me.mnuImageViewer, Me.mnuISDownloader, Me.mnuMagDiffCalc, Me.mnuPlaceNameFind, Me.mnuFENameFinder, Me.ToolStripSeparator21, Me.mnuCreateSIA, Me.mnuAdditionalTools, Me.mnuSetHelis, Me.mnuATSLinked, Me.sepGeophysical, Me.mnuGeophysicalReport, Me.ToolStripSeparator19, Me.mnuConfig})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(60, 32)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuAudioCentre
        '
        Me.mnuAudioCentre.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIRISAudio, Me.mnuLoadSeismoData, Me.mnuLocateEventInFile, Me.mnuPlayFile, Me.sepPlayStop, Me.mnuStopPlaying})
        Me.mnuAudioCentre.Name = "mnuAudioCentre"
        Me.mnuAudioCentre.Size = New System.Drawing.Size(358, 24)
        Me.mnuAudioCentre.Text = "&Audio..."
        '
        'mnuIRISAudio
        '
        Me.mnuIRISAudio.Image = My.Resources.Resources.Sound
        Me.mnuIRISAudio.Name = "mnuIRISAudio"
        Me.mnuIRISAudio.Size = New System.Drawing.Size(254, 24)
        Me.mnuIRISAudio.Text = "&Audio File from IRIS."
        '
        'mnuLoadSeismoData
        '
        Me.mnuLoadSeismoData.Image = My.Resources.Resources.strace32wht
        Me.mnuLoadSeismoData.Name = "mnuLoadSeismoData"
        Me.mnuLoadSeismoData.Size = New System.Drawing.Size(254, 24)
        Me.mnuLoadSeismoData.Text = "&Load Seismo Data"
        '
        'mnuLocateEventInFile
        '
        Me.mnuLocateEventInFile.Image = My.Resources.Resources.admin_16_nb
        Me.mnuLocateEventInFile.Name = "mnuLocateEventInFile"
        Me.mnuLocateEventInFile.Size = New System.Drawing.Size(254, 24)
        Me.mnuLocateEventInFile.Text = "Locate An Event In a File"
        '
        'mnuPlayFile
        '
        Me.mnuPlayFile.Image = My.Resources.Resources.control_play_16
        Me.mnuPlayFile.Name = "mnuPlayFile"
        Me.mnuPlayFile.Size = New System.Drawing.Size(254, 24)
        Me.mnuPlayFile.Text = "&Play a recording"
        '
        'sepPlayStop
        '
        Me.sepPlayStop.Name = "sepPlayStop"
        Me.sepPlayStop.Size = New System.Drawing.Size(251, 6)
        Me.sepPlayStop.Visible = False
        '
        'mnuStopPlaying
        '
        Me.mnuStopPlaying.Image = My.Resources.Resources.control_stop_16
        Me.mnuStopPlaying.Name = "mnuStopPlaying"
        Me.mnuStopPlaying.Size = New System.Drawing.Size(254, 24)
        Me.mnuStopPlaying.Text = "&Stop playing"
        Me.mnuStopPlaying.Visible = False
        '
        'mnuURLBuilder
        '
        Me.mnuURLBuilder.Image = My.Resources.Resources.iris_edu
        Me.mnuURLBuilder.Name = "mnuURLBuilder"
        Me.mnuURLBuilder.Size = New System.Drawing.Size(358, 24)
        Me.mnuURLBuilder.Text = "IRIS Earthquake Browser URL Builder..."
        '
        'mnuMapMaker
        '
        Me.mnuMapMaker.Image = My.Resources.Resources.map_go_24
        Me.mnuMapMaker.Name = "mnuMapMaker"
        Me.mnuMapMaker.Size = New System.Drawing.Size(358, 24)
        Me.mnuMapMaker.Text = "&Map Maker - Google Earth/Maps files"
        '
        'mnuImageViewer
        '
        Me.mnuImageViewer.Image = My.Resources.Resources.pictures_16
        Me.mnuImageViewer.Name = "mnuImageViewer"
        Me.mnuImageViewer.Size = New System.Drawing.Size(358, 24)
        Me.mnuImageViewer.Text = "&Image Viewer"
        '
        'mnuISDownloader
        '
        Me.mnuISDownloader.Image = My.Resources.Resources.images
        Me.mnuISDownloader.Name = "mnuISDownloader"
        Me.mnuISDownloader.Size = New System.Drawing.Size(358, 24)
        Me.mnuISDownloader.Text = "Image Series Downloader"
        Me.mnuISDownloader.ToolTipText = "Mainly used to collect image series from ftp sites"
        '
        'mnuMagDiffCalc
        '
        Me.mnuMagDiffCalc.Image = My.Resources.Resources.applications_32
        Me.mnuMagDiffCalc.Name = "mnuMagDiffCalc"
        Me.mnuMagDiffCalc.Size = New System.Drawing.Size(358, 24)
        Me.mnuMagDiffCalc.Text = "&Magnitude Diff. Calculator"
        '
        'mnuPlaceNameFind
        '
        Me.mnuPlaceNameFind.Image = My.Resources.Resources.webwhere_16
        Me.mnuPlaceNameFind.Name = "mnuPlaceNameFind"
        Me.mnuPlaceNameFind.Size = New System.Drawing.Size(358, 24)
        Me.mnuPlaceNameFind.Text = "Place Name from Lat/Lon"
        '
        'mnuFENameFinder
        '
        Me.mnuFENameFinder.Image = My.Resources.Resources.webwhere_16
        Me.mnuFENameFinder.Name = "mnuFENameFinder"
        Me.mnuFENameFinder.Size = New System.Drawing.Size(358, 24)
        Me.mnuFENameFinder.Text = "FE Region Name Finder"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(355, 6)
        '
        'mnuCreateSIA
        '
        Me.mnuCreateSIA.Name = "mnuCreateSIA"
        Me.mnuCreateSIA.Size = New System.Drawing.Size(358, 24)
        Me.mnuCreateSIA.Text = "Create / Maintain &Special Interest Area"
        Me.mnuCreateSIA.Visible = False
        '
        'mnuAdditionalTools
        '
        Me.mnuAdditionalTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTauP, Me.mnuGM4LatLon, Me.TW101, Me.TW102, Me.TW103, Me.sepNZReports, Me.mnuToolsNZFelt})
        Me.mnuAdditionalTools.Name = "mnuAdditionalTools"
        Me.mnuAdditionalTools.Size = New System.Drawing.Size(358, 24)
        Me.mnuAdditionalTools.Text = "&Additional Tools..."
        Me.mnuAdditionalTools.ToolTipText = "Convert Lat/Lon; World Clock; Antipodes"
        '
        'mnuTauP
        '
        Me.mnuTauP.Image = My.Resources.Resources.applications_32
        Me.mnuTauP.Name = "mnuTauP"
        Me.mnuTauP.Size = New System.Drawing.Size(295, 24)
        Me.mnuTauP.Text = "Arrival Times Interface"
        '
        'mnuGM4LatLon
        '
        Me.mnuGM4LatLon.Image = My.Resources.Resources.googlemaps
        Me.mnuGM4LatLon.Name = "mnuGM4LatLon"
        Me.mnuGM4LatLon.Size = New System.Drawing.Size(295, 24)
        Me.mnuGM4LatLon.Text = "Google Maps Code for Lat/Lon"
        '
        'TW101
        '
        Me.TW101.Image = My.Resources.Resources.fcc
        Me.TW101.Name = "TW101"
        Me.TW101.Size = New System.Drawing.Size(295, 24)
        Me.TW101.Text = "Convert Latitude && Longitude"
        Me.TW101.ToolTipText = "Convert latitude and longitude between decimal degrees and degrees, minutes, and " & _
            "seconds"
        '
        'TW102
        '
        Me.TW102.Image = My.Resources.Resources.worldclock
        Me.TW102.Name = "TW102"
        Me.TW102.Size = New System.Drawing.Size(295, 24)
        Me.TW102.Text = "World Clock Time Zones Map"
        Me.TW102.ToolTipText = "Access to the time zones of the world and many other features"
        '
        'TW103
        '
        Me.TW103.Image = My.Resources.Resources.web_16
        Me.TW103.Name = "TW103"
        Me.TW103.Size = New System.Drawing.Size(295, 24)
        Me.TW103.Text = "Antipodes Map"
        Me.TW103.ToolTipText = "Find the exact opposite point on the globe"
        '
        'sepNZReports
        '
        Me.sepNZReports.Name = "sepNZReports"
        Me.sepNZReports.Size = New System.Drawing.Size(292, 6)
        '
        'mnuToolsNZFelt
        '
        Me.mnuToolsNZFelt.Image = My.Resources.Resources.applications_16
        Me.mnuToolsNZFelt.Name = "mnuToolsNZFelt"
        Me.mnuToolsNZFelt.Size = New System.Drawing.Size(295, 24)
        Me.mnuToolsNZFelt.Text = "New Zealand Felt Reports Tool"
        '
        'mnuSetHelis
        '
        Me.mnuSetHelis.Image = My.Resources.Resources.strace32wht
        Me.mnuSetHelis.Name = "mnuSetHelis"
        Me.mnuSetHelis.Size = New System.Drawing.Size(358, 24)
        Me.mnuSetHelis.Text = "&Set Up Helicorder Page"
        '
        'sepGeophysical
        '
        Me.sepGeophysical.Name = "sepGeophysical"
        Me.sepGeophysical.Size = New System.Drawing.Size(355, 6)
        '
        'mnuGeophysicalReport
        '
        Me.mnuGeophysicalReport.Image = My.Resources.Resources.report_16_nb
        Me.mnuGeophysicalReport.Name = "mnuGeophysicalReport"
        Me.mnuGeophysicalReport.Size = New System.Drawing.Size(358, 24)
        Me.mnuGeophysicalReport.Text = "&Geophysical Report Tool"
        Me.mnuGeophysicalReport.ToolTipText = "Create predeterined geophysical reports (Pro SQL only)"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(355, 6)
        '
        'mnuConfig
        '
        Me.mnuConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProgramSettings, Me.mnuMenuMaintenance, Me.mnuShapesMaintenance, Me.mnuRTNetworks, Me.mnuSaveOrRestore, Me.mnuRunConfigPatch, Me.mnuCreateConfigDB, Me.ToolStripSeparator6, Me.mnuFTFReset})
        Me.mnuConfig.Name = "mnuConfig"
        Me.mnuConfig.Size = New System.Drawing.Size(358, 24)
        Me.mnuConfig.Text = "&Configuration && Settings..."
        Me.mnuConfig.ToolTipText = "All general program configurations and settings"
        '
        'mnuProgramSettings
        '
        Me.mnuProgramSettings.Image = My.Resources.Resources.admin_16_nb
        Me.mnuProgramSettings.Name = "mnuProgramSettings"
        Me.mnuProgramSettings.Size = New System.Drawing.Size(275, 24)
        Me.mnuProgramSettings.Text = "Program Settings"
        '
        'mnuMenuMaintenance
        '
        Me.mnuMenuMaintenance.Image = My.Resources.Resources.admin_16_nb
        Me.mnuMenuMaintenance.Name = "mnuMenuMaintenance"
        Me.mnuMenuMaintenance.Size = New System.Drawing.Size(275, 24)
        Me.mnuMenuMaintenance.Text = "&Menu Maintenance"
        '
        'mnuShapesMaintenance
        '
        Me.mnuShapesMaintenance.Image = My.Resources.Resources.edit_16_nb
        Me.mnuShapesMaintenance.Name = "mnuShapesMaintenance"
        Me.mnuShapesMaintenance.Size = New System.Drawing.Size(275, 24)
        Me.mnuShapesMaintenance.Text = "&Area Shapes Maintenance"
        '
        'mnuRTNetworks
        '
        Me.mnuRTNetworks.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRefillRTStations, Me.mnuRefreshRTStations, Me.mnuDownloadRTStations})
        Me.mnuRTNetworks.Name = "mnuRTNetworks"
        Me.mnuRTNetworks.Size = New System.Drawing.Size(275, 24)
        Me.mnuRTNetworks.Text = "Real Time Networks..."
        '
        'mnuRefillRTStations
        '
        Me.mnuRefillRTStations.Image = My.Resources.Resources.admin_16_nb
        Me.mnuRefillRTStations.Name = "mnuRefillRTStations"
        Me.mnuRefillRTStations.Size = New System.Drawing.Size(279, 24)
        Me.mnuRefillRTStations.Text = "&Refill The Stations Data"
        Me.mnuRefillRTStations.ToolTipText = "Refills the seismograph stations data from a QVS dropbox file"
        '
        'mnuRefreshRTStations
        '
        Me.mnuRefreshRTStations.Image = My.Resources.Resources.pro16
        Me.mnuRefreshRTStations.Name = "mnuRefreshRTStations"
        Me.mnuRefreshRTStations.Size = New System.Drawing.Size(279, 24)
        Me.mnuRefreshRTStations.Text = "&Refresh The Stations Data"
        Me.mnuRefreshRTStations.ToolTipText = "Complete refresh of the seismograph stations data from the web."
        '
        'mnuDownloadRTStations
        '
        Me.mnuDownloadRTStations.Image = My.Resources.Resources.admin_16_nb
        Me.mnuDownloadRTStations.Name = "mnuDownloadRTStations"
        Me.mnuDownloadRTStations.Size = New System.Drawing.Size(279, 24)
        Me.mnuDownloadRTStations.Text = "&Download The Stations Data"
        Me.mnuDownloadRTStations.ToolTipText = "Complete download from scratch of the seismograph stations data"
        Me.mnuDownloadRTStations.Visible = False
        '
        'mnuSaveOrRestore
        '
        Me.mnuSaveOrRestore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaveAll, Me.mnuRestoreAll})
        Me.mnuSaveOrRestore.Name = "mnuSaveOrRestore"
        Me.mnuSaveOrRestore.Size = New System.Drawing.Size(275, 24)
        Me.mnuSaveOrRestore.Text = "Save Or Restore..."
        '
        'mnuSaveAll
        '
        Me.mnuSaveAll.Image = My.Resources.Resources.save_16
        Me.mnuSaveAll.Name = "mnuSaveAll"
        Me.mnuSaveAll.Size = New System.Drawing.Size(175, 24)
        Me.mnuSaveAll.Text = "Save All..."
        Me.mnuSaveAll.ToolTipText = "Saves all saveable elements for later restore."
        '
        'mnuRestoreAll
        '
        Me.mnuRestoreAll.Image = My.Resources.Resources.arrow_up_16_nb
        Me.mnuRestoreAll.Name = "mnuRestoreAll"
        Me.mnuRestoreAll.Size = New System.Drawing.Size(175, 24)
        Me.mnuRestoreAll.Text = "Restore All...."
        '
        'mnuRunConfigPatch
        '
        Me.mnuRunConfigPatch.Name = "mnuRunConfigPatch"
        Me.mnuRunConfigPatch.Size = New System.Drawing.Size(275, 24)
        Me.mnuRunConfigPatch.Text = "&Run Config Patch"
        '
        'mnuCreateConfigDB
        '
        Me.mnuCreateConfigDB.Image = My.Resources.Resources.Database_Active
        Me.mnuCreateConfigDB.Name = "mnuCreateConfigDB"
        Me.mnuCreateConfigDB.Size = New System.Drawing.Size(275, 24)
        Me.mnuCreateConfigDB.Text = "Create / Recreate Config DB"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(272, 6)
        '
        'mnuFTFReset
        '
        Me.mnuFTFReset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUSGSftf, Me.mnuEMSCftf, Me.mnuNZftf, Me.mnuAUSTftf})
        Me.mnuFTFReset.Name = "mnuFTFReset"
        Me.mnuFTFReset.Size = New System.Drawing.Size(275, 24)
        Me.mnuFTFReset.Text = "Reset 'First Time' Flags..."
        '
        'mnuUSGSftf
        '
        Me.mnuUSGSftf.Image = My.Resources.Resources.refresh_16
        Me.mnuUSGSftf.Name = "mnuUSGSftf"
        Me.mnuUSGSftf.Size = New System.Drawing.Size(315, 24)
        Me.mnuUSGSftf.Text = "USGS first time flag"
        Me.mnuUSGSftf.ToolTipText = "resets the 'first time' flag for USGS Data"
        '
        'mnuEMSCftf
        '
        Me.mnuEMSCftf.Image = My.Resources.Resources.refresh_16
        Me.mnuEMSCftf.Name = "mnuEMSCftf"
        Me.mnuEMSCftf.Size = New System.Drawing.Size(315, 24)
        Me.mnuEMSCftf.Text = "EMSC first time flag"
        Me.mnuEMSCftf.ToolTipText = "resets the 'first time' flag for EMSC Data"
        '
        'mnuNZftf
        '
        Me.mnuNZftf.Image = My.Resources.Resources.refresh_16
        Me.mnuNZftf.Name = "mnuNZftf"
        Me.mnuNZftf.Size = New System.Drawing.Size(315, 24)
        Me.mnuNZftf.Text = "NZ (GeoNet) first time flag"
        Me.mnuNZftf.ToolTipText = "resets the 'first time' flag for GeoNet Data"
        '
        'mnuAUSTftf
        '
        Me.mnuAUSTftf.Image = My.Resources.Resources.refresh_16
        Me.mnuAUSTftf.Name = "mnuAUSTftf"
        Me.mnuAUSTftf.Size = New System.Drawing.Size(315, 24)
        Me.mnuAUSTftf.Text = "AUST (GeoScience) first time flag"
        Me.mnuAUSTftf.ToolTipText = "resets the 'first time' flag for GeoScience Data"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTileHoriz, Me.mnuTileVertical, Me.mnuCascade, Me.ToolStripSeparator5, Me.mnuCloseAll, Me.sepWindow02})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(78, 32)
        Me.mnuWindow.Text = "&Window"
        '
        'mnuTileHoriz
        '
        Me.mnuTileHoriz.Image = My.Resources.Resources.WindowsHS
        Me.mnuTileHoriz.Name = "mnuTileHoriz"
        Me.mnuTileHoriz.Size = New System.Drawing.Size(209, 24)
        Me.mnuTileHoriz.Text = "Tile &Horizontally"
        '
        'mnuTileVertical
        '
        Me.mnuTileVertical.Image = My.Resources.Resources.WindowsHS
        Me.mnuTileVertical.Name = "mnuTileVertical"
        Me.mnuTileVertical.Size = New System.Drawing.Size(209, 24)
        Me.mnuTileVertical.Text = "Tile &Vertically"
        '
        'mnuCascade
        '
        Me.mnuCascade.Image = My.Resources.Resources.WindowsHS
        Me.mnuCascade.Name = "mnuCascade"
        Me.mnuCascade.Size = New System.Drawing.Size(209, 24)
        Me.mnuCascade.Text = "&Cascade"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(206, 6)
        '
        'mnuCloseAll
        '
        Me.mnuCloseAll.Image = My.Resources.Resources.WindowsHS
        Me.mnuCloseAll.Name = "mnuCloseAll"
        Me.mnuCloseAll.Size = New System.Drawing.Size(209, 24)
        Me.mnuCloseAll.Text = "&Close All Windows"
        '
        'sepWindow02
        '
        Me.sepWindow02.Name = "sepWindow02"
        Me.sepWindow02.Size = New System.Drawing.Size(206, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(83, 32)
        Me.mnuExit.Text = "&Exit QVS"
        '
        'mnuHelp
        '
        Me.mnuHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBriefGuide, Me.ToolStripSeparator11, Me.mnuRevisions, Me.mnuAbout, Me.mnuLastWVersion, Me.mnuAcknowledge})
        Me.mnuHelp.Image = My.Resources.Resources.help_24
        Me.mnuHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(36, 32)
        '
        'mnuBriefGuide
        '
        Me.mnuBriefGuide.Image = My.Resources.Resources.web_16
        Me.mnuBriefGuide.Name = "mnuBriefGuide"
        Me.mnuBriefGuide.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuBriefGuide.Size = New System.Drawing.Size(252, 24)
        Me.mnuBriefGuide.Text = "&QVS Data Help Web"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(249, 6)
        '
        'mnuRevisions
        '
        Me.mnuRevisions.Image = My.Resources.Resources.web_16
        Me.mnuRevisions.Name = "mnuRevisions"
        Me.mnuRevisions.Size = New System.Drawing.Size(252, 24)
        Me.mnuRevisions.Text = "&Revisions History"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuAbout.Size = New System.Drawing.Size(252, 24)
        Me.mnuAbout.Text = "&About QVS Data"
        '
        'mnuLastWVersion
        '
        Me.mnuLastWVersion.Name = "mnuLastWVersion"
        Me.mnuLastWVersion.Size = New System.Drawing.Size(252, 24)
        Me.mnuLastWVersion.Text = "Your Windows Version"
        Me.mnuLastWVersion.ToolTipText = "Shows the version of Windows you are currently running."
        '
        'mnuAcknowledge
        '
        Me.mnuAcknowledge.Name = "mnuAcknowledge"
        Me.mnuAcknowledge.Size = New System.Drawing.Size(252, 24)
        Me.mnuAcknowledge.Text = "&Acknowledgements"
        Me.mnuAcknowledge.Visible = False
        '
        'mnuFdback
        '
        Me.mnuFdback.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuFdback.AutoToolTip = True
        Me.mnuFdback.Image = My.Resources.Resources.write2me
        Me.mnuFdback.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFdback.Name = "mnuFdback"
        Me.mnuFdback.Size = New System.Drawing.Size(110, 32)
        Me.mnuFdback.Text = "Feedback"
        '
        'mnuDonate
        '
        Me.mnuDonate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuDonate.Image = CType(resources.GetObject("mnuDonate.Image"), System.Drawing.Image)
        Me.mnuDonate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDonate.Name = "mnuDonate"
        Me.mnuDonate.Size = New System.Drawing.Size(104, 32)
        Me.mnuDonate.Tag = "O"
        Me.mnuDonate.Visible = False
        '
        'mnuLocationsRefill
        '
        Me.mnuLocationsRefill.Image = My.Resources.Resources.admin_16_nb
        Me.mnuLocationsRefill.Name = "mnuLocationsRefill"
        Me.mnuLocationsRefill.Size = New System.Drawing.Size(283, 24)
        Me.mnuLocationsRefill.Text = "Refill &Locations Data"
        '
        'mnuFillGSData
        '
        Me.mnuFillGSData.Image = My.Resources.Resources.pro16
        Me.mnuFillGSData.Name = "mnuFillGSData"
        Me.mnuFillGSData.Size = New System.Drawing.Size(283, 24)
        Me.mnuFillGSData.Text = "Refill &Geo Areas Data"
        '
        'sepTools100
        '
        Me.sepTools100.Name = "sepTools100"
        Me.sepTools100.Size = New System.Drawing.Size(272, 6)
        '
        'mnuFixFormerValues
        '
        Me.mnuFixFormerValues.Name = "mnuFixFormerValues"
        Me.mnuFixFormerValues.Size = New System.Drawing.Size(312, 24)
        Me.mnuFixFormerValues.Tag = ""
        Me.mnuFixFormerValues.Text = "&De-Duplicate Former Values"
        '
        'mnuATSLinked
        '
        Me.mnuATSLinked.Image = My.Resources.Resources.applications_16
        Me.mnuATSLinked.Name = "mnuATSLinked"
        Me.mnuATSLinked.Size = New System.Drawing.Size(358, 24)
        Me.mnuATSLinked.Text = "ATS linked image tool"
        '
        'FQDMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(956, 605)
        Me.Controls.Add(Me.pnlRED)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.mstrpMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mstrpMain
        Me.Name = "FQDMain"
        Me.Text = "QVS Data"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlRED.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.mstrpMain.ResumeLayout(False)
        Me.mstrpMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
