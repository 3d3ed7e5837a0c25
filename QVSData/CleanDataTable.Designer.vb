<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CleanDataTable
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
        Me.components = New System.ComponentModel.Container
        Me.lblTableName = New System.Windows.Forms.Label
        Me.optCleanAll = New System.Windows.Forms.RadioButton
        Me.optCleanSome = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker
        Me.nudFromMag = New System.Windows.Forms.NumericUpDown
        Me.cboProviders = New System.Windows.Forms.ComboBox
        Me.optBySource = New System.Windows.Forms.RadioButton
        Me.optByMagnitude = New System.Windows.Forms.RadioButton
        Me.optByDate = New System.Windows.Forms.RadioButton
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdTest = New System.Windows.Forms.Button
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.lblStats = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.nudFromMag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTableName
        '
        Me.lblTableName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTableName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableName.Location = New System.Drawing.Point(0, 0)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.Size = New System.Drawing.Size(511, 37)
        Me.lblTableName.TabIndex = 0
        Me.lblTableName.Text = "Label1"
        Me.lblTableName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCleanAll
        '
        Me.optCleanAll.AutoSize = True
        Me.optCleanAll.Location = New System.Drawing.Point(91, 83)
        Me.optCleanAll.Name = "optCleanAll"
        Me.optCleanAll.Size = New System.Drawing.Size(259, 24)
        Me.optCleanAll.TabIndex = 1
        Me.optCleanAll.Text = "Remove ALL data from this table"
        Me.optCleanAll.UseVisualStyleBackColor = True
        '
        'optCleanSome
        '
        Me.optCleanSome.AutoSize = True
        Me.optCleanSome.Checked = True
        Me.optCleanSome.Location = New System.Drawing.Point(91, 113)
        Me.optCleanSome.Name = "optCleanSome"
        Me.optCleanSome.Size = New System.Drawing.Size(277, 24)
        Me.optCleanSome.TabIndex = 2
        Me.optCleanSome.TabStop = True
        Me.optCleanSome.Text = "Partially remove data from this table"
        Me.optCleanSome.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtpFromDate)
        Me.Panel1.Controls.Add(Me.nudFromMag)
        Me.Panel1.Controls.Add(Me.cboProviders)
        Me.Panel1.Controls.Add(Me.optBySource)
        Me.Panel1.Controls.Add(Me.optByMagnitude)
        Me.Panel1.Controls.Add(Me.optByDate)
        Me.Panel1.Location = New System.Drawing.Point(6, 143)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(495, 117)
        Me.Panel1.TabIndex = 4
        '
        'dtpFromDate
        '
        Me.dtpFromDate.Location = New System.Drawing.Point(263, 5)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(190, 26)
        Me.dtpFromDate.TabIndex = 5
        '
        'nudFromMag
        '
        Me.nudFromMag.DecimalPlaces = 1
        Me.nudFromMag.Location = New System.Drawing.Point(416, 43)
        Me.nudFromMag.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudFromMag.Name = "nudFromMag"
        Me.nudFromMag.Size = New System.Drawing.Size(57, 26)
        Me.nudFromMag.TabIndex = 4
        '
        'cboProviders
        '
        Me.cboProviders.FormattingEnabled = True
        Me.cboProviders.Location = New System.Drawing.Point(263, 80)
        Me.cboProviders.Name = "cboProviders"
        Me.cboProviders.Size = New System.Drawing.Size(210, 28)
        Me.cboProviders.TabIndex = 3
        '
        'optBySource
        '
        Me.optBySource.AutoSize = True
        Me.optBySource.Location = New System.Drawing.Point(8, 81)
        Me.optBySource.Name = "optBySource"
        Me.optBySource.Size = New System.Drawing.Size(249, 24)
        Me.optBySource.TabIndex = 2
        Me.optBySource.Text = "Based on a Provider or Network"
        Me.optBySource.UseVisualStyleBackColor = True
        '
        'optByMagnitude
        '
        Me.optByMagnitude.AutoSize = True
        Me.optByMagnitude.Location = New System.Drawing.Point(8, 43)
        Me.optByMagnitude.Name = "optByMagnitude"
        Me.optByMagnitude.Size = New System.Drawing.Size(228, 24)
        Me.optByMagnitude.TabIndex = 1
        Me.optByMagnitude.Text = "Based on a magnitude value"
        Me.optByMagnitude.UseVisualStyleBackColor = True
        '
        'optByDate
        '
        Me.optByDate.AutoSize = True
        Me.optByDate.Checked = True
        Me.optByDate.Location = New System.Drawing.Point(8, 5)
        Me.optByDate.Name = "optByDate"
        Me.optByDate.Size = New System.Drawing.Size(169, 24)
        Me.optByDate.TabIndex = 0
        Me.optByDate.TabStop = True
        Me.optByDate.Text = "Based on a Date >="
        Me.optByDate.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(283, 277)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(215, 32)
        Me.cmdRemove.TabIndex = 5
        Me.cmdRemove.Text = "&Remove the selected data"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(14, 277)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(97, 32)
        Me.cmdTest.TabIndex = 6
        Me.cmdTest.Text = "&Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 250
        '
        'lblStats
        '
        Me.lblStats.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStats.ForeColor = System.Drawing.Color.Firebrick
        Me.lblStats.Location = New System.Drawing.Point(0, 37)
        Me.lblStats.Name = "lblStats"
        Me.lblStats.Size = New System.Drawing.Size(511, 43)
        Me.lblStats.TabIndex = 7
        Me.lblStats.Text = "Label1"
        Me.lblStats.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Magnitudes less than"
        '
        'CleanDataTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(511, 318)
        Me.Controls.Add(Me.lblStats)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.optCleanSome)
        Me.Controls.Add(Me.optCleanAll)
        Me.Controls.Add(Me.lblTableName)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CleanDataTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clean A Data Table"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudFromMag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTableName As System.Windows.Forms.Label
    Friend WithEvents optCleanAll As System.Windows.Forms.RadioButton
    Friend WithEvents optCleanSome As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents nudFromMag As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboProviders As System.Windows.Forms.ComboBox
    Friend WithEvents optBySource As System.Windows.Forms.RadioButton
    Friend WithEvents optByMagnitude As System.Windows.Forms.RadioButton
    Friend WithEvents optByDate As System.Windows.Forms.RadioButton
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents lblStats As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
