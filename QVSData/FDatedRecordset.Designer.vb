<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDatedRecordset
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
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGetData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnOpenFolder = New System.Windows.Forms.ToolStripButton()
        Me.dtpFirst = New System.Windows.Forms.DateTimePicker()
        Me.dtpLast = New System.Windows.Forms.DateTimePicker()
        Me.lblFirstDateCap = New System.Windows.Forms.Label()
        Me.lblLastDateCap = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.chkOutputCSV = New System.Windows.Forms.CheckBox()
        Me.chkOpenFolder = New System.Windows.Forms.CheckBox()
        Me.chkCloseForm = New System.Windows.Forms.CheckBox()
        Me.chkAdd2DB = New System.Windows.Forms.CheckBox()
        Me.chkSQLOutput = New System.Windows.Forms.CheckBox()
        Me.lblDatesNote = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSetupCSV = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.menu_slice_purpledrk
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnClose, Me.tsbtnGetData, Me.ToolStripSeparator1, Me.tsbtnOpenFolder})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(589, 35)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.ForeColor = System.Drawing.Color.Black
        Me.tsbtnClose.Image = My.Resources.Resources.close_24
        Me.tsbtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(81, 32)
        Me.tsbtnClose.Text = "&Close"
        '
        'tsbtnGetData
        '
        Me.tsbtnGetData.ForeColor = System.Drawing.Color.Black
        Me.tsbtnGetData.Image = My.Resources.Resources.web_24
        Me.tsbtnGetData.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnGetData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGetData.Name = "tsbtnGetData"
        Me.tsbtnGetData.Size = New System.Drawing.Size(146, 32)
        Me.tsbtnGetData.Text = "&Get The Data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'tsbtnOpenFolder
        '
        Me.tsbtnOpenFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpenFolder.Image = My.Resources.Resources.folder_open_16
        Me.tsbtnOpenFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpenFolder.Name = "tsbtnOpenFolder"
        Me.tsbtnOpenFolder.Size = New System.Drawing.Size(23, 32)
        Me.tsbtnOpenFolder.Text = "&Go to folder"
        Me.tsbtnOpenFolder.ToolTipText = "Open the download folder without closing the form."
        '
        'dtpFirst
        '
        Me.dtpFirst.CustomFormat = "dd MMMM yyyy"
        Me.dtpFirst.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFirst.Location = New System.Drawing.Point(63, 109)
        Me.dtpFirst.Name = "dtpFirst"
        Me.dtpFirst.Size = New System.Drawing.Size(181, 24)
        Me.dtpFirst.TabIndex = 0
        '
        'dtpLast
        '
        Me.dtpLast.CustomFormat = "dd MMMM yyyy"
        Me.dtpLast.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLast.Location = New System.Drawing.Point(343, 109)
        Me.dtpLast.Name = "dtpLast"
        Me.dtpLast.Size = New System.Drawing.Size(181, 24)
        Me.dtpLast.TabIndex = 1
        '
        'lblFirstDateCap
        '
        Me.lblFirstDateCap.AutoSize = True
        Me.lblFirstDateCap.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstDateCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstDateCap.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblFirstDateCap.Location = New System.Drawing.Point(63, 88)
        Me.lblFirstDateCap.Name = "lblFirstDateCap"
        Me.lblFirstDateCap.Size = New System.Drawing.Size(154, 18)
        Me.lblFirstDateCap.TabIndex = 3
        Me.lblFirstDateCap.Text = "First Date Required"
        '
        'lblLastDateCap
        '
        Me.lblLastDateCap.AutoSize = True
        Me.lblLastDateCap.BackColor = System.Drawing.Color.Transparent
        Me.lblLastDateCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastDateCap.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblLastDateCap.Location = New System.Drawing.Point(343, 88)
        Me.lblLastDateCap.Name = "lblLastDateCap"
        Me.lblLastDateCap.Size = New System.Drawing.Size(152, 18)
        Me.lblLastDateCap.TabIndex = 4
        Me.lblLastDateCap.Text = "Last Date Required"
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(12, 42)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(565, 34)
        Me.lblHeader.TabIndex = 5
        Me.lblHeader.Text = "EMSC KML File"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResult
        '
        Me.lblResult.BackColor = System.Drawing.Color.Transparent
        Me.lblResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResult.ForeColor = System.Drawing.Color.White
        Me.lblResult.Location = New System.Drawing.Point(28, 367)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(531, 45)
        Me.lblResult.TabIndex = 6
        Me.lblResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkOutputCSV
        '
        Me.chkOutputCSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOutputCSV.BackColor = System.Drawing.Color.Transparent
        Me.chkOutputCSV.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOutputCSV.Checked = True
        Me.chkOutputCSV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOutputCSV.ForeColor = System.Drawing.Color.Gainsboro
        Me.chkOutputCSV.Location = New System.Drawing.Point(87, 181)
        Me.chkOutputCSV.Name = "chkOutputCSV"
        Me.chkOutputCSV.Size = New System.Drawing.Size(394, 48)
        Me.chkOutputCSV.TabIndex = 7
        Me.chkOutputCSV.Text = "Output CSV if ticked otherwise native format (XML-NZ or KML-EMSC. Chile/Taiwan ar" & _
            "e always CSV.)"
        Me.chkOutputCSV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOutputCSV.UseVisualStyleBackColor = False
        '
        'chkOpenFolder
        '
        Me.chkOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOpenFolder.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenFolder.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOpenFolder.Checked = True
        Me.chkOpenFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenFolder.ForeColor = System.Drawing.Color.White
        Me.chkOpenFolder.Location = New System.Drawing.Point(87, 236)
        Me.chkOpenFolder.Name = "chkOpenFolder"
        Me.chkOpenFolder.Size = New System.Drawing.Size(394, 22)
        Me.chkOpenFolder.TabIndex = 8
        Me.chkOpenFolder.Text = "Open the download folder on completion."
        Me.chkOpenFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOpenFolder.UseVisualStyleBackColor = False
        '
        'chkCloseForm
        '
        Me.chkCloseForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCloseForm.BackColor = System.Drawing.Color.Transparent
        Me.chkCloseForm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCloseForm.Checked = True
        Me.chkCloseForm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCloseForm.ForeColor = System.Drawing.Color.White
        Me.chkCloseForm.Location = New System.Drawing.Point(87, 264)
        Me.chkCloseForm.Name = "chkCloseForm"
        Me.chkCloseForm.Size = New System.Drawing.Size(394, 22)
        Me.chkCloseForm.TabIndex = 9
        Me.chkCloseForm.Text = "Close the form on completion."
        Me.chkCloseForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCloseForm.UseVisualStyleBackColor = False
        '
        'chkAdd2DB
        '
        Me.chkAdd2DB.BackColor = System.Drawing.Color.Transparent
        Me.chkAdd2DB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdd2DB.Enabled = False
        Me.chkAdd2DB.ForeColor = System.Drawing.Color.White
        Me.chkAdd2DB.Location = New System.Drawing.Point(87, 292)
        Me.chkAdd2DB.Name = "chkAdd2DB"
        Me.chkAdd2DB.Size = New System.Drawing.Size(394, 26)
        Me.chkAdd2DB.TabIndex = 10
        Me.chkAdd2DB.Text = "Add the data to the database table."
        Me.chkAdd2DB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdd2DB.UseVisualStyleBackColor = False
        Me.chkAdd2DB.Visible = False
        '
        'chkSQLOutput
        '
        Me.chkSQLOutput.BackColor = System.Drawing.Color.Transparent
        Me.chkSQLOutput.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSQLOutput.ForeColor = System.Drawing.Color.White
        Me.chkSQLOutput.Location = New System.Drawing.Point(87, 319)
        Me.chkSQLOutput.Name = "chkSQLOutput"
        Me.chkSQLOutput.Size = New System.Drawing.Size(394, 26)
        Me.chkSQLOutput.TabIndex = 11
        Me.chkSQLOutput.Text = "Create SQL Formatted output file"
        Me.chkSQLOutput.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSQLOutput.UseVisualStyleBackColor = False
        Me.chkSQLOutput.Visible = False
        '
        'lblDatesNote
        '
        Me.lblDatesNote.BackColor = System.Drawing.Color.Transparent
        Me.lblDatesNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatesNote.ForeColor = System.Drawing.Color.Khaki
        Me.lblDatesNote.Location = New System.Drawing.Point(12, 144)
        Me.lblDatesNote.Name = "lblDatesNote"
        Me.lblDatesNote.Size = New System.Drawing.Size(565, 35)
        Me.lblDatesNote.TabIndex = 12
        Me.lblDatesNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDatesNote.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Khaki
        Me.Label1.Location = New System.Drawing.Point(30, 349)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Messages"
        '
        'cmdSetupCSV
        '
        Me.cmdSetupCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetupCSV.Location = New System.Drawing.Point(507, 187)
        Me.cmdSetupCSV.Name = "cmdSetupCSV"
        Me.cmdSetupCSV.Size = New System.Drawing.Size(69, 41)
        Me.cmdSetupCSV.TabIndex = 14
        Me.cmdSetupCSV.Text = "&Setup CSV"
        Me.cmdSetupCSV.UseVisualStyleBackColor = True
        Me.cmdSetupCSV.Visible = False
        '
        'FDatedRecordset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.Resources.MagBlueFade600x300
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(589, 426)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSetupCSV)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDatesNote)
        Me.Controls.Add(Me.chkSQLOutput)
        Me.Controls.Add(Me.chkAdd2DB)
        Me.Controls.Add(Me.chkCloseForm)
        Me.Controls.Add(Me.chkOpenFolder)
        Me.Controls.Add(Me.chkOutputCSV)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblLastDateCap)
        Me.Controls.Add(Me.lblFirstDateCap)
        Me.Controls.Add(Me.dtpLast)
        Me.Controls.Add(Me.dtpFirst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FDatedRecordset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Get Dated Recordset"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtpFirst As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpLast As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFirstDateCap As System.Windows.Forms.Label
    Friend WithEvents tsbtnGetData As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblLastDateCap As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents chkOutputCSV As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenFolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkCloseForm As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnOpenFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAdd2DB As System.Windows.Forms.CheckBox
    Friend WithEvents chkSQLOutput As System.Windows.Forms.CheckBox
    Friend WithEvents lblDatesNote As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSetupCSV As System.Windows.Forms.Button
End Class
