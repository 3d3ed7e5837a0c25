<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWDCImport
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
        Me.dcbTop = New GarreRix.BRIRENIXControlBox()
        Me.tsFWDC = New System.Windows.Forms.ToolStrip()
        Me.tsbtnGet = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStore = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optPotsdam = New System.Windows.Forms.RadioButton()
        Me.optPCFolder = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboYear = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.tsFWDC.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dcbTop
        '
        Me.dcbTop.BackColor = System.Drawing.Color.DimGray
        Me.dcbTop.Caption = "WDC Files Import"
        Me.dcbTop.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dcbTop.CloseBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.CloseEnabled = True
        Me.dcbTop.CloseHoverColour = System.Drawing.Color.Red
        Me.dcbTop.CloseVisible = True
        Me.dcbTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.dcbTop.ForeColor = System.Drawing.Color.White
        Me.dcbTop.Location = New System.Drawing.Point(0, 0)
        Me.dcbTop.MaxBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MaxHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MaximiseEnabled = True
        Me.dcbTop.MaximiseVisible = False
        Me.dcbTop.MinBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MinimiseEnabled = True
        Me.dcbTop.MinimiseVisible = False
        Me.dcbTop.Name = "dcbTop"
        Me.dcbTop.Size = New System.Drawing.Size(579, 29)
        Me.dcbTop.TabIndex = 0
        '
        'tsFWDC
        '
        Me.tsFWDC.AutoSize = False
        Me.tsFWDC.Dock = System.Windows.Forms.DockStyle.None
        Me.tsFWDC.GripStyle = System.Windows.Forms.ToolStripGripStyle.[Hidden]
        Me.tsFWDC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnGet, Me.tsbtnStore})
        Me.tsFWDC.Location = New System.Drawing.Point(5, 30)
        Me.tsFWDC.Name = "tsFWDC"
        Me.tsFWDC.Size = New System.Drawing.Size(571, 25)
        Me.tsFWDC.TabIndex = 1
        Me.tsFWDC.Text = "ToolStrip1"
        '
        'tsbtnGet
        '
        Me.tsbtnGet.Image = Global.QVSData.My.Resources.Resources.arrow_down_16_nb
        Me.tsbtnGet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGet.Name = "tsbtnGet"
        Me.tsbtnGet.Size = New System.Drawing.Size(77, 22)
        Me.tsbtnGet.Text = "Get Data"
        '
        'tsbtnStore
        '
        Me.tsbtnStore.Image = Global.QVSData.My.Resources.Resources.save_16
        Me.tsbtnStore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStore.Name = "tsbtnStore"
        Me.tsbtnStore.Size = New System.Drawing.Size(89, 22)
        Me.tsbtnStore.Text = "&Store Data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Download from:"
        '
        'optPotsdam
        '
        Me.optPotsdam.AutoSize = True
        Me.optPotsdam.BackColor = System.Drawing.Color.Transparent
        Me.optPotsdam.Checked = True
        Me.optPotsdam.ForeColor = System.Drawing.Color.White
        Me.optPotsdam.Location = New System.Drawing.Point(166, 64)
        Me.optPotsdam.Name = "optPotsdam"
        Me.optPotsdam.Size = New System.Drawing.Size(145, 22)
        Me.optPotsdam.TabIndex = 3
        Me.optPotsdam.TabStop = True
        Me.optPotsdam.Text = "Potsdam FTP site"
        Me.optPotsdam.UseVisualStyleBackColor = False
        '
        'optPCFolder
        '
        Me.optPCFolder.AutoSize = True
        Me.optPCFolder.BackColor = System.Drawing.Color.Transparent
        Me.optPCFolder.ForeColor = System.Drawing.Color.White
        Me.optPCFolder.Location = New System.Drawing.Point(368, 64)
        Me.optPCFolder.Name = "optPCFolder"
        Me.optPCFolder.Size = New System.Drawing.Size(141, 22)
        Me.optPCFolder.TabIndex = 4
        Me.optPCFolder.Text = "Folder on this PC"
        Me.optPCFolder.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(22, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(423, 18)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "The year to download (Will overwrite/update any current values)"
        '
        'cboYear
        '
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.Location = New System.Drawing.Point(462, 97)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(80, 26)
        Me.cboYear.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Khaki
        Me.Label3.Location = New System.Drawing.Point(17, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(545, 26)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Note: Only AP values are extracted from the files. No KP indices."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvData.Location = New System.Drawing.Point(12, 168)
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.Size = New System.Drawing.Size(555, 194)
        Me.dgvData.TabIndex = 8
        '
        'FWDCImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = Global.QVSData.My.Resources.Resources.LightSlateGreyButtonised600
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(579, 374)
        Me.Controls.Add(Me.dgvData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.optPCFolder)
        Me.Controls.Add(Me.optPotsdam)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsFWDC)
        Me.Controls.Add(Me.dcbTop)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FWDCImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WDC File Import"
        Me.tsFWDC.ResumeLayout(False)
        Me.tsFWDC.PerformLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dcbTop As GarreRix.BRIRENIXControlBox
    Friend WithEvents tsFWDC As System.Windows.Forms.ToolStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optPotsdam As System.Windows.Forms.RadioButton
    Friend WithEvents optPCFolder As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents tsbtnGet As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStore As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
End Class
