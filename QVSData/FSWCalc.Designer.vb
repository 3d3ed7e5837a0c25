<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSWCalc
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCalc1 = New System.Windows.Forms.Button()
        Me.txtSampleHZ1 = New System.Windows.Forms.TextBox()
        Me.txtOrigHZ1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtOutSec1 = New System.Windows.Forms.TextBox()
        Me.txtOutMin1 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAxisSecs = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtOutHr2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmdCalc2 = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtOutSec2 = New System.Windows.Forms.TextBox()
        Me.txtOutMin2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtWStartSec2 = New System.Windows.Forms.TextBox()
        Me.txtWStartMin2 = New System.Windows.Forms.TextBox()
        Me.txtWStartHr2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtSampleHZ2 = New System.Windows.Forms.TextBox()
        Me.txtOrigHZ2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtWESec = New System.Windows.Forms.TextBox()
        Me.txtWEMin = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtOutSec3 = New System.Windows.Forms.TextBox()
        Me.txtOutMin3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdCalc3 = New System.Windows.Forms.Button()
        Me.txtSampleHZ3 = New System.Windows.Forms.TextBox()
        Me.txtOrigHZ3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtWStartSec3 = New System.Windows.Forms.TextBox()
        Me.txtWStartMin3 = New System.Windows.Forms.TextBox()
        Me.txtWStartHr3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtWTravSec = New System.Windows.Forms.TextBox()
        Me.txtWTravMin = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQuakeInSec = New System.Windows.Forms.TextBox()
        Me.txtQuakeInMin = New System.Windows.Forms.TextBox()
        Me.txtQuakeInHr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCommonHz = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmdCalc1)
        Me.GroupBox1.Controls.Add(Me.txtSampleHZ1)
        Me.GroupBox1.Controls.Add(Me.txtOrigHZ1)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtOutSec1)
        Me.GroupBox1.Controls.Add(Me.txtOutMin1)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.txtAxisSecs)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(623, 151)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wave location of quake data seismo display event"
        '
        'cmdCalc1
        '
        Me.cmdCalc1.Location = New System.Drawing.Point(479, 27)
        Me.cmdCalc1.Name = "cmdCalc1"
        Me.cmdCalc1.Size = New System.Drawing.Size(134, 55)
        Me.cmdCalc1.TabIndex = 3
        Me.cmdCalc1.Text = "&Calculate"
        Me.cmdCalc1.UseVisualStyleBackColor = True
        '
        'txtSampleHZ1
        '
        Me.txtSampleHZ1.Location = New System.Drawing.Point(137, 96)
        Me.txtSampleHZ1.Name = "txtSampleHZ1"
        Me.txtSampleHZ1.Size = New System.Drawing.Size(90, 24)
        Me.txtSampleHZ1.TabIndex = 2
        '
        'txtOrigHZ1
        '
        Me.txtOrigHZ1.Location = New System.Drawing.Point(137, 66)
        Me.txtOrigHZ1.Name = "txtOrigHZ1"
        Me.txtOrigHZ1.Size = New System.Drawing.Size(90, 24)
        Me.txtOrigHZ1.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(21, 99)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(110, 18)
        Me.Label36.TabIndex = 6
        Me.Label36.Text = "Sample rate Hz"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(13, 69)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(118, 18)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "Original trace Hz"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(542, 93)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(34, 18)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Sec"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(505, 93)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 18)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Min"
        '
        'txtOutSec1
        '
        Me.txtOutSec1.BackColor = System.Drawing.Color.White
        Me.txtOutSec1.Location = New System.Drawing.Point(545, 114)
        Me.txtOutSec1.Name = "txtOutSec1"
        Me.txtOutSec1.ReadOnly = True
        Me.txtOutSec1.Size = New System.Drawing.Size(45, 24)
        Me.txtOutSec1.TabIndex = 11
        Me.txtOutSec1.TabStop = False
        '
        'txtOutMin1
        '
        Me.txtOutMin1.BackColor = System.Drawing.Color.White
        Me.txtOutMin1.Location = New System.Drawing.Point(508, 114)
        Me.txtOutMin1.Name = "txtOutMin1"
        Me.txtOutMin1.ReadOnly = True
        Me.txtOutMin1.Size = New System.Drawing.Size(31, 24)
        Me.txtOutMin1.TabIndex = 10
        Me.txtOutMin1.TabStop = False
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(238, 97)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(261, 41)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "Expected location of the event in the wave file is:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAxisSecs
        '
        Me.txtAxisSecs.Location = New System.Drawing.Point(294, 27)
        Me.txtAxisSecs.Name = "txtAxisSecs"
        Me.txtAxisSecs.Size = New System.Drawing.Size(88, 24)
        Me.txtAxisSecs.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 30)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(282, 18)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Number of seconds along the display axis"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.txtOutHr2)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.cmdCalc2)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.txtOutSec2)
        Me.GroupBox2.Controls.Add(Me.txtOutMin2)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtWStartSec2)
        Me.GroupBox2.Controls.Add(Me.txtWStartMin2)
        Me.GroupBox2.Controls.Add(Me.txtWStartHr2)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtSampleHZ2)
        Me.GroupBox2.Controls.Add(Me.txtOrigHZ2)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtWESec)
        Me.GroupBox2.Controls.Add(Me.txtWEMin)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 188)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 171)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seismo location of wave event"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(468, 115)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 18)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = "Hr"
        '
        'txtOutHr2
        '
        Me.txtOutHr2.BackColor = System.Drawing.Color.White
        Me.txtOutHr2.Location = New System.Drawing.Point(471, 136)
        Me.txtOutHr2.Name = "txtOutHr2"
        Me.txtOutHr2.ReadOnly = True
        Me.txtOutHr2.Size = New System.Drawing.Size(31, 24)
        Me.txtOutHr2.TabIndex = 22
        Me.txtOutHr2.TabStop = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(238, 119)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(217, 41)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "Expected location of the event on the seismo trace is:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCalc2
        '
        Me.cmdCalc2.Location = New System.Drawing.Point(479, 47)
        Me.cmdCalc2.Name = "cmdCalc2"
        Me.cmdCalc2.Size = New System.Drawing.Size(134, 55)
        Me.cmdCalc2.TabIndex = 7
        Me.cmdCalc2.Text = "&Calculate"
        Me.cmdCalc2.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(542, 115)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 18)
        Me.Label29.TabIndex = 21
        Me.Label29.Text = "Sec"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(505, 115)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 18)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "Min"
        '
        'txtOutSec2
        '
        Me.txtOutSec2.BackColor = System.Drawing.Color.White
        Me.txtOutSec2.Location = New System.Drawing.Point(545, 136)
        Me.txtOutSec2.Name = "txtOutSec2"
        Me.txtOutSec2.ReadOnly = True
        Me.txtOutSec2.Size = New System.Drawing.Size(45, 24)
        Me.txtOutSec2.TabIndex = 24
        Me.txtOutSec2.TabStop = False
        '
        'txtOutMin2
        '
        Me.txtOutMin2.BackColor = System.Drawing.Color.White
        Me.txtOutMin2.Location = New System.Drawing.Point(508, 136)
        Me.txtOutMin2.Name = "txtOutMin2"
        Me.txtOutMin2.ReadOnly = True
        Me.txtOutMin2.Size = New System.Drawing.Size(31, 24)
        Me.txtOutMin2.TabIndex = 23
        Me.txtOutMin2.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(255, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 15)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "(UTC time)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(420, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 18)
        Me.Label25.TabIndex = 17
        Me.Label25.Text = "Sec"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(383, 26)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 18)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Min"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(346, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 18)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "Hr"
        '
        'txtWStartSec2
        '
        Me.txtWStartSec2.Location = New System.Drawing.Point(423, 47)
        Me.txtWStartSec2.Name = "txtWStartSec2"
        Me.txtWStartSec2.Size = New System.Drawing.Size(31, 24)
        Me.txtWStartSec2.TabIndex = 6
        '
        'txtWStartMin2
        '
        Me.txtWStartMin2.Location = New System.Drawing.Point(386, 47)
        Me.txtWStartMin2.Name = "txtWStartMin2"
        Me.txtWStartMin2.Size = New System.Drawing.Size(31, 24)
        Me.txtWStartMin2.TabIndex = 5
        '
        'txtWStartHr2
        '
        Me.txtWStartHr2.Location = New System.Drawing.Point(349, 47)
        Me.txtWStartHr2.Name = "txtWStartHr2"
        Me.txtWStartHr2.Size = New System.Drawing.Size(31, 24)
        Me.txtWStartHr2.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(255, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 18)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = "Wave start:"
        '
        'txtSampleHZ2
        '
        Me.txtSampleHZ2.Location = New System.Drawing.Point(137, 107)
        Me.txtSampleHZ2.Name = "txtSampleHZ2"
        Me.txtSampleHZ2.Size = New System.Drawing.Size(90, 24)
        Me.txtSampleHZ2.TabIndex = 3
        '
        'txtOrigHZ2
        '
        Me.txtOrigHZ2.Location = New System.Drawing.Point(137, 77)
        Me.txtOrigHZ2.Name = "txtOrigHZ2"
        Me.txtOrigHZ2.Size = New System.Drawing.Size(90, 24)
        Me.txtOrigHZ2.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(21, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 18)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Sample rate Hz"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(118, 18)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Original trace Hz"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(171, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 18)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Sec"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(134, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 18)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Min"
        '
        'txtWESec
        '
        Me.txtWESec.Location = New System.Drawing.Point(174, 47)
        Me.txtWESec.Name = "txtWESec"
        Me.txtWESec.Size = New System.Drawing.Size(53, 24)
        Me.txtWESec.TabIndex = 1
        '
        'txtWEMin
        '
        Me.txtWEMin.Location = New System.Drawing.Point(137, 47)
        Me.txtWEMin.Name = "txtWEMin"
        Me.txtWEMin.Size = New System.Drawing.Size(31, 24)
        Me.txtWEMin.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(115, 39)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Time of event in wave file"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtOutSec3)
        Me.GroupBox3.Controls.Add(Me.txtOutMin3)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cmdCalc3)
        Me.GroupBox3.Controls.Add(Me.txtSampleHZ3)
        Me.GroupBox3.Controls.Add(Me.txtOrigHZ3)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtWStartSec3)
        Me.GroupBox3.Controls.Add(Me.txtWStartMin3)
        Me.GroupBox3.Controls.Add(Me.txtWStartHr3)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtWTravSec)
        Me.GroupBox3.Controls.Add(Me.txtWTravMin)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtQuakeInSec)
        Me.GroupBox3.Controls.Add(Me.txtQuakeInMin)
        Me.GroupBox3.Controls.Add(Me.txtQuakeInHr)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 374)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(623, 178)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Quake in wave file"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(542, 121)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 18)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Sec"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(505, 121)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 18)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Min"
        '
        'txtOutSec3
        '
        Me.txtOutSec3.BackColor = System.Drawing.Color.White
        Me.txtOutSec3.Location = New System.Drawing.Point(545, 142)
        Me.txtOutSec3.Name = "txtOutSec3"
        Me.txtOutSec3.ReadOnly = True
        Me.txtOutSec3.Size = New System.Drawing.Size(45, 24)
        Me.txtOutSec3.TabIndex = 30
        Me.txtOutSec3.TabStop = False
        '
        'txtOutMin3
        '
        Me.txtOutMin3.BackColor = System.Drawing.Color.White
        Me.txtOutMin3.Location = New System.Drawing.Point(508, 142)
        Me.txtOutMin3.Name = "txtOutMin3"
        Me.txtOutMin3.ReadOnly = True
        Me.txtOutMin3.Size = New System.Drawing.Size(31, 24)
        Me.txtOutMin3.TabIndex = 29
        Me.txtOutMin3.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(179, 145)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(323, 18)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Expected location of the event in the wave file is:"
        '
        'cmdCalc3
        '
        Me.cmdCalc3.Location = New System.Drawing.Point(479, 40)
        Me.cmdCalc3.Name = "cmdCalc3"
        Me.cmdCalc3.Size = New System.Drawing.Size(134, 55)
        Me.cmdCalc3.TabIndex = 10
        Me.cmdCalc3.Text = "&Calculate"
        Me.cmdCalc3.UseVisualStyleBackColor = True
        '
        'txtSampleHZ3
        '
        Me.txtSampleHZ3.Location = New System.Drawing.Point(351, 109)
        Me.txtSampleHZ3.Name = "txtSampleHZ3"
        Me.txtSampleHZ3.Size = New System.Drawing.Size(90, 24)
        Me.txtSampleHZ3.TabIndex = 9
        '
        'txtOrigHZ3
        '
        Me.txtOrigHZ3.Location = New System.Drawing.Point(351, 79)
        Me.txtOrigHZ3.Name = "txtOrigHZ3"
        Me.txtOrigHZ3.Size = New System.Drawing.Size(90, 24)
        Me.txtOrigHZ3.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(235, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 18)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Sample rate Hz"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(227, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 18)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Original trace Hz"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(257, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 15)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "(UTC time)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(422, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 18)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Sec"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(385, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 18)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Min"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(348, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 18)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Hr"
        '
        'txtWStartSec3
        '
        Me.txtWStartSec3.Location = New System.Drawing.Point(425, 40)
        Me.txtWStartSec3.Name = "txtWStartSec3"
        Me.txtWStartSec3.Size = New System.Drawing.Size(31, 24)
        Me.txtWStartSec3.TabIndex = 7
        '
        'txtWStartMin3
        '
        Me.txtWStartMin3.Location = New System.Drawing.Point(388, 40)
        Me.txtWStartMin3.Name = "txtWStartMin3"
        Me.txtWStartMin3.Size = New System.Drawing.Size(31, 24)
        Me.txtWStartMin3.TabIndex = 6
        '
        'txtWStartHr3
        '
        Me.txtWStartHr3.Location = New System.Drawing.Point(351, 40)
        Me.txtWStartHr3.Name = "txtWStartHr3"
        Me.txtWStartHr3.Size = New System.Drawing.Size(31, 24)
        Me.txtWStartHr3.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(257, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 18)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Wave start:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(171, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 18)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Sec"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(134, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 18)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Min"
        '
        'txtWTravSec
        '
        Me.txtWTravSec.Location = New System.Drawing.Point(174, 96)
        Me.txtWTravSec.Name = "txtWTravSec"
        Me.txtWTravSec.Size = New System.Drawing.Size(31, 24)
        Me.txtWTravSec.TabIndex = 4
        '
        'txtWTravMin
        '
        Me.txtWTravMin.Location = New System.Drawing.Point(137, 96)
        Me.txtWTravMin.Name = "txtWTravMin"
        Me.txtWTravMin.Size = New System.Drawing.Size(31, 24)
        Me.txtWTravMin.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 39)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Wave travel time to seismo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 15)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "(UTC time)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(171, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Sec"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(134, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 18)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Min"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(97, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 18)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Hr"
        '
        'txtQuakeInSec
        '
        Me.txtQuakeInSec.Location = New System.Drawing.Point(174, 40)
        Me.txtQuakeInSec.Name = "txtQuakeInSec"
        Me.txtQuakeInSec.Size = New System.Drawing.Size(31, 24)
        Me.txtQuakeInSec.TabIndex = 2
        '
        'txtQuakeInMin
        '
        Me.txtQuakeInMin.Location = New System.Drawing.Point(137, 40)
        Me.txtQuakeInMin.Name = "txtQuakeInMin"
        Me.txtQuakeInMin.Size = New System.Drawing.Size(31, 24)
        Me.txtQuakeInMin.TabIndex = 1
        '
        'txtQuakeInHr
        '
        Me.txtQuakeInHr.Location = New System.Drawing.Point(100, 40)
        Me.txtQuakeInHr.Name = "txtQuakeInHr"
        Me.txtQuakeInHr.Size = New System.Drawing.Size(31, 24)
        Me.txtQuakeInHr.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Quake time:"
        '
        'chkCommonHz
        '
        Me.chkCommonHz.AutoSize = True
        Me.chkCommonHz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCommonHz.Checked = True
        Me.chkCommonHz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommonHz.Location = New System.Drawing.Point(304, 6)
        Me.chkCommonHz.Name = "chkCommonHz"
        Me.chkCommonHz.Size = New System.Drawing.Size(328, 22)
        Me.chkCommonHz.TabIndex = 0
        Me.chkCommonHz.Text = "Original && Sample Hz values apply to all areas"
        Me.chkCommonHz.UseVisualStyleBackColor = True
        '
        'FSWCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(647, 569)
        Me.Controls.Add(Me.chkCommonHz)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FSWCalc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seismo Wave Position Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWTravSec As System.Windows.Forms.TextBox
    Friend WithEvents txtWTravMin As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtQuakeInSec As System.Windows.Forms.TextBox
    Friend WithEvents txtQuakeInMin As System.Windows.Forms.TextBox
    Friend WithEvents txtQuakeInHr As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigHZ3 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWStartSec3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWStartMin3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWStartHr3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtOutSec3 As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMin3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdCalc3 As System.Windows.Forms.Button
    Friend WithEvents txtSampleHZ3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSampleHZ2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigHZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtWESec As System.Windows.Forms.TextBox
    Friend WithEvents txtWEMin As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmdCalc2 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtOutSec2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMin2 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtWStartSec2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWStartMin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWStartHr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtAxisSecs As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmdCalc1 As System.Windows.Forms.Button
    Friend WithEvents txtSampleHZ1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigHZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtOutSec1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMin1 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtOutHr2 As System.Windows.Forms.TextBox
    Friend WithEvents chkCommonHz As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
