<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDisplayDataView
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EA8BD8266812D198 = New System.Windows.Forms.DataGridView()
        Me.ssBottom = New System.Windows.Forms.StatusStrip()
        Me.sslblRows = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrAutoRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tslblAutoRefCap = New System.Windows.Forms.Label()
        CType(Me.EA8BD8266812D198, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'EA8BD8266812D198
        '
        Me.EA8BD8266812D198.AllowUserToAddRows = False
        Me.EA8BD8266812D198.AllowUserToDeleteRows = False
        Me.EA8BD8266812D198.AllowUserToOrderColumns = False
        Me.EA8BD8266812D198.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EA8BD8266812D198.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EA8BD8266812D198.Location = New System.Drawing.Point(0, 0)
        Me.EA8BD8266812D198.MultiSelect = False
        Me.EA8BD8266812D198.Name = "EA8BD8266812D198"
        Me.EA8BD8266812D198.ReadOnly = True
        Me.EA8BD8266812D198.RowHeadersWidth = 24
        Me.EA8BD8266812D198.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.EA8BD8266812D198.Size = New System.Drawing.Size(784, 439)
        Me.EA8BD8266812D198.TabIndex = 0
        '
        'ssBottom
        '
        Me.ssBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblRows})
        Me.ssBottom.Location = New System.Drawing.Point(0, 439)
        Me.ssBottom.Name = "ssBottom"
        Me.ssBottom.Size = New System.Drawing.Size(784, 22)
        Me.ssBottom.TabIndex = 1
        '
        'sslblRows
        '
        Me.sslblRows.Name = "sslblRows"
        Me.sslblRows.Size = New System.Drawing.Size(0, 17)
        '
        'tmrAutoRefresh
        '
        Me.tmrAutoRefresh.Interval = 300000
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.tsMain)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(784, 25)
        '
        'tsMain (the auto-refresh caption is a label it hosts, so it is one of its controls)
        '
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.Add(New System.Windows.Forms.ToolStripControlHost(Me.tslblAutoRefCap))
        Me.tsMain.Name = "tsMain"
        '
        'tslblAutoRefCap
        '
        Me.tslblAutoRefCap.AutoSize = False
        Me.tslblAutoRefCap.MinimumSize = New System.Drawing.Size(150, 0)
        Me.tslblAutoRefCap.BackColor = System.Drawing.Color.Transparent
        Me.tslblAutoRefCap.Name = "tslblAutoRefCap"
        Me.tslblAutoRefCap.Tag = "0"
        Me.tslblAutoRefCap.Text = "Auto-Refresh OFF"
        '
        'FDisplayDataView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.EA8BD8266812D198)
        Me.Controls.Add(Me.ssBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.Document
        Me.Name = "FDisplayDataView"
        Me.Text = "Quake Events"
        CType(Me.EA8BD8266812D198, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssBottom.ResumeLayout(False)
        Me.ssBottom.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EA8BD8266812D198 As System.Windows.Forms.DataGridView
    Friend WithEvents ssBottom As System.Windows.Forms.StatusStrip
    Friend WithEvents sslblRows As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrAutoRefresh As System.Windows.Forms.Timer
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tslblAutoRefCap As System.Windows.Forms.Label
End Class
