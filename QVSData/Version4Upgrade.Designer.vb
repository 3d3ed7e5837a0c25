<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Version4Upgrade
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
        Me.tsbtnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnUpgradeTables = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFillData = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSTOP = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvStatus = New System.Windows.Forms.DataGridView()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblConfigStatusText = New System.Windows.Forms.Label()
        Me.cmdUpgradeConfig = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnRefresh, Me.tsbtnUpgradeTables, Me.tsbtnFillData, Me.tsbtnExit, Me.tsbtnSTOP})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1056, 27)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnRefresh
        '
        Me.tsbtnRefresh.Image = My.Resources.Resources.refresh_16
        Me.tsbtnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRefresh.Name = "tsbtnRefresh"
        Me.tsbtnRefresh.Size = New System.Drawing.Size(138, 24)
        Me.tsbtnRefresh.Text = "Refresh The Grid"
        '
        'tsbtnUpgradeTables
        '
        Me.tsbtnUpgradeTables.Image = My.Resources.Resources.applications_16
        Me.tsbtnUpgradeTables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUpgradeTables.Name = "tsbtnUpgradeTables"
        Me.tsbtnUpgradeTables.Size = New System.Drawing.Size(159, 24)
        Me.tsbtnUpgradeTables.Text = "Upgrade the Tables"
        Me.tsbtnUpgradeTables.ToolTipText = "Upgrade the Tables skipping the ones that are already upgraded"
        '
        'tsbtnFillData
        '
        Me.tsbtnFillData.Image = My.Resources.Resources.applications_16
        Me.tsbtnFillData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFillData.Name = "tsbtnFillData"
        Me.tsbtnFillData.Size = New System.Drawing.Size(138, 24)
        Me.tsbtnFillData.Text = "Fill Missing Data"
        Me.tsbtnFillData.ToolTipText = "Fill Missing Data in tables where there are gaps in the Mw Energy"
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(120, 24)
        Me.tsbtnExit.Text = "Exit Upgrader"
        '
        'tsbtnSTOP
        '
        Me.tsbtnSTOP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnSTOP.ForeColor = System.Drawing.Color.Red
        Me.tsbtnSTOP.Image = My.Resources.Resources.delete_16
        Me.tsbtnSTOP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSTOP.Name = "tsbtnSTOP"
        Me.tsbtnSTOP.Size = New System.Drawing.Size(97, 25)
        Me.tsbtnSTOP.Text = "!! STOP !!"
        Me.tsbtnSTOP.ToolTipText = "THE PANIC BUTTON"
        Me.tsbtnSTOP.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 485)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1056, 30)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(1041, 25)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Checking the database. Please wait......"
        '
        'dgvStatus
        '
        Me.dgvStatus.AllowUserToAddRows = False
        Me.dgvStatus.AllowUserToDeleteRows = False
        Me.dgvStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStatus.Location = New System.Drawing.Point(0, 79)
        Me.dgvStatus.Name = "dgvStatus"
        Me.dgvStatus.ReadOnly = True
        Me.dgvStatus.Size = New System.Drawing.Size(1056, 406)
        Me.dgvStatus.TabIndex = 2
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 500
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel1.Controls.Add(Me.lblConfigStatusText)
        Me.Panel1.Controls.Add(Me.cmdUpgradeConfig)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1056, 52)
        Me.Panel1.TabIndex = 3
        '
        'lblConfigStatusText
        '
        Me.lblConfigStatusText.Location = New System.Drawing.Point(3, 17)
        Me.lblConfigStatusText.Name = "lblConfigStatusText"
        Me.lblConfigStatusText.Size = New System.Drawing.Size(795, 21)
        Me.lblConfigStatusText.TabIndex = 1
        Me.lblConfigStatusText.Text = "The configuration file needs to be upgraded to match the Version 4 upgrade. Click" & _
            " here to perform the upgrade"
        Me.lblConfigStatusText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdUpgradeConfig
        '
        Me.cmdUpgradeConfig.Location = New System.Drawing.Point(804, 8)
        Me.cmdUpgradeConfig.Name = "cmdUpgradeConfig"
        Me.cmdUpgradeConfig.Size = New System.Drawing.Size(223, 37)
        Me.cmdUpgradeConfig.TabIndex = 0
        Me.cmdUpgradeConfig.Text = "&Upgrade The CONFIG file"
        Me.cmdUpgradeConfig.UseVisualStyleBackColor = True
        '
        'Version4Upgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1056, 515)
        Me.Controls.Add(Me.dgvStatus)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Version4Upgrade"
        Me.Text = "Version 4.0 Upgrade Information"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvStatus As System.Windows.Forms.DataGridView
    Friend WithEvents tsbtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnUpgradeTables As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFillData As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSTOP As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblConfigStatusText As System.Windows.Forms.Label
    Friend WithEvents cmdUpgradeConfig As System.Windows.Forms.Button
End Class
