<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEqAddEdit
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.gboxSource = New System.Windows.Forms.GroupBox()
        Me.txtNetSource = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDataProvider = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQuakeID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gboxDates = New System.Windows.Forms.GroupBox()
        Me.nudLon = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudLat = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpQuakeTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpQuakeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gboxMagnitude = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudStns = New System.Windows.Forms.NumericUpDown()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboDType = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.cboMagType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudMag = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkFelt = New System.Windows.Forms.CheckBox()
        Me.gboxSource.SuspendLayout()
        Me.gboxDates.SuspendLayout()
        CType(Me.nudLon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxMagnitude.SuspendLayout()
        CType(Me.nudStns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gboxSource
        '
        Me.gboxSource.Controls.Add(Me.txtNetSource)
        Me.gboxSource.Controls.Add(Me.Label3)
        Me.gboxSource.Controls.Add(Me.cboDataProvider)
        Me.gboxSource.Controls.Add(Me.Label2)
        Me.gboxSource.Controls.Add(Me.txtQuakeID)
        Me.gboxSource.Controls.Add(Me.Label1)
        Me.gboxSource.Enabled = False
        Me.gboxSource.Location = New System.Drawing.Point(4, 12)
        Me.gboxSource.Name = "gboxSource"
        Me.gboxSource.Size = New System.Drawing.Size(214, 170)
        Me.gboxSource.TabIndex = 0
        Me.gboxSource.TabStop = False
        Me.gboxSource.Text = "Source Data"
        '
        'txtNetSource
        '
        Me.txtNetSource.Location = New System.Drawing.Point(8, 139)
        Me.txtNetSource.MaxLength = 5
        Me.txtNetSource.Name = "txtNetSource"
        Me.txtNetSource.Size = New System.Drawing.Size(69, 22)
        Me.txtNetSource.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtNetSource, "Only used for USGS quakes")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Network Source"
        '
        'cboDataProvider
        '
        Me.cboDataProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataProvider.FormattingEnabled = True
        Me.cboDataProvider.Location = New System.Drawing.Point(8, 37)
        Me.cboDataProvider.Name = "cboDataProvider"
        Me.cboDataProvider.Size = New System.Drawing.Size(120, 24)
        Me.cboDataProvider.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data Provider"
        '
        'txtQuakeID
        '
        Me.txtQuakeID.Location = New System.Drawing.Point(8, 89)
        Me.txtQuakeID.MaxLength = 50
        Me.txtQuakeID.Name = "txtQuakeID"
        Me.txtQuakeID.Size = New System.Drawing.Size(197, 22)
        Me.txtQuakeID.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Earthquake ID"
        '
        'gboxDates
        '
        Me.gboxDates.Controls.Add(Me.nudLon)
        Me.gboxDates.Controls.Add(Me.Label9)
        Me.gboxDates.Controls.Add(Me.nudLat)
        Me.gboxDates.Controls.Add(Me.Label8)
        Me.gboxDates.Controls.Add(Me.Label7)
        Me.gboxDates.Controls.Add(Me.Label5)
        Me.gboxDates.Controls.Add(Me.dtpQuakeTime)
        Me.gboxDates.Controls.Add(Me.dtpQuakeDate)
        Me.gboxDates.Controls.Add(Me.Label4)
        Me.gboxDates.Controls.Add(Me.txtLocation)
        Me.gboxDates.Controls.Add(Me.Label6)
        Me.gboxDates.Location = New System.Drawing.Point(4, 320)
        Me.gboxDates.Name = "gboxDates"
        Me.gboxDates.Size = New System.Drawing.Size(214, 182)
        Me.gboxDates.TabIndex = 2
        Me.gboxDates.TabStop = False
        Me.gboxDates.Text = "Date && Location"
        '
        'nudLon
        '
        Me.nudLon.DecimalPlaces = 5
        Me.nudLon.Location = New System.Drawing.Point(114, 102)
        Me.nudLon.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudLon.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.nudLon.Name = "nudLon"
        Me.nudLon.Size = New System.Drawing.Size(91, 22)
        Me.nudLon.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(114, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Longitude"
        '
        'nudLat
        '
        Me.nudLat.DecimalPlaces = 5
        Me.nudLat.Location = New System.Drawing.Point(8, 102)
        Me.nudLat.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.nudLat.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.nudLat.Name = "nudLat"
        Me.nudLat.Size = New System.Drawing.Size(91, 22)
        Me.nudLat.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(139, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "UTC (Only)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Time"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Date:"
        '
        'dtpQuakeTime
        '
        Me.dtpQuakeTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpQuakeTime.Location = New System.Drawing.Point(54, 49)
        Me.dtpQuakeTime.Name = "dtpQuakeTime"
        Me.dtpQuakeTime.ShowUpDown = True
        Me.dtpQuakeTime.Size = New System.Drawing.Size(79, 22)
        Me.dtpQuakeTime.TabIndex = 3
        '
        'dtpQuakeDate
        '
        Me.dtpQuakeDate.Location = New System.Drawing.Point(54, 21)
        Me.dtpQuakeDate.Name = "dtpQuakeDate"
        Me.dtpQuakeDate.ShowUpDown = True
        Me.dtpQuakeDate.Size = New System.Drawing.Size(151, 22)
        Me.dtpQuakeDate.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Location"
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(8, 153)
        Me.txtLocation.MaxLength = 200
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(197, 22)
        Me.txtLocation.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Latitude"
        '
        'gboxMagnitude
        '
        Me.gboxMagnitude.Controls.Add(Me.Label15)
        Me.gboxMagnitude.Controls.Add(Me.nudStns)
        Me.gboxMagnitude.Controls.Add(Me.txtVersion)
        Me.gboxMagnitude.Controls.Add(Me.Label14)
        Me.gboxMagnitude.Controls.Add(Me.cboDType)
        Me.gboxMagnitude.Controls.Add(Me.Label12)
        Me.gboxMagnitude.Controls.Add(Me.txtDepth)
        Me.gboxMagnitude.Controls.Add(Me.cboMagType)
        Me.gboxMagnitude.Controls.Add(Me.Label11)
        Me.gboxMagnitude.Controls.Add(Me.nudMag)
        Me.gboxMagnitude.Controls.Add(Me.Label10)
        Me.gboxMagnitude.Location = New System.Drawing.Point(4, 188)
        Me.gboxMagnitude.Name = "gboxMagnitude"
        Me.gboxMagnitude.Size = New System.Drawing.Size(214, 126)
        Me.gboxMagnitude.TabIndex = 1
        Me.gboxMagnitude.TabStop = False
        Me.gboxMagnitude.Text = "Magnitude && Depth"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(112, 99)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 16)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Stns:"
        '
        'nudStns
        '
        Me.nudStns.Location = New System.Drawing.Point(153, 97)
        Me.nudStns.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudStns.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudStns.Name = "nudStns"
        Me.nudStns.Size = New System.Drawing.Size(50, 22)
        Me.nudStns.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.nudStns, "You can type direct into this box")
        Me.nudStns.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'txtVersion
        '
        Me.txtVersion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVersion.Location = New System.Drawing.Point(68, 96)
        Me.txtVersion.MaxLength = 2
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(38, 22)
        Me.txtVersion.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 99)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 16)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Version"
        '
        'cboDType
        '
        Me.cboDType.FormattingEnabled = True
        Me.cboDType.Items.AddRange(New Object() {"Km", "Mi"})
        Me.cboDType.Location = New System.Drawing.Point(153, 68)
        Me.cboDType.Name = "cboDType"
        Me.cboDType.Size = New System.Drawing.Size(51, 24)
        Me.cboDType.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 16)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Depth"
        '
        'txtDepth
        '
        Me.txtDepth.Location = New System.Drawing.Point(68, 67)
        Me.txtDepth.MaxLength = 5
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.Size = New System.Drawing.Size(74, 22)
        Me.txtDepth.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtDepth, "Miles or Kilometres (default)")
        '
        'cboMagType
        '
        Me.cboMagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMagType.FormattingEnabled = True
        Me.cboMagType.Items.AddRange(New Object() {"M", "mb", "Me", "mbLg", "Mi", "ML", "MN", "MS", "Mw", "Mwp", "Unc"})
        Me.cboMagType.Location = New System.Drawing.Point(114, 37)
        Me.cboMagType.Name = "cboMagType"
        Me.cboMagType.Size = New System.Drawing.Size(90, 24)
        Me.cboMagType.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(114, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Mag Type"
        '
        'nudMag
        '
        Me.nudMag.DecimalPlaces = 3
        Me.nudMag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMag.Location = New System.Drawing.Point(8, 38)
        Me.nudMag.Maximum = New Decimal(New Integer() {105, 0, 0, 65536})
        Me.nudMag.Minimum = New Decimal(New Integer() {3, 0, 0, -2147483648})
        Me.nudMag.Name = "nudMag"
        Me.nudMag.Size = New System.Drawing.Size(91, 22)
        Me.nudMag.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Magnitude"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(91, 564)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(126, 50)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save Changes"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(4, 564)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(77, 25)
        Me.cmdNew.TabIndex = 7
        Me.cmdNew.Text = "&New"
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(4, 589)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(77, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cboStatus
        '
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Unknown", "Automatic", "Confirmed", "Manual", "Reviewed"})
        Me.cboStatus.Location = New System.Drawing.Point(12, 527)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(197, 24)
        Me.cboStatus.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 505)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Status"
        '
        'chkFelt
        '
        Me.chkFelt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFelt.Location = New System.Drawing.Point(114, 504)
        Me.chkFelt.Name = "chkFelt"
        Me.chkFelt.Size = New System.Drawing.Size(95, 18)
        Me.chkFelt.TabIndex = 5
        Me.chkFelt.Text = "Felt"
        Me.chkFelt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFelt.UseVisualStyleBackColor = True
        '
        'FEqAddEdit
        '
        Me.AllowEndUserDocking = False
        Me.AutoHidePortion = 250
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(242, 625)
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.chkFelt)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gboxMagnitude)
        Me.Controls.Add(Me.gboxDates)
        Me.Controls.Add(Me.gboxSource)
        Me.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FEqAddEdit"
        Me.TabText = "Edit/Add"
        Me.Text = "Add/Edit"
        Me.gboxSource.ResumeLayout(False)
        Me.gboxSource.PerformLayout()
        Me.gboxDates.ResumeLayout(False)
        Me.gboxDates.PerformLayout()
        CType(Me.nudLon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxMagnitude.ResumeLayout(False)
        Me.gboxMagnitude.PerformLayout()
        CType(Me.nudStns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboxSource As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtQuakeID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNetSource As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDataProvider As System.Windows.Forms.ComboBox
    Friend WithEvents gboxDates As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpQuakeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpQuakeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudLon As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudLat As System.Windows.Forms.NumericUpDown
    Friend WithEvents gboxMagnitude As System.Windows.Forms.GroupBox
    Friend WithEvents nudMag As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboMagType As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboDType As System.Windows.Forms.ComboBox
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudStns As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkFelt As System.Windows.Forms.CheckBox
End Class
