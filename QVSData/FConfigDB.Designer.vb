<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FConfigDB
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
        Me.tsbtnBackupDB = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlLimits = New System.Windows.Forms.Panel()
        Me.chkUsesLimits = New System.Windows.Forms.CheckBox()
        Me.lblUpperLimit = New System.Windows.Forms.Label()
        Me.lblLowerLimit = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlCboBox = New System.Windows.Forms.Panel()
        Me.cboParameterValue = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlTxtBox = New System.Windows.Forms.Panel()
        Me.txtParamValue = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.cmdSaveChange = New System.Windows.Forms.Button()
        Me.pnlFileDialog = New System.Windows.Forms.Panel()
        Me.cmdGetFolder = New System.Windows.Forms.Button()
        Me.lblRealTime = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblParamID = New System.Windows.Forms.Label()
        Me.cboParamType = New System.Windows.Forms.ComboBox()
        Me.txtParamName = New System.Windows.Forms.TextBox()
        Me.pnlSlider = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbarSlider = New System.Windows.Forms.TrackBar()
        Me.lblSliderCaption = New System.Windows.Forms.Label()
        Me.pnlGEStyles = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optUseOrbs = New System.Windows.Forms.RadioButton()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlColours = New System.Windows.Forms.Panel()
        Me.cmdResetColours = New System.Windows.Forms.Button()
        Me.cmdGetColour = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblMagColour9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblMagColour8 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblMagColour7 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblMagColour6 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblMagColour5 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblMagColour4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlLimits.SuspendLayout()
        Me.pnlCboBox.SuspendLayout()
        Me.pnlTxtBox.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.pnlFileDialog.SuspendLayout()
        Me.pnlSlider.SuspendLayout()
        CType(Me.tbarSlider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGEStyles.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColours.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnBackupDB, Me.tsbtnExit, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(907, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnBackupDB
        '
        Me.tsbtnBackupDB.Image = My.Resources.Resources.save_16
        Me.tsbtnBackupDB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBackupDB.Name = "tsbtnBackupDB"
        Me.tsbtnBackupDB.Size = New System.Drawing.Size(117, 22)
        Me.tsbtnBackupDB.Text = "&Backup Database"
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(56, 22)
        Me.tsbtnExit.Text = "&Close"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(52, 22)
        Me.tsbtnHelp.Text = "&Help"
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.Location = New System.Drawing.Point(0, 25)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(323, 544)
        Me.TreeView1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlLimits)
        Me.GroupBox1.Controls.Add(Me.pnlCboBox)
        Me.GroupBox1.Controls.Add(Me.pnlTxtBox)
        Me.GroupBox1.Controls.Add(Me.pnlSave)
        Me.GroupBox1.Controls.Add(Me.pnlFileDialog)
        Me.GroupBox1.Controls.Add(Me.lblRealTime)
        Me.GroupBox1.Controls.Add(Me.lblMsg)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblParamID)
        Me.GroupBox1.Controls.Add(Me.cboParamType)
        Me.GroupBox1.Controls.Add(Me.txtParamName)
        Me.GroupBox1.Controls.Add(Me.pnlSlider)
        Me.GroupBox1.Controls.Add(Me.pnlGEStyles)
        Me.GroupBox1.Controls.Add(Me.pnlColours)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(323, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 544)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameter Details"
        '
        'pnlLimits
        '
        Me.pnlLimits.Controls.Add(Me.chkUsesLimits)
        Me.pnlLimits.Controls.Add(Me.lblUpperLimit)
        Me.pnlLimits.Controls.Add(Me.lblLowerLimit)
        Me.pnlLimits.Controls.Add(Me.Label13)
        Me.pnlLimits.Controls.Add(Me.Label10)
        Me.pnlLimits.Location = New System.Drawing.Point(31, 140)
        Me.pnlLimits.Name = "pnlLimits"
        Me.pnlLimits.Size = New System.Drawing.Size(111, 148)
        Me.pnlLimits.TabIndex = 3
        '
        'chkUsesLimits
        '
        Me.chkUsesLimits.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUsesLimits.Enabled = False
        Me.chkUsesLimits.Location = New System.Drawing.Point(13, 104)
        Me.chkUsesLimits.Name = "chkUsesLimits"
        Me.chkUsesLimits.Size = New System.Drawing.Size(88, 37)
        Me.chkUsesLimits.TabIndex = 3
        Me.chkUsesLimits.Text = "Uses Limits"
        Me.chkUsesLimits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkUsesLimits.UseVisualStyleBackColor = True
        '
        'lblUpperLimit
        '
        Me.lblUpperLimit.BackColor = System.Drawing.Color.White
        Me.lblUpperLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUpperLimit.Location = New System.Drawing.Point(10, 72)
        Me.lblUpperLimit.Name = "lblUpperLimit"
        Me.lblUpperLimit.Size = New System.Drawing.Size(92, 22)
        Me.lblUpperLimit.TabIndex = 1
        Me.lblUpperLimit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLowerLimit
        '
        Me.lblLowerLimit.BackColor = System.Drawing.Color.White
        Me.lblLowerLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLowerLimit.Location = New System.Drawing.Point(10, 28)
        Me.lblLowerLimit.Name = "lblLowerLimit"
        Me.lblLowerLimit.Size = New System.Drawing.Size(92, 22)
        Me.lblLowerLimit.TabIndex = 0
        Me.lblLowerLimit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 16)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Upper Limit"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Lower Limit"
        '
        'pnlCboBox
        '
        Me.pnlCboBox.Controls.Add(Me.cboParameterValue)
        Me.pnlCboBox.Controls.Add(Me.Label2)
        Me.pnlCboBox.Location = New System.Drawing.Point(-14000, 140)
        Me.pnlCboBox.Name = "pnlCboBox"
        Me.pnlCboBox.Size = New System.Drawing.Size(418, 49)
        Me.pnlCboBox.TabIndex = 22
        Me.pnlCboBox.Visible = False
        '
        'cboParameterValue
        '
        Me.cboParameterValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParameterValue.FormattingEnabled = True
        Me.cboParameterValue.Location = New System.Drawing.Point(11, 23)
        Me.cboParameterValue.Name = "cboParameterValue"
        Me.cboParameterValue.Size = New System.Drawing.Size(350, 24)
        Me.cboParameterValue.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Parameter Selection"
        '
        'pnlTxtBox
        '
        Me.pnlTxtBox.Controls.Add(Me.txtParamValue)
        Me.pnlTxtBox.Controls.Add(Me.Label12)
        Me.pnlTxtBox.Location = New System.Drawing.Point(150, 145)
        Me.pnlTxtBox.Name = "pnlTxtBox"
        Me.pnlTxtBox.Size = New System.Drawing.Size(418, 48)
        Me.pnlTxtBox.TabIndex = 2
        '
        'txtParamValue
        '
        Me.txtParamValue.Location = New System.Drawing.Point(10, 23)
        Me.txtParamValue.Name = "txtParamValue"
        Me.txtParamValue.Size = New System.Drawing.Size(399, 22)
        Me.txtParamValue.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Parameter Value"
        '
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.cmdSaveChange)
        Me.pnlSave.Location = New System.Drawing.Point(406, 308)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(162, 33)
        Me.pnlSave.TabIndex = 20
        '
        'cmdSaveChange
        '
        Me.cmdSaveChange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdSaveChange.Location = New System.Drawing.Point(0, 0)
        Me.cmdSaveChange.Name = "cmdSaveChange"
        Me.cmdSaveChange.Size = New System.Drawing.Size(162, 33)
        Me.cmdSaveChange.TabIndex = 0
        Me.cmdSaveChange.Text = "&Save Change"
        Me.cmdSaveChange.UseVisualStyleBackColor = True
        '
        'pnlFileDialog
        '
        Me.pnlFileDialog.Controls.Add(Me.cmdGetFolder)
        Me.pnlFileDialog.Location = New System.Drawing.Point(6, 308)
        Me.pnlFileDialog.Name = "pnlFileDialog"
        Me.pnlFileDialog.Size = New System.Drawing.Size(394, 33)
        Me.pnlFileDialog.TabIndex = 19
        Me.pnlFileDialog.Visible = False
        '
        'cmdGetFolder
        '
        Me.cmdGetFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdGetFolder.Location = New System.Drawing.Point(0, 0)
        Me.cmdGetFolder.Name = "cmdGetFolder"
        Me.cmdGetFolder.Size = New System.Drawing.Size(394, 33)
        Me.cmdGetFolder.TabIndex = 0
        Me.cmdGetFolder.Text = "&Get Folder"
        Me.cmdGetFolder.UseVisualStyleBackColor = True
        '
        'lblRealTime
        '
        Me.lblRealTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRealTime.ForeColor = System.Drawing.Color.DarkRed
        Me.lblRealTime.Location = New System.Drawing.Point(126, 13)
        Me.lblRealTime.Name = "lblRealTime"
        Me.lblRealTime.Size = New System.Drawing.Size(442, 34)
        Me.lblRealTime.TabIndex = 12
        Me.lblRealTime.Text = "Please Note: Changes will not be made until you click on the 'Save Change' button" & _
    "."
        Me.lblRealTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Firebrick
        Me.lblMsg.Location = New System.Drawing.Point(19, 283)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(541, 17)
        Me.lblMsg.TabIndex = 7
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(161, 202)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(398, 72)
        Me.txtDescription.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(166, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Parameter Variable Type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(166, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Parameter Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "ID"
        '
        'lblParamID
        '
        Me.lblParamID.BackColor = System.Drawing.Color.White
        Me.lblParamID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParamID.Location = New System.Drawing.Point(41, 70)
        Me.lblParamID.Name = "lblParamID"
        Me.lblParamID.Size = New System.Drawing.Size(63, 22)
        Me.lblParamID.TabIndex = 0
        Me.lblParamID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboParamType
        '
        Me.cboParamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParamType.Enabled = False
        Me.cboParamType.FormattingEnabled = True
        Me.cboParamType.Items.AddRange(New Object() {"01 - Numeric", "02 - Decimal", "03 - Boolean", "04 - Date/Time", "05 - String", "11 - Numeric (System)", "12 - Decimal (System)", "14 - Date/Time (System)", "15 - String (System)"})
        Me.cboParamType.Location = New System.Drawing.Point(161, 115)
        Me.cboParamType.Name = "cboParamType"
        Me.cboParamType.Size = New System.Drawing.Size(239, 24)
        Me.cboParamType.TabIndex = 1
        '
        'txtParamName
        '
        Me.txtParamName.Location = New System.Drawing.Point(161, 70)
        Me.txtParamName.Name = "txtParamName"
        Me.txtParamName.ReadOnly = True
        Me.txtParamName.Size = New System.Drawing.Size(286, 22)
        Me.txtParamName.TabIndex = 10
        '
        'pnlSlider
        '
        Me.pnlSlider.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSlider.Controls.Add(Me.Label1)
        Me.pnlSlider.Controls.Add(Me.Label29)
        Me.pnlSlider.Controls.Add(Me.tbarSlider)
        Me.pnlSlider.Controls.Add(Me.lblSliderCaption)
        Me.pnlSlider.Enabled = False
        Me.pnlSlider.Location = New System.Drawing.Point(6, 346)
        Me.pnlSlider.Name = "pnlSlider"
        Me.pnlSlider.Size = New System.Drawing.Size(563, 46)
        Me.pnlSlider.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(519, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Max"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(205, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 16)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Min"
        '
        'tbarSlider
        '
        Me.tbarSlider.AutoSize = False
        Me.tbarSlider.Location = New System.Drawing.Point(240, 5)
        Me.tbarSlider.Maximum = 30
        Me.tbarSlider.Name = "tbarSlider"
        Me.tbarSlider.Size = New System.Drawing.Size(273, 36)
        Me.tbarSlider.TabIndex = 0
        Me.tbarSlider.Value = 10
        '
        'lblSliderCaption
        '
        Me.lblSliderCaption.Location = New System.Drawing.Point(3, 11)
        Me.lblSliderCaption.Name = "lblSliderCaption"
        Me.lblSliderCaption.Size = New System.Drawing.Size(193, 18)
        Me.lblSliderCaption.TabIndex = 1
        Me.lblSliderCaption.Text = "Default amplitude"
        Me.lblSliderCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlGEStyles
        '
        Me.pnlGEStyles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGEStyles.Controls.Add(Me.Label5)
        Me.pnlGEStyles.Controls.Add(Me.optUseOrbs)
        Me.pnlGEStyles.Controls.Add(Me.PictureBox4)
        Me.pnlGEStyles.Controls.Add(Me.Label6)
        Me.pnlGEStyles.Controls.Add(Me.Label7)
        Me.pnlGEStyles.Enabled = False
        Me.pnlGEStyles.Location = New System.Drawing.Point(342, 398)
        Me.pnlGEStyles.Name = "pnlGEStyles"
        Me.pnlGEStyles.Size = New System.Drawing.Size(226, 141)
        Me.pnlGEStyles.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 56)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "This is now fixed for the normal KML files. Use the Mapping Tool to be able to use" & _
    " other icons."
        '
        'optUseOrbs
        '
        Me.optUseOrbs.Checked = True
        Me.optUseOrbs.Enabled = False
        Me.optUseOrbs.Location = New System.Drawing.Point(9, 29)
        Me.optUseOrbs.Name = "optUseOrbs"
        Me.optUseOrbs.Size = New System.Drawing.Size(133, 40)
        Me.optUseOrbs.TabIndex = 1
        Me.optUseOrbs.TabStop = True
        Me.optUseOrbs.Text = "Quake 'Orbs' (Default)"
        Me.optUseOrbs.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.m7_dot1
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Location = New System.Drawing.Point(148, 28)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(39, 37)
        Me.PictureBox4.TabIndex = 45
        Me.PictureBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(193, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "M7"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(203, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Google Earth Quake Button Style"
        '
        'pnlColours
        '
        Me.pnlColours.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlColours.Controls.Add(Me.cmdResetColours)
        Me.pnlColours.Controls.Add(Me.cmdGetColour)
        Me.pnlColours.Controls.Add(Me.Label8)
        Me.pnlColours.Controls.Add(Me.Label11)
        Me.pnlColours.Controls.Add(Me.lblMagColour9)
        Me.pnlColours.Controls.Add(Me.Label14)
        Me.pnlColours.Controls.Add(Me.lblMagColour8)
        Me.pnlColours.Controls.Add(Me.Label18)
        Me.pnlColours.Controls.Add(Me.lblMagColour7)
        Me.pnlColours.Controls.Add(Me.Label32)
        Me.pnlColours.Controls.Add(Me.lblMagColour6)
        Me.pnlColours.Controls.Add(Me.Label35)
        Me.pnlColours.Controls.Add(Me.lblMagColour5)
        Me.pnlColours.Controls.Add(Me.Label73)
        Me.pnlColours.Controls.Add(Me.lblMagColour4)
        Me.pnlColours.Enabled = False
        Me.pnlColours.Location = New System.Drawing.Point(6, 398)
        Me.pnlColours.Name = "pnlColours"
        Me.pnlColours.Size = New System.Drawing.Size(332, 142)
        Me.pnlColours.TabIndex = 5
        '
        'cmdResetColours
        '
        Me.cmdResetColours.Location = New System.Drawing.Point(302, 3)
        Me.cmdResetColours.Name = "cmdResetColours"
        Me.cmdResetColours.Size = New System.Drawing.Size(23, 27)
        Me.cmdResetColours.TabIndex = 13
        Me.cmdResetColours.Text = "R"
        Me.ToolTip1.SetToolTip(Me.cmdResetColours, "Resets the colours back to the QVS defaults.")
        Me.cmdResetColours.UseVisualStyleBackColor = True
        '
        'cmdGetColour
        '
        Me.cmdGetColour.Location = New System.Drawing.Point(185, 3)
        Me.cmdGetColour.Name = "cmdGetColour"
        Me.cmdGetColour.Size = New System.Drawing.Size(111, 27)
        Me.cmdGetColour.TabIndex = 12
        Me.cmdGetColour.Text = "&Get Colour"
        Me.ToolTip1.SetToolTip(Me.cmdGetColour, "Shows a colour dialog so you can select the colour you want.")
        Me.cmdGetColour.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(189, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 96)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "The background colour of the magnitude cell will change to the specified colour if" & _
    " the quake had a magnitude in that range."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(115, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 15)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "(9.0 and >)"
        '
        'lblMagColour9
        '
        Me.lblMagColour9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMagColour9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMagColour9.Location = New System.Drawing.Point(3, 118)
        Me.lblMagColour9.Name = "lblMagColour9"
        Me.lblMagColour9.Size = New System.Drawing.Size(106, 21)
        Me.lblMagColour9.TabIndex = 5
        Me.lblMagColour9.Text = "9.5"
        Me.lblMagColour9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(115, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 15)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "(8.0 - 8.99)"
        '
        'lblMagColour8
        '
        Me.lblMagColour8.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMagColour8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMagColour8.Location = New System.Drawing.Point(3, 95)
        Me.lblMagColour8.Name = "lblMagColour8"
        Me.lblMagColour8.Size = New System.Drawing.Size(106, 21)
        Me.lblMagColour8.TabIndex = 4
        Me.lblMagColour8.Text = "8.5"
        Me.lblMagColour8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(115, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 15)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "(7.0 - 7.99)"
        '
        'lblMagColour7
        '
        Me.lblMagColour7.BackColor = System.Drawing.Color.Red
        Me.lblMagColour7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMagColour7.Location = New System.Drawing.Point(3, 72)
        Me.lblMagColour7.Name = "lblMagColour7"
        Me.lblMagColour7.Size = New System.Drawing.Size(106, 21)
        Me.lblMagColour7.TabIndex = 3
        Me.lblMagColour7.Text = "7.5"
        Me.lblMagColour7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(115, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(66, 15)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "(6.0 - 6.99)"
        '
        'lblMagColour6
        '
        Me.lblMagColour6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMagColour6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMagColour6.Location = New System.Drawing.Point(3, 49)
        Me.lblMagColour6.Name = "lblMagColour6"
        Me.lblMagColour6.Size = New System.Drawing.Size(106, 21)
        Me.lblMagColour6.TabIndex = 2
        Me.lblMagColour6.Text = "6.5"
        Me.lblMagColour6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(115, 28)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 15)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "(5.0 - 5.99)"
        '
        'lblMagColour5
        '
        Me.lblMagColour5.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.lblMagColour5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMagColour5.Location = New System.Drawing.Point(3, 26)
        Me.lblMagColour5.Name = "lblMagColour5"
        Me.lblMagColour5.Size = New System.Drawing.Size(106, 21)
        Me.lblMagColour5.TabIndex = 1
        Me.lblMagColour5.Text = "5.5"
        Me.lblMagColour5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(115, 6)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(66, 15)
        Me.Label73.TabIndex = 6
        Me.Label73.Text = "(4.0 - 4.99)"
        '
        'lblMagColour4
        '
        Me.lblMagColour4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblMagColour4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMagColour4.Location = New System.Drawing.Point(3, 4)
        Me.lblMagColour4.Name = "lblMagColour4"
        Me.lblMagColour4.Size = New System.Drawing.Size(106, 21)
        Me.lblMagColour4.TabIndex = 0
        Me.lblMagColour4.Text = "4.5"
        Me.lblMagColour4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FConfigDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(907, 569)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FConfigDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QVS Configuration Database Maintenance"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlLimits.ResumeLayout(False)
        Me.pnlLimits.PerformLayout()
        Me.pnlCboBox.ResumeLayout(False)
        Me.pnlCboBox.PerformLayout()
        Me.pnlTxtBox.ResumeLayout(False)
        Me.pnlTxtBox.PerformLayout()
        Me.pnlSave.ResumeLayout(False)
        Me.pnlFileDialog.ResumeLayout(False)
        Me.pnlSlider.ResumeLayout(False)
        Me.pnlSlider.PerformLayout()
        CType(Me.tbarSlider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGEStyles.ResumeLayout(False)
        Me.pnlGEStyles.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColours.ResumeLayout(False)
        Me.pnlColours.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnBackupDB As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlColours As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblMagColour5 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents lblMagColour4 As System.Windows.Forms.Label
    Friend WithEvents pnlGEStyles As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblMagColour9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblMagColour8 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblMagColour7 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblMagColour6 As System.Windows.Forms.Label
    Friend WithEvents pnlSlider As System.Windows.Forms.Panel
    Friend WithEvents optUseOrbs As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tbarSlider As System.Windows.Forms.TrackBar
    Friend WithEvents lblSliderCaption As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtParamName As System.Windows.Forms.TextBox
    Friend WithEvents cboParamType As System.Windows.Forms.ComboBox
    Friend WithEvents lblParamID As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cmdGetColour As System.Windows.Forms.Button
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdResetColours As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblRealTime As System.Windows.Forms.Label
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents cmdSaveChange As System.Windows.Forms.Button
    Friend WithEvents pnlFileDialog As System.Windows.Forms.Panel
    Friend WithEvents cmdGetFolder As System.Windows.Forms.Button
    Friend WithEvents pnlCboBox As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlTxtBox As System.Windows.Forms.Panel
    Friend WithEvents txtParamValue As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboParameterValue As System.Windows.Forms.ComboBox
    Friend WithEvents pnlLimits As System.Windows.Forms.Panel
    Friend WithEvents chkUsesLimits As System.Windows.Forms.CheckBox
    Friend WithEvents lblUpperLimit As System.Windows.Forms.Label
    Friend WithEvents lblLowerLimit As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
End Class
