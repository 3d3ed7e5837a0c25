<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSQLServerToCompact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSQLServerToCompact))
        Me.tabDataControls = New System.Windows.Forms.TabControl()
        Me.tabControls = New System.Windows.Forms.TabPage()
        Me.cmdDeleteRecreate = New System.Windows.Forms.Button()
        Me.chkZE = New System.Windows.Forms.CheckBox()
        Me.cmdGetCompact = New System.Windows.Forms.Button()
        Me.chkTopUp = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstMessages = New System.Windows.Forms.ListBox()
        Me.tabAvailbleData = New System.Windows.Forms.TabPage()
        Me.cmdRefreshCurrent = New System.Windows.Forms.Button()
        Me.dgvAvailable = New System.Windows.Forms.DataGridView()
        Me.aprovider = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aUseThis = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aMinDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aMaxDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aRecordCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabExistingData = New System.Windows.Forms.TabPage()
        Me.dgvExisting = New System.Windows.Forms.DataGridView()
        Me.provider = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.useThis = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.minDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maxdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.recCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tabDataControls.SuspendLayout()
        Me.tabControls.SuspendLayout()
        Me.tabAvailbleData.SuspendLayout()
        CType(Me.dgvAvailable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExistingData.SuspendLayout()
        CType(Me.dgvExisting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabDataControls
        '
        Me.tabDataControls.Controls.Add(Me.tabControls)
        Me.tabDataControls.Controls.Add(Me.tabAvailbleData)
        Me.tabDataControls.Controls.Add(Me.tabExistingData)
        Me.tabDataControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDataControls.Location = New System.Drawing.Point(0, 0)
        Me.tabDataControls.Margin = New System.Windows.Forms.Padding(4)
        Me.tabDataControls.Name = "tabDataControls"
        Me.tabDataControls.SelectedIndex = 0
        Me.tabDataControls.Size = New System.Drawing.Size(742, 469)
        Me.tabDataControls.TabIndex = 0
        '
        'tabControls
        '
        Me.tabControls.BackColor = System.Drawing.Color.Transparent
        Me.tabControls.Controls.Add(Me.cmdDeleteRecreate)
        Me.tabControls.Controls.Add(Me.chkZE)
        Me.tabControls.Controls.Add(Me.cmdGetCompact)
        Me.tabControls.Controls.Add(Me.chkTopUp)
        Me.tabControls.Controls.Add(Me.Label3)
        Me.tabControls.Controls.Add(Me.dtpStartDate)
        Me.tabControls.Controls.Add(Me.cmdExit)
        Me.tabControls.Controls.Add(Me.cmdProcess)
        Me.tabControls.Controls.Add(Me.Label2)
        Me.tabControls.Controls.Add(Me.Label1)
        Me.tabControls.Controls.Add(Me.lstMessages)
        Me.tabControls.Location = New System.Drawing.Point(4, 25)
        Me.tabControls.Margin = New System.Windows.Forms.Padding(4)
        Me.tabControls.Name = "tabControls"
        Me.tabControls.Padding = New System.Windows.Forms.Padding(4)
        Me.tabControls.Size = New System.Drawing.Size(734, 440)
        Me.tabControls.TabIndex = 0
        Me.tabControls.Text = "Controls"
        Me.tabControls.UseVisualStyleBackColor = True
        '
        'cmdDeleteRecreate
        '
        Me.cmdDeleteRecreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteRecreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteRecreate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDeleteRecreate.Location = New System.Drawing.Point(417, 54)
        Me.cmdDeleteRecreate.Name = "cmdDeleteRecreate"
        Me.cmdDeleteRecreate.Size = New System.Drawing.Size(297, 38)
        Me.cmdDeleteRecreate.TabIndex = 13
        Me.cmdDeleteRecreate.Text = "OR Delete an existing database and recreate"
        Me.cmdDeleteRecreate.UseVisualStyleBackColor = True
        '
        'chkZE
        '
        Me.chkZE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkZE.AutoSize = True
        Me.chkZE.Checked = True
        Me.chkZE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZE.Location = New System.Drawing.Point(432, 332)
        Me.chkZE.Name = "chkZE"
        Me.chkZE.Size = New System.Drawing.Size(269, 20)
        Me.chkZE.TabIndex = 12
        Me.chkZE.Text = "Zero Energy Values for Standard version"
        Me.chkZE.UseVisualStyleBackColor = True
        Me.chkZE.Visible = False
        '
        'cmdGetCompact
        '
        Me.cmdGetCompact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGetCompact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetCompact.Image = Global.QVSData.My.Resources.Resources.FindHS
        Me.cmdGetCompact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGetCompact.Location = New System.Drawing.Point(417, 10)
        Me.cmdGetCompact.Name = "cmdGetCompact"
        Me.cmdGetCompact.Size = New System.Drawing.Size(297, 38)
        Me.cmdGetCompact.TabIndex = 11
        Me.cmdGetCompact.Text = "Find Compact DB for this run"
        Me.cmdGetCompact.UseVisualStyleBackColor = True
        '
        'chkTopUp
        '
        Me.chkTopUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTopUp.AutoSize = True
        Me.chkTopUp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTopUp.Location = New System.Drawing.Point(417, 133)
        Me.chkTopUp.Name = "chkTopUp"
        Me.chkTopUp.Size = New System.Drawing.Size(284, 20)
        Me.chkTopUp.TabIndex = 10
        Me.chkTopUp.Text = "BUT Only Top the database up as required"
        Me.chkTopUp.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(421, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Load Data From:"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpStartDate.Location = New System.Drawing.Point(535, 105)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(153, 22)
        Me.dtpStartDate.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.dtpStartDate, "This must be set even for a top up")
        Me.dtpStartDate.Value = New Date(2010, 1, 1, 0, 0, 0, 0)
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Image = Global.QVSData.My.Resources.Resources.close_24
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(417, 402)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(297, 32)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Tag = "0"
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdProcess
        '
        Me.cmdProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProcess.Enabled = False
        Me.cmdProcess.Image = Global.QVSData.My.Resources.Resources.applications_24
        Me.cmdProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdProcess.Location = New System.Drawing.Point(417, 358)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.Size = New System.Drawing.Size(297, 40)
        Me.cmdProcess.TabIndex = 4
        Me.cmdProcess.Tag = "0"
        Me.cmdProcess.Text = "&Process Data"
        Me.ToolTip1.SetToolTip(Me.cmdProcess, "Write the data to the compact database")
        Me.cmdProcess.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.ForeColor = System.Drawing.Color.Firebrick
        Me.Label2.Location = New System.Drawing.Point(421, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 168)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Process Messages"
        '
        'lstMessages
        '
        Me.lstMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMessages.FormattingEnabled = True
        Me.lstMessages.ItemHeight = 16
        Me.lstMessages.Location = New System.Drawing.Point(9, 31)
        Me.lstMessages.Margin = New System.Windows.Forms.Padding(4)
        Me.lstMessages.Name = "lstMessages"
        Me.lstMessages.Size = New System.Drawing.Size(371, 388)
        Me.lstMessages.TabIndex = 0
        '
        'tabAvailbleData
        '
        Me.tabAvailbleData.Controls.Add(Me.cmdRefreshCurrent)
        Me.tabAvailbleData.Controls.Add(Me.dgvAvailable)
        Me.tabAvailbleData.Location = New System.Drawing.Point(4, 25)
        Me.tabAvailbleData.Name = "tabAvailbleData"
        Me.tabAvailbleData.Size = New System.Drawing.Size(734, 440)
        Me.tabAvailbleData.TabIndex = 1
        Me.tabAvailbleData.Text = "Available data"
        Me.tabAvailbleData.UseVisualStyleBackColor = True
        '
        'cmdRefreshCurrent
        '
        Me.cmdRefreshCurrent.Location = New System.Drawing.Point(0, 0)
        Me.cmdRefreshCurrent.Name = "cmdRefreshCurrent"
        Me.cmdRefreshCurrent.Size = New System.Drawing.Size(154, 27)
        Me.cmdRefreshCurrent.TabIndex = 2
        Me.cmdRefreshCurrent.Text = "&Refresh Data"
        Me.cmdRefreshCurrent.UseVisualStyleBackColor = True
        '
        'dgvAvailable
        '
        Me.dgvAvailable.AllowUserToAddRows = False
        Me.dgvAvailable.AllowUserToDeleteRows = False
        Me.dgvAvailable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAvailable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAvailable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAvailable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.aprovider, Me.aUseThis, Me.aMinDate, Me.aMaxDate, Me.aRecordCount})
        Me.dgvAvailable.Location = New System.Drawing.Point(0, 27)
        Me.dgvAvailable.Name = "dgvAvailable"
        Me.dgvAvailable.Size = New System.Drawing.Size(734, 356)
        Me.dgvAvailable.TabIndex = 1
        '
        'aprovider
        '
        Me.aprovider.HeaderText = "Provider"
        Me.aprovider.Name = "aprovider"
        Me.aprovider.ReadOnly = True
        Me.aprovider.Width = 84
        '
        'aUseThis
        '
        Me.aUseThis.HeaderText = "Use This"
        Me.aUseThis.Name = "aUseThis"
        Me.aUseThis.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aUseThis.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aUseThis.Width = 80
        '
        'aMinDate
        '
        Me.aMinDate.HeaderText = "Min Date"
        Me.aMinDate.Name = "aMinDate"
        Me.aMinDate.ReadOnly = True
        Me.aMinDate.Width = 79
        '
        'aMaxDate
        '
        Me.aMaxDate.HeaderText = "MaxDate"
        Me.aMaxDate.Name = "aMaxDate"
        Me.aMaxDate.ReadOnly = True
        Me.aMaxDate.Width = 87
        '
        'aRecordCount
        '
        Me.aRecordCount.HeaderText = "Number Of Records"
        Me.aRecordCount.Name = "aRecordCount"
        Me.aRecordCount.ReadOnly = True
        Me.aRecordCount.Width = 139
        '
        'tabExistingData
        '
        Me.tabExistingData.Controls.Add(Me.dgvExisting)
        Me.tabExistingData.Location = New System.Drawing.Point(4, 25)
        Me.tabExistingData.Name = "tabExistingData"
        Me.tabExistingData.Size = New System.Drawing.Size(734, 440)
        Me.tabExistingData.TabIndex = 2
        Me.tabExistingData.Text = "Existing Data"
        Me.tabExistingData.UseVisualStyleBackColor = True
        '
        'dgvExisting
        '
        Me.dgvExisting.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvExisting.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExisting.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.provider, Me.useThis, Me.minDate, Me.maxdate, Me.recCount})
        Me.dgvExisting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExisting.Location = New System.Drawing.Point(0, 0)
        Me.dgvExisting.Name = "dgvExisting"
        Me.dgvExisting.Size = New System.Drawing.Size(734, 440)
        Me.dgvExisting.TabIndex = 0
        '
        'provider
        '
        Me.provider.HeaderText = "Provider"
        Me.provider.Name = "provider"
        Me.provider.ReadOnly = True
        Me.provider.Width = 84
        '
        'useThis
        '
        Me.useThis.HeaderText = "Use This"
        Me.useThis.Name = "useThis"
        Me.useThis.Width = 61
        '
        'minDate
        '
        Me.minDate.HeaderText = "Earliest Date"
        Me.minDate.Name = "minDate"
        Me.minDate.ReadOnly = True
        Me.minDate.Width = 101
        '
        'maxdate
        '
        Me.maxdate.HeaderText = "Latest Date"
        Me.maxdate.Name = "maxdate"
        Me.maxdate.ReadOnly = True
        Me.maxdate.Width = 93
        '
        'recCount
        '
        Me.recCount.HeaderText = "Number Of Records"
        Me.recCount.Name = "recCount"
        Me.recCount.ReadOnly = True
        Me.recCount.Width = 139
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'FSQLServerToCompact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 469)
        Me.Controls.Add(Me.tabDataControls)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(750, 450)
        Me.Name = "FSQLServerToCompact"
        Me.Text = "Create A Compact DB from SQL Server"
        Me.tabDataControls.ResumeLayout(False)
        Me.tabControls.ResumeLayout(False)
        Me.tabControls.PerformLayout()
        Me.tabAvailbleData.ResumeLayout(False)
        CType(Me.dgvAvailable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExistingData.ResumeLayout(False)
        CType(Me.dgvExisting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabDataControls As System.Windows.Forms.TabControl
    Friend WithEvents tabControls As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstMessages As System.Windows.Forms.ListBox
    Friend WithEvents tabAvailbleData As System.Windows.Forms.TabPage
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdProcess As System.Windows.Forms.Button
    Friend WithEvents chkTopUp As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdGetCompact As System.Windows.Forms.Button
    Friend WithEvents dgvAvailable As System.Windows.Forms.DataGridView
    Friend WithEvents provider As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents useThis As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents minDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maxdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents recCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdRefreshCurrent As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tabExistingData As TabPage
    Friend WithEvents dgvExisting As DataGridView
    Friend WithEvents aprovider As DataGridViewTextBoxColumn
    Friend WithEvents aUseThis As DataGridViewCheckBoxColumn
    Friend WithEvents aMinDate As DataGridViewTextBoxColumn
    Friend WithEvents aMaxDate As DataGridViewTextBoxColumn
    Friend WithEvents aRecordCount As DataGridViewTextBoxColumn
    Friend WithEvents chkZE As CheckBox
    Friend WithEvents cmdDeleteRecreate As Button
End Class
