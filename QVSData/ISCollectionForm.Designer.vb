<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ISCollectionForm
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
        Me.txtURLMask = New System.Windows.Forms.TextBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.txtTargetFileMask = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlTimed = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudMinuteSteps = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker()
        Me.chkTimed = New System.Windows.Forms.CheckBox()
        Me.lstMonitor = New System.Windows.Forms.ListBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdErrors = New System.Windows.Forms.Button()
        Me.cmdLoadPair = New System.Windows.Forms.Button()
        Me.cmdSavePair = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkYMDFolder = New System.Windows.Forms.CheckBox()
        Me.txtTargetFolder = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdSelectTarget = New System.Windows.Forms.Button()
        Me.chkFolderInTargetFilename = New System.Windows.Forms.CheckBox()
        Me.pnlTimed.SuspendLayout()
        CType(Me.nudMinuteSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Dated URL mask"
        '
        'txtURLMask
        '
        Me.txtURLMask.ForeColor = System.Drawing.Color.Black
        Me.txtURLMask.Location = New System.Drawing.Point(16, 43)
        Me.txtURLMask.Name = "txtURLMask"
        Me.txtURLMask.Size = New System.Drawing.Size(703, 26)
        Me.txtURLMask.TabIndex = 0
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.Transparent
        Me.cmdHelp.FlatAppearance.BorderSize = 0
        Me.cmdHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.Image = My.Resources.Resources.help_32
        Me.cmdHelp.Location = New System.Drawing.Point(678, 2)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(41, 33)
        Me.cmdHelp.TabIndex = 7
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'txtTargetFileMask
        '
        Me.txtTargetFileMask.ForeColor = System.Drawing.Color.Black
        Me.txtTargetFileMask.Location = New System.Drawing.Point(16, 175)
        Me.txtTargetFileMask.Name = "txtTargetFileMask"
        Me.txtTargetFileMask.Size = New System.Drawing.Size(703, 26)
        Me.txtTargetFileMask.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 20)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Target File mask"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpStartDate.Location = New System.Drawing.Point(82, 210)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(203, 26)
        Me.dtpStartDate.TabIndex = 2
        '
        'dtpEndDate
        '
        Me.dtpEndDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpEndDate.Location = New System.Drawing.Point(349, 210)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(203, 26)
        Me.dtpEndDate.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 215)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 20)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "From"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(304, 215)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 20)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "to"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(575, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "inclusive"
        '
        'pnlTimed
        '
        Me.pnlTimed.Controls.Add(Me.Label9)
        Me.pnlTimed.Controls.Add(Me.nudMinuteSteps)
        Me.pnlTimed.Controls.Add(Me.Label6)
        Me.pnlTimed.Controls.Add(Me.Label7)
        Me.pnlTimed.Controls.Add(Me.Label8)
        Me.pnlTimed.Controls.Add(Me.dtpEndTime)
        Me.pnlTimed.Controls.Add(Me.dtpStartTime)
        Me.pnlTimed.Enabled = False
        Me.pnlTimed.Location = New System.Drawing.Point(6, 290)
        Me.pnlTimed.Name = "pnlTimed"
        Me.pnlTimed.Size = New System.Drawing.Size(707, 37)
        Me.pnlTimed.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(552, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 20)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "minute steps."
        '
        'nudMinuteSteps
        '
        Me.nudMinuteSteps.ForeColor = System.Drawing.Color.Black
        Me.nudMinuteSteps.Location = New System.Drawing.Point(496, 5)
        Me.nudMinuteSteps.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudMinuteSteps.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMinuteSteps.Name = "nudMinuteSteps"
        Me.nudMinuteSteps.Size = New System.Drawing.Size(50, 26)
        Me.nudMinuteSteps.TabIndex = 2
        Me.nudMinuteSteps.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(389, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "inclusive in"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(216, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 20)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "to"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "From"
        '
        'dtpEndTime
        '
        Me.dtpEndTime.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpEndTime.CustomFormat = "HH:mm"
        Me.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndTime.Location = New System.Drawing.Point(260, 5)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.Size = New System.Drawing.Size(112, 26)
        Me.dtpEndTime.TabIndex = 1
        Me.dtpEndTime.Value = New Date(2016, 7, 4, 23, 59, 59, 0)
        '
        'dtpStartTime
        '
        Me.dtpStartTime.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpStartTime.CustomFormat = "HH:mm"
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartTime.Location = New System.Drawing.Point(76, 5)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.Size = New System.Drawing.Size(114, 26)
        Me.dtpStartTime.TabIndex = 0
        Me.dtpStartTime.Value = New Date(2016, 7, 4, 0, 0, 0, 0)
        '
        'chkTimed
        '
        Me.chkTimed.AutoSize = True
        Me.chkTimed.Enabled = False
        Me.chkTimed.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkTimed.Location = New System.Drawing.Point(16, 260)
        Me.chkTimed.Name = "chkTimed"
        Me.chkTimed.Size = New System.Drawing.Size(103, 24)
        Me.chkTimed.TabIndex = 4
        Me.chkTimed.Text = "Timed files"
        Me.chkTimed.UseVisualStyleBackColor = True
        '
        'lstMonitor
        '
        Me.lstMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMonitor.ForeColor = System.Drawing.Color.Black
        Me.lstMonitor.FormattingEnabled = True
        Me.lstMonitor.ItemHeight = 15
        Me.lstMonitor.Location = New System.Drawing.Point(6, 333)
        Me.lstMonitor.Name = "lstMonitor"
        Me.lstMonitor.Size = New System.Drawing.Size(605, 229)
        Me.lstMonitor.TabIndex = 6
        '
        'cmdStart
        '
        Me.cmdStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.Color.Black
        Me.cmdStart.Location = New System.Drawing.Point(621, 336)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(97, 68)
        Me.cmdStart.TabIndex = 5
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdErrors
        '
        Me.cmdErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdErrors.ForeColor = System.Drawing.Color.Black
        Me.cmdErrors.Location = New System.Drawing.Point(621, 410)
        Me.cmdErrors.Name = "cmdErrors"
        Me.cmdErrors.Size = New System.Drawing.Size(97, 44)
        Me.cmdErrors.TabIndex = 14
        Me.cmdErrors.TabStop = False
        Me.cmdErrors.Text = "View failed images list"
        Me.cmdErrors.UseVisualStyleBackColor = True
        Me.cmdErrors.Visible = False
        '
        'cmdLoadPair
        '
        Me.cmdLoadPair.FlatAppearance.BorderSize = 0
        Me.cmdLoadPair.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdLoadPair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLoadPair.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoadPair.ForeColor = System.Drawing.Color.Black
        Me.cmdLoadPair.Location = New System.Drawing.Point(508, 5)
        Me.cmdLoadPair.Name = "cmdLoadPair"
        Me.cmdLoadPair.Size = New System.Drawing.Size(135, 27)
        Me.cmdLoadPair.TabIndex = 15
        Me.cmdLoadPair.Text = "Load saved pair"
        Me.cmdLoadPair.UseVisualStyleBackColor = True
        Me.cmdLoadPair.Visible = False
        '
        'cmdSavePair
        '
        Me.cmdSavePair.FlatAppearance.BorderSize = 0
        Me.cmdSavePair.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSavePair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSavePair.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePair.ForeColor = System.Drawing.Color.Black
        Me.cmdSavePair.Location = New System.Drawing.Point(621, 460)
        Me.cmdSavePair.Name = "cmdSavePair"
        Me.cmdSavePair.Size = New System.Drawing.Size(97, 37)
        Me.cmdSavePair.TabIndex = 16
        Me.cmdSavePair.Text = "Save this pair"
        Me.cmdSavePair.UseVisualStyleBackColor = True
        Me.cmdSavePair.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Black
        Me.cmdClose.Location = New System.Drawing.Point(621, 503)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(97, 59)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "&Close Form"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'chkYMDFolder
        '
        Me.chkYMDFolder.AutoSize = True
        Me.chkYMDFolder.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkYMDFolder.Location = New System.Drawing.Point(218, 17)
        Me.chkYMDFolder.Name = "chkYMDFolder"
        Me.chkYMDFolder.Size = New System.Drawing.Size(176, 24)
        Me.chkYMDFolder.TabIndex = 18
        Me.chkYMDFolder.Text = "Y/M/D Source Folder"
        Me.chkYMDFolder.UseVisualStyleBackColor = True
        '
        'txtTargetFolder
        '
        Me.txtTargetFolder.ForeColor = System.Drawing.Color.Black
        Me.txtTargetFolder.Location = New System.Drawing.Point(16, 110)
        Me.txtTargetFolder.Name = "txtTargetFolder"
        Me.txtTargetFolder.Size = New System.Drawing.Size(703, 26)
        Me.txtTargetFolder.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(286, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Target Folder (if blank uses the default)"
        '
        'cmdSelectTarget
        '
        Me.cmdSelectTarget.FlatAppearance.BorderSize = 0
        Me.cmdSelectTarget.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSelectTarget.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelectTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectTarget.ForeColor = System.Drawing.Color.Black
        Me.cmdSelectTarget.Location = New System.Drawing.Point(508, 80)
        Me.cmdSelectTarget.Name = "cmdSelectTarget"
        Me.cmdSelectTarget.Size = New System.Drawing.Size(135, 27)
        Me.cmdSelectTarget.TabIndex = 21
        Me.cmdSelectTarget.Text = "Select Target"
        Me.cmdSelectTarget.UseVisualStyleBackColor = True
        '
        'chkFolderInTargetFilename
        '
        Me.chkFolderInTargetFilename.AutoSize = True
        Me.chkFolderInTargetFilename.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkFolderInTargetFilename.Location = New System.Drawing.Point(218, 147)
        Me.chkFolderInTargetFilename.Name = "chkFolderInTargetFilename"
        Me.chkFolderInTargetFilename.Size = New System.Drawing.Size(319, 24)
        Me.chkFolderInTargetFilename.TabIndex = 22
        Me.chkFolderInTargetFilename.Text = "Target file mask includes the target folder"
        Me.chkFolderInTargetFilename.UseVisualStyleBackColor = True
        '
        'ISCollectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(731, 594)
        Me.Controls.Add(Me.chkFolderInTargetFilename)
        Me.Controls.Add(Me.cmdSelectTarget)
        Me.Controls.Add(Me.txtTargetFolder)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkYMDFolder)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSavePair)
        Me.Controls.Add(Me.cmdLoadPair)
        Me.Controls.Add(Me.cmdErrors)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lstMonitor)
        Me.Controls.Add(Me.chkTimed)
        Me.Controls.Add(Me.pnlTimed)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.txtTargetFileMask)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.txtURLMask)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ISCollectionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Image Series Collection Tool"
        Me.pnlTimed.ResumeLayout(False)
        Me.pnlTimed.PerformLayout()
        CType(Me.nudMinuteSteps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtURLMask As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents txtTargetFileMask As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlTimed As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudMinuteSteps As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTimed As System.Windows.Forms.CheckBox
    Friend WithEvents lstMonitor As System.Windows.Forms.ListBox
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdErrors As System.Windows.Forms.Button
    Friend WithEvents cmdLoadPair As System.Windows.Forms.Button
    Friend WithEvents cmdSavePair As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents chkYMDFolder As System.Windows.Forms.CheckBox
    Friend WithEvents txtTargetFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdSelectTarget As System.Windows.Forms.Button
    Friend WithEvents chkFolderInTargetFilename As System.Windows.Forms.CheckBox
End Class
