<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPhaseDisplay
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
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.txtPhase1 = New System.Windows.Forms.TextBox()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.txtPhase2 = New System.Windows.Forms.TextBox()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.cmsClipboard = New System.Windows.Forms.ToolStripMenuItem()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TabControl1.Location = New System.Drawing.Point(0, 0)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(792, 572)
		Me.TabControl1.TabIndex = 0
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.txtPhase1)
		Me.TabPage1.Location = New System.Drawing.Point(4, 25)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(784, 543)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Phase Data (By arrival time)"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'txtPhase1
		'
		Me.txtPhase1.ContextMenuStrip = Me.ContextMenuStrip1
		Me.txtPhase1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtPhase1.Location = New System.Drawing.Point(3, 3)
		Me.txtPhase1.Multiline = True
		Me.txtPhase1.Name = "txtPhase1"
		Me.txtPhase1.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtPhase1.Size = New System.Drawing.Size(778, 537)
		Me.txtPhase1.TabIndex = 0
		Me.txtPhase1.Text = "Working......Please wait....."
		Me.txtPhase1.WordWrap = False
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.txtPhase2)
		Me.TabPage2.Location = New System.Drawing.Point(4, 25)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(784, 543)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Phase Data (By Network/Station)"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'txtPhase2
		'
		Me.txtPhase2.ContextMenuStrip = Me.ContextMenuStrip1
		Me.txtPhase2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtPhase2.Location = New System.Drawing.Point(3, 3)
		Me.txtPhase2.Multiline = True
		Me.txtPhase2.Name = "txtPhase2"
		Me.txtPhase2.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtPhase2.Size = New System.Drawing.Size(778, 537)
		Me.txtPhase2.TabIndex = 0
		Me.txtPhase2.Text = "Working......Please wait....."
		Me.txtPhase2.WordWrap = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 250
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsClipboard})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(214, 26)
		'
		'cmsClipboard
		'
		Me.cmsClipboard.Image = My.Resources.Resources.clipboard_trnsp
		Me.cmsClipboard.Name = "cmsClipboard"
		Me.cmsClipboard.Size = New System.Drawing.Size(213, 22)
		Me.cmsClipboard.Text = "Copy List to Clipboard"
		'
		'FPhaseDisplay
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.ClientSize = New System.Drawing.Size(792, 572)
		Me.Controls.Add(Me.TabControl1)
		Me.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(800, 600)
		Me.Name = "FPhaseDisplay"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "USGS Phase Data (Right click to copy list)"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.TabPage2.PerformLayout()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents txtPhase1 As System.Windows.Forms.TextBox
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents txtPhase2 As System.Windows.Forms.TextBox
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents cmsClipboard As System.Windows.Forms.ToolStripMenuItem
End Class
