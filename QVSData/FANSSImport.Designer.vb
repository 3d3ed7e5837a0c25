Imports Microsoft.VisualBasic.PowerPacks.Shape
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FANSSImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FANSSImport))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboTempEnd = New System.Windows.Forms.ComboBox()
        Me.cboTempStart = New System.Windows.Forms.ComboBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdProcessFile = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.chkPreviewCounts = New System.Windows.Forms.CheckBox()
        Me.cmdCollectAndProcess = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblFinalDataEnd = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblFinalDataStart = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblMaxAllData = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblMinAllData = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblMaxTempMag = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblMinTempMag = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTempDataEnd = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTempDataStart = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optCatsearchFile = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.optNewCatalogJSON = New System.Windows.Forms.RadioButton()
        Me.optNewCatalogCSV = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optOldCatalogCSV = New System.Windows.Forms.RadioButton()
        Me.tabFile = New System.Windows.Forms.TabPage()
        Me.lblSelectedFormat = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstFileLines = New System.Windows.Forms.ListBox()
        Me.cmdGetFile = New System.Windows.Forms.Button()
        Me.lblCSVFile = New System.Windows.Forms.Label()
        Me.tabDataCollect = New System.Windows.Forms.TabPage()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboReview = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboOrder = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboCatalog = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboDataTables = New System.Windows.Forms.ComboBox()
        Me.chkSendToDB = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nudTimeOffset = New System.Windows.Forms.NumericUpDown()
        Me.nudWholeDays = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.optUseStartEnd = New System.Windows.Forms.RadioButton()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dtpEndingDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartingDate = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.tabTemp = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkALLTemp = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdDeleteTemp = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdConvertTemp = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabFile.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabDataCollect.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudTimeOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWholeDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTemp.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Firebrick
        Me.Label3.Location = New System.Drawing.Point(13, 610)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(697, 89)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboTempEnd
        '
        Me.cboTempEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTempEnd.FormattingEnabled = True
        Me.cboTempEnd.Location = New System.Drawing.Point(91, 62)
        Me.cboTempEnd.Name = "cboTempEnd"
        Me.cboTempEnd.Size = New System.Drawing.Size(200, 26)
        Me.cboTempEnd.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cboTempEnd, "The last date (inclusive) to be removed/convertede")
        '
        'cboTempStart
        '
        Me.cboTempStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTempStart.FormattingEnabled = True
        Me.cboTempStart.Location = New System.Drawing.Point(91, 30)
        Me.cboTempStart.Name = "cboTempStart"
        Me.cboTempStart.Size = New System.Drawing.Size(200, 26)
        Me.cboTempStart.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboTempStart, "The first date (inclusive) to be removed/converted")
        '
        'cmdHelp
        '
        Me.cmdHelp.BackgroundImage = My.Resources.Resources.help_32
        Me.cmdHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdHelp.FlatAppearance.BorderSize = 0
        Me.cmdHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.Location = New System.Drawing.Point(734, 613)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(69, 45)
        Me.cmdHelp.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "HELP")
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdProcessFile
        '
        Me.cmdProcessFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProcessFile.Location = New System.Drawing.Point(628, 460)
        Me.cmdProcessFile.Name = "cmdProcessFile"
        Me.cmdProcessFile.Size = New System.Drawing.Size(140, 88)
        Me.cmdProcessFile.TabIndex = 2
        Me.cmdProcessFile.Text = "&Process the File"
        Me.ToolTip1.SetToolTip(Me.cmdProcessFile, "Processes the selected data file.")
        Me.cmdProcessFile.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(18, 531)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(342, 18)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Go to the Search Earthquake Archives page "
        Me.ToolTip1.SetToolTip(Me.LinkLabel2, "Generate your own query using the full facilities of the search page")
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(439, 531)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(285, 18)
        Me.LinkLabel3.TabIndex = 10
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "About ANSS Comprehensive Catalog"
        Me.ToolTip1.SetToolTip(Me.LinkLabel3, "Data availablility, placenames, data sources etc")
        '
        'chkPreviewCounts
        '
        Me.chkPreviewCounts.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPreviewCounts.Location = New System.Drawing.Point(96, 432)
        Me.chkPreviewCounts.Name = "chkPreviewCounts"
        Me.chkPreviewCounts.Size = New System.Drawing.Size(503, 27)
        Me.chkPreviewCounts.TabIndex = 11
        Me.chkPreviewCounts.Text = "Preview the number of counts my query will return"
        Me.chkPreviewCounts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkPreviewCounts, "This does require two accesses to the catalog.")
        Me.chkPreviewCounts.UseVisualStyleBackColor = True
        '
        'cmdCollectAndProcess
        '
        Me.cmdCollectAndProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCollectAndProcess.Location = New System.Drawing.Point(652, 6)
        Me.cmdCollectAndProcess.Name = "cmdCollectAndProcess"
        Me.cmdCollectAndProcess.Size = New System.Drawing.Size(121, 88)
        Me.cmdCollectAndProcess.TabIndex = 17
        Me.cmdCollectAndProcess.Text = "&Collect && Process the Data"
        Me.ToolTip1.SetToolTip(Me.cmdCollectAndProcess, "Processes the selected data file.")
        Me.cmdCollectAndProcess.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabSettings)
        Me.TabControl1.Controls.Add(Me.tabFile)
        Me.TabControl1.Controls.Add(Me.tabDataCollect)
        Me.TabControl1.Controls.Add(Me.tabTemp)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(791, 589)
        Me.TabControl1.TabIndex = 0
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.Label1)
        Me.tabSettings.Controls.Add(Me.GroupBox3)
        Me.tabSettings.Controls.Add(Me.Label5)
        Me.tabSettings.Controls.Add(Me.Label2)
        Me.tabSettings.Controls.Add(Me.GroupBox2)
        Me.tabSettings.Location = New System.Drawing.Point(4, 27)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(783, 558)
        Me.tabSettings.TabIndex = 0
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Khaki
        Me.Label1.Location = New System.Drawing.Point(16, 447)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(757, 47)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "When importing data from ANSS irrespective of the format used ALL data is imported" &
    " with a TEMP ID, i.e. is considered as temporary data and can be converted at a " &
    "later time."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblFinalDataEnd)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.lblFinalDataStart)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.lblMaxAllData)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.lblMinAllData)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.lblMaxTempMag)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.lblMinTempMag)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblTempDataEnd)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.lblTempDataStart)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(13, 245)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(764, 199)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Statistics"
        '
        'lblFinalDataEnd
        '
        Me.lblFinalDataEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFinalDataEnd.Location = New System.Drawing.Point(507, 91)
        Me.lblFinalDataEnd.Name = "lblFinalDataEnd"
        Me.lblFinalDataEnd.Size = New System.Drawing.Size(240, 24)
        Me.lblFinalDataEnd.TabIndex = 8
        Me.lblFinalDataEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(417, 94)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 18)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "and ends at"
        '
        'lblFinalDataStart
        '
        Me.lblFinalDataStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFinalDataStart.Location = New System.Drawing.Point(189, 91)
        Me.lblFinalDataStart.Name = "lblFinalDataStart"
        Me.lblFinalDataStart.Size = New System.Drawing.Size(222, 24)
        Me.lblFinalDataStart.TabIndex = 6
        Me.lblFinalDataStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(159, 18)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Finalised data starts at:"
        '
        'lblMaxAllData
        '
        Me.lblMaxAllData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxAllData.Location = New System.Drawing.Point(580, 164)
        Me.lblMaxAllData.Name = "lblMaxAllData"
        Me.lblMaxAllData.Size = New System.Drawing.Size(75, 24)
        Me.lblMaxAllData.TabIndex = 16
        Me.lblMaxAllData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(383, 167)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(175, 18)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "and the max magnitude is"
        '
        'lblMinAllData
        '
        Me.lblMinAllData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinAllData.Location = New System.Drawing.Point(288, 163)
        Me.lblMinAllData.Name = "lblMinAllData"
        Me.lblMinAllData.Size = New System.Drawing.Size(78, 24)
        Me.lblMinAllData.TabIndex = 14
        Me.lblMinAllData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 167)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(276, 20)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "The min magnitude in all ANSS data is"
        '
        'lblMaxTempMag
        '
        Me.lblMaxTempMag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxTempMag.Location = New System.Drawing.Point(580, 130)
        Me.lblMaxTempMag.Name = "lblMaxTempMag"
        Me.lblMaxTempMag.Size = New System.Drawing.Size(75, 24)
        Me.lblMaxTempMag.TabIndex = 12
        Me.lblMaxTempMag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(383, 133)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(175, 18)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "and the max magnitude is"
        '
        'lblMinTempMag
        '
        Me.lblMinTempMag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinTempMag.Location = New System.Drawing.Point(288, 129)
        Me.lblMinTempMag.Name = "lblMinTempMag"
        Me.lblMinTempMag.Size = New System.Drawing.Size(78, 24)
        Me.lblMinTempMag.TabIndex = 10
        Me.lblMinTempMag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(276, 20)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "The min magnitude in temp data is"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(552, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "It is assumed by the system that temporary data between these dates is contiguous" &
    ""
        '
        'lblTempDataEnd
        '
        Me.lblTempDataEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTempDataEnd.Location = New System.Drawing.Point(507, 28)
        Me.lblTempDataEnd.Name = "lblTempDataEnd"
        Me.lblTempDataEnd.Size = New System.Drawing.Size(240, 24)
        Me.lblTempDataEnd.TabIndex = 3
        Me.lblTempDataEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(417, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 18)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "and ends at"
        '
        'lblTempDataStart
        '
        Me.lblTempDataStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTempDataStart.Location = New System.Drawing.Point(189, 28)
        Me.lblTempDataStart.Name = "lblTempDataStart"
        Me.lblTempDataStart.Size = New System.Drawing.Size(222, 24)
        Me.lblTempDataStart.TabIndex = 1
        Me.lblTempDataStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(177, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "TEMPorary data starts at:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 504)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(757, 47)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "The import system is VERY basic and does NOT check for duplicated entries. It is u" &
    "p to you to make sure that the data you are importing will not be overwriting ex" &
    "isting data."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(43, 195)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(694, 47)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "The facilty to paste data has been removed as the new catalog produces, for the mo" &
    "st part, files and the paste was rather limited in capacity anyway."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optCatsearchFile)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.optNewCatalogJSON)
        Me.GroupBox2.Controls.Add(Me.optNewCatalogCSV)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.optOldCatalogCSV)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(764, 175)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Format Of Import File"
        '
        'optCatsearchFile
        '
        Me.optCatsearchFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCatsearchFile.ForeColor = System.Drawing.Color.Black
        Me.optCatsearchFile.Location = New System.Drawing.Point(37, 147)
        Me.optCatsearchFile.Name = "optCatsearchFile"
        Me.optCatsearchFile.Size = New System.Drawing.Size(518, 22)
        Me.optCatsearchFile.TabIndex = 8
        Me.optCatsearchFile.Text = "Old ANSS Catalog search format (CSV 4dp lat/lon) [NCEDC data]"
        Me.optCatsearchFile.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(249, 18)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Old data formats if still available"
        '
        'optNewCatalogJSON
        '
        Me.optNewCatalogJSON.ForeColor = System.Drawing.Color.Gray
        Me.optNewCatalogJSON.Location = New System.Drawing.Point(37, 51)
        Me.optNewCatalogJSON.Name = "optNewCatalogJSON"
        Me.optNewCatalogJSON.Size = New System.Drawing.Size(518, 22)
        Me.optNewCatalogJSON.TabIndex = 6
        Me.optNewCatalogJSON.Text = "(New) Catalog in GEOJSON format (4 decimal place lat/lon data)"
        Me.optNewCatalogJSON.UseVisualStyleBackColor = True
        '
        'optNewCatalogCSV
        '
        Me.optNewCatalogCSV.Checked = True
        Me.optNewCatalogCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNewCatalogCSV.ForeColor = System.Drawing.Color.Black
        Me.optNewCatalogCSV.Location = New System.Drawing.Point(37, 23)
        Me.optNewCatalogCSV.Name = "optNewCatalogCSV"
        Me.optNewCatalogCSV.Size = New System.Drawing.Size(518, 22)
        Me.optNewCatalogCSV.TabIndex = 5
        Me.optNewCatalogCSV.TabStop = True
        Me.optNewCatalogCSV.Text = "(New) Catalog in CSV format (4dp lat/lon) [preferred format]"
        Me.optNewCatalogCSV.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Firebrick
        Me.Label4.Location = New System.Drawing.Point(561, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(196, 151)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ANSS (Old) Readable, KML and Raw formats are not supported any longer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ANSS Comprehensive (New) Quak" &
    "eML, Map && List and KML are not supported in this programme"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optOldCatalogCSV
        '
        Me.optOldCatalogCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOldCatalogCSV.ForeColor = System.Drawing.Color.Black
        Me.optOldCatalogCSV.Location = New System.Drawing.Point(37, 118)
        Me.optOldCatalogCSV.Name = "optOldCatalogCSV"
        Me.optOldCatalogCSV.Size = New System.Drawing.Size(518, 22)
        Me.optOldCatalogCSV.TabIndex = 2
        Me.optOldCatalogCSV.Text = "Old ANSS Catalog in CSV format (4dp lat/lon) [NCEDC data]"
        Me.optOldCatalogCSV.UseVisualStyleBackColor = True
        '
        'tabFile
        '
        Me.tabFile.Controls.Add(Me.lblSelectedFormat)
        Me.tabFile.Controls.Add(Me.cmdProcessFile)
        Me.tabFile.Controls.Add(Me.GroupBox1)
        Me.tabFile.Location = New System.Drawing.Point(4, 27)
        Me.tabFile.Name = "tabFile"
        Me.tabFile.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFile.Size = New System.Drawing.Size(783, 558)
        Me.tabFile.TabIndex = 1
        Me.tabFile.Text = "File Selection"
        Me.tabFile.UseVisualStyleBackColor = True
        '
        'lblSelectedFormat
        '
        Me.lblSelectedFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedFormat.ForeColor = System.Drawing.Color.Firebrick
        Me.lblSelectedFormat.Location = New System.Drawing.Point(12, 456)
        Me.lblSelectedFormat.Name = "lblSelectedFormat"
        Me.lblSelectedFormat.Size = New System.Drawing.Size(610, 92)
        Me.lblSelectedFormat.TabIndex = 1
        Me.lblSelectedFormat.Text = "The format selected for this import is NEW Catalog CSV"
        Me.lblSelectedFormat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSelectedFormat.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstFileLines)
        Me.GroupBox1.Controls.Add(Me.cmdGetFile)
        Me.GroupBox1.Controls.Add(Me.lblCSVFile)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(771, 448)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select the data file (CSV, GEOJSON or catsearch.xxxx file)"
        '
        'lstFileLines
        '
        Me.lstFileLines.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFileLines.FormattingEnabled = True
        Me.lstFileLines.ItemHeight = 15
        Me.lstFileLines.Location = New System.Drawing.Point(6, 84)
        Me.lstFileLines.Name = "lstFileLines"
        Me.lstFileLines.Size = New System.Drawing.Size(756, 349)
        Me.lstFileLines.TabIndex = 2
        '
        'cmdGetFile
        '
        Me.cmdGetFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGetFile.Location = New System.Drawing.Point(708, 23)
        Me.cmdGetFile.Name = "cmdGetFile"
        Me.cmdGetFile.Size = New System.Drawing.Size(54, 49)
        Me.cmdGetFile.TabIndex = 1
        Me.cmdGetFile.Text = "&Get File"
        Me.cmdGetFile.UseVisualStyleBackColor = True
        '
        'lblCSVFile
        '
        Me.lblCSVFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCSVFile.Location = New System.Drawing.Point(6, 23)
        Me.lblCSVFile.Name = "lblCSVFile"
        Me.lblCSVFile.Size = New System.Drawing.Size(696, 49)
        Me.lblCSVFile.TabIndex = 0
        '
        'tabDataCollect
        '
        Me.tabDataCollect.Controls.Add(Me.Label42)
        Me.tabDataCollect.Controls.Add(Me.Label41)
        Me.tabDataCollect.Controls.Add(Me.Label40)
        Me.tabDataCollect.Controls.Add(Me.cboReview)
        Me.tabDataCollect.Controls.Add(Me.Label39)
        Me.tabDataCollect.Controls.Add(Me.cboOrder)
        Me.tabDataCollect.Controls.Add(Me.NumericUpDown2)
        Me.tabDataCollect.Controls.Add(Me.Label38)
        Me.tabDataCollect.Controls.Add(Me.NumericUpDown1)
        Me.tabDataCollect.Controls.Add(Me.Label37)
        Me.tabDataCollect.Controls.Add(Me.Label36)
        Me.tabDataCollect.Controls.Add(Me.Label35)
        Me.tabDataCollect.Controls.Add(Me.cboCatalog)
        Me.tabDataCollect.Controls.Add(Me.chkPreviewCounts)
        Me.tabDataCollect.Controls.Add(Me.LinkLabel3)
        Me.tabDataCollect.Controls.Add(Me.LinkLabel2)
        Me.tabDataCollect.Controls.Add(Me.Label34)
        Me.tabDataCollect.Controls.Add(Me.cboDataTables)
        Me.tabDataCollect.Controls.Add(Me.chkSendToDB)
        Me.tabDataCollect.Controls.Add(Me.Panel1)
        Me.tabDataCollect.Controls.Add(Me.Label27)
        Me.tabDataCollect.Controls.Add(Me.Label26)
        Me.tabDataCollect.Controls.Add(Me.dtpEndingDate)
        Me.tabDataCollect.Controls.Add(Me.dtpStartingDate)
        Me.tabDataCollect.Controls.Add(Me.Label24)
        Me.tabDataCollect.Controls.Add(Me.ShapeContainer1)
        Me.tabDataCollect.ImageIndex = 0
        Me.tabDataCollect.Location = New System.Drawing.Point(4, 27)
        Me.tabDataCollect.Name = "tabDataCollect"
        Me.tabDataCollect.Size = New System.Drawing.Size(783, 558)
        Me.tabDataCollect.TabIndex = 4
        Me.tabDataCollect.Text = "Data Collection (From New Catalog)"
        Me.tabDataCollect.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Firebrick
        Me.Label42.Location = New System.Drawing.Point(3, 369)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(773, 22)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "The ordering of the data will be set by the program if this is being added directl" &
    "y to the database"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Firebrick
        Me.Label41.Location = New System.Drawing.Point(4, 496)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(773, 22)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "All events will be added as TEMP. Events dated before the end of the current TEMP" &
    " data will be ignored"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(40, 401)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(214, 18)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "The review status of events"
        '
        'cboReview
        '
        Me.cboReview.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReview.FormattingEnabled = True
        Me.cboReview.Location = New System.Drawing.Point(374, 398)
        Me.cboReview.Name = "cboReview"
        Me.cboReview.Size = New System.Drawing.Size(380, 26)
        Me.cboReview.TabIndex = 22
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(40, 343)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(316, 18)
        Me.Label39.TabIndex = 21
        Me.Label39.Text = "Order the results of the query as follows:"
        '
        'cboOrder
        '
        Me.cboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrder.FormattingEnabled = True
        Me.cboOrder.Location = New System.Drawing.Point(411, 340)
        Me.cboOrder.Name = "cboOrder"
        Me.cboOrder.Size = New System.Drawing.Size(343, 26)
        Me.cboOrder.TabIndex = 20
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 1
        Me.NumericUpDown2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown2.Location = New System.Drawing.Point(521, 308)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {25, 0, 0, -2147418112})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(72, 24)
        Me.NumericUpDown2.TabIndex = 18
        Me.NumericUpDown2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(385, 310)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(121, 18)
        Me.Label38.TabIndex = 17
        Me.Label38.Text = "Max magnitude"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 1
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown1.Location = New System.Drawing.Point(226, 308)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {95, 0, 0, 65536})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {3, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(72, 24)
        Me.NumericUpDown1.TabIndex = 16
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(90, 310)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(117, 18)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Min magnitude"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Firebrick
        Me.Label36.Location = New System.Drawing.Point(142, 277)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(499, 15)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "The default option 'All' selects the preferred version of the event from any avail" &
    "able catalogs"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(40, 251)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(358, 18)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "Use the following selected catalog in the query"
        '
        'cboCatalog
        '
        Me.cboCatalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatalog.FormattingEnabled = True
        Me.cboCatalog.Location = New System.Drawing.Point(411, 248)
        Me.cboCatalog.Name = "cboCatalog"
        Me.cboCatalog.Size = New System.Drawing.Size(343, 26)
        Me.cboCatalog.TabIndex = 12
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(696, 472)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 18)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "data table"
        '
        'cboDataTables
        '
        Me.cboDataTables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataTables.FormattingEnabled = True
        Me.cboDataTables.Location = New System.Drawing.Point(512, 469)
        Me.cboDataTables.Name = "cboDataTables"
        Me.cboDataTables.Size = New System.Drawing.Size(176, 26)
        Me.cboDataTables.TabIndex = 7
        '
        'chkSendToDB
        '
        Me.chkSendToDB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSendToDB.Location = New System.Drawing.Point(4, 471)
        Me.chkSendToDB.Name = "chkSendToDB"
        Me.chkSendToDB.Size = New System.Drawing.Size(503, 22)
        Me.chkSendToDB.TabIndex = 6
        Me.chkSendToDB.Text = "Send the results of this query directly to the database using the"
        Me.chkSendToDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSendToDB.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdCollectAndProcess)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.nudTimeOffset)
        Me.Panel1.Controls.Add(Me.nudWholeDays)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.RadioButton6)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.RadioButton5)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.optUseStartEnd)
        Me.Panel1.Controls.Add(Me.ShapeContainer2)
        Me.Panel1.Location = New System.Drawing.Point(3, 115)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(777, 115)
        Me.Panel1.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(1, 87)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(498, 22)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "All queries are conducted in UTC. Only change the time offset if you know this is " &
    "handled."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(505, 91)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(141, 15)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "World Times Zones Map"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(592, 62)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 18)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "hrs"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(359, 62)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(165, 18)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Time Offset for all dates"
        '
        'nudTimeOffset
        '
        Me.nudTimeOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTimeOffset.Location = New System.Drawing.Point(530, 60)
        Me.nudTimeOffset.Name = "nudTimeOffset"
        Me.nudTimeOffset.Size = New System.Drawing.Size(56, 24)
        Me.nudTimeOffset.TabIndex = 11
        '
        'nudWholeDays
        '
        Me.nudWholeDays.Location = New System.Drawing.Point(446, 33)
        Me.nudWholeDays.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudWholeDays.Name = "nudWholeDays"
        Me.nudWholeDays.Size = New System.Drawing.Size(78, 24)
        Me.nudWholeDays.TabIndex = 10
        Me.nudWholeDays.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(531, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(92, 18)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "(whole) days"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(359, 33)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(78, 22)
        Me.RadioButton6.TabIndex = 8
        Me.RadioButton6.Text = "The last"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(300, 62)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 18)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "days"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(254, 59)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(40, 24)
        Me.TextBox2.TabIndex = 6
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(8, 60)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(245, 22)
        Me.RadioButton5.TabIndex = 5
        Me.RadioButton5.Text = "From the given Ending date back "
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(300, 34)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 18)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "days"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(254, 31)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 24)
        Me.TextBox1.TabIndex = 3
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(8, 32)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(236, 22)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.Text = "From the given Starting date for "
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(359, 4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(262, 22)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.Text = "From the given Starting date to Now"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'optUseStartEnd
        '
        Me.optUseStartEnd.AutoSize = True
        Me.optUseStartEnd.Checked = True
        Me.optUseStartEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUseStartEnd.Location = New System.Drawing.Point(8, 4)
        Me.optUseStartEnd.Name = "optUseStartEnd"
        Me.optUseStartEnd.Size = New System.Drawing.Size(292, 22)
        Me.optUseStartEnd.TabIndex = 0
        Me.optUseStartEnd.TabStop = True
        Me.optUseStartEnd.Text = "Use Start and End dates as given above."
        Me.optUseStartEnd.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer2.Size = New System.Drawing.Size(777, 115)
        Me.ShapeContainer2.TabIndex = 16
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 350
        Me.LineShape3.X2 = 350
        Me.LineShape3.Y1 = 5
        Me.LineShape3.Y2 = 80
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(403, 89)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(99, 18)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Ending Date"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 89)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(106, 18)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Starting Date"
        '
        'dtpEndingDate
        '
        Me.dtpEndingDate.CustomFormat = "yyyy-MM-ddTHH:mm:ss"
        Me.dtpEndingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndingDate.Location = New System.Drawing.Point(508, 86)
        Me.dtpEndingDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpEndingDate.Name = "dtpEndingDate"
        Me.dtpEndingDate.Size = New System.Drawing.Size(209, 24)
        Me.dtpEndingDate.TabIndex = 2
        '
        'dtpStartingDate
        '
        Me.dtpStartingDate.CustomFormat = "yyyy-MM-ddTHH:mm:ss"
        Me.dtpStartingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartingDate.Location = New System.Drawing.Point(140, 86)
        Me.dtpStartingDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpStartingDate.Name = "dtpStartingDate"
        Me.dtpStartingDate.Size = New System.Drawing.Size(209, 24)
        Me.dtpStartingDate.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.ForeColor = System.Drawing.Color.Khaki
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(783, 78)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = resources.GetString("Label24.Text")
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(783, 558)
        Me.ShapeContainer1.TabIndex = 19
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Gray
        Me.LineShape2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.LineShape2.BorderWidth = 3
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.SelectionColor = System.Drawing.Color.Gray
        Me.LineShape2.X1 = 10
        Me.LineShape2.X2 = 767
        Me.LineShape2.Y1 = 462
        Me.LineShape2.Y2 = 462
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Gray
        Me.LineShape1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.LineShape1.BorderWidth = 3
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.SelectionColor = System.Drawing.Color.Gray
        Me.LineShape1.X1 = 10
        Me.LineShape1.X2 = 767
        Me.LineShape1.Y1 = 429
        Me.LineShape1.Y2 = 429
        '
        'tabTemp
        '
        Me.tabTemp.Controls.Add(Me.Label21)
        Me.tabTemp.Controls.Add(Me.GroupBox4)
        Me.tabTemp.Controls.Add(Me.Label15)
        Me.tabTemp.Controls.Add(Me.Label13)
        Me.tabTemp.Location = New System.Drawing.Point(4, 27)
        Me.tabTemp.Name = "tabTemp"
        Me.tabTemp.Size = New System.Drawing.Size(783, 558)
        Me.tabTemp.TabIndex = 3
        Me.tabTemp.Text = "Temporary Data Manipulation"
        Me.tabTemp.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Khaki
        Me.Label21.Location = New System.Drawing.Point(12, 432)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(759, 81)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Beware: Once data has been converted to final it is not possible to remove it usi" &
    "ng methods on this form. Keep data temporary for as long as practical."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkALLTemp)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.cmdDeleteTemp)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.cmdConvertTemp)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.cboTempEnd)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.cboTempStart)
        Me.GroupBox4.Location = New System.Drawing.Point(470, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(301, 404)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Data Commands"
        '
        'chkALLTemp
        '
        Me.chkALLTemp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkALLTemp.Location = New System.Drawing.Point(1, 97)
        Me.chkALLTemp.Name = "chkALLTemp"
        Me.chkALLTemp.Size = New System.Drawing.Size(278, 55)
        Me.chkALLTemp.TabIndex = 4
        Me.chkALLTemp.Text = "Convert or Remove All TEMP Data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ignores the dates boxes)"
        Me.chkALLTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkALLTemp.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(34, 272)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(247, 65)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Remove the data in the selected date range to make way for temporary or final rep" &
    "lacement."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDeleteTemp
        '
        Me.cmdDeleteTemp.Location = New System.Drawing.Point(44, 352)
        Me.cmdDeleteTemp.Name = "cmdDeleteTemp"
        Me.cmdDeleteTemp.Size = New System.Drawing.Size(228, 35)
        Me.cmdDeleteTemp.TabIndex = 8
        Me.cmdDeleteTemp.Text = "&Delete"
        Me.cmdDeleteTemp.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(34, 162)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(247, 45)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Convert the data in the selected date range from TEMPorary to FINAL"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdConvertTemp
        '
        Me.cmdConvertTemp.Location = New System.Drawing.Point(44, 222)
        Me.cmdConvertTemp.Name = "cmdConvertTemp"
        Me.cmdConvertTemp.Size = New System.Drawing.Size(228, 35)
        Me.cmdConvertTemp.TabIndex = 6
        Me.cmdConvertTemp.Text = "&Convert"
        Me.cmdConvertTemp.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 18)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "End"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 18)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Start"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(452, 197)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(452, 197)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "new_16x16trnsp.png")
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(734, 661)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 21)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "RTM!!"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FANSSImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(815, 708)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FANSSImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ANSS Data Import"
        Me.TabControl1.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabFile.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tabDataCollect.ResumeLayout(False)
        Me.tabDataCollect.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTimeOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWholeDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTemp.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label3 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tabSettings As TabPage
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents optOldCatalogCSV As RadioButton
    Friend WithEvents tabFile As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lstFileLines As ListBox
    Friend WithEvents cmdGetFile As Button
    Friend WithEvents lblCSVFile As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents lblTempDataEnd As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents lblTempDataStart As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblMaxAllData As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblMinAllData As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents lblMaxTempMag As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents lblMinTempMag As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdHelp As Button
    Friend WithEvents tabTemp As TabPage
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cboTempStart As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents cboTempEnd As ComboBox
    Friend WithEvents lblSelectedFormat As Label
    Friend WithEvents cmdProcessFile As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents cmdDeleteTemp As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents cmdConvertTemp As Button
    Friend WithEvents Label22 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents chkALLTemp As CheckBox
    Friend WithEvents lblFinalDataEnd As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents lblFinalDataStart As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents optNewCatalogJSON As RadioButton
    Friend WithEvents optNewCatalogCSV As RadioButton
    Friend WithEvents Label20 As Label
    Friend WithEvents tabDataCollect As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents nudTimeOffset As NumericUpDown
    Friend WithEvents nudWholeDays As NumericUpDown
    Friend WithEvents Label30 As Label
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents optUseStartEnd As RadioButton
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents dtpEndingDate As DateTimePicker
    Friend WithEvents dtpStartingDate As DateTimePicker
    Friend WithEvents Label24 As Label
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label34 As Label
    Friend WithEvents cboDataTables As ComboBox
    Friend WithEvents chkSendToDB As CheckBox
    Friend WithEvents Label33 As Label
    Friend WithEvents chkPreviewCounts As CheckBox
    Friend WithEvents cboCatalog As ComboBox
    Friend WithEvents NumericUpDown2 As NumericUpDown
    Friend WithEvents Label38 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label37 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label39 As Label
    Friend WithEvents cboOrder As ComboBox
    Friend WithEvents Label40 As Label
    Friend WithEvents cboReview As ComboBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents cmdCollectAndProcess As Button
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label2 As Label
    Friend WithEvents optCatsearchFile As RadioButton
End Class
