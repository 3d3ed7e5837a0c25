<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPreview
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.cmsSave = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmnuSaveImage = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsSave.SuspendLayout()
        Me.SuspendLayout()
        '
        'picPreview
        '
        Me.picPreview.BackColor = System.Drawing.Color.Black
        Me.picPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPreview.Location = New System.Drawing.Point(0, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(800, 600)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPreview.TabIndex = 0
        Me.picPreview.TabStop = False
        '
        'cmsSave
        '
        Me.cmsSave.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuSaveImage})
        Me.cmsSave.Name = "cmsSave"
        Me.cmsSave.Size = New System.Drawing.Size(150, 26)
        '
        'tsmnuSaveImage
        '
        Me.tsmnuSaveImage.Name = "tsmnuSaveImage"
        Me.tsmnuSaveImage.Size = New System.Drawing.Size(149, 22)
        Me.tsmnuSaveImage.Text = "Save Image..."
        '
        'FPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.picPreview)
        Me.KeyPreview = True
        Me.Name = "FPreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preview (Esc to close)"
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsSave.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents cmsSave As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmnuSaveImage As System.Windows.Forms.ToolStripMenuItem
End Class
