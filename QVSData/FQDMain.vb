Imports QVSData.clsDataFunctions
Imports QVSConfiguration
Imports QVSInformation
Imports QVSEventsHandlerClass
Imports System.IO
Imports System.Timers
Imports System.Media
Imports System.ServiceProcess

Imports QVSMapping
Imports QVSCommonRoutines
Imports DASMsgDialog
Imports GarreRix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Runtime.InteropServices.ComVisible(False)>
Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the menu commands and one separator of the application's main Windows Forms window,
    ''' together with string constants for control names and five string keys, and a flag recording
    ''' whether a backup succeeded. Every menu field is declared WithEvents, so a method with a
    ''' Handles clause naming one of these fields is wired to that item's events automatically. If
    ''' such a field is later assigned a different object, those handlers move to the new item and
    ''' stop firing for the old one. The fields are Friend, so code anywhere in the same assembly
    ''' can reach them, not only this form. The class is partial and marked DesignerGenerated, so
    ''' the Windows Forms designer may regenerate these declarations.
    ''' </summary>
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFdback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFENameFinder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFillGSData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFixFormerValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFTFReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGeophysicalReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGFZData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGM4LatLon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGoToWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGreekDataCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHTMLLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImageJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImageViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportIceList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportTaiwan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIRISAudio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJapanChina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJapanData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLastWVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListTableStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListUnorderedStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadSeismoData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLocateEventInFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLocationsRefill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMagDiffCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMagnitude As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMagnitudeAndDepth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMagnitudeReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainDataRaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapMaker As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenuMaintenance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyClimateWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyHelis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyQuakeWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMySolarWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyVolcanoWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyWebCams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyWebUrls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNOAData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNorthAmerica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNorthernAtlantic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNRCANData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNZData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNZDatedFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNZFiji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNZftf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOtherCWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOtherQWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOtherSWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOtherVWebs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutputCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutputMAPPER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutputShortCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParseNIED As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPastDayNumberView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlaceNameFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlayFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintFull As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintNarrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPROFillCentennial As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each WC item is an independent field, and a shared name prefix creates no grouping in code.
    ''' Whether an item appears nested under another depends only on which DropDownItems collection
    ''' it is added to.
    ''' </summary>
    Friend WithEvents WCAMER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER101 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER102 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER103 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER104 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER105 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER106 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCAMER107 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCASIA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCASIA101 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCASIA102 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCCARI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCEURO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCEURO101 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCEURO102 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCEURO103 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCEURO104 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCEURO105 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCMEST As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCOCEA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WCOCEA101 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuISDownloader As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a dividing line between neighbouring items and is not a
    ''' command, yet it is declared WithEvents like the menu items around it.
    ''' </summary>
    Friend WithEvents sepNZReports As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsNZFelt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuATSLinked As System.Windows.Forms.ToolStripMenuItem


    '
    'Defaults for the form
    '
    Private Const DF_REFRESH_CAPTION As String = "tslblAutoRefCap"
    ''' <summary>
    ''' These are only string literals. Renaming a control in the designer does not update them, so
    ''' they must be kept matching by hand.
    ''' </summary>
    Private Const DF_MAINBAR_NAME As String = "tsMain"
    Private Const DF_TOPPANEL_NAME As String = "pnlTop"

    ''' <summary>
    ''' These values are the keys themselves, not just names for them. Changing a value changes what
    ''' is compared or stored, and the five must stay distinct from one another.
    ''' </summary>
    Private Const CUM_COUNT As String = "CUMCOUNT"
    Private Const MAG_ONLY As String = "MAGONLY"
    ''' <summary>
    ''' The stored text differs from the constant's name, since MAG_DEPTH holds "MAGDEEP". Code that
    ''' compares against the constant is unaffected by this, but any text already saved or matched
    ''' elsewhere holds the value, not the name.
    ''' </summary>
    Private Const MAG_DEPTH As String = "MAGDEEP"
    Private Const CUM_ENERGY As String = "CUMENER"
    Private Const DAILY_ENERGY As String = "DAYENER"


    ''' <summary>
    ''' Set this variable when we perform a backup
    ''' </summary>
    Private m_bBackupSuccess As Boolean

    'Variables used in sub-menus on the backup/restores for deciding to produce a back-up in that process

End Class
