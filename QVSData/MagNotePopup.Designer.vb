<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MagNotePopup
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
        Me.tmrClose = New System.Windows.Forms.Timer(Me.components)
        Me.BrirenixControlBox1 = New GarreRix.BRIRENIXControlBox()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrClose
        '
        Me.tmrClose.Interval = 1000
        '
        'BrirenixControlBox1
        '
        Me.BrirenixControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.BackgroundImage = My.Resources.Resources.menu_slice_grey
        Me.BrirenixControlBox1.Caption = "Magnitude variations (M6+/-) found"
        Me.BrirenixControlBox1.CaptionFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrirenixControlBox1.CloseBackColour = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.CloseEnabled = True
        Me.BrirenixControlBox1.CloseHoverColour = System.Drawing.Color.Red
        Me.BrirenixControlBox1.CloseVisible = True
        Me.BrirenixControlBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BrirenixControlBox1.Location = New System.Drawing.Point(0, 0)
        Me.BrirenixControlBox1.MaxBackColour = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.MaxHoverColour = System.Drawing.Color.SteelBlue
        Me.BrirenixControlBox1.MaximiseEnabled = True
        Me.BrirenixControlBox1.MaximiseVisible = False
        Me.BrirenixControlBox1.MinBackColour = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.BrirenixControlBox1.MinimiseEnabled = True
        Me.BrirenixControlBox1.MinimiseVisible = False
        Me.BrirenixControlBox1.Name = "BrirenixControlBox1"
        Me.BrirenixControlBox1.Size = New System.Drawing.Size(382, 25)
        Me.BrirenixControlBox1.TabIndex = 0
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvData.BackgroundColor = System.Drawing.Color.White
        Me.dgvData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvData.EnableHeadersVisualStyles = False
        Me.dgvData.GridColor = System.Drawing.Color.Black
        Me.dgvData.Location = New System.Drawing.Point(0, 25)
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowHeadersVisible = False
        Me.dgvData.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dgvData.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvData.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.dgvData.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvData.Size = New System.Drawing.Size(382, 207)
        Me.dgvData.TabIndex = 1
        '
        'MagNotePopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(382, 232)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvData)
        Me.Controls.Add(Me.BrirenixControlBox1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MagNotePopup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BrirenixControlBox1 As GarreRix.BRIRENIXControlBox
    Friend WithEvents tmrClose As System.Windows.Forms.Timer
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
End Class
