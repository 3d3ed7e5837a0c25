<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FGreeceUpdate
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.cboYear = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dcbTop = New GarreRix.BRIRENIXControlBox()
        Me.pnlLimit = New System.Windows.Forms.Panel()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.chkLimit = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstEvents = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlLimit.SuspendLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Khaki
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(716, 45)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "This may be used to perform updates to the NOA data, including filling in where t" & _
    "he normal import has failed due to the short NOA time frame."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Khaki
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(716, 45)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "The process is Internet intensive as the data accessed does not have the ID number" & _
    "s and the program must branch out to the HTML link for each event to get the cor" & _
    "rect IDs"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Month to be checked"
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cboMonth.Location = New System.Drawing.Point(181, 147)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(123, 26)
        Me.cboMonth.TabIndex = 0
        '
        'cboYear
        '
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.Location = New System.Drawing.Point(497, 147)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(90, 26)
        Me.cboYear.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(335, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Year to be checked"
        '
        'dcbTop
        '
        Me.dcbTop.BackColor = System.Drawing.Color.DimGray
        Me.dcbTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dcbTop.Caption = "NOA Updater"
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
        Me.dcbTop.MaximiseVisible = True
        Me.dcbTop.MinBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MinimiseEnabled = True
        Me.dcbTop.MinimiseVisible = True
        Me.dcbTop.Name = "dcbTop"
        Me.dcbTop.Size = New System.Drawing.Size(740, 35)
        Me.dcbTop.TabIndex = 11
        '
        'pnlLimit
        '
        Me.pnlLimit.BackColor = System.Drawing.Color.Transparent
        Me.pnlLimit.Controls.Add(Me.picInfo)
        Me.pnlLimit.Controls.Add(Me.Label7)
        Me.pnlLimit.Controls.Add(Me.Label6)
        Me.pnlLimit.Controls.Add(Me.dtpEnd)
        Me.pnlLimit.Controls.Add(Me.Label5)
        Me.pnlLimit.Controls.Add(Me.dtpStart)
        Me.pnlLimit.Enabled = False
        Me.pnlLimit.Location = New System.Drawing.Point(15, 211)
        Me.pnlLimit.Name = "pnlLimit"
        Me.pnlLimit.Size = New System.Drawing.Size(713, 50)
        Me.pnlLimit.TabIndex = 3
        '
        'picInfo
        '
        Me.picInfo.BackgroundImage = My.Resources.Resources.info_16
        Me.picInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picInfo.Location = New System.Drawing.Point(661, 13)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(31, 27)
        Me.picInfo.TabIndex = 5
        Me.picInfo.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(565, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "inclusive"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(312, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 18)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "End at:"
        '
        'dtpEnd
        '
        Me.dtpEnd.Location = New System.Drawing.Point(372, 13)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(174, 24)
        Me.dtpEnd.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(19, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 18)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Start at:"
        '
        'dtpStart
        '
        Me.dtpStart.Location = New System.Drawing.Point(94, 13)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(174, 24)
        Me.dtpStart.TabIndex = 1
        '
        'chkLimit
        '
        Me.chkLimit.BackColor = System.Drawing.Color.Transparent
        Me.chkLimit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLimit.ForeColor = System.Drawing.Color.White
        Me.chkLimit.Location = New System.Drawing.Point(15, 179)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(675, 28)
        Me.chkLimit.TabIndex = 2
        Me.chkLimit.Text = "If you are on a slow Internet connection do you wish to limit the scope (days)?"
        Me.chkLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLimit.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(472, 270)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(255, 38)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "&Import the data"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lstEvents
        '
        Me.lstEvents.BackColor = System.Drawing.Color.LightGray
        Me.lstEvents.FormattingEnabled = True
        Me.lstEvents.ItemHeight = 18
        Me.lstEvents.Location = New System.Drawing.Point(15, 331)
        Me.lstEvents.Name = "lstEvents"
        Me.lstEvents.Size = New System.Drawing.Size(711, 166)
        Me.lstEvents.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(21, 307)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 18)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Events processed:"
        '
        'FGreeceUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.Resources.LightSlateGreyButtonised600
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(740, 525)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lstEvents)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkLimit)
        Me.Controls.Add(Me.pnlLimit)
        Me.Controls.Add(Me.dcbTop)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FGreeceUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NOA Updater"
        Me.pnlLimit.ResumeLayout(False)
        Me.pnlLimit.PerformLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dcbTop As GarreRix.BRIRENIXControlBox
    Friend WithEvents pnlLimit As System.Windows.Forms.Panel
    Friend WithEvents chkLimit As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lstEvents As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
