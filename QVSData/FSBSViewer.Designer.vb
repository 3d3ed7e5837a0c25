<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSBSViewer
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
        Me.flpPlotSpace = New System.Windows.Forms.FlowLayoutPanel()
        Me.tmrFirst = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(671, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'flpPlotSpace
        '
        Me.flpPlotSpace.AutoScroll = True
        Me.flpPlotSpace.BackColor = System.Drawing.Color.Gray
        Me.flpPlotSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpPlotSpace.Location = New System.Drawing.Point(0, 25)
        Me.flpPlotSpace.Name = "flpPlotSpace"
        Me.flpPlotSpace.Size = New System.Drawing.Size(671, 412)
        Me.flpPlotSpace.TabIndex = 1
        '
        'tmrFirst
        '
        Me.tmrFirst.Interval = 200
        '
        'FSBSViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(671, 437)
        Me.Controls.Add(Me.flpPlotSpace)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FSBSViewer"
        Me.Text = "Side By Side Plot Viewer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents flpPlotSpace As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tmrFirst As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
