<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDeDuplicate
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
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.chkToNow = New System.Windows.Forms.CheckBox()
        Me.cboProviders = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstInfo = New System.Windows.Forms.ListBox()
        Me.cmdGO = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CustomFormat = "dd MMM yyyy"
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(112, 12)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(185, 24)
        Me.dtpStartDate.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Start Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(445, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "End Date"
        '
        'dtpEndDate
        '
        Me.dtpEndDate.CustomFormat = "dd MMM yyyy"
        Me.dtpEndDate.Enabled = false
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.Location = New System.Drawing.Point(520, 12)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(185, 24)
        Me.dtpEndDate.TabIndex = 2
        '
        'chkToNow
        '
        Me.chkToNow.AutoSize = true
        Me.chkToNow.Checked = true
        Me.chkToNow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkToNow.Location = New System.Drawing.Point(317, 14)
        Me.chkToNow.Name = "chkToNow"
        Me.chkToNow.Size = New System.Drawing.Size(87, 22)
        Me.chkToNow.TabIndex = 4
        Me.chkToNow.Text = "To NOW"
        Me.chkToNow.UseVisualStyleBackColor = true
        '
        'cboProviders
        '
        Me.cboProviders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProviders.FormattingEnabled = true
        Me.cboProviders.Location = New System.Drawing.Point(498, 86)
        Me.cboProviders.Name = "cboProviders"
        Me.cboProviders.Size = New System.Drawing.Size(207, 26)
        Me.cboProviders.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(495, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Provider"
        '
        'lstInfo
        '
        Me.lstInfo.FormattingEnabled = true
        Me.lstInfo.ItemHeight = 18
        Me.lstInfo.Location = New System.Drawing.Point(15, 62)
        Me.lstInfo.Name = "lstInfo"
        Me.lstInfo.Size = New System.Drawing.Size(454, 202)
        Me.lstInfo.TabIndex = 7
        '
        'cmdGO
        '
        Me.cmdGO.Location = New System.Drawing.Point(587, 207)
        Me.cmdGO.Name = "cmdGO"
        Me.cmdGO.Size = New System.Drawing.Size(118, 57)
        Me.cmdGO.TabIndex = 8
        Me.cmdGO.Text = "&GO"
        Me.cmdGO.UseVisualStyleBackColor = true
        '
        'FDeDuplicate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(723, 276)
        Me.Controls.Add(Me.cmdGO)
        Me.Controls.Add(Me.lstInfo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboProviders)
        Me.Controls.Add(Me.chkToNow)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FDeDuplicate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "De-Duplication"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkToNow As System.Windows.Forms.CheckBox
    Friend WithEvents cboProviders As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstInfo As System.Windows.Forms.ListBox
    Friend WithEvents cmdGO As System.Windows.Forms.Button
End Class
