' Declares part of a Windows Forms viewer window: its disposal logic, the controls it holds, and
' private state fields with their starting values. The controls are declared WithEvents, so
' handler methods elsewhere in the class can bind to their events with Handles clauses. The
' constructor must run InitializeComponent before any control field is read, because until then
' those fields are Nothing.
Imports QVSMapping.MiscMapping
Imports QVSEventsHandlerClass.EventsHandler
Imports QVSConfiguration.AppConfig
Imports QVSConfiguration.SpecialPlotsClass
Imports QVSConfiguration.SpecialPlotsConfig

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, not during
            ' finalization, and only if a container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window itself and must run last, after the
            ' components it owns are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is declared WithEvents, assigning a new control to it detaches handlers
    ''' from the old control and attaches them to the new one.
    ''' </summary>
    Private WithEvents tsmnuStoredSlides As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tabctrlMain As System.Windows.Forms.TabControl
    Private WithEvents tabctrlLists As System.Windows.Forms.TabControl
    Private WithEvents tsbtnPrevious As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbtnNext As System.Windows.Forms.ToolStripButton
    Private WithEvents lblThumbCap As System.Windows.Forms.Label
    Friend WithEvents cboBGSPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdInfoFly As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsIFStationInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsIFFlyTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dtpBGS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents tsbtnMisc1 As System.Windows.Forms.ToolStripButton
    Private WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents tsmnuLinkOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgvBBNet As System.Windows.Forms.DataGridView
    Friend WithEvents dtpBBNet As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents bbnetLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents plotCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bbnetlat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bbnetLon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bbnetelev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents earlyDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents state As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents helilocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents heli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents networkPartCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ukregion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents station As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents latitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents longitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents shortcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents longcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents tsbtnMisc2 As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbtnMisc3 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These state fields are per form instance, and each starts from the value given here every
    ''' time a new viewer is created.
    ''' </summary>
    Private m_strCurrentPlot As String = ""
    Private m_strCurrentWebFile As String = ""
    Private m_strCurrentSource As String = "IRIS"
    Private m_bSaved As Boolean = False
    Private m_intPicHeight As Integer = 0
    Private m_intPicWidth As Integer = 0
    ''' <summary>
    ''' Starts at 1.0, a multiplier that leaves sizes as they are.
    ''' </summary>
    Private m_nsngZoomFactor As Single = 1.0
    Private m_bFavsListInSelectionMode As Boolean = False
    Private m_bLoading As Boolean = False
    Private m_intJulianDay As Integer = 0
    Private m_intTab As Integer = 3
    ''' <summary>
    ''' These are fixed column indices, so if the grid's columns are reordered or inserted before
    ''' them, these constants must be updated to match.
    ''' </summary>
    Private Const STATION_COL As Integer = 0
    Private Const NETWORK_COL As Integer = 1
    ''' <summary>
    ''' The list is created with the instance, so it is never Nothing and starts empty.
    ''' </summary>
    Private m_listSP As New List(Of QVSConfiguration.SpecialPlotsClass)

    ''' <summary>
    ''' InitializeComponent creates and lays out every control field; any other setup in the
    ''' constructor must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
