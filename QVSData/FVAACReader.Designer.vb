<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FVAACReader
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnReadVAAC = New System.Windows.Forms.ToolStripButton()
        Me.sep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.tssplitbtnSend = New System.Windows.Forms.ToolStripSplitButton()
        Me.mmuClipText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClipCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClipHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHTMLList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHTMLTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnReadVAAC, Me.sep01, Me.tssplitbtnSend})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(834, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnReadVAAC
        '
        Me.tsbtnReadVAAC.Image = Global.QVSData.My.Resources.Resources.webwhere_16
        Me.tsbtnReadVAAC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnReadVAAC.Name = "tsbtnReadVAAC"
        Me.tsbtnReadVAAC.Size = New System.Drawing.Size(93, 22)
        Me.tsbtnReadVAAC.Text = "Read VAAC"
        '
        'sep01
        '
        Me.sep01.Name = "sep01"
        Me.sep01.Size = New System.Drawing.Size(6, 25)
        '
        'tssplitbtnSend
        '
        Me.tssplitbtnSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuClipText, Me.mnuClipCSV, Me.mnuFileCSV, Me.ToolStripSeparator1, Me.mnuClipHTML})
        Me.tssplitbtnSend.Image = Global.QVSData.My.Resources.Resources.arrow_fwd_grn_16
        Me.tssplitbtnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssplitbtnSend.Name = "tssplitbtnSend"
        Me.tssplitbtnSend.Size = New System.Drawing.Size(103, 22)
        Me.tssplitbtnSend.Text = "Export to..."
        '
        'mmuClipText
        '
        Me.mmuClipText.Image = Global.QVSData.My.Resources.Resources.clipboard
        Me.mmuClipText.Name = "mmuClipText"
        Me.mmuClipText.Size = New System.Drawing.Size(226, 22)
        Me.mmuClipText.Text = "Clipboard (Text format)"
        '
        'mnuClipCSV
        '
        Me.mnuClipCSV.Image = Global.QVSData.My.Resources.Resources.pro16
        Me.mnuClipCSV.Name = "mnuClipCSV"
        Me.mnuClipCSV.Size = New System.Drawing.Size(226, 22)
        Me.mnuClipCSV.Text = "Clipboard (CSV Format)"
        '
        'mnuFileCSV
        '
        Me.mnuFileCSV.Image = Global.QVSData.My.Resources.Resources.pro16
        Me.mnuFileCSV.Name = "mnuFileCSV"
        Me.mnuFileCSV.Size = New System.Drawing.Size(226, 22)
        Me.mnuFileCSV.Text = "File (CSV Format)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        'mnuClipHTML
        '
        Me.mnuClipHTML.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHTMLList, Me.mnuHTMLTable})
        Me.mnuClipHTML.Image = Global.QVSData.My.Resources.Resources.pro16
        Me.mnuClipHTML.Name = "mnuClipHTML"
        Me.mnuClipHTML.Size = New System.Drawing.Size(226, 22)
        Me.mnuClipHTML.Text = "Clipboard as HTML...."
        '
        'mnuHTMLList
        '
        Me.mnuHTMLList.Image = Global.QVSData.My.Resources.Resources.pro16
        Me.mnuHTMLList.Name = "mnuHTMLList"
        Me.mnuHTMLList.Size = New System.Drawing.Size(201, 22)
        Me.mnuHTMLList.Text = "List Format (UL/OL)"
        '
        'mnuHTMLTable
        '
        Me.mnuHTMLTable.Image = Global.QVSData.My.Resources.Resources.pro16
        Me.mnuHTMLTable.Name = "mnuHTMLTable"
        Me.mnuHTMLTable.Size = New System.Drawing.Size(201, 22)
        Me.mnuHTMLTable.Text = "Table Format"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.ColumnHeadersVisible = False
        Me.dgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvData.Location = New System.Drawing.Point(0, 25)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowHeadersVisible = False
        Me.dgvData.Size = New System.Drawing.Size(834, 487)
        Me.dgvData.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 5
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 5
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 5
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 5
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 5
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 5
        '
        'FVAACReader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 512)
        Me.Controls.Add(Me.dgvData)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FVAACReader"
        Me.Text = "VAAC Reader (Darwin)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents tsbtnReadVAAC As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssplitbtnSend As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mmuClipText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClipCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClipHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHTMLList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHTMLTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
