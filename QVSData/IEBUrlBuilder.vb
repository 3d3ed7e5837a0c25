' Designer-side part of a partial Windows Forms class: it declares the form's controls and a few
' string and flag fields with starting values, and disposes the component container when the form
' is closed. New only calls InitializeComponent.
Imports VB = Microsoft.VisualBasic

Imports ICSharpCode.SharpZipLib.Zip
Imports System.Drawing.Imaging
Imports System.Threading
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.Odbc
Imports MireZa
Imports QVSDataClass.clsBRIRENIXData
Imports BRIRENIXMsgDialog.frmMsgDialog


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit dispose, and it may be Nothing if no
            ' components were ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause attach to these controls' events, and
    ''' re-attaches them if a field is reassigned.
    ''' </summary>
    Friend WithEvents lblPrivateSide As System.Windows.Forms.Label
    Friend WithEvents cmdSubmitFile As System.Windows.Forms.Button
    Friend WithEvents pnlFindSubmit As System.Windows.Forms.Panel
    Friend WithEvents cmdSendToParser As System.Windows.Forms.Button
    Friend WithEvents cmdLocateInfile As System.Windows.Forms.Button
    Friend WithEvents lblFileToParse As System.Windows.Forms.Label
    Friend WithEvents cmdSubmitHelp As System.Windows.Forms.Button
    Friend WithEvents pbarParse As System.Windows.Forms.ProgressBar
    Friend WithEvents chkHeader As System.Windows.Forms.CheckBox
    Friend WithEvents cboMapType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' These initializers run before the body of New, so the fields already hold these values while
    ''' InitializeComponent runs.
    ''' </summary>
    Private m_bLoading As Boolean = True
    Private Const AppTitle As String = "IEB Url Builder"
    Private m_strAreaShapeFile As String = ""
    Private m_bLatParsed As Boolean = False
    Private m_bLonParsed As Boolean = False
    Private m_strUpgradeFile As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
