<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAnalysisListPick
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
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.optAggregated = New System.Windows.Forms.RadioButton()
        Me.optBanded = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudMagColumn = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudDateColumn = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtOutFileName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdDoIt = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboDateFormat = New System.Windows.Forms.ComboBox()
        Me.cboScaleFactor = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkGrandTotal = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpFirstDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSetFolder = New System.Windows.Forms.Button()
        Me.lblOutFolder = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdFindFile = New System.Windows.Forms.Button()
        Me.lblInFile = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.dcbTop = New GarreRix.BRIRENIXControlBox()
        Me.pnlBack.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudMagColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDateColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBack.Controls.Add(Me.Label11)
        Me.pnlBack.Controls.Add(Me.optAggregated)
        Me.pnlBack.Controls.Add(Me.optBanded)
        Me.pnlBack.Controls.Add(Me.GroupBox1)
        Me.pnlBack.Controls.Add(Me.Label10)
        Me.pnlBack.Controls.Add(Me.txtOutFileName)
        Me.pnlBack.Controls.Add(Me.Label9)
        Me.pnlBack.Controls.Add(Me.cmdDoIt)
        Me.pnlBack.Controls.Add(Me.Label7)
        Me.pnlBack.Controls.Add(Me.cboDateFormat)
        Me.pnlBack.Controls.Add(Me.cboScaleFactor)
        Me.pnlBack.Controls.Add(Me.Label5)
        Me.pnlBack.Controls.Add(Me.chkGrandTotal)
        Me.pnlBack.Controls.Add(Me.Label4)
        Me.pnlBack.Controls.Add(Me.dtpFirstDate)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.cmdSetFolder)
        Me.pnlBack.Controls.Add(Me.lblOutFolder)
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.cmdFindFile)
        Me.pnlBack.Controls.Add(Me.lblInFile)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.cboPeriod)
        Me.pnlBack.Location = New System.Drawing.Point(2, 31)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(637, 551)
        Me.pnlBack.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Khaki
        Me.Label11.Location = New System.Drawing.Point(42, 308)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(584, 18)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "All formats shown as based on 31st of October, 1947 (Time formats do not matter)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optAggregated
        '
        Me.optAggregated.AutoSize = True
        Me.optAggregated.ForeColor = System.Drawing.Color.White
        Me.optAggregated.Location = New System.Drawing.Point(287, 336)
        Me.optAggregated.Name = "optAggregated"
        Me.optAggregated.Size = New System.Drawing.Size(148, 22)
        Me.optAggregated.TabIndex = 16
        Me.optAggregated.Text = "Group Magnitudes"
        Me.optAggregated.UseVisualStyleBackColor = True
        '
        'optBanded
        '
        Me.optBanded.AutoSize = True
        Me.optBanded.Checked = True
        Me.optBanded.ForeColor = System.Drawing.Color.White
        Me.optBanded.Location = New System.Drawing.Point(39, 336)
        Me.optBanded.Name = "optBanded"
        Me.optBanded.Size = New System.Drawing.Size(208, 22)
        Me.optBanded.TabIndex = 15
        Me.optBanded.TabStop = True
        Me.optBanded.Text = "Show each magnitude band"
        Me.optBanded.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudMagColumn)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.nudDateColumn)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 409)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(617, 81)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Column Numbers?"
        '
        'nudMagColumn
        '
        Me.nudMagColumn.Location = New System.Drawing.Point(517, 50)
        Me.nudMagColumn.Name = "nudMagColumn"
        Me.nudMagColumn.Size = New System.Drawing.Size(73, 24)
        Me.nudMagColumn.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(89, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(422, 22)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Magnitude Col (See index note above)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDateColumn
        '
        Me.nudDateColumn.Location = New System.Drawing.Point(517, 18)
        Me.nudDateColumn.Name = "nudDateColumn"
        Me.nudDateColumn.Size = New System.Drawing.Size(73, 24)
        Me.nudDateColumn.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(92, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(419, 22)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "The number of the date column (Use 0-based index: First = 0)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Khaki
        Me.Label10.Location = New System.Drawing.Point(327, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 18)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Do not add an extension"
        '
        'txtOutFileName
        '
        Me.txtOutFileName.Location = New System.Drawing.Point(195, 157)
        Me.txtOutFileName.Name = "txtOutFileName"
        Me.txtOutFileName.Size = New System.Drawing.Size(433, 24)
        Me.txtOutFileName.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(9, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(180, 18)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Output File Name"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDoIt
        '
        Me.cmdDoIt.Location = New System.Drawing.Point(397, 505)
        Me.cmdDoIt.Name = "cmdDoIt"
        Me.cmdDoIt.Size = New System.Drawing.Size(222, 34)
        Me.cmdDoIt.TabIndex = 21
        Me.cmdDoIt.Text = "&Perform the analysis"
        Me.cmdDoIt.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(9, 282)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(208, 18)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Format Of Incoming Date"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDateFormat
        '
        Me.cboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Location = New System.Drawing.Point(223, 279)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(403, 26)
        Me.cboDateFormat.TabIndex = 14
        '
        'cboScaleFactor
        '
        Me.cboScaleFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScaleFactor.FormattingEnabled = True
        Me.cboScaleFactor.Location = New System.Drawing.Point(499, 367)
        Me.cboScaleFactor.Name = "cboScaleFactor"
        Me.cboScaleFactor.Size = New System.Drawing.Size(120, 26)
        Me.cboScaleFactor.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(39, 370)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(454, 18)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Scale factor to be applied to the energy of the output"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkGrandTotal
        '
        Me.chkGrandTotal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkGrandTotal.ForeColor = System.Drawing.Color.White
        Me.chkGrandTotal.Location = New System.Drawing.Point(457, 335)
        Me.chkGrandTotal.Name = "chkGrandTotal"
        Me.chkGrandTotal.Size = New System.Drawing.Size(162, 27)
        Me.chkGrandTotal.TabIndex = 17
        Me.chkGrandTotal.Text = "Grand Total?"
        Me.chkGrandTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkGrandTotal.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(9, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(208, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Type Of Grouping"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpFirstDate
        '
        Me.dtpFirstDate.Location = New System.Drawing.Point(457, 216)
        Me.dtpFirstDate.Name = "dtpFirstDate"
        Me.dtpFirstDate.Size = New System.Drawing.Size(169, 24)
        Me.dtpFirstDate.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(9, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(442, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Start date for the first period (even if there is no event that day)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSetFolder
        '
        Me.cmdSetFolder.Location = New System.Drawing.Point(555, 105)
        Me.cmdSetFolder.Name = "cmdSetFolder"
        Me.cmdSetFolder.Size = New System.Drawing.Size(71, 43)
        Me.cmdSetFolder.TabIndex = 5
        Me.cmdSetFolder.Text = "&Set"
        Me.cmdSetFolder.UseVisualStyleBackColor = True
        '
        'lblOutFolder
        '
        Me.lblOutFolder.BackColor = System.Drawing.Color.AliceBlue
        Me.lblOutFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutFolder.Location = New System.Drawing.Point(9, 105)
        Me.lblOutFolder.Name = "lblOutFolder"
        Me.lblOutFolder.Size = New System.Drawing.Size(540, 43)
        Me.lblOutFolder.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(392, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Select the ouptut folder for the results (click the Set button)"
        '
        'cmdFindFile
        '
        Me.cmdFindFile.Location = New System.Drawing.Point(555, 31)
        Me.cmdFindFile.Name = "cmdFindFile"
        Me.cmdFindFile.Size = New System.Drawing.Size(71, 43)
        Me.cmdFindFile.TabIndex = 2
        Me.cmdFindFile.Text = "&Find"
        Me.cmdFindFile.UseVisualStyleBackColor = True
        '
        'lblInFile
        '
        Me.lblInFile.BackColor = System.Drawing.Color.AliceBlue
        Me.lblInFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInFile.Location = New System.Drawing.Point(9, 31)
        Me.lblInFile.Name = "lblInFile"
        Me.lblInFile.Size = New System.Drawing.Size(540, 43)
        Me.lblInFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(412, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the file to be used in this analysis (click the Find button)"
        '
        'cboPeriod
        '
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Location = New System.Drawing.Point(223, 246)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(403, 26)
        Me.cboPeriod.TabIndex = 12
        '
        'dcbTop
        '
        Me.dcbTop.BackColor = System.Drawing.Color.SlateGray
        Me.dcbTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dcbTop.Caption = "Analysis From File - Picker"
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
        Me.dcbTop.Size = New System.Drawing.Size(641, 30)
        Me.dcbTop.TabIndex = 0
        '
        'FAnalysisListPick
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(641, 585)
        Me.Controls.Add(Me.dcbTop)
        Me.Controls.Add(Me.pnlBack)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FAnalysisListPick"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analysis From File - Picker"
        Me.pnlBack.ResumeLayout(False)
        Me.pnlBack.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudMagColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDateColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents dcbTop As GarreRix.BRIRENIXControlBox
    Friend WithEvents cmdSetFolder As System.Windows.Forms.Button
    Friend WithEvents lblOutFolder As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdFindFile As System.Windows.Forms.Button
    Friend WithEvents lblInFile As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents dtpFirstDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkGrandTotal As System.Windows.Forms.CheckBox
    Friend WithEvents cboScaleFactor As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtOutFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdDoIt As System.Windows.Forms.Button
    Friend WithEvents optAggregated As System.Windows.Forms.RadioButton
    Friend WithEvents optBanded As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudMagColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudDateColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
