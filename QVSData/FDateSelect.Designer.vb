<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDateSelect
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mcalStart = New System.Windows.Forms.MonthCalendar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mcalEnd = New System.Windows.Forms.MonthCalendar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblMMCap = New System.Windows.Forms.Label()
        Me.nudMagMin = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudMagMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Starting Date UTC"
        '
        'mcalStart
        '
        Me.mcalStart.Location = New System.Drawing.Point(28, 40)
        Me.mcalStart.MaxSelectionCount = 1
        Me.mcalStart.Name = "mcalStart"
        Me.mcalStart.ScrollChange = 1
        Me.mcalStart.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(309, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Finishing Date UTC"
        '
        'mcalEnd
        '
        Me.mcalEnd.Location = New System.Drawing.Point(312, 40)
        Me.mcalEnd.MaxSelectionCount = 1
        Me.mcalEnd.Name = "mcalEnd"
        Me.mcalEnd.ScrollChange = 1
        Me.mcalEnd.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(589, 40)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 30)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(589, 186)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(104, 59)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Firebrick
        Me.Label3.Location = New System.Drawing.Point(38, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(505, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Please not that if your own time zone is not UTC the today date will be for YOUR " & _
            "time zone and NOT UTC"
        '
        'lblMMCap
        '
        Me.lblMMCap.Location = New System.Drawing.Point(579, 88)
        Me.lblMMCap.Name = "lblMMCap"
        Me.lblMMCap.Size = New System.Drawing.Size(120, 22)
        Me.lblMMCap.TabIndex = 7
        Me.lblMMCap.Text = "Min Magnitude"
        Me.lblMMCap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudMagMin
        '
        Me.nudMagMin.DecimalPlaces = 1
        Me.nudMagMin.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudMagMin.Location = New System.Drawing.Point(608, 118)
        Me.nudMagMin.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudMagMin.Name = "nudMagMin"
        Me.nudMagMin.Size = New System.Drawing.Size(65, 24)
        Me.nudMagMin.TabIndex = 8
        Me.nudMagMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FDateSelect
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(718, 282)
        Me.ControlBox = False
        Me.Controls.Add(Me.nudMagMin)
        Me.Controls.Add(Me.lblMMCap)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.mcalEnd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mcalStart)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FDateSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Dates"
        CType(Me.nudMagMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mcalStart As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mcalEnd As System.Windows.Forms.MonthCalendar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblMMCap As System.Windows.Forms.Label
    Friend WithEvents nudMagMin As System.Windows.Forms.NumericUpDown
End Class
