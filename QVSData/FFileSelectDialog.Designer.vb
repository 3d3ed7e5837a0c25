<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FFileSelectDialog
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
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnOpenFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnUP = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnChangeFolder = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnOpenFolder = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.dgvFiles = New System.Windows.Forms.DataGridView()
        Me.fileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fileSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lastModified = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.chkDoNotSave = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCurrent
        '
        Me.lblCurrent.AutoSize = True
        Me.lblCurrent.Location = New System.Drawing.Point(12, 30)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(87, 16)
        Me.lblCurrent.TabIndex = 1
        Me.lblCurrent.Text = "Current folder"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnOpenFile, Me.ToolStripSeparator1, Me.tsbtnUP, Me.tsbtnChangeFolder, Me.tsbtnOpenFolder, Me.tsbtnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(621, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnOpenFile
        '
        Me.tsbtnOpenFile.Image = My.Resources.Resources.OpenSelectedItemHS
        Me.tsbtnOpenFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpenFile.Name = "tsbtnOpenFile"
        Me.tsbtnOpenFile.Size = New System.Drawing.Size(130, 22)
        Me.tsbtnOpenFile.Text = "Open selected file"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnUP
        '
        Me.tsbtnUP.Image = My.Resources.Resources.GoToParentFolderHS
        Me.tsbtnUP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUP.Name = "tsbtnUP"
        Me.tsbtnUP.Size = New System.Drawing.Size(43, 22)
        Me.tsbtnUP.Text = "Up"
        '
        'tsbtnChangeFolder
        '
        Me.tsbtnChangeFolder.Image = My.Resources.Resources.FindHS
        Me.tsbtnChangeFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnChangeFolder.Name = "tsbtnChangeFolder"
        Me.tsbtnChangeFolder.Size = New System.Drawing.Size(163, 22)
        Me.tsbtnChangeFolder.Text = "Select a different folder"
        '
        'tsbtnOpenFolder
        '
        Me.tsbtnOpenFolder.Image = My.Resources.Resources.OpenSelectedItemHS
        Me.tsbtnOpenFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpenFolder.Name = "tsbtnOpenFolder"
        Me.tsbtnOpenFolder.Size = New System.Drawing.Size(145, 22)
        Me.tsbtnOpenFolder.Text = "Open Current Folder"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.Image = My.Resources.Resources.close_16
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(78, 22)
        Me.tsbtnClose.Text = "Abandon"
        '
        'dgvFiles
        '
        Me.dgvFiles.AllowUserToAddRows = False
        Me.dgvFiles.AllowUserToDeleteRows = False
        Me.dgvFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFiles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fileName, Me.fileSize, Me.lastModified})
        Me.dgvFiles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFiles.Location = New System.Drawing.Point(9, 82)
        Me.dgvFiles.MultiSelect = False
        Me.dgvFiles.Name = "dgvFiles"
        Me.dgvFiles.ReadOnly = True
        Me.dgvFiles.RowHeadersVisible = False
        Me.dgvFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFiles.Size = New System.Drawing.Size(600, 208)
        Me.dgvFiles.TabIndex = 3
        '
        'fileName
        '
        Me.fileName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fileName.HeaderText = "File Name"
        Me.fileName.Name = "fileName"
        Me.fileName.ReadOnly = True
        Me.fileName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.fileName.Width = 95
        '
        'fileSize
        '
        Me.fileSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fileSize.HeaderText = "Size KB"
        Me.fileSize.Name = "fileSize"
        Me.fileSize.ReadOnly = True
        Me.fileSize.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.fileSize.Width = 79
        '
        'lastModified
        '
        Me.lastModified.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.lastModified.HeaderText = "Last Modified"
        Me.lastModified.Name = "lastModified"
        Me.lastModified.ReadOnly = True
        Me.lastModified.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.lastModified.Width = 113
        '
        'lblFolder
        '
        Me.lblFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFolder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFolder.Location = New System.Drawing.Point(12, 53)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(597, 20)
        Me.lblFolder.TabIndex = 2
        '
        'chkDoNotSave
        '
        Me.chkDoNotSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDoNotSave.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDoNotSave.Location = New System.Drawing.Point(469, 29)
        Me.chkDoNotSave.Name = "chkDoNotSave"
        Me.chkDoNotSave.Size = New System.Drawing.Size(140, 20)
        Me.chkDoNotSave.TabIndex = 4
        Me.chkDoNotSave.Text = "Don't Save Folder"
        Me.chkDoNotSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDoNotSave.UseVisualStyleBackColor = True
        '
        'FFileSelectDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(621, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDoNotSave)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.dgvFiles)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblCurrent)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(629, 333)
        Me.Name = "FFileSelectDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QVS File Select"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgvFiles As System.Windows.Forms.DataGridView
    Friend WithEvents tsbtnUP As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnOpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnChangeFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents chkDoNotSave As System.Windows.Forms.CheckBox
    Friend WithEvents fileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fileSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lastModified As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbtnOpenFolder As System.Windows.Forms.ToolStripButton
End Class
