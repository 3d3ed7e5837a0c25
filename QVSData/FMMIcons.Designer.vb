<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMMIcons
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
        Me.cmdFinished = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optM9 = New System.Windows.Forms.RadioButton()
        Me.optM8 = New System.Windows.Forms.RadioButton()
        Me.optM7 = New System.Windows.Forms.RadioButton()
        Me.optM6 = New System.Windows.Forms.RadioButton()
        Me.optM5 = New System.Windows.Forms.RadioButton()
        Me.optM4 = New System.Windows.Forms.RadioButton()
        Me.optM3 = New System.Windows.Forms.RadioButton()
        Me.optM2 = New System.Windows.Forms.RadioButton()
        Me.optM1 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nudPUMHigh = New System.Windows.Forms.NumericUpDown()
        Me.nudPUMNorm = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picIFM = New System.Windows.Forms.PictureBox()
        Me.picFM = New System.Windows.Forms.PictureBox()
        Me.picIOM = New System.Windows.Forms.PictureBox()
        Me.picPUM = New System.Windows.Forms.PictureBox()
        Me.cmdIFM = New System.Windows.Forms.Button()
        Me.lblIFM = New System.Windows.Forms.Label()
        Me.cmdFM = New System.Windows.Forms.Button()
        Me.lblFM = New System.Windows.Forms.Label()
        Me.cmdIOM = New System.Windows.Forms.Button()
        Me.lblIOM = New System.Windows.Forms.Label()
        Me.cmdPUM = New System.Windows.Forms.Button()
        Me.lblPUM = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdIconHelp = New System.Windows.Forms.Button()
        Me.cmdSetWebFolder = New System.Windows.Forms.Button()
        Me.cmdSetLocalFolder = New System.Windows.Forms.Button()
        Me.cmdRemoveFromPool = New System.Windows.Forms.Button()
        Me.cmdAddIconToPool = New System.Windows.Forms.Button()
        Me.cmdWhichSchemes = New System.Windows.Forms.Button()
        Me.cmdAddFromList = New System.Windows.Forms.Button()
        Me.lstIcons = New System.Windows.Forms.ListBox()
        Me.cboMarkerScheme = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gboxManageIcons = New System.Windows.Forms.GroupBox()
        Me.chkSetDefault = New System.Windows.Forms.CheckBox()
        Me.cmdNewScheme = New System.Windows.Forms.Button()
        Me.cmdDeleteScheme = New System.Windows.Forms.Button()
        Me.lblAmended = New System.Windows.Forms.Label()
        Me.gboxOverlays = New System.Windows.Forms.GroupBox()
        Me.chkOverlayVisible = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboOverYUnits = New System.Windows.Forms.ComboBox()
        Me.txtOverY = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboOverXUnits = New System.Windows.Forms.ComboBox()
        Me.txtOverX = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboScrYUnits = New System.Windows.Forms.ComboBox()
        Me.txtScrY = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboScrXUnits = New System.Windows.Forms.ComboBox()
        Me.txtScrX = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboRotYUnits = New System.Windows.Forms.ComboBox()
        Me.txtRotY = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboRotXUnits = New System.Windows.Forms.ComboBox()
        Me.txtRotX = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboSizeYUnits = New System.Windows.Forms.ComboBox()
        Me.txtSizeY = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboSizeXUnits = New System.Windows.Forms.ComboBox()
        Me.txtSizeX = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtImageHttp = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtOverlayTitle = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nudPUMHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPUMNorm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPUM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxManageIcons.SuspendLayout()
        Me.gboxOverlays.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdFinished
        '
        Me.cmdFinished.Location = New System.Drawing.Point(576, 588)
        Me.cmdFinished.Name = "cmdFinished"
        Me.cmdFinished.Size = New System.Drawing.Size(158, 62)
        Me.cmdFinished.TabIndex = 9
        Me.cmdFinished.Text = "&Close the form"
        Me.ToolTip1.SetToolTip(Me.cmdFinished, "Save all changes and exit")
        Me.cmdFinished.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optM9)
        Me.Panel1.Controls.Add(Me.optM8)
        Me.Panel1.Controls.Add(Me.optM7)
        Me.Panel1.Controls.Add(Me.optM6)
        Me.Panel1.Controls.Add(Me.optM5)
        Me.Panel1.Controls.Add(Me.optM4)
        Me.Panel1.Controls.Add(Me.optM3)
        Me.Panel1.Controls.Add(Me.optM2)
        Me.Panel1.Controls.Add(Me.optM1)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(3, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(646, 55)
        Me.Panel1.TabIndex = 3
        '
        'optM9
        '
        Me.optM9.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM9.Location = New System.Drawing.Point(589, 7)
        Me.optM9.Name = "optM9"
        Me.optM9.Size = New System.Drawing.Size(50, 34)
        Me.optM9.TabIndex = 8
        Me.optM9.Text = "M9+"
        Me.optM9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM9.UseVisualStyleBackColor = True
        '
        'optM8
        '
        Me.optM8.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM8.Location = New System.Drawing.Point(517, 7)
        Me.optM8.Name = "optM8"
        Me.optM8.Size = New System.Drawing.Size(66, 34)
        Me.optM8.TabIndex = 7
        Me.optM8.Text = "M8 - 8.99"
        Me.optM8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM8.UseVisualStyleBackColor = True
        '
        'optM7
        '
        Me.optM7.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM7.Location = New System.Drawing.Point(445, 7)
        Me.optM7.Name = "optM7"
        Me.optM7.Size = New System.Drawing.Size(66, 34)
        Me.optM7.TabIndex = 6
        Me.optM7.Text = "M7 - 7.99"
        Me.optM7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM7.UseVisualStyleBackColor = True
        '
        'optM6
        '
        Me.optM6.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM6.Location = New System.Drawing.Point(373, 7)
        Me.optM6.Name = "optM6"
        Me.optM6.Size = New System.Drawing.Size(66, 34)
        Me.optM6.TabIndex = 5
        Me.optM6.Text = "M6 - 6.99"
        Me.optM6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM6.UseVisualStyleBackColor = True
        '
        'optM5
        '
        Me.optM5.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM5.Location = New System.Drawing.Point(301, 7)
        Me.optM5.Name = "optM5"
        Me.optM5.Size = New System.Drawing.Size(66, 34)
        Me.optM5.TabIndex = 4
        Me.optM5.Text = "M5 - 5.99"
        Me.optM5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM5.UseVisualStyleBackColor = True
        '
        'optM4
        '
        Me.optM4.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM4.Location = New System.Drawing.Point(229, 7)
        Me.optM4.Name = "optM4"
        Me.optM4.Size = New System.Drawing.Size(66, 34)
        Me.optM4.TabIndex = 3
        Me.optM4.Text = "M4 - 4.99"
        Me.optM4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM4.UseVisualStyleBackColor = True
        '
        'optM3
        '
        Me.optM3.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM3.Location = New System.Drawing.Point(157, 7)
        Me.optM3.Name = "optM3"
        Me.optM3.Size = New System.Drawing.Size(66, 34)
        Me.optM3.TabIndex = 2
        Me.optM3.Text = "M3 - 3.99"
        Me.optM3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM3.UseVisualStyleBackColor = True
        '
        'optM2
        '
        Me.optM2.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM2.Location = New System.Drawing.Point(85, 7)
        Me.optM2.Name = "optM2"
        Me.optM2.Size = New System.Drawing.Size(66, 34)
        Me.optM2.TabIndex = 1
        Me.optM2.Text = "M1 - 2.99"
        Me.optM2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM2.UseVisualStyleBackColor = True
        '
        'optM1
        '
        Me.optM1.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.optM1.Checked = True
        Me.optM1.Location = New System.Drawing.Point(13, 7)
        Me.optM1.Name = "optM1"
        Me.optM1.Size = New System.Drawing.Size(66, 34)
        Me.optM1.TabIndex = 0
        Me.optM1.TabStop = True
        Me.optM1.Text = "M0 - 1.99"
        Me.optM1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optM1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.nudPUMHigh)
        Me.Panel2.Controls.Add(Me.nudPUMNorm)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.picIFM)
        Me.Panel2.Controls.Add(Me.picFM)
        Me.Panel2.Controls.Add(Me.picIOM)
        Me.Panel2.Controls.Add(Me.picPUM)
        Me.Panel2.Controls.Add(Me.cmdIFM)
        Me.Panel2.Controls.Add(Me.lblIFM)
        Me.Panel2.Controls.Add(Me.cmdFM)
        Me.Panel2.Controls.Add(Me.lblFM)
        Me.Panel2.Controls.Add(Me.cmdIOM)
        Me.Panel2.Controls.Add(Me.lblIOM)
        Me.Panel2.Controls.Add(Me.cmdPUM)
        Me.Panel2.Controls.Add(Me.lblPUM)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(3, 119)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(742, 156)
        Me.Panel2.TabIndex = 4
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(438, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(219, 71)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "The scales apply to all versions of the icon"
        '
        'nudPUMHigh
        '
        Me.nudPUMHigh.DecimalPlaces = 1
        Me.nudPUMHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPUMHigh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudPUMHigh.Location = New System.Drawing.Point(612, 8)
        Me.nudPUMHigh.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudPUMHigh.Minimum = New Decimal(New Integer() {3, 0, 0, 65536})
        Me.nudPUMHigh.Name = "nudPUMHigh"
        Me.nudPUMHigh.Size = New System.Drawing.Size(46, 21)
        Me.nudPUMHigh.TabIndex = 5
        Me.nudPUMHigh.Tag = "PUMH"
        Me.nudPUMHigh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPUMNorm
        '
        Me.nudPUMNorm.DecimalPlaces = 1
        Me.nudPUMNorm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPUMNorm.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudPUMNorm.Location = New System.Drawing.Point(491, 8)
        Me.nudPUMNorm.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudPUMNorm.Minimum = New Decimal(New Integer() {3, 0, 0, 65536})
        Me.nudPUMNorm.Name = "nudPUMNorm"
        Me.nudPUMNorm.Size = New System.Drawing.Size(46, 21)
        Me.nudPUMNorm.TabIndex = 3
        Me.nudPUMNorm.Tag = "PUMN"
        Me.nudPUMNorm.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(542, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 22)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "'Highlight'"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(430, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 22)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "'Normal'"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Firebrick
        Me.Label9.Location = New System.Drawing.Point(12, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(715, 36)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Find buttons add from the pool. Select an icon first and then click Find. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To re" & _
            "move an item click the find button and then click cancel"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picIFM
        '
        Me.picIFM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picIFM.Location = New System.Drawing.Point(668, 86)
        Me.picIFM.Name = "picIFM"
        Me.picIFM.Size = New System.Drawing.Size(24, 24)
        Me.picIFM.TabIndex = 27
        Me.picIFM.TabStop = False
        '
        'picFM
        '
        Me.picFM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFM.Location = New System.Drawing.Point(668, 59)
        Me.picFM.Name = "picFM"
        Me.picFM.Size = New System.Drawing.Size(24, 24)
        Me.picFM.TabIndex = 26
        Me.picFM.TabStop = False
        '
        'picIOM
        '
        Me.picIOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picIOM.Location = New System.Drawing.Point(668, 32)
        Me.picIOM.Name = "picIOM"
        Me.picIOM.Size = New System.Drawing.Size(24, 24)
        Me.picIOM.TabIndex = 25
        Me.picIOM.TabStop = False
        '
        'picPUM
        '
        Me.picPUM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPUM.Location = New System.Drawing.Point(668, 7)
        Me.picPUM.Name = "picPUM"
        Me.picPUM.Size = New System.Drawing.Size(24, 24)
        Me.picPUM.TabIndex = 24
        Me.picPUM.TabStop = False
        '
        'cmdIFM
        '
        Me.cmdIFM.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdIFM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIFM.Location = New System.Drawing.Point(701, 88)
        Me.cmdIFM.Name = "cmdIFM"
        Me.cmdIFM.Size = New System.Drawing.Size(30, 22)
        Me.cmdIFM.TabIndex = 27
        Me.cmdIFM.Tag = "IFM"
        Me.ToolTip1.SetToolTip(Me.cmdIFM, "Change the combined information and felt marker")
        Me.cmdIFM.UseVisualStyleBackColor = True
        '
        'lblIFM
        '
        Me.lblIFM.AutoEllipsis = True
        Me.lblIFM.BackColor = System.Drawing.Color.Gainsboro
        Me.lblIFM.Location = New System.Drawing.Point(167, 90)
        Me.lblIFM.Name = "lblIFM"
        Me.lblIFM.Size = New System.Drawing.Size(257, 19)
        Me.lblIFM.TabIndex = 22
        Me.lblIFM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdFM
        '
        Me.cmdFM.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdFM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFM.Location = New System.Drawing.Point(701, 61)
        Me.cmdFM.Name = "cmdFM"
        Me.cmdFM.Size = New System.Drawing.Size(30, 22)
        Me.cmdFM.TabIndex = 20
        Me.cmdFM.Tag = "FM"
        Me.ToolTip1.SetToolTip(Me.cmdFM, "Change the felt marker")
        Me.cmdFM.UseVisualStyleBackColor = True
        '
        'lblFM
        '
        Me.lblFM.AutoEllipsis = True
        Me.lblFM.BackColor = System.Drawing.Color.Gainsboro
        Me.lblFM.Location = New System.Drawing.Point(167, 63)
        Me.lblFM.Name = "lblFM"
        Me.lblFM.Size = New System.Drawing.Size(257, 19)
        Me.lblFM.TabIndex = 15
        Me.lblFM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdIOM
        '
        Me.cmdIOM.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdIOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIOM.Location = New System.Drawing.Point(701, 34)
        Me.cmdIOM.Name = "cmdIOM"
        Me.cmdIOM.Size = New System.Drawing.Size(30, 22)
        Me.cmdIOM.TabIndex = 13
        Me.cmdIOM.Tag = "IOM"
        Me.ToolTip1.SetToolTip(Me.cmdIOM, "Change the information marker")
        Me.cmdIOM.UseVisualStyleBackColor = True
        '
        'lblIOM
        '
        Me.lblIOM.AutoEllipsis = True
        Me.lblIOM.BackColor = System.Drawing.Color.Gainsboro
        Me.lblIOM.Location = New System.Drawing.Point(167, 36)
        Me.lblIOM.Name = "lblIOM"
        Me.lblIOM.Size = New System.Drawing.Size(257, 19)
        Me.lblIOM.TabIndex = 8
        Me.lblIOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPUM
        '
        Me.cmdPUM.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdPUM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPUM.Location = New System.Drawing.Point(701, 7)
        Me.cmdPUM.Name = "cmdPUM"
        Me.cmdPUM.Size = New System.Drawing.Size(30, 22)
        Me.cmdPUM.TabIndex = 6
        Me.cmdPUM.Tag = "PUM"
        Me.ToolTip1.SetToolTip(Me.cmdPUM, "Change the plain unmarked marker")
        Me.cmdPUM.UseVisualStyleBackColor = True
        '
        'lblPUM
        '
        Me.lblPUM.AutoEllipsis = True
        Me.lblPUM.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPUM.Location = New System.Drawing.Point(167, 9)
        Me.lblPUM.Name = "lblPUM"
        Me.lblPUM.Size = New System.Drawing.Size(257, 19)
        Me.lblPUM.TabIndex = 1
        Me.lblPUM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 22)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Information+Felt marker"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 22)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Felt marker"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 22)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Information marker"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Plain Unmarked"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdIconHelp
        '
        Me.cmdIconHelp.Location = New System.Drawing.Point(576, 459)
        Me.cmdIconHelp.Name = "cmdIconHelp"
        Me.cmdIconHelp.Size = New System.Drawing.Size(157, 30)
        Me.cmdIconHelp.TabIndex = 6
        Me.cmdIconHelp.Text = "&Help!"
        Me.ToolTip1.SetToolTip(Me.cmdIconHelp, "Show the web help for this screen.")
        Me.cmdIconHelp.UseVisualStyleBackColor = True
        '
        'cmdSetWebFolder
        '
        Me.cmdSetWebFolder.Location = New System.Drawing.Point(239, 170)
        Me.cmdSetWebFolder.Name = "cmdSetWebFolder"
        Me.cmdSetWebFolder.Size = New System.Drawing.Size(287, 24)
        Me.cmdSetWebFolder.TabIndex = 5
        Me.cmdSetWebFolder.Text = "Set the web folder relating to local"
        Me.ToolTip1.SetToolTip(Me.cmdSetWebFolder, "Set the web path of the dropbox web address.")
        Me.cmdSetWebFolder.UseVisualStyleBackColor = True
        '
        'cmdSetLocalFolder
        '
        Me.cmdSetLocalFolder.Location = New System.Drawing.Point(239, 140)
        Me.cmdSetLocalFolder.Name = "cmdSetLocalFolder"
        Me.cmdSetLocalFolder.Size = New System.Drawing.Size(287, 24)
        Me.cmdSetLocalFolder.TabIndex = 4
        Me.cmdSetLocalFolder.Text = "Set the local folder on this PC"
        Me.ToolTip1.SetToolTip(Me.cmdSetLocalFolder, "Set the folder - normally dropbox - on this PC for local versions of icons.")
        Me.cmdSetLocalFolder.UseVisualStyleBackColor = True
        '
        'cmdRemoveFromPool
        '
        Me.cmdRemoveFromPool.Location = New System.Drawing.Point(239, 110)
        Me.cmdRemoveFromPool.Name = "cmdRemoveFromPool"
        Me.cmdRemoveFromPool.Size = New System.Drawing.Size(287, 24)
        Me.cmdRemoveFromPool.TabIndex = 3
        Me.cmdRemoveFromPool.Text = "Remove this icon from the pool"
        Me.ToolTip1.SetToolTip(Me.cmdRemoveFromPool, "Remove the selected icon from the pool. Cannot be removed if used as a plain unmar" & _
                "ked icon.")
        Me.cmdRemoveFromPool.UseVisualStyleBackColor = True
        '
        'cmdAddIconToPool
        '
        Me.cmdAddIconToPool.Location = New System.Drawing.Point(239, 50)
        Me.cmdAddIconToPool.Name = "cmdAddIconToPool"
        Me.cmdAddIconToPool.Size = New System.Drawing.Size(287, 24)
        Me.cmdAddIconToPool.TabIndex = 2
        Me.cmdAddIconToPool.Text = "Add an icon to the pool"
        Me.ToolTip1.SetToolTip(Me.cmdAddIconToPool, "Add a new icon to the pool for inclusion in schemes")
        Me.cmdAddIconToPool.UseVisualStyleBackColor = True
        '
        'cmdWhichSchemes
        '
        Me.cmdWhichSchemes.Location = New System.Drawing.Point(239, 20)
        Me.cmdWhichSchemes.Name = "cmdWhichSchemes"
        Me.cmdWhichSchemes.Size = New System.Drawing.Size(287, 24)
        Me.cmdWhichSchemes.TabIndex = 1
        Me.cmdWhichSchemes.Text = "Which schemes is this used for?"
        Me.ToolTip1.SetToolTip(Me.cmdWhichSchemes, "Display the schemes to which the selected icon is attached.")
        Me.cmdWhichSchemes.UseVisualStyleBackColor = True
        '
        'cmdAddFromList
        '
        Me.cmdAddFromList.Location = New System.Drawing.Point(239, 80)
        Me.cmdAddFromList.Name = "cmdAddFromList"
        Me.cmdAddFromList.Size = New System.Drawing.Size(287, 24)
        Me.cmdAddFromList.TabIndex = 6
        Me.cmdAddFromList.Text = "Add icons to pool from a list"
        Me.ToolTip1.SetToolTip(Me.cmdAddFromList, "Add a new icon to the pool for inclusion in schemes")
        Me.cmdAddFromList.UseVisualStyleBackColor = True
        Me.cmdAddFromList.Visible = False
        '
        'lstIcons
        '
        Me.lstIcons.FormattingEnabled = True
        Me.lstIcons.ItemHeight = 16
        Me.lstIcons.Location = New System.Drawing.Point(8, 20)
        Me.lstIcons.Name = "lstIcons"
        Me.lstIcons.Size = New System.Drawing.Size(215, 180)
        Me.lstIcons.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lstIcons, "Double click a name to edit the icon attributes.")
        '
        'cboMarkerScheme
        '
        Me.cboMarkerScheme.BackColor = System.Drawing.Color.White
        Me.cboMarkerScheme.Enabled = False
        Me.cboMarkerScheme.FormattingEnabled = True
        Me.cboMarkerScheme.Location = New System.Drawing.Point(127, 3)
        Me.cboMarkerScheme.Name = "cboMarkerScheme"
        Me.cboMarkerScheme.Size = New System.Drawing.Size(515, 24)
        Me.cboMarkerScheme.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Marker scheme"
        '
        'gboxManageIcons
        '
        Me.gboxManageIcons.Controls.Add(Me.cmdAddFromList)
        Me.gboxManageIcons.Controls.Add(Me.cmdSetWebFolder)
        Me.gboxManageIcons.Controls.Add(Me.cmdSetLocalFolder)
        Me.gboxManageIcons.Controls.Add(Me.cmdRemoveFromPool)
        Me.gboxManageIcons.Controls.Add(Me.cmdAddIconToPool)
        Me.gboxManageIcons.Controls.Add(Me.cmdWhichSchemes)
        Me.gboxManageIcons.Controls.Add(Me.lstIcons)
        Me.gboxManageIcons.Location = New System.Drawing.Point(13, 445)
        Me.gboxManageIcons.Name = "gboxManageIcons"
        Me.gboxManageIcons.Size = New System.Drawing.Size(540, 205)
        Me.gboxManageIcons.TabIndex = 5
        Me.gboxManageIcons.TabStop = False
        Me.gboxManageIcons.Text = "Icon Pool Management"
        '
        'chkSetDefault
        '
        Me.chkSetDefault.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSetDefault.ForeColor = System.Drawing.Color.White
        Me.chkSetDefault.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSetDefault.Location = New System.Drawing.Point(59, 33)
        Me.chkSetDefault.Name = "chkSetDefault"
        Me.chkSetDefault.Size = New System.Drawing.Size(583, 23)
        Me.chkSetDefault.TabIndex = 10
        Me.chkSetDefault.TabStop = False
        Me.chkSetDefault.Text = "If checked you can make chanes to the default plain unmarked icon in the default " & _
            "scheme."
        Me.chkSetDefault.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSetDefault.UseVisualStyleBackColor = True
        '
        'cmdNewScheme
        '
        Me.cmdNewScheme.Location = New System.Drawing.Point(660, 3)
        Me.cmdNewScheme.Name = "cmdNewScheme"
        Me.cmdNewScheme.Size = New System.Drawing.Size(77, 46)
        Me.cmdNewScheme.TabIndex = 11
        Me.cmdNewScheme.TabStop = False
        Me.cmdNewScheme.Text = "&New Scheme"
        Me.cmdNewScheme.UseVisualStyleBackColor = True
        '
        'cmdDeleteScheme
        '
        Me.cmdDeleteScheme.Location = New System.Drawing.Point(660, 59)
        Me.cmdDeleteScheme.Name = "cmdDeleteScheme"
        Me.cmdDeleteScheme.Size = New System.Drawing.Size(77, 46)
        Me.cmdDeleteScheme.TabIndex = 12
        Me.cmdDeleteScheme.TabStop = False
        Me.cmdDeleteScheme.Text = "&Delete Scheme"
        Me.cmdDeleteScheme.UseVisualStyleBackColor = True
        '
        'lblAmended
        '
        Me.lblAmended.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmended.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblAmended.Location = New System.Drawing.Point(576, 495)
        Me.lblAmended.Name = "lblAmended"
        Me.lblAmended.Size = New System.Drawing.Size(154, 84)
        Me.lblAmended.TabIndex = 13
        Me.lblAmended.Text = "Note: All changes are made in real-time."
        Me.lblAmended.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gboxOverlays
        '
        Me.gboxOverlays.Controls.Add(Me.chkOverlayVisible)
        Me.gboxOverlays.Controls.Add(Me.TabControl1)
        Me.gboxOverlays.Controls.Add(Me.txtImageHttp)
        Me.gboxOverlays.Controls.Add(Me.Label8)
        Me.gboxOverlays.Controls.Add(Me.txtOverlayTitle)
        Me.gboxOverlays.Controls.Add(Me.Label7)
        Me.gboxOverlays.Controls.Add(Me.Label6)
        Me.gboxOverlays.Location = New System.Drawing.Point(13, 281)
        Me.gboxOverlays.Name = "gboxOverlays"
        Me.gboxOverlays.Size = New System.Drawing.Size(732, 158)
        Me.gboxOverlays.TabIndex = 14
        Me.gboxOverlays.TabStop = False
        Me.gboxOverlays.Text = "Screen Overlays Control"
        '
        'chkOverlayVisible
        '
        Me.chkOverlayVisible.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOverlayVisible.ForeColor = System.Drawing.Color.White
        Me.chkOverlayVisible.Location = New System.Drawing.Point(131, 67)
        Me.chkOverlayVisible.Name = "chkOverlayVisible"
        Me.chkOverlayVisible.Size = New System.Drawing.Size(114, 19)
        Me.chkOverlayVisible.TabIndex = 6
        Me.chkOverlayVisible.Text = "Visible"
        Me.chkOverlayVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOverlayVisible.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(259, 23)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(457, 79)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.cboOverYUnits)
        Me.TabPage1.Controls.Add(Me.txtOverY)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cboOverXUnits)
        Me.TabPage1.Controls.Add(Me.txtOverX)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(449, 50)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Overlay Point"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Firebrick
        Me.Label18.Location = New System.Drawing.Point(3, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(443, 15)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "The anchor point of the overlay image"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboOverYUnits
        '
        Me.cboOverYUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOverYUnits.FormattingEnabled = True
        Me.cboOverYUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboOverYUnits.Location = New System.Drawing.Point(360, 5)
        Me.cboOverYUnits.Name = "cboOverYUnits"
        Me.cboOverYUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboOverYUnits.TabIndex = 11
        '
        'txtOverY
        '
        Me.txtOverY.Location = New System.Drawing.Point(302, 5)
        Me.txtOverY.Name = "txtOverY"
        Me.txtOverY.Size = New System.Drawing.Size(44, 22)
        Me.txtOverY.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(230, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 16)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Overlay Y"
        '
        'cboOverXUnits
        '
        Me.cboOverXUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOverXUnits.FormattingEnabled = True
        Me.cboOverXUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboOverXUnits.Location = New System.Drawing.Point(136, 5)
        Me.cboOverXUnits.Name = "cboOverXUnits"
        Me.cboOverXUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboOverXUnits.TabIndex = 8
        '
        'txtOverX
        '
        Me.txtOverX.Location = New System.Drawing.Point(78, 5)
        Me.txtOverX.Name = "txtOverX"
        Me.txtOverX.Size = New System.Drawing.Size(44, 22)
        Me.txtOverX.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(6, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Overlay X"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.cboScrYUnits)
        Me.TabPage2.Controls.Add(Me.txtScrY)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.cboScrXUnits)
        Me.TabPage2.Controls.Add(Me.txtScrX)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(449, 50)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Screen Point"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Firebrick
        Me.Label19.Location = New System.Drawing.Point(3, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(443, 15)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "The anchor point of the overlay image onthe screen"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboScrYUnits
        '
        Me.cboScrYUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScrYUnits.FormattingEnabled = True
        Me.cboScrYUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboScrYUnits.Location = New System.Drawing.Point(360, 5)
        Me.cboScrYUnits.Name = "cboScrYUnits"
        Me.cboScrYUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboScrYUnits.TabIndex = 17
        '
        'txtScrY
        '
        Me.txtScrY.Location = New System.Drawing.Point(302, 5)
        Me.txtScrY.Name = "txtScrY"
        Me.txtScrY.Size = New System.Drawing.Size(44, 22)
        Me.txtScrY.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(230, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Screen Y"
        '
        'cboScrXUnits
        '
        Me.cboScrXUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScrXUnits.FormattingEnabled = True
        Me.cboScrXUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboScrXUnits.Location = New System.Drawing.Point(136, 5)
        Me.cboScrXUnits.Name = "cboScrXUnits"
        Me.cboScrXUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboScrXUnits.TabIndex = 14
        '
        'txtScrX
        '
        Me.txtScrX.Location = New System.Drawing.Point(78, 5)
        Me.txtScrX.Name = "txtScrX"
        Me.txtScrX.Size = New System.Drawing.Size(44, 22)
        Me.txtScrX.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Screen X"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.cboRotYUnits)
        Me.TabPage3.Controls.Add(Me.txtRotY)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.cboRotXUnits)
        Me.TabPage3.Controls.Add(Me.txtRotX)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(449, 50)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Rotation"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Firebrick
        Me.Label20.Location = New System.Drawing.Point(3, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(443, 15)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "The rotation left and/or right (Do not use for legends)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboRotYUnits
        '
        Me.cboRotYUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotYUnits.FormattingEnabled = True
        Me.cboRotYUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboRotYUnits.Location = New System.Drawing.Point(360, 5)
        Me.cboRotYUnits.Name = "cboRotYUnits"
        Me.cboRotYUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboRotYUnits.TabIndex = 17
        '
        'txtRotY
        '
        Me.txtRotY.Location = New System.Drawing.Point(302, 5)
        Me.txtRotY.Name = "txtRotY"
        Me.txtRotY.Size = New System.Drawing.Size(44, 22)
        Me.txtRotY.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(230, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 16)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Rotation Y"
        '
        'cboRotXUnits
        '
        Me.cboRotXUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotXUnits.FormattingEnabled = True
        Me.cboRotXUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboRotXUnits.Location = New System.Drawing.Point(136, 5)
        Me.cboRotXUnits.Name = "cboRotXUnits"
        Me.cboRotXUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboRotXUnits.TabIndex = 14
        '
        'txtRotX
        '
        Me.txtRotX.Location = New System.Drawing.Point(78, 5)
        Me.txtRotX.Name = "txtRotX"
        Me.txtRotX.Size = New System.Drawing.Size(44, 22)
        Me.txtRotX.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 16)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Rotation X"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.cboSizeYUnits)
        Me.TabPage4.Controls.Add(Me.txtSizeY)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.cboSizeXUnits)
        Me.TabPage4.Controls.Add(Me.txtSizeX)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(449, 50)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Size"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Firebrick
        Me.Label21.Location = New System.Drawing.Point(3, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(443, 15)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "The on screen size of the image (Use -1 to retain original)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboSizeYUnits
        '
        Me.cboSizeYUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSizeYUnits.FormattingEnabled = True
        Me.cboSizeYUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboSizeYUnits.Location = New System.Drawing.Point(360, 5)
        Me.cboSizeYUnits.Name = "cboSizeYUnits"
        Me.cboSizeYUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboSizeYUnits.TabIndex = 17
        '
        'txtSizeY
        '
        Me.txtSizeY.Location = New System.Drawing.Point(302, 5)
        Me.txtSizeY.Name = "txtSizeY"
        Me.txtSizeY.Size = New System.Drawing.Size(44, 22)
        Me.txtSizeY.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(230, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 16)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Size Y"
        '
        'cboSizeXUnits
        '
        Me.cboSizeXUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSizeXUnits.FormattingEnabled = True
        Me.cboSizeXUnits.Items.AddRange(New Object() {"fraction", "pixels", "insetPixels"})
        Me.cboSizeXUnits.Location = New System.Drawing.Point(136, 5)
        Me.cboSizeXUnits.Name = "cboSizeXUnits"
        Me.cboSizeXUnits.Size = New System.Drawing.Size(82, 24)
        Me.cboSizeXUnits.TabIndex = 14
        '
        'txtSizeX
        '
        Me.txtSizeX.Location = New System.Drawing.Point(78, 5)
        Me.txtSizeX.Name = "txtSizeX"
        Me.txtSizeX.Size = New System.Drawing.Size(44, 22)
        Me.txtSizeX.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(6, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 16)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Size X"
        '
        'txtImageHttp
        '
        Me.txtImageHttp.Location = New System.Drawing.Point(21, 107)
        Me.txtImageHttp.MaxLength = 300
        Me.txtImageHttp.Name = "txtImageHttp"
        Me.txtImageHttp.Size = New System.Drawing.Size(696, 22)
        Me.txtImageHttp.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(21, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Image file (Http:)"
        '
        'txtOverlayTitle
        '
        Me.txtOverlayTitle.Location = New System.Drawing.Point(21, 39)
        Me.txtOverlayTitle.MaxLength = 50
        Me.txtOverlayTitle.Name = "txtOverlayTitle"
        Me.txtOverlayTitle.Size = New System.Drawing.Size(224, 22)
        Me.txtOverlayTitle.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(21, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Screen Overlay Title"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label6.Location = New System.Drawing.Point(21, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(697, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Please remember that screen overlays may be tempramental when the output is to Go" & _
            "ogle Maps"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FMMIcons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(749, 657)
        Me.Controls.Add(Me.gboxOverlays)
        Me.Controls.Add(Me.lblAmended)
        Me.Controls.Add(Me.cmdDeleteScheme)
        Me.Controls.Add(Me.cmdNewScheme)
        Me.Controls.Add(Me.chkSetDefault)
        Me.Controls.Add(Me.cmdIconHelp)
        Me.Controls.Add(Me.gboxManageIcons)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboMarkerScheme)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdFinished)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FMMIcons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Map Maker Icon Setup"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.nudPUMHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPUMNorm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPUM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxManageIcons.ResumeLayout(False)
        Me.gboxOverlays.ResumeLayout(False)
        Me.gboxOverlays.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdFinished As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optM8 As System.Windows.Forms.RadioButton
    Friend WithEvents optM7 As System.Windows.Forms.RadioButton
    Friend WithEvents optM6 As System.Windows.Forms.RadioButton
    Friend WithEvents optM5 As System.Windows.Forms.RadioButton
    Friend WithEvents optM4 As System.Windows.Forms.RadioButton
    Friend WithEvents optM3 As System.Windows.Forms.RadioButton
    Friend WithEvents optM2 As System.Windows.Forms.RadioButton
    Friend WithEvents optM1 As System.Windows.Forms.RadioButton
    Friend WithEvents optM9 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents picIFM As System.Windows.Forms.PictureBox
    Friend WithEvents picFM As System.Windows.Forms.PictureBox
    Friend WithEvents picIOM As System.Windows.Forms.PictureBox
    Friend WithEvents picPUM As System.Windows.Forms.PictureBox
    Friend WithEvents cmdIFM As System.Windows.Forms.Button
    Friend WithEvents lblIFM As System.Windows.Forms.Label
    Friend WithEvents cmdFM As System.Windows.Forms.Button
    Friend WithEvents lblFM As System.Windows.Forms.Label
    Friend WithEvents cmdIOM As System.Windows.Forms.Button
    Friend WithEvents lblIOM As System.Windows.Forms.Label
    Friend WithEvents cmdPUM As System.Windows.Forms.Button
    Friend WithEvents lblPUM As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboMarkerScheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gboxManageIcons As System.Windows.Forms.GroupBox
    Friend WithEvents lstIcons As System.Windows.Forms.ListBox
    Friend WithEvents cmdSetWebFolder As System.Windows.Forms.Button
    Friend WithEvents cmdSetLocalFolder As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveFromPool As System.Windows.Forms.Button
    Friend WithEvents cmdAddIconToPool As System.Windows.Forms.Button
    Friend WithEvents cmdWhichSchemes As System.Windows.Forms.Button
    Friend WithEvents cmdIconHelp As System.Windows.Forms.Button
    Friend WithEvents chkSetDefault As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNewScheme As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteScheme As System.Windows.Forms.Button
    Friend WithEvents cmdAddFromList As System.Windows.Forms.Button
    Friend WithEvents lblAmended As System.Windows.Forms.Label
    Friend WithEvents gboxOverlays As System.Windows.Forms.GroupBox
    Friend WithEvents txtOverlayTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cboOverXUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtOverX As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtImageHttp As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboOverYUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtOverY As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboScrYUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtScrY As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboScrXUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtScrX As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cboRotYUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtRotY As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboRotXUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtRotX As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents cboSizeYUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtSizeY As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboSizeXUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtSizeX As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkOverlayVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudPUMHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPUMNorm As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
End Class
