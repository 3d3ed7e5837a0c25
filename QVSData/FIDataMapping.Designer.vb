<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FIDataMapping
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabFile = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdCreateTemp = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboDBTables = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmdGetFile = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdSpacing = New System.Windows.Forms.Button()
        Me.txtDelimiter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optOTHER = New System.Windows.Forms.RadioButton()
        Me.optFIXED = New System.Windows.Forms.RadioButton()
        Me.optTAB = New System.Windows.Forms.RadioButton()
        Me.optCSV = New System.Windows.Forms.RadioButton()
        Me.tabMap = New System.Windows.Forms.TabPage()
        Me.ComboBox22 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox23 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboBox20 = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboFeltFormat = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ComboBox21 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ComboBox19 = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdDTInfo = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlCustom = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCustomFormat = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboVersionDefault = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFileDefault = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboFileSource = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNetDefault = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboNetwork = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboQuakeDefault = New System.Windows.Forms.ComboBox()
        Me.lblDT01 = New System.Windows.Forms.Label()
        Me.cboQuakeID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tslblMap = New System.Windows.Forms.ToolStripLabel()
        Me.tscboMappings = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.tabFile.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tabMap.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlCustom.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabFile)
        Me.TabControl1.Controls.Add(Me.tabMap)
        Me.TabControl1.Location = New System.Drawing.Point(13, 31)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(757, 597)
        Me.TabControl1.TabIndex = 1
        '
        'tabFile
        '
        Me.tabFile.Controls.Add(Me.GroupBox2)
        Me.tabFile.Controls.Add(Me.GroupBox1)
        Me.tabFile.Location = New System.Drawing.Point(4, 27)
        Me.tabFile.Name = "tabFile"
        Me.tabFile.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFile.Size = New System.Drawing.Size(749, 566)
        Me.tabFile.TabIndex = 0
        Me.tabFile.Text = "File details"
        Me.tabFile.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdCreateTemp)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.cboDBTables)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.cmdGetFile)
        Me.GroupBox2.Controls.Add(Me.lblFileName)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 194)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(736, 355)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ftle location && content"
        '
        'cmdCreateTemp
        '
        Me.cmdCreateTemp.Location = New System.Drawing.Point(596, 96)
        Me.cmdCreateTemp.Name = "cmdCreateTemp"
        Me.cmdCreateTemp.Size = New System.Drawing.Size(116, 27)
        Me.cmdCreateTemp.TabIndex = 4
        Me.cmdCreateTemp.Text = "&Create Temp"
        Me.cmdCreateTemp.UseVisualStyleBackColor = True
        Me.cmdCreateTemp.Visible = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(15, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(123, 25)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Maps to:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDBTables
        '
        Me.cboDBTables.FormattingEnabled = True
        Me.cboDBTables.Location = New System.Drawing.Point(144, 96)
        Me.cboDBTables.Name = "cboDBTables"
        Me.cboDBTables.Size = New System.Drawing.Size(444, 26)
        Me.cboDBTables.TabIndex = 3
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(15, 136)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(699, 213)
        Me.DataGridView1.TabIndex = 5
        '
        'cmdGetFile
        '
        Me.cmdGetFile.Location = New System.Drawing.Point(596, 43)
        Me.cmdGetFile.Name = "cmdGetFile"
        Me.cmdGetFile.Size = New System.Drawing.Size(117, 30)
        Me.cmdGetFile.TabIndex = 1
        Me.cmdGetFile.Text = "&Get File"
        Me.cmdGetFile.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileName.Location = New System.Drawing.Point(15, 29)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(573, 56)
        Me.lblFileName.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmdSpacing)
        Me.GroupBox1.Controls.Add(Me.txtDelimiter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optOTHER)
        Me.GroupBox1.Controls.Add(Me.optFIXED)
        Me.GroupBox1.Controls.Add(Me.optTAB)
        Me.GroupBox1.Controls.Add(Me.optCSV)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(736, 176)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Incoming file delimit style"
        '
        'cmdSpacing
        '
        Me.cmdSpacing.Location = New System.Drawing.Point(596, 100)
        Me.cmdSpacing.Name = "cmdSpacing"
        Me.cmdSpacing.Size = New System.Drawing.Size(118, 30)
        Me.cmdSpacing.TabIndex = 3
        Me.cmdSpacing.Text = "Enter &spacing"
        Me.cmdSpacing.UseVisualStyleBackColor = True
        '
        'txtDelimiter
        '
        Me.txtDelimiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDelimiter.Location = New System.Drawing.Point(651, 139)
        Me.txtDelimiter.Name = "txtDelimiter"
        Me.txtDelimiter.Size = New System.Drawing.Size(42, 24)
        Me.txtDelimiter.TabIndex = 6
        Me.txtDelimiter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(444, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Delimiter (single character) = "
        '
        'optOTHER
        '
        Me.optOTHER.AutoSize = True
        Me.optOTHER.Location = New System.Drawing.Point(18, 140)
        Me.optOTHER.Name = "optOTHER"
        Me.optOTHER.Size = New System.Drawing.Size(369, 22)
        Me.optOTHER.TabIndex = 4
        Me.optOTHER.Text = "Other delimiter (txt.dat). For example semi-colon ( ; )"
        Me.optOTHER.UseVisualStyleBackColor = True
        '
        'optFIXED
        '
        Me.optFIXED.AutoSize = True
        Me.optFIXED.Location = New System.Drawing.Point(18, 104)
        Me.optFIXED.Name = "optFIXED"
        Me.optFIXED.Size = New System.Drawing.Size(543, 22)
        Me.optFIXED.TabIndex = 2
        Me.optFIXED.Text = "Fixed Colums (txt,dat). Each data item takes a fixed space regardless of length."
        Me.optFIXED.UseVisualStyleBackColor = True
        '
        'optTAB
        '
        Me.optTAB.AutoSize = True
        Me.optTAB.Location = New System.Drawing.Point(18, 68)
        Me.optTAB.Name = "optTAB"
        Me.optTAB.Size = New System.Drawing.Size(506, 22)
        Me.optTAB.TabIndex = 1
        Me.optTAB.Text = "TAB delimited file (txt,dat). Each data item is separated by a tab character."
        Me.optTAB.UseVisualStyleBackColor = True
        '
        'optCSV
        '
        Me.optCSV.AutoSize = True
        Me.optCSV.Checked = True
        Me.optCSV.Location = New System.Drawing.Point(18, 32)
        Me.optCSV.Name = "optCSV"
        Me.optCSV.Size = New System.Drawing.Size(509, 22)
        Me.optCSV.TabIndex = 0
        Me.optCSV.TabStop = True
        Me.optCSV.Text = "Comma delimited file (csv,asc). Each data item is separated by a comma."
        Me.optCSV.UseVisualStyleBackColor = True
        '
        'tabMap
        '
        Me.tabMap.Controls.Add(Me.ComboBox22)
        Me.tabMap.Controls.Add(Me.Label37)
        Me.tabMap.Controls.Add(Me.ComboBox23)
        Me.tabMap.Controls.Add(Me.Label38)
        Me.tabMap.Controls.Add(Me.Label36)
        Me.tabMap.Controls.Add(Me.ComboBox20)
        Me.tabMap.Controls.Add(Me.Label35)
        Me.tabMap.Controls.Add(Me.cboFeltFormat)
        Me.tabMap.Controls.Add(Me.Label33)
        Me.tabMap.Controls.Add(Me.ComboBox21)
        Me.tabMap.Controls.Add(Me.Label34)
        Me.tabMap.Controls.Add(Me.ComboBox18)
        Me.tabMap.Controls.Add(Me.Label31)
        Me.tabMap.Controls.Add(Me.ComboBox19)
        Me.tabMap.Controls.Add(Me.Label32)
        Me.tabMap.Controls.Add(Me.ComboBox17)
        Me.tabMap.Controls.Add(Me.Label30)
        Me.tabMap.Controls.Add(Me.ComboBox16)
        Me.tabMap.Controls.Add(Me.Label29)
        Me.tabMap.Controls.Add(Me.ComboBox15)
        Me.tabMap.Controls.Add(Me.Label28)
        Me.tabMap.Controls.Add(Me.Label25)
        Me.tabMap.Controls.Add(Me.TextBox2)
        Me.tabMap.Controls.Add(Me.Label26)
        Me.tabMap.Controls.Add(Me.ComboBox14)
        Me.tabMap.Controls.Add(Me.Label27)
        Me.tabMap.Controls.Add(Me.ComboBox13)
        Me.tabMap.Controls.Add(Me.Label24)
        Me.tabMap.Controls.Add(Me.ComboBox11)
        Me.tabMap.Controls.Add(Me.Label22)
        Me.tabMap.Controls.Add(Me.ComboBox12)
        Me.tabMap.Controls.Add(Me.Label23)
        Me.tabMap.Controls.Add(Me.ComboBox9)
        Me.tabMap.Controls.Add(Me.Label20)
        Me.tabMap.Controls.Add(Me.ComboBox10)
        Me.tabMap.Controls.Add(Me.Label21)
        Me.tabMap.Controls.Add(Me.ComboBox7)
        Me.tabMap.Controls.Add(Me.Label18)
        Me.tabMap.Controls.Add(Me.ComboBox8)
        Me.tabMap.Controls.Add(Me.Label19)
        Me.tabMap.Controls.Add(Me.cmdDTInfo)
        Me.tabMap.Controls.Add(Me.Label17)
        Me.tabMap.Controls.Add(Me.ComboBox6)
        Me.tabMap.Controls.Add(Me.Panel1)
        Me.tabMap.Controls.Add(Me.ComboBox4)
        Me.tabMap.Controls.Add(Me.Label15)
        Me.tabMap.Controls.Add(Me.ComboBox5)
        Me.tabMap.Controls.Add(Me.Label16)
        Me.tabMap.Controls.Add(Me.pnlCustom)
        Me.tabMap.Controls.Add(Me.ComboBox1)
        Me.tabMap.Controls.Add(Me.Label11)
        Me.tabMap.Controls.Add(Me.ComboBox3)
        Me.tabMap.Controls.Add(Me.Label12)
        Me.tabMap.Controls.Add(Me.cboVersionDefault)
        Me.tabMap.Controls.Add(Me.Label9)
        Me.tabMap.Controls.Add(Me.ComboBox2)
        Me.tabMap.Controls.Add(Me.Label10)
        Me.tabMap.Controls.Add(Me.Label6)
        Me.tabMap.Controls.Add(Me.txtFileDefault)
        Me.tabMap.Controls.Add(Me.Label7)
        Me.tabMap.Controls.Add(Me.cboFileSource)
        Me.tabMap.Controls.Add(Me.Label8)
        Me.tabMap.Controls.Add(Me.Label5)
        Me.tabMap.Controls.Add(Me.txtNetDefault)
        Me.tabMap.Controls.Add(Me.Label3)
        Me.tabMap.Controls.Add(Me.cboNetwork)
        Me.tabMap.Controls.Add(Me.Label4)
        Me.tabMap.Controls.Add(Me.cboQuakeDefault)
        Me.tabMap.Controls.Add(Me.lblDT01)
        Me.tabMap.Controls.Add(Me.cboQuakeID)
        Me.tabMap.Controls.Add(Me.Label2)
        Me.tabMap.Location = New System.Drawing.Point(4, 27)
        Me.tabMap.Name = "tabMap"
        Me.tabMap.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMap.Size = New System.Drawing.Size(749, 566)
        Me.tabMap.TabIndex = 1
        Me.tabMap.Text = "Field Mappings"
        Me.tabMap.UseVisualStyleBackColor = True
        '
        'ComboBox22
        '
        Me.ComboBox22.FormattingEnabled = True
        Me.ComboBox22.Items.AddRange(New Object() {"F", "F / N or NF", "1 / 0", "True / False", "True if filled"})
        Me.ComboBox22.Location = New System.Drawing.Point(535, 527)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New System.Drawing.Size(203, 26)
        Me.ComboBox22.TabIndex = 71
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(394, 529)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(135, 21)
        Me.Label37.TabIndex = 70
        Me.Label37.Text = "format"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox23
        '
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Location = New System.Drawing.Point(201, 527)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox23.TabIndex = 69
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(7, 526)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(179, 26)
        Me.Label38.TabIndex = 68
        Me.Label38.Text = "Revised Flag"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(393, 504)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(248, 18)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "Uses the first letter only - capitalised."
        '
        'ComboBox20
        '
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Location = New System.Drawing.Point(201, 501)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox20.TabIndex = 66
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(7, 500)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(179, 26)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "Status"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboFeltFormat
        '
        Me.cboFeltFormat.FormattingEnabled = True
        Me.cboFeltFormat.Items.AddRange(New Object() {"F", "F / N or NF", "1 / 0", "True / False", "True if filled"})
        Me.cboFeltFormat.Location = New System.Drawing.Point(535, 475)
        Me.cboFeltFormat.Name = "cboFeltFormat"
        Me.cboFeltFormat.Size = New System.Drawing.Size(203, 26)
        Me.cboFeltFormat.TabIndex = 64
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(394, 477)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(135, 21)
        Me.Label33.TabIndex = 63
        Me.Label33.Text = "format"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox21
        '
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.Location = New System.Drawing.Point(201, 475)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox21.TabIndex = 62
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(7, 474)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(179, 26)
        Me.Label34.TabIndex = 61
        Me.Label34.Text = "Felt Flag"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox18
        '
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Items.AddRange(New Object() {"As provided", "As provided + SR No", "As provided + FE Number", "As provided + GL Number", "Seismic Region (SR)", "Flynn-Engdahls Region", "Gabbitas-Loring Region"})
        Me.ComboBox18.Location = New System.Drawing.Point(535, 449)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(203, 26)
        Me.ComboBox18.TabIndex = 60
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(394, 451)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(135, 21)
        Me.Label31.TabIndex = 59
        Me.Label31.Text = "format"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox19
        '
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(201, 449)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox19.TabIndex = 58
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 448)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(179, 26)
        Me.Label32.TabIndex = 57
        Me.Label32.Text = "Location"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox17
        '
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Items.AddRange(New Object() {"Kilometres", "Miles"})
        Me.ComboBox17.Location = New System.Drawing.Point(535, 423)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(108, 26)
        Me.ComboBox17.TabIndex = 56
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(393, 425)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(135, 21)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "format"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox16
        '
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(201, 423)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox16.TabIndex = 54
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(7, 422)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(179, 26)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Depth"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox15
        '
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(201, 397)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox15.TabIndex = 52
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(6, 396)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(179, 26)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "Num reporting stations"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(621, 374)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(89, 18)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Max 5 chars"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(534, 371)
        Me.TextBox2.MaxLength = 5
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(81, 24)
        Me.TextBox2.TabIndex = 49
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(393, 372)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(135, 21)
        Me.Label26.TabIndex = 48
        Me.Label26.Text = "defaults to"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox14
        '
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(201, 371)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox14.TabIndex = 47
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 370)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(179, 26)
        Me.Label27.TabIndex = 46
        Me.Label27.Text = "Magnitude Type"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox13
        '
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(201, 345)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox13.TabIndex = 45
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 344)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(179, 26)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Magnitude"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox11
        '
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Items.AddRange(New Object() {"decimal", "d, m, s"})
        Me.ComboBox11.Location = New System.Drawing.Point(534, 319)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(108, 26)
        Me.ComboBox11.TabIndex = 43
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(393, 321)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(135, 21)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "format"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox12
        '
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(201, 319)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox12.TabIndex = 41
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(6, 318)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(179, 26)
        Me.Label23.TabIndex = 40
        Me.Label23.Text = "Longitude"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"decimal", "d, m, s"})
        Me.ComboBox9.Location = New System.Drawing.Point(534, 293)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(108, 26)
        Me.ComboBox9.TabIndex = 39
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(393, 293)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(135, 21)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "format"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(201, 293)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox10.TabIndex = 37
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 290)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(179, 26)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "Latitude"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"hh:mm", "hh:mm:ss", "hh:mm:ss.ttt"})
        Me.ComboBox7.Location = New System.Drawing.Point(535, 267)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(202, 26)
        Me.ComboBox7.TabIndex = 34
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(393, 269)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(135, 21)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "format"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(201, 267)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox8.TabIndex = 32
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 266)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(179, 26)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Event Time"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDTInfo
        '
        Me.cmdDTInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDTInfo.Image = My.Resources.Resources.info_16
        Me.cmdDTInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDTInfo.Location = New System.Drawing.Point(258, 160)
        Me.cmdDTInfo.Name = "cmdDTInfo"
        Me.cmdDTInfo.Size = New System.Drawing.Size(113, 28)
        Me.cmdDTInfo.TabIndex = 24
        Me.cmdDTInfo.Text = "Date/Time Info"
        Me.cmdDTInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDTInfo.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 159)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(179, 26)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Separator style"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"/", "-", "_", ".", " ", "?"})
        Me.ComboBox6.Location = New System.Drawing.Point(201, 160)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(46, 26)
        Me.ComboBox6.TabIndex = 23
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(375, 224)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 32)
        Me.Panel1.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(18, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 21)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "enter format"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(159, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(202, 24)
        Me.TextBox1.TabIndex = 1
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"dd?mm?yyyy", "mm?dd?yyyy", "yyyy?mm?dd", "custom format"})
        Me.ComboBox4.Location = New System.Drawing.Point(534, 194)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(202, 26)
        Me.ComboBox4.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(393, 197)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 21)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "format"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(201, 195)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox5.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(179, 26)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Event Date"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCustom
        '
        Me.pnlCustom.Controls.Add(Me.Label13)
        Me.pnlCustom.Controls.Add(Me.txtCustomFormat)
        Me.pnlCustom.Enabled = False
        Me.pnlCustom.Location = New System.Drawing.Point(376, 157)
        Me.pnlCustom.Name = "pnlCustom"
        Me.pnlCustom.Size = New System.Drawing.Size(368, 32)
        Me.pnlCustom.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(18, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 21)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "enter format"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomFormat
        '
        Me.txtCustomFormat.Location = New System.Drawing.Point(159, 3)
        Me.txtCustomFormat.Name = "txtCustomFormat"
        Me.txtCustomFormat.Size = New System.Drawing.Size(202, 24)
        Me.txtCustomFormat.TabIndex = 1
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"dd?mm?yyyy hh:mm:ss", "dd?mm?yyyy hh:mm:ss.ttt", "dd?mm?yyyy hh:mm", "mm?dd?yyyy hh:mm:ss", "mm?dd?yyyy hh:mm:ss.ttt", "mm?dd?yyyy hh:mm", "yyyy?mm?dd hh:mm:ss", "yyyy?mm?dd hh:mm:ss.ttt", "yyyy?mm?dd hh:mm", "dd?mm?yyyyThh:mm:ss", "yyyy?mm?ddThh:mm:ss", "yyyy?mm?ddThh:mm:ss.tttZ", "custom format"})
        Me.ComboBox1.Location = New System.Drawing.Point(534, 128)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(202, 26)
        Me.ComboBox1.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(393, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 21)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "format"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(201, 128)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox3.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(179, 26)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Event Date and time"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboVersionDefault
        '
        Me.cboVersionDefault.FormattingEnabled = True
        Me.cboVersionDefault.Items.AddRange(New Object() {"0-9, A - Z (Hex)", "Number sequence", "Alpha sequence"})
        Me.cboVersionDefault.Location = New System.Drawing.Point(534, 102)
        Me.cboVersionDefault.Name = "cboVersionDefault"
        Me.cboVersionDefault.Size = New System.Drawing.Size(202, 26)
        Me.cboVersionDefault.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(393, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(135, 21)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "defaults to"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(201, 102)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox2.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(179, 26)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Version"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(621, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 18)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Max 5 chars"
        '
        'txtFileDefault
        '
        Me.txtFileDefault.Location = New System.Drawing.Point(534, 76)
        Me.txtFileDefault.MaxLength = 5
        Me.txtFileDefault.Name = "txtFileDefault"
        Me.txtFileDefault.Size = New System.Drawing.Size(81, 24)
        Me.txtFileDefault.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(393, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 21)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "defaults to"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboFileSource
        '
        Me.cboFileSource.FormattingEnabled = True
        Me.cboFileSource.Location = New System.Drawing.Point(201, 76)
        Me.cboFileSource.Name = "cboFileSource"
        Me.cboFileSource.Size = New System.Drawing.Size(170, 26)
        Me.cboFileSource.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(179, 26)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "File Source"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(621, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 18)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Max 5 chars"
        '
        'txtNetDefault
        '
        Me.txtNetDefault.Location = New System.Drawing.Point(534, 50)
        Me.txtNetDefault.MaxLength = 5
        Me.txtNetDefault.Name = "txtNetDefault"
        Me.txtNetDefault.Size = New System.Drawing.Size(81, 24)
        Me.txtNetDefault.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(393, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 21)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "defaults to"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboNetwork
        '
        Me.cboNetwork.FormattingEnabled = True
        Me.cboNetwork.Location = New System.Drawing.Point(201, 50)
        Me.cboNetwork.Name = "cboNetwork"
        Me.cboNetwork.Size = New System.Drawing.Size(170, 26)
        Me.cboNetwork.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Network source"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboQuakeDefault
        '
        Me.cboQuakeDefault.FormattingEnabled = True
        Me.cboQuakeDefault.Items.AddRange(New Object() {"Quake Date/Time", "Date and Time", "Numeric Sequence"})
        Me.cboQuakeDefault.Location = New System.Drawing.Point(534, 23)
        Me.cboQuakeDefault.Name = "cboQuakeDefault"
        Me.cboQuakeDefault.Size = New System.Drawing.Size(202, 26)
        Me.cboQuakeDefault.TabIndex = 3
        '
        'lblDT01
        '
        Me.lblDT01.Location = New System.Drawing.Point(393, 26)
        Me.lblDT01.Name = "lblDT01"
        Me.lblDT01.Size = New System.Drawing.Size(135, 21)
        Me.lblDT01.TabIndex = 2
        Me.lblDT01.Text = "defaults to"
        Me.lblDT01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboQuakeID
        '
        Me.cboQuakeID.FormattingEnabled = True
        Me.cboQuakeID.Location = New System.Drawing.Point(201, 24)
        Me.cboQuakeID.Name = "cboQuakeID"
        Me.cboQuakeID.Size = New System.Drawing.Size(170, 26)
        Me.cboQuakeID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 26)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Earthquake ID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblMap, Me.tscboMappings, Me.tsbtnSave, Me.ToolStripSeparator1, Me.tsbtnDelete, Me.tsbtnExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(781, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tslblMap
        '
        Me.tslblMap.AutoSize = False
        Me.tslblMap.Name = "tslblMap"
        Me.tslblMap.Size = New System.Drawing.Size(80, 22)
        Me.tslblMap.Text = "Data Map:"
        '
        'tscboMappings
        '
        Me.tscboMappings.AutoSize = False
        Me.tscboMappings.Name = "tscboMappings"
        Me.tscboMappings.Size = New System.Drawing.Size(300, 24)
        '
        'tsbtnSave
        '
        Me.tsbtnSave.Image = My.Resources.Resources.save_16
        Me.tsbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSave.Name = "tsbtnSave"
        Me.tsbtnSave.Size = New System.Drawing.Size(109, 22)
        Me.tsbtnSave.Text = "&Save Changes"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnDelete
        '
        Me.tsbtnDelete.Image = My.Resources.Resources.delete_16
        Me.tsbtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelete.Name = "tsbtnDelete"
        Me.tsbtnDelete.Size = New System.Drawing.Size(97, 22)
        Me.tsbtnDelete.Text = "&Delete entry"
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(48, 22)
        Me.tsbtnExit.Text = "&Exit"
        '
        'FIDataMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(781, 639)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FIDataMapping"
        Me.Text = "Import Data Mapping"
        Me.TabControl1.ResumeLayout(False)
        Me.tabFile.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabMap.ResumeLayout(False)
        Me.tabMap.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlCustom.ResumeLayout(False)
        Me.pnlCustom.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabFile As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdGetFile As System.Windows.Forms.Button
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSpacing As System.Windows.Forms.Button
    Friend WithEvents txtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optOTHER As System.Windows.Forms.RadioButton
    Friend WithEvents optFIXED As System.Windows.Forms.RadioButton
    Friend WithEvents optTAB As System.Windows.Forms.RadioButton
    Friend WithEvents optCSV As System.Windows.Forms.RadioButton
    Friend WithEvents tabMap As System.Windows.Forms.TabPage
    Friend WithEvents cboQuakeDefault As System.Windows.Forms.ComboBox
    Friend WithEvents lblDT01 As System.Windows.Forms.Label
    Friend WithEvents cboQuakeID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFileDefault As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboFileSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNetDefault As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboNetwork As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboVersionDefault As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdDTInfo As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlCustom As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCustomFormat As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboFeltFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboDBTables As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCreateTemp As System.Windows.Forms.Button
    Friend WithEvents tslblMap As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscboMappings As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
End Class
