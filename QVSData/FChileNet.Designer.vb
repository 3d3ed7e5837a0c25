<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FChileNet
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
        Me.lstProgress = New System.Windows.Forms.ListBox()
        Me.cmdBeginDownload = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pnlDates = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCSVOnly = New System.Windows.Forms.Label()
        Me.optSaveToCSVOnly = New System.Windows.Forms.RadioButton()
        Me.optSaveToDBCSV = New System.Windows.Forms.RadioButton()
        Me.optSaveToDB = New System.Windows.Forms.RadioButton()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optDownload = New System.Windows.Forms.RadioButton()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.cboDays = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlSQLOnly = New System.Windows.Forms.Panel()
        Me.chkAddToChile = New System.Windows.Forms.CheckBox()
        Me.pnlDates.SuspendLayout()
        Me.pnlSQLOnly.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstProgress
        '
        Me.lstProgress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstProgress.FormattingEnabled = True
        Me.lstProgress.ItemHeight = 18
        Me.lstProgress.Location = New System.Drawing.Point(19, 319)
        Me.lstProgress.Name = "lstProgress"
        Me.lstProgress.Size = New System.Drawing.Size(558, 148)
        Me.lstProgress.TabIndex = 11
        '
        'cmdBeginDownload
        '
        Me.cmdBeginDownload.Location = New System.Drawing.Point(324, 475)
        Me.cmdBeginDownload.Name = "cmdBeginDownload"
        Me.cmdBeginDownload.Size = New System.Drawing.Size(253, 42)
        Me.cmdBeginDownload.TabIndex = 5
        Me.cmdBeginDownload.Text = "&Begin the download/import"
        Me.cmdBeginDownload.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(20, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Progress"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(23, 475)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 32)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'pnlDates
        '
        Me.pnlDates.Controls.Add(Me.Label3)
        Me.pnlDates.Controls.Add(Me.lblCSVOnly)
        Me.pnlDates.Controls.Add(Me.optSaveToCSVOnly)
        Me.pnlDates.Controls.Add(Me.optSaveToDBCSV)
        Me.pnlDates.Controls.Add(Me.optSaveToDB)
        Me.pnlDates.Controls.Add(Me.dtpEndDate)
        Me.pnlDates.Controls.Add(Me.dtpStartDate)
        Me.pnlDates.Controls.Add(Me.Label2)
        Me.pnlDates.Controls.Add(Me.Label1)
        Me.pnlDates.Location = New System.Drawing.Point(7, 68)
        Me.pnlDates.Name = "pnlDates"
        Me.pnlDates.Size = New System.Drawing.Size(583, 192)
        Me.pnlDates.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Firebrick
        Me.Label3.Location = New System.Drawing.Point(3, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(575, 21)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "If the Chilean catalogue does not exist it will be created."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCSVOnly
        '
        Me.lblCSVOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSVOnly.ForeColor = System.Drawing.Color.Firebrick
        Me.lblCSVOnly.Location = New System.Drawing.Point(13, 7)
        Me.lblCSVOnly.Name = "lblCSVOnly"
        Me.lblCSVOnly.Size = New System.Drawing.Size(559, 17)
        Me.lblCSVOnly.TabIndex = 16
        Me.lblCSVOnly.Text = "The Chile data job has not been initialised. Only download to CSV file is availab" & _
            "le."
        Me.lblCSVOnly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCSVOnly.Visible = False
        '
        'optSaveToCSVOnly
        '
        Me.optSaveToCSVOnly.AutoSize = True
        Me.optSaveToCSVOnly.Location = New System.Drawing.Point(68, 143)
        Me.optSaveToCSVOnly.Name = "optSaveToCSVOnly"
        Me.optSaveToCSVOnly.Size = New System.Drawing.Size(284, 22)
        Me.optSaveToCSVOnly.TabIndex = 15
        Me.optSaveToCSVOnly.Text = "Save the downloaded data to a CSV file"
        Me.optSaveToCSVOnly.UseVisualStyleBackColor = True
        '
        'optSaveToDBCSV
        '
        Me.optSaveToDBCSV.AutoSize = True
        Me.optSaveToDBCSV.Location = New System.Drawing.Point(68, 115)
        Me.optSaveToDBCSV.Name = "optSaveToDBCSV"
        Me.optSaveToDBCSV.Size = New System.Drawing.Size(467, 22)
        Me.optSaveToDBCSV.TabIndex = 14
        Me.optSaveToDBCSV.Text = "Save the downloaded data to the database and save a copy on disk"
        Me.optSaveToDBCSV.UseVisualStyleBackColor = True
        '
        'optSaveToDB
        '
        Me.optSaveToDB.AutoSize = True
        Me.optSaveToDB.Checked = True
        Me.optSaveToDB.Location = New System.Drawing.Point(68, 87)
        Me.optSaveToDB.Name = "optSaveToDB"
        Me.optSaveToDB.Size = New System.Drawing.Size(304, 22)
        Me.optSaveToDB.TabIndex = 13
        Me.optSaveToDB.TabStop = True
        Me.optSaveToDB.Text = "Save the downloaded data to the database"
        Me.optSaveToDB.UseVisualStyleBackColor = True
        '
        'dtpEndDate
        '
        Me.dtpEndDate.CustomFormat = "dd MMMM yyyy"
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.Location = New System.Drawing.Point(395, 58)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(177, 24)
        Me.dtpEndDate.TabIndex = 10
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CustomFormat = "dd MMMM yyyy"
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(395, 29)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(177, 24)
        Me.dtpStartDate.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 61)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(361, 18)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Please select the ending date for the import (inclusive)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(366, 18)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Please select the starting date for the import (inclusive)"
        '
        'optDownload
        '
        Me.optDownload.Checked = True
        Me.optDownload.Location = New System.Drawing.Point(19, 9)
        Me.optDownload.Name = "optDownload"
        Me.optDownload.Size = New System.Drawing.Size(567, 22)
        Me.optDownload.TabIndex = 14
        Me.optDownload.TabStop = True
        Me.optDownload.Text = "Download the requested data using the dates selected below."
        Me.optDownload.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Image = My.Resources.Resources.help_32
        Me.cmdHelp.Location = New System.Drawing.Point(206, 475)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(45, 42)
        Me.cmdHelp.TabIndex = 15
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(19, 40)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(234, 22)
        Me.RadioButton1.TabIndex = 16
        Me.RadioButton1.Text = "Download data for the last"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'cboDays
        '
        Me.cboDays.FormattingEnabled = True
        Me.cboDays.Items.AddRange(New Object() {"30", "40", "50", "60", "70", "80", "90"})
        Me.cboDays.Location = New System.Drawing.Point(259, 36)
        Me.cboDays.Name = "cboDays"
        Me.cboDays.Size = New System.Drawing.Size(65, 26)
        Me.cboDays.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(331, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(203, 18)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "days and check the database."
        '
        'pnlSQLOnly
        '
        Me.pnlSQLOnly.Controls.Add(Me.chkAddToChile)
        Me.pnlSQLOnly.Location = New System.Drawing.Point(71, 266)
        Me.pnlSQLOnly.Name = "pnlSQLOnly"
        Me.pnlSQLOnly.Size = New System.Drawing.Size(514, 33)
        Me.pnlSQLOnly.TabIndex = 19
        Me.pnlSQLOnly.Visible = False
        '
        'chkAddToChile
        '
        Me.chkAddToChile.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAddToChile.Checked = True
        Me.chkAddToChile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddToChile.Location = New System.Drawing.Point(38, 6)
        Me.chkAddToChile.Name = "chkAddToChile"
        Me.chkAddToChile.Size = New System.Drawing.Size(468, 24)
        Me.chkAddToChile.TabIndex = 10
        Me.chkAddToChile.Text = "Add the data to the Chile 'original data' catalogue"
        Me.chkAddToChile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAddToChile.UseVisualStyleBackColor = True
        '
        'FChileNet
        '
        Me.AcceptButton = Me.cmdBeginDownload
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(598, 531)
        Me.Controls.Add(Me.pnlSQLOnly)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboDays)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.optDownload)
        Me.Controls.Add(Me.pnlDates)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdBeginDownload)
        Me.Controls.Add(Me.lstProgress)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FChileNet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chilean Data Capture"
        Me.pnlDates.ResumeLayout(False)
        Me.pnlDates.PerformLayout()
        Me.pnlSQLOnly.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstProgress As System.Windows.Forms.ListBox
    Friend WithEvents cmdBeginDownload As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pnlDates As System.Windows.Forms.Panel
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optDownload As System.Windows.Forms.RadioButton
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cboDays As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlSQLOnly As System.Windows.Forms.Panel
    Friend WithEvents chkAddToChile As System.Windows.Forms.CheckBox
    Friend WithEvents optSaveToCSVOnly As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveToDBCSV As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveToDB As System.Windows.Forms.RadioButton
    Friend WithEvents lblCSVOnly As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
