<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuakeAnalysis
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

    Friend WithEvents tctrlMain As System.Windows.Forms.TabControl
    Friend WithEvents tabMainSetup As System.Windows.Forms.TabPage
    Friend WithEvents tabMainCharts As System.Windows.Forms.TabPage
    Friend WithEvents tstripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents gboxCriteria As System.Windows.Forms.GroupBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabMainData As System.Windows.Forms.TabPage
    Friend WithEvents tsbtnPerformAnalysis As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents lstChkElements As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnlCriteria As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkConvertEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboDataSource2 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tabLists As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents pnlDates As System.Windows.Forms.Panel
    Friend WithEvents dtpSplitDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabPeriodic As System.Windows.Forms.TabPage
    Friend WithEvents pnlQtrs As System.Windows.Forms.Panel
    Friend WithEvents pnlDays As System.Windows.Forms.Panel
    Friend WithEvents pnlYear As System.Windows.Forms.Panel
    Friend WithEvents pnlMonths As System.Windows.Forms.Panel
    Friend WithEvents pnlWeeks As System.Windows.Forms.Panel
    Friend WithEvents pnlChartControls As System.Windows.Forms.Panel
    Friend WithEvents txtMainTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtXAxisTitle As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblBottomMarker As System.Windows.Forms.Label
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSaveSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblEdgeMarker As System.Windows.Forms.Label
    Friend WithEvents tabCharts As System.Windows.Forms.TabControl
    Friend WithEvents tabChart1 As System.Windows.Forms.TabPage
    Friend WithEvents tabChart2 As System.Windows.Forms.TabPage
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkYGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chKXGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chart01Strip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtn01JPG As System.Windows.Forms.ToolStripButton
    Friend WithEvents chart02Strip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtn01PNG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtn01GIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtn02JPG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtn02PNG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtn02GIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkGrpSelOnly As System.Windows.Forms.CheckBox

#Region "Variables"
#End Region
End Class
