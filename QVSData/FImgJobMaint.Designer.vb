<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FImgJobMaint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lstJobs = New System.Windows.Forms.ListBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbtnEditJob = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCancelEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnSaveChanges = New System.Windows.Forms.ToolStripButton
        Me.tsddAddImageJobs = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmnuManualImageJob = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmnuLoadImgJobSpec = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmnuIRISPlot = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnRemoveJob = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tstxtTest = New System.Windows.Forms.ToolStripTextBox
        Me.tsbtnTest = New System.Windows.Forms.ToolStripButton
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboScrapeType = New System.Windows.Forms.ComboBox
        Me.txtSecondaryURL = New System.Windows.Forms.TextBox
        Me.txtSourceFile = New System.Windows.Forms.TextBox
        Me.txtBaseURL = New System.Windows.Forms.TextBox
        Me.cmdGetOutFolder = New System.Windows.Forms.Button
        Me.txtOutFolder = New System.Windows.Forms.TextBox
        Me.cmdCalc = New System.Windows.Forms.Button
        Me.txtLapseTime = New System.Windows.Forms.TextBox
        Me.cmdTestImage = New System.Windows.Forms.Button
        Me.cmdGetCopyFolder = New System.Windows.Forms.Button
        Me.txtCopyFolder = New System.Windows.Forms.TextBox
        Me.dlgBrowseFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.lblImageChanges = New System.Windows.Forms.Label
        Me.chkSuspended = New System.Windows.Forms.CheckBox
        Me.pnlUpper = New System.Windows.Forms.Panel
        Me.txtSuffix = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtScrapeSeek4 = New System.Windows.Forms.TextBox
        Me.txtScrapeSeek3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPrefix2 = New System.Windows.Forms.TextBox
        Me.txtPrefix1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtScrapeSeek2 = New System.Windows.Forms.TextBox
        Me.txtScrapeSeek1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudScrapeImages = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblURL2Cap = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkBaseIncludes = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tctrlOutAndSeismo = New System.Windows.Forms.TabControl
        Me.tabOutAndTimes = New System.Windows.Forms.TabPage
        Me.nudDayInterval = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblDayIntervalCap = New System.Windows.Forms.Label
        Me.cboDayMode = New System.Windows.Forms.ComboBox
        Me.lblDayModeCap = New System.Windows.Forms.Label
        Me.nudEndHour = New System.Windows.Forms.NumericUpDown
        Me.nudStartHour = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tabDates = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.nudTrgDelay = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudTargTimeOffset = New System.Windows.Forms.NumericUpDown
        Me.chkDatedTrgFile = New System.Windows.Forms.CheckBox
        Me.chkDatedTrgFolder = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkTargetUsesDates = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudSrcTimeOffset = New System.Windows.Forms.NumericUpDown
        Me.chkDatedFile = New System.Windows.Forms.CheckBox
        Me.chkDatedFolder = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkSourceDates = New System.Windows.Forms.CheckBox
        Me.tabSeismo = New System.Windows.Forms.TabPage
        Me.pnlSeismos = New System.Windows.Forms.Panel
        Me.lblAvailabilityMessage = New System.Windows.Forms.Label
        Me.chkIsSeismoImage = New System.Windows.Forms.CheckBox
        Me.txtSeisWidth = New System.Windows.Forms.TextBox
        Me.lblIrisWidthCap = New System.Windows.Forms.Label
        Me.txtSeisHeight = New System.Windows.Forms.TextBox
        Me.lblIrisHeightCap = New System.Windows.Forms.Label
        Me.cmdGetNOA = New System.Windows.Forms.Button
        Me.txtNoaStn = New System.Windows.Forms.TextBox
        Me.lblBBNetStnCap = New System.Windows.Forms.Label
        Me.cmdGetNZ = New System.Windows.Forms.Button
        Me.txtNZStn = New System.Windows.Forms.TextBox
        Me.lblGeoNetStnCap = New System.Windows.Forms.Label
        Me.cmdGetLISS = New System.Windows.Forms.Button
        Me.txtLissStn = New System.Windows.Forms.TextBox
        Me.lblLissStnCap = New System.Windows.Forms.Label
        Me.txtIrisChan = New System.Windows.Forms.TextBox
        Me.lblIrisChnCap = New System.Windows.Forms.Label
        Me.txtIrisLoc = New System.Windows.Forms.TextBox
        Me.lblIrisLocCap = New System.Windows.Forms.Label
        Me.txtIrisNet = New System.Windows.Forms.TextBox
        Me.lblIrisNetCap = New System.Windows.Forms.Label
        Me.txtIrisStn = New System.Windows.Forms.TextBox
        Me.lblIrisStnCap = New System.Windows.Forms.Label
        Me.optBBNET = New System.Windows.Forms.RadioButton
        Me.optNZ = New System.Windows.Forms.RadioButton
        Me.optLISS = New System.Windows.Forms.RadioButton
        Me.optIRIS = New System.Windows.Forms.RadioButton
        Me.cmdTestInfo = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.pnlUpper.SuspendLayout()
        CType(Me.nudScrapeImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tctrlOutAndSeismo.SuspendLayout()
        Me.tabOutAndTimes.SuspendLayout()
        CType(Me.nudDayInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDates.SuspendLayout()
        CType(Me.nudTrgDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTargTimeOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSrcTimeOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSeismo.SuspendLayout()
        Me.pnlSeismos.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstJobs
        '
        Me.lstJobs.FormattingEnabled = True
        Me.lstJobs.ItemHeight = 16
        Me.lstJobs.Location = New System.Drawing.Point(11, 35)
        Me.lstJobs.Name = "lstJobs"
        Me.lstJobs.Size = New System.Drawing.Size(252, 404)
        Me.lstJobs.TabIndex = 19
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnEditJob, Me.tsbtnCancelEdit, Me.tsbtnSaveChanges, Me.tsddAddImageJobs, Me.tsbtnRemoveJob, Me.tsbtnExit, Me.ToolStripSeparator1, Me.tstxtTest, Me.tsbtnTest, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(769, 25)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnEditJob
        '
        Me.tsbtnEditJob.Image = My.Resources.Resources.edit_16_nb
        Me.tsbtnEditJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEditJob.Name = "tsbtnEditJob"
        Me.tsbtnEditJob.Size = New System.Drawing.Size(68, 22)
        Me.tsbtnEditJob.Text = "&Edit Job"
        '
        'tsbtnCancelEdit
        '
        Me.tsbtnCancelEdit.Image = My.Resources.Resources.cancel_16
        Me.tsbtnCancelEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCancelEdit.Name = "tsbtnCancelEdit"
        Me.tsbtnCancelEdit.Size = New System.Drawing.Size(63, 22)
        Me.tsbtnCancelEdit.Text = "&Cancel"
        Me.tsbtnCancelEdit.Visible = False
        '
        'tsbtnSaveChanges
        '
        Me.tsbtnSaveChanges.Enabled = False
        Me.tsbtnSaveChanges.Image = My.Resources.Resources.save_16
        Me.tsbtnSaveChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveChanges.Name = "tsbtnSaveChanges"
        Me.tsbtnSaveChanges.Size = New System.Drawing.Size(100, 22)
        Me.tsbtnSaveChanges.Text = "&Save Changes"
        '
        'tsddAddImageJobs
        '
        Me.tsddAddImageJobs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuManualImageJob, Me.ToolStripSeparator2, Me.tsmnuLoadImgJobSpec, Me.tsmnuIRISPlot})
        Me.tsddAddImageJobs.Image = My.Resources.Resources.add_16
        Me.tsddAddImageJobs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddAddImageJobs.Name = "tsddAddImageJobs"
        Me.tsddAddImageJobs.Size = New System.Drawing.Size(67, 22)
        Me.tsddAddImageJobs.Text = "&Add..."
        '
        'tsmnuManualImageJob
        '
        Me.tsmnuManualImageJob.Name = "tsmnuManualImageJob"
        Me.tsmnuManualImageJob.Size = New System.Drawing.Size(233, 22)
        Me.tsmnuManualImageJob.Text = "New &Manual Image/Plot Job..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'tsmnuLoadImgJobSpec
        '
        Me.tsmnuLoadImgJobSpec.Name = "tsmnuLoadImgJobSpec"
        Me.tsmnuLoadImgJobSpec.Size = New System.Drawing.Size(233, 22)
        Me.tsmnuLoadImgJobSpec.Text = "&Image/Plot Jobs From File..."
        '
        'tsmnuIRISPlot
        '
        Me.tsmnuIRISPlot.Name = "tsmnuIRISPlot"
        Me.tsmnuIRISPlot.Size = New System.Drawing.Size(233, 22)
        Me.tsmnuIRISPlot.Text = "IRIS Seismo Plot..."
        '
        'tsbtnRemoveJob
        '
        Me.tsbtnRemoveJob.Image = My.Resources.Resources.delete_16
        Me.tsbtnRemoveJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRemoveJob.Name = "tsbtnRemoveJob"
        Me.tsbtnRemoveJob.Size = New System.Drawing.Size(112, 22)
        Me.tsbtnRemoveJob.Text = "&Remove this job"
        Me.tsbtnRemoveJob.ToolTipText = "Removes the job permanently."
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.AutoToolTip = False
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(45, 22)
        Me.tsbtnExit.Text = "&Exit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tstxtTest
        '
        Me.tstxtTest.Name = "tstxtTest"
        Me.tstxtTest.Size = New System.Drawing.Size(150, 25)
        Me.tstxtTest.Text = "yyyy/MMM"
        '
        'tsbtnTest
        '
        Me.tsbtnTest.Image = My.Resources.Resources.admin_16_nb
        Me.tsbtnTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTest.Name = "tsbtnTest"
        Me.tsbtnTest.Size = New System.Drawing.Size(117, 22)
        Me.tsbtnTest.Text = "&Test Date Format"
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
        'cboScrapeType
        '
        Me.cboScrapeType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboScrapeType.FormattingEnabled = True
        Me.cboScrapeType.Items.AddRange(New Object() {"<None>", "EMSC", "VEDUR"})
        Me.cboScrapeType.Location = New System.Drawing.Point(107, 196)
        Me.cboScrapeType.Name = "cboScrapeType"
        Me.cboScrapeType.Size = New System.Drawing.Size(136, 24)
        Me.cboScrapeType.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.cboScrapeType, "Please ensure you understand what this does.")
        '
        'txtSecondaryURL
        '
        Me.txtSecondaryURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondaryURL.Location = New System.Drawing.Point(88, 114)
        Me.txtSecondaryURL.MaxLength = 500
        Me.txtSecondaryURL.Multiline = True
        Me.txtSecondaryURL.Name = "txtSecondaryURL"
        Me.txtSecondaryURL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSecondaryURL.Size = New System.Drawing.Size(391, 42)
        Me.txtSecondaryURL.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.txtSecondaryURL, "If used this must contain the file name.")
        '
        'txtSourceFile
        '
        Me.txtSourceFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSourceFile.Location = New System.Drawing.Point(88, 165)
        Me.txtSourceFile.Name = "txtSourceFile"
        Me.txtSourceFile.Size = New System.Drawing.Size(391, 22)
        Me.txtSourceFile.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.txtSourceFile, "The file to be collected where not specified in the base url.")
        '
        'txtBaseURL
        '
        Me.txtBaseURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseURL.Location = New System.Drawing.Point(89, 35)
        Me.txtBaseURL.MaxLength = 500
        Me.txtBaseURL.Multiline = True
        Me.txtBaseURL.Name = "txtBaseURL"
        Me.txtBaseURL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBaseURL.Size = New System.Drawing.Size(390, 45)
        Me.txtBaseURL.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.txtBaseURL, "Usually the item to be collected or the page to be scraped.")
        '
        'cmdGetOutFolder
        '
        Me.cmdGetOutFolder.BackgroundImage = My.Resources.Resources.Binoculars_16
        Me.cmdGetOutFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGetOutFolder.Location = New System.Drawing.Point(389, 29)
        Me.cmdGetOutFolder.Name = "cmdGetOutFolder"
        Me.cmdGetOutFolder.Size = New System.Drawing.Size(22, 21)
        Me.cmdGetOutFolder.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.cmdGetOutFolder, "Select the output folder")
        Me.cmdGetOutFolder.UseVisualStyleBackColor = True
        '
        'txtOutFolder
        '
        Me.txtOutFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutFolder.Location = New System.Drawing.Point(9, 24)
        Me.txtOutFolder.MaxLength = 500
        Me.txtOutFolder.Multiline = True
        Me.txtOutFolder.Name = "txtOutFolder"
        Me.txtOutFolder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutFolder.Size = New System.Drawing.Size(372, 63)
        Me.txtOutFolder.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.txtOutFolder, "Enter the folder or use the button to find/create a folder.")
        '
        'cmdCalc
        '
        Me.cmdCalc.BackgroundImage = My.Resources.Resources.CalculatorHS
        Me.cmdCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalc.Location = New System.Drawing.Point(702, 29)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(20, 23)
        Me.cmdCalc.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.cmdCalc, "Enter time in hrs/mins")
        Me.cmdCalc.UseVisualStyleBackColor = True
        '
        'txtLapseTime
        '
        Me.txtLapseTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLapseTime.Location = New System.Drawing.Point(524, 28)
        Me.txtLapseTime.Name = "txtLapseTime"
        Me.txtLapseTime.Size = New System.Drawing.Size(86, 22)
        Me.txtLapseTime.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.txtLapseTime, "Time in seconds, or use the calculator")
        '
        'cmdTestImage
        '
        Me.cmdTestImage.Location = New System.Drawing.Point(269, 412)
        Me.cmdTestImage.Name = "cmdTestImage"
        Me.cmdTestImage.Size = New System.Drawing.Size(191, 34)
        Me.cmdTestImage.TabIndex = 48
        Me.cmdTestImage.Text = "TEST THIS IMAGE"
        Me.ToolTip1.SetToolTip(Me.cmdTestImage, "Test the image ignoring any start and end hours")
        Me.cmdTestImage.UseVisualStyleBackColor = True
        '
        'cmdGetCopyFolder
        '
        Me.cmdGetCopyFolder.BackgroundImage = My.Resources.Resources.Binoculars_16
        Me.cmdGetCopyFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGetCopyFolder.Location = New System.Drawing.Point(389, 115)
        Me.cmdGetCopyFolder.Name = "cmdGetCopyFolder"
        Me.cmdGetCopyFolder.Size = New System.Drawing.Size(22, 21)
        Me.cmdGetCopyFolder.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.cmdGetCopyFolder, "Select the output folder")
        Me.cmdGetCopyFolder.UseVisualStyleBackColor = True
        '
        'txtCopyFolder
        '
        Me.txtCopyFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyFolder.Location = New System.Drawing.Point(9, 110)
        Me.txtCopyFolder.MaxLength = 500
        Me.txtCopyFolder.Multiline = True
        Me.txtCopyFolder.Name = "txtCopyFolder"
        Me.txtCopyFolder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCopyFolder.Size = New System.Drawing.Size(372, 54)
        Me.txtCopyFolder.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.txtCopyFolder, "Enter the folder or use the button to find/create a folder.")
        '
        'lblImageChanges
        '
        Me.lblImageChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImageChanges.ForeColor = System.Drawing.Color.Firebrick
        Me.lblImageChanges.Location = New System.Drawing.Point(536, 412)
        Me.lblImageChanges.Name = "lblImageChanges"
        Me.lblImageChanges.Size = New System.Drawing.Size(221, 48)
        Me.lblImageChanges.TabIndex = 38
        Me.lblImageChanges.Text = "(Changes to image jobs will not be effective until the service restarts)"
        '
        'chkSuspended
        '
        Me.chkSuspended.AutoSize = True
        Me.chkSuspended.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuspended.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuspended.Location = New System.Drawing.Point(246, 9)
        Me.chkSuspended.Name = "chkSuspended"
        Me.chkSuspended.Size = New System.Drawing.Size(232, 20)
        Me.chkSuspended.TabIndex = 44
        Me.chkSuspended.Text = "This job is temporarily suspended."
        Me.chkSuspended.UseVisualStyleBackColor = True
        '
        'pnlUpper
        '
        Me.pnlUpper.Controls.Add(Me.txtSuffix)
        Me.pnlUpper.Controls.Add(Me.Label10)
        Me.pnlUpper.Controls.Add(Me.txtScrapeSeek4)
        Me.pnlUpper.Controls.Add(Me.txtScrapeSeek3)
        Me.pnlUpper.Controls.Add(Me.chkSuspended)
        Me.pnlUpper.Controls.Add(Me.Label4)
        Me.pnlUpper.Controls.Add(Me.Label5)
        Me.pnlUpper.Controls.Add(Me.txtPrefix2)
        Me.pnlUpper.Controls.Add(Me.txtPrefix1)
        Me.pnlUpper.Controls.Add(Me.Label18)
        Me.pnlUpper.Controls.Add(Me.Label19)
        Me.pnlUpper.Controls.Add(Me.txtScrapeSeek2)
        Me.pnlUpper.Controls.Add(Me.txtScrapeSeek1)
        Me.pnlUpper.Controls.Add(Me.Label17)
        Me.pnlUpper.Controls.Add(Me.Label16)
        Me.pnlUpper.Controls.Add(Me.nudScrapeImages)
        Me.pnlUpper.Controls.Add(Me.Label15)
        Me.pnlUpper.Controls.Add(Me.Label14)
        Me.pnlUpper.Controls.Add(Me.cboScrapeType)
        Me.pnlUpper.Controls.Add(Me.Label13)
        Me.pnlUpper.Controls.Add(Me.txtSecondaryURL)
        Me.pnlUpper.Controls.Add(Me.lblURL2Cap)
        Me.pnlUpper.Controls.Add(Me.txtSourceFile)
        Me.pnlUpper.Controls.Add(Me.Label9)
        Me.pnlUpper.Controls.Add(Me.chkBaseIncludes)
        Me.pnlUpper.Controls.Add(Me.txtBaseURL)
        Me.pnlUpper.Controls.Add(Me.Label2)
        Me.pnlUpper.Enabled = False
        Me.pnlUpper.Location = New System.Drawing.Point(269, 28)
        Me.pnlUpper.Name = "pnlUpper"
        Me.pnlUpper.Size = New System.Drawing.Size(492, 378)
        Me.pnlUpper.TabIndex = 45
        '
        'txtSuffix
        '
        Me.txtSuffix.Location = New System.Drawing.Point(342, 345)
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.Size = New System.Drawing.Size(136, 22)
        Me.txtSuffix.TabIndex = 57
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(249, 348)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 16)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "Suffix"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScrapeSeek4
        '
        Me.txtScrapeSeek4.Location = New System.Drawing.Point(343, 289)
        Me.txtScrapeSeek4.Name = "txtScrapeSeek4"
        Me.txtScrapeSeek4.Size = New System.Drawing.Size(136, 22)
        Me.txtScrapeSeek4.TabIndex = 42
        '
        'txtScrapeSeek3
        '
        Me.txtScrapeSeek3.Location = New System.Drawing.Point(108, 289)
        Me.txtScrapeSeek3.Name = "txtScrapeSeek3"
        Me.txtScrapeSeek3.Size = New System.Drawing.Size(136, 22)
        Me.txtScrapeSeek3.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(250, 292)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 16)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Search for [4]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 292)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 19)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "Search for [3]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrefix2
        '
        Me.txtPrefix2.Location = New System.Drawing.Point(108, 345)
        Me.txtPrefix2.Name = "txtPrefix2"
        Me.txtPrefix2.Size = New System.Drawing.Size(136, 22)
        Me.txtPrefix2.TabIndex = 44
        '
        'txtPrefix1
        '
        Me.txtPrefix1.Location = New System.Drawing.Point(107, 317)
        Me.txtPrefix1.Name = "txtPrefix1"
        Me.txtPrefix1.Size = New System.Drawing.Size(230, 22)
        Me.txtPrefix1.TabIndex = 43
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(15, 348)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 16)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Prefix [2]"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(14, 320)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(87, 16)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "Prefix [1]"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScrapeSeek2
        '
        Me.txtScrapeSeek2.Location = New System.Drawing.Point(342, 261)
        Me.txtScrapeSeek2.Name = "txtScrapeSeek2"
        Me.txtScrapeSeek2.Size = New System.Drawing.Size(136, 22)
        Me.txtScrapeSeek2.TabIndex = 40
        '
        'txtScrapeSeek1
        '
        Me.txtScrapeSeek1.Location = New System.Drawing.Point(107, 261)
        Me.txtScrapeSeek1.Name = "txtScrapeSeek1"
        Me.txtScrapeSeek1.Size = New System.Drawing.Size(136, 22)
        Me.txtScrapeSeek1.TabIndex = 39
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(249, 264)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 16)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "Search for [2]"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(14, 264)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 19)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "Search for [1]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudScrapeImages
        '
        Me.nudScrapeImages.Enabled = False
        Me.nudScrapeImages.Location = New System.Drawing.Point(414, 224)
        Me.nudScrapeImages.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudScrapeImages.Name = "nudScrapeImages"
        Me.nudScrapeImages.Size = New System.Drawing.Size(45, 22)
        Me.nudScrapeImages.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 226)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(390, 16)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Number of items to be downloaded in this job (VEDUR jobs only)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Firebrick
        Me.Label14.Location = New System.Drawing.Point(252, 201)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(227, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Contact us if the one you need is not in the list."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 199)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 16)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Scrape Type"
        '
        'lblURL2Cap
        '
        Me.lblURL2Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURL2Cap.Location = New System.Drawing.Point(13, 116)
        Me.lblURL2Cap.Name = "lblURL2Cap"
        Me.lblURL2Cap.Size = New System.Drawing.Size(73, 37)
        Me.lblURL2Cap.TabIndex = 46
        Me.lblURL2Cap.Text = "Second URL"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 16)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Source file"
        '
        'chkBaseIncludes
        '
        Me.chkBaseIncludes.AutoSize = True
        Me.chkBaseIncludes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBaseIncludes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBaseIncludes.Location = New System.Drawing.Point(174, 85)
        Me.chkBaseIncludes.Name = "chkBaseIncludes"
        Me.chkBaseIncludes.Size = New System.Drawing.Size(305, 20)
        Me.chkBaseIncludes.TabIndex = 34
        Me.chkBaseIncludes.Text = "The Base URL includes the file name and type."
        Me.chkBaseIncludes.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 37)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Base or First URL"
        '
        'tctrlOutAndSeismo
        '
        Me.tctrlOutAndSeismo.Controls.Add(Me.tabOutAndTimes)
        Me.tctrlOutAndSeismo.Controls.Add(Me.tabDates)
        Me.tctrlOutAndSeismo.Controls.Add(Me.tabSeismo)
        Me.tctrlOutAndSeismo.Enabled = False
        Me.tctrlOutAndSeismo.Location = New System.Drawing.Point(11, 452)
        Me.tctrlOutAndSeismo.Name = "tctrlOutAndSeismo"
        Me.tctrlOutAndSeismo.SelectedIndex = 0
        Me.tctrlOutAndSeismo.Size = New System.Drawing.Size(750, 198)
        Me.tctrlOutAndSeismo.TabIndex = 46
        '
        'tabOutAndTimes
        '
        Me.tabOutAndTimes.Controls.Add(Me.nudDayInterval)
        Me.tabOutAndTimes.Controls.Add(Me.cmdGetCopyFolder)
        Me.tabOutAndTimes.Controls.Add(Me.txtCopyFolder)
        Me.tabOutAndTimes.Controls.Add(Me.Label22)
        Me.tabOutAndTimes.Controls.Add(Me.Label20)
        Me.tabOutAndTimes.Controls.Add(Me.lblDayIntervalCap)
        Me.tabOutAndTimes.Controls.Add(Me.cboDayMode)
        Me.tabOutAndTimes.Controls.Add(Me.lblDayModeCap)
        Me.tabOutAndTimes.Controls.Add(Me.nudEndHour)
        Me.tabOutAndTimes.Controls.Add(Me.nudStartHour)
        Me.tabOutAndTimes.Controls.Add(Me.cmdGetOutFolder)
        Me.tabOutAndTimes.Controls.Add(Me.txtOutFolder)
        Me.tabOutAndTimes.Controls.Add(Me.Label21)
        Me.tabOutAndTimes.Controls.Add(Me.Label12)
        Me.tabOutAndTimes.Controls.Add(Me.Label11)
        Me.tabOutAndTimes.Controls.Add(Me.cmdCalc)
        Me.tabOutAndTimes.Controls.Add(Me.txtLapseTime)
        Me.tabOutAndTimes.Controls.Add(Me.Label3)
        Me.tabOutAndTimes.Location = New System.Drawing.Point(4, 25)
        Me.tabOutAndTimes.Name = "tabOutAndTimes"
        Me.tabOutAndTimes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOutAndTimes.Size = New System.Drawing.Size(742, 169)
        Me.tabOutAndTimes.TabIndex = 0
        Me.tabOutAndTimes.Text = "Output && Times"
        Me.tabOutAndTimes.UseVisualStyleBackColor = True
        '
        'nudDayInterval
        '
        Me.nudDayInterval.Location = New System.Drawing.Point(647, 135)
        Me.nudDayInterval.Maximum = New Decimal(New Integer() {182, 0, 0, 0})
        Me.nudDayInterval.Name = "nudDayInterval"
        Me.nudDayInterval.Size = New System.Drawing.Size(66, 22)
        Me.nudDayInterval.TabIndex = 67
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 90)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(292, 17)
        Me.Label22.TabIndex = 65
        Me.Label22.Text = "Copy to folder (additional copy of image)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(616, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 16)
        Me.Label20.TabIndex = 63
        Me.Label20.Text = "(Max 720)"
        '
        'lblDayIntervalCap
        '
        Me.lblDayIntervalCap.AutoSize = True
        Me.lblDayIntervalCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayIntervalCap.Location = New System.Drawing.Point(534, 137)
        Me.lblDayIntervalCap.Name = "lblDayIntervalCap"
        Me.lblDayIntervalCap.Size = New System.Drawing.Size(96, 16)
        Me.lblDayIntervalCap.TabIndex = 61
        Me.lblDayIntervalCap.Text = "Day Or Interval"
        '
        'cboDayMode
        '
        Me.cboDayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDayMode.FormattingEnabled = True
        Me.cboDayMode.Items.AddRange(New Object() {"Normal (Not used)", "Weekly (Day of Week)", "Monthly (Day Of Month)", "Day Intervals (every x days)"})
        Me.cboDayMode.Location = New System.Drawing.Point(500, 101)
        Me.cboDayMode.Name = "cboDayMode"
        Me.cboDayMode.Size = New System.Drawing.Size(222, 24)
        Me.cboDayMode.TabIndex = 60
        '
        'lblDayModeCap
        '
        Me.lblDayModeCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayModeCap.Location = New System.Drawing.Point(441, 94)
        Me.lblDayModeCap.Name = "lblDayModeCap"
        Me.lblDayModeCap.Size = New System.Drawing.Size(53, 34)
        Me.lblDayModeCap.TabIndex = 59
        Me.lblDayModeCap.Text = "Day" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mode"
        '
        'nudEndHour
        '
        Me.nudEndHour.Location = New System.Drawing.Point(673, 62)
        Me.nudEndHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudEndHour.Name = "nudEndHour"
        Me.nudEndHour.Size = New System.Drawing.Size(52, 22)
        Me.nudEndHour.TabIndex = 53
        '
        'nudStartHour
        '
        Me.nudStartHour.Location = New System.Drawing.Point(522, 62)
        Me.nudStartHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudStartHour.Name = "nudStartHour"
        Me.nudStartHour.Size = New System.Drawing.Size(52, 22)
        Me.nudStartHour.TabIndex = 52
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(292, 17)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "Output Folder"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(603, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "End Hour"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(448, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 16)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "Start Hour"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(425, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(297, 19)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Lapse time for the job in WHOLE MINUTES ONLY"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabDates
        '
        Me.tabDates.Controls.Add(Me.Label23)
        Me.tabDates.Controls.Add(Me.nudTrgDelay)
        Me.tabDates.Controls.Add(Me.Label7)
        Me.tabDates.Controls.Add(Me.nudTargTimeOffset)
        Me.tabDates.Controls.Add(Me.chkDatedTrgFile)
        Me.tabDates.Controls.Add(Me.chkDatedTrgFolder)
        Me.tabDates.Controls.Add(Me.Label8)
        Me.tabDates.Controls.Add(Me.chkTargetUsesDates)
        Me.tabDates.Controls.Add(Me.Label6)
        Me.tabDates.Controls.Add(Me.nudSrcTimeOffset)
        Me.tabDates.Controls.Add(Me.chkDatedFile)
        Me.tabDates.Controls.Add(Me.chkDatedFolder)
        Me.tabDates.Controls.Add(Me.Label1)
        Me.tabDates.Controls.Add(Me.chkSourceDates)
        Me.tabDates.Location = New System.Drawing.Point(4, 25)
        Me.tabDates.Name = "tabDates"
        Me.tabDates.Size = New System.Drawing.Size(742, 169)
        Me.tabDates.TabIndex = 2
        Me.tabDates.Text = "Date Related Items"
        Me.tabDates.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(537, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(115, 20)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "Delay Offset"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTrgDelay
        '
        Me.nudTrgDelay.Location = New System.Drawing.Point(668, 29)
        Me.nudTrgDelay.Maximum = New Decimal(New Integer() {600, 0, 0, 65536})
        Me.nudTrgDelay.Minimum = New Decimal(New Integer() {600, 0, 0, -2147418112})
        Me.nudTrgDelay.Name = "nudTrgDelay"
        Me.nudTrgDelay.Size = New System.Drawing.Size(56, 22)
        Me.nudTrgDelay.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(340, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Time Offset"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTargTimeOffset
        '
        Me.nudTargTimeOffset.Location = New System.Drawing.Point(471, 29)
        Me.nudTargTimeOffset.Maximum = New Decimal(New Integer() {600, 0, 0, 65536})
        Me.nudTargTimeOffset.Minimum = New Decimal(New Integer() {600, 0, 0, -2147418112})
        Me.nudTargTimeOffset.Name = "nudTargTimeOffset"
        Me.nudTargTimeOffset.Size = New System.Drawing.Size(56, 22)
        Me.nudTargTimeOffset.TabIndex = 17
        '
        'chkDatedTrgFile
        '
        Me.chkDatedTrgFile.AutoSize = True
        Me.chkDatedTrgFile.Location = New System.Drawing.Point(634, 6)
        Me.chkDatedTrgFile.Name = "chkDatedTrgFile"
        Me.chkDatedTrgFile.Size = New System.Drawing.Size(89, 20)
        Me.chkDatedTrgFile.TabIndex = 15
        Me.chkDatedTrgFile.Text = "Dated File"
        Me.chkDatedTrgFile.UseVisualStyleBackColor = True
        '
        'chkDatedTrgFolder
        '
        Me.chkDatedTrgFolder.AutoSize = True
        Me.chkDatedTrgFolder.Location = New System.Drawing.Point(509, 6)
        Me.chkDatedTrgFolder.Name = "chkDatedTrgFolder"
        Me.chkDatedTrgFolder.Size = New System.Drawing.Size(106, 20)
        Me.chkDatedTrgFolder.TabIndex = 14
        Me.chkDatedTrgFolder.Text = "Dated Folder"
        Me.chkDatedTrgFolder.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(426, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(307, 77)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "The settings in this section allow you to set up jobs where the target usesdated " & _
            "files or folders. NOT REQUIRED FOR THE DEFAULT yyyyMMdd HHmmss format"
        '
        'chkTargetUsesDates
        '
        Me.chkTargetUsesDates.AutoSize = True
        Me.chkTargetUsesDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTargetUsesDates.Location = New System.Drawing.Point(343, 6)
        Me.chkTargetUsesDates.Name = "chkTargetUsesDates"
        Me.chkTargetUsesDates.Size = New System.Drawing.Size(158, 20)
        Me.chkTargetUsesDates.TabIndex = 13
        Me.chkTargetUsesDates.Text = "Target Uses Dates"
        Me.chkTargetUsesDates.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(41, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Time Offset"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSrcTimeOffset
        '
        Me.nudSrcTimeOffset.Location = New System.Drawing.Point(179, 53)
        Me.nudSrcTimeOffset.Maximum = New Decimal(New Integer() {600, 0, 0, 65536})
        Me.nudSrcTimeOffset.Minimum = New Decimal(New Integer() {600, 0, 0, -2147418112})
        Me.nudSrcTimeOffset.Name = "nudSrcTimeOffset"
        Me.nudSrcTimeOffset.Size = New System.Drawing.Size(56, 22)
        Me.nudSrcTimeOffset.TabIndex = 11
        '
        'chkDatedFile
        '
        Me.chkDatedFile.AutoSize = True
        Me.chkDatedFile.Enabled = False
        Me.chkDatedFile.Location = New System.Drawing.Point(191, 32)
        Me.chkDatedFile.Name = "chkDatedFile"
        Me.chkDatedFile.Size = New System.Drawing.Size(89, 20)
        Me.chkDatedFile.TabIndex = 9
        Me.chkDatedFile.Text = "Dated File"
        Me.chkDatedFile.UseVisualStyleBackColor = True
        Me.chkDatedFile.Visible = False
        '
        'chkDatedFolder
        '
        Me.chkDatedFolder.AutoSize = True
        Me.chkDatedFolder.Enabled = False
        Me.chkDatedFolder.Location = New System.Drawing.Point(55, 32)
        Me.chkDatedFolder.Name = "chkDatedFolder"
        Me.chkDatedFolder.Size = New System.Drawing.Size(106, 20)
        Me.chkDatedFolder.TabIndex = 8
        Me.chkDatedFolder.Text = "Dated Folder"
        Me.chkDatedFolder.UseVisualStyleBackColor = True
        Me.chkDatedFolder.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(4, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(276, 53)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "The settings in this section allow you to set up jobs where the source has dated " & _
            "files or folders."
        '
        'chkSourceDates
        '
        Me.chkSourceDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSourceDates.Location = New System.Drawing.Point(22, 6)
        Me.chkSourceDates.Name = "chkSourceDates"
        Me.chkSourceDates.Size = New System.Drawing.Size(163, 20)
        Me.chkSourceDates.TabIndex = 7
        Me.chkSourceDates.Text = "Source uses dates"
        Me.chkSourceDates.UseVisualStyleBackColor = True
        '
        'tabSeismo
        '
        Me.tabSeismo.Controls.Add(Me.pnlSeismos)
        Me.tabSeismo.Location = New System.Drawing.Point(4, 25)
        Me.tabSeismo.Name = "tabSeismo"
        Me.tabSeismo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSeismo.Size = New System.Drawing.Size(742, 169)
        Me.tabSeismo.TabIndex = 1
        Me.tabSeismo.Text = "Seismo Images"
        Me.tabSeismo.UseVisualStyleBackColor = True
        '
        'pnlSeismos
        '
        Me.pnlSeismos.Controls.Add(Me.lblAvailabilityMessage)
        Me.pnlSeismos.Controls.Add(Me.chkIsSeismoImage)
        Me.pnlSeismos.Controls.Add(Me.txtSeisWidth)
        Me.pnlSeismos.Controls.Add(Me.lblIrisWidthCap)
        Me.pnlSeismos.Controls.Add(Me.txtSeisHeight)
        Me.pnlSeismos.Controls.Add(Me.lblIrisHeightCap)
        Me.pnlSeismos.Controls.Add(Me.cmdGetNOA)
        Me.pnlSeismos.Controls.Add(Me.txtNoaStn)
        Me.pnlSeismos.Controls.Add(Me.lblBBNetStnCap)
        Me.pnlSeismos.Controls.Add(Me.cmdGetNZ)
        Me.pnlSeismos.Controls.Add(Me.txtNZStn)
        Me.pnlSeismos.Controls.Add(Me.lblGeoNetStnCap)
        Me.pnlSeismos.Controls.Add(Me.cmdGetLISS)
        Me.pnlSeismos.Controls.Add(Me.txtLissStn)
        Me.pnlSeismos.Controls.Add(Me.lblLissStnCap)
        Me.pnlSeismos.Controls.Add(Me.txtIrisChan)
        Me.pnlSeismos.Controls.Add(Me.lblIrisChnCap)
        Me.pnlSeismos.Controls.Add(Me.txtIrisLoc)
        Me.pnlSeismos.Controls.Add(Me.lblIrisLocCap)
        Me.pnlSeismos.Controls.Add(Me.txtIrisNet)
        Me.pnlSeismos.Controls.Add(Me.lblIrisNetCap)
        Me.pnlSeismos.Controls.Add(Me.txtIrisStn)
        Me.pnlSeismos.Controls.Add(Me.lblIrisStnCap)
        Me.pnlSeismos.Controls.Add(Me.optBBNET)
        Me.pnlSeismos.Controls.Add(Me.optNZ)
        Me.pnlSeismos.Controls.Add(Me.optLISS)
        Me.pnlSeismos.Controls.Add(Me.optIRIS)
        Me.pnlSeismos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSeismos.Enabled = False
        Me.pnlSeismos.Location = New System.Drawing.Point(3, 3)
        Me.pnlSeismos.Name = "pnlSeismos"
        Me.pnlSeismos.Size = New System.Drawing.Size(736, 163)
        Me.pnlSeismos.TabIndex = 0
        '
        'lblAvailabilityMessage
        '
        Me.lblAvailabilityMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailabilityMessage.Location = New System.Drawing.Point(114, 136)
        Me.lblAvailabilityMessage.Name = "lblAvailabilityMessage"
        Me.lblAvailabilityMessage.Size = New System.Drawing.Size(531, 17)
        Me.lblAvailabilityMessage.TabIndex = 54
        Me.lblAvailabilityMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkIsSeismoImage
        '
        Me.chkIsSeismoImage.AutoSize = True
        Me.chkIsSeismoImage.Location = New System.Drawing.Point(119, 8)
        Me.chkIsSeismoImage.Name = "chkIsSeismoImage"
        Me.chkIsSeismoImage.Size = New System.Drawing.Size(426, 20)
        Me.chkIsSeismoImage.TabIndex = 53
        Me.chkIsSeismoImage.Text = "This is a Seismo Image (MUST set for any of these seismo images)"
        Me.chkIsSeismoImage.UseVisualStyleBackColor = True
        '
        'txtSeisWidth
        '
        Me.txtSeisWidth.Location = New System.Drawing.Point(119, 102)
        Me.txtSeisWidth.Name = "txtSeisWidth"
        Me.txtSeisWidth.Size = New System.Drawing.Size(61, 22)
        Me.txtSeisWidth.TabIndex = 52
        '
        'lblIrisWidthCap
        '
        Me.lblIrisWidthCap.AutoSize = True
        Me.lblIrisWidthCap.Location = New System.Drawing.Point(116, 83)
        Me.lblIrisWidthCap.Name = "lblIrisWidthCap"
        Me.lblIrisWidthCap.Size = New System.Drawing.Size(42, 16)
        Me.lblIrisWidthCap.TabIndex = 51
        Me.lblIrisWidthCap.Text = "Width"
        '
        'txtSeisHeight
        '
        Me.txtSeisHeight.Location = New System.Drawing.Point(119, 52)
        Me.txtSeisHeight.Name = "txtSeisHeight"
        Me.txtSeisHeight.Size = New System.Drawing.Size(58, 22)
        Me.txtSeisHeight.TabIndex = 50
        '
        'lblIrisHeightCap
        '
        Me.lblIrisHeightCap.AutoSize = True
        Me.lblIrisHeightCap.Location = New System.Drawing.Point(116, 33)
        Me.lblIrisHeightCap.Name = "lblIrisHeightCap"
        Me.lblIrisHeightCap.Size = New System.Drawing.Size(47, 16)
        Me.lblIrisHeightCap.TabIndex = 49
        Me.lblIrisHeightCap.Text = "Height"
        '
        'cmdGetNOA
        '
        Me.cmdGetNOA.BackgroundImage = My.Resources.Resources.Binoculars_16
        Me.cmdGetNOA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGetNOA.Location = New System.Drawing.Point(651, 85)
        Me.cmdGetNOA.Name = "cmdGetNOA"
        Me.cmdGetNOA.Size = New System.Drawing.Size(76, 23)
        Me.cmdGetNOA.TabIndex = 48
        Me.cmdGetNOA.UseVisualStyleBackColor = True
        '
        'txtNoaStn
        '
        Me.txtNoaStn.Location = New System.Drawing.Point(338, 87)
        Me.txtNoaStn.Name = "txtNoaStn"
        Me.txtNoaStn.Size = New System.Drawing.Size(307, 22)
        Me.txtNoaStn.TabIndex = 47
        '
        'lblBBNetStnCap
        '
        Me.lblBBNetStnCap.AutoSize = True
        Me.lblBBNetStnCap.Location = New System.Drawing.Point(307, 90)
        Me.lblBBNetStnCap.Name = "lblBBNetStnCap"
        Me.lblBBNetStnCap.Size = New System.Drawing.Size(27, 16)
        Me.lblBBNetStnCap.TabIndex = 46
        Me.lblBBNetStnCap.Text = "Stn"
        '
        'cmdGetNZ
        '
        Me.cmdGetNZ.BackgroundImage = My.Resources.Resources.Binoculars_16
        Me.cmdGetNZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGetNZ.Location = New System.Drawing.Point(651, 59)
        Me.cmdGetNZ.Name = "cmdGetNZ"
        Me.cmdGetNZ.Size = New System.Drawing.Size(76, 23)
        Me.cmdGetNZ.TabIndex = 45
        Me.cmdGetNZ.UseVisualStyleBackColor = True
        '
        'txtNZStn
        '
        Me.txtNZStn.Location = New System.Drawing.Point(338, 61)
        Me.txtNZStn.Name = "txtNZStn"
        Me.txtNZStn.Size = New System.Drawing.Size(307, 22)
        Me.txtNZStn.TabIndex = 44
        '
        'lblGeoNetStnCap
        '
        Me.lblGeoNetStnCap.AutoSize = True
        Me.lblGeoNetStnCap.Location = New System.Drawing.Point(307, 64)
        Me.lblGeoNetStnCap.Name = "lblGeoNetStnCap"
        Me.lblGeoNetStnCap.Size = New System.Drawing.Size(27, 16)
        Me.lblGeoNetStnCap.TabIndex = 43
        Me.lblGeoNetStnCap.Text = "Stn"
        '
        'cmdGetLISS
        '
        Me.cmdGetLISS.BackgroundImage = My.Resources.Resources.Binoculars_16
        Me.cmdGetLISS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGetLISS.Location = New System.Drawing.Point(651, 33)
        Me.cmdGetLISS.Name = "cmdGetLISS"
        Me.cmdGetLISS.Size = New System.Drawing.Size(76, 23)
        Me.cmdGetLISS.TabIndex = 42
        Me.cmdGetLISS.UseVisualStyleBackColor = True
        '
        'txtLissStn
        '
        Me.txtLissStn.Location = New System.Drawing.Point(338, 35)
        Me.txtLissStn.Name = "txtLissStn"
        Me.txtLissStn.Size = New System.Drawing.Size(307, 22)
        Me.txtLissStn.TabIndex = 41
        '
        'lblLissStnCap
        '
        Me.lblLissStnCap.AutoSize = True
        Me.lblLissStnCap.Location = New System.Drawing.Point(307, 38)
        Me.lblLissStnCap.Name = "lblLissStnCap"
        Me.lblLissStnCap.Size = New System.Drawing.Size(27, 16)
        Me.lblLissStnCap.TabIndex = 40
        Me.lblLissStnCap.Text = "Stn"
        '
        'txtIrisChan
        '
        Me.txtIrisChan.Location = New System.Drawing.Point(40, 109)
        Me.txtIrisChan.Name = "txtIrisChan"
        Me.txtIrisChan.Size = New System.Drawing.Size(47, 22)
        Me.txtIrisChan.TabIndex = 39
        '
        'lblIrisChnCap
        '
        Me.lblIrisChnCap.AutoSize = True
        Me.lblIrisChnCap.Location = New System.Drawing.Point(5, 112)
        Me.lblIrisChnCap.Name = "lblIrisChnCap"
        Me.lblIrisChnCap.Size = New System.Drawing.Size(31, 16)
        Me.lblIrisChnCap.TabIndex = 38
        Me.lblIrisChnCap.Text = "Chn"
        '
        'txtIrisLoc
        '
        Me.txtIrisLoc.Location = New System.Drawing.Point(40, 83)
        Me.txtIrisLoc.Name = "txtIrisLoc"
        Me.txtIrisLoc.Size = New System.Drawing.Size(38, 22)
        Me.txtIrisLoc.TabIndex = 37
        '
        'lblIrisLocCap
        '
        Me.lblIrisLocCap.AutoSize = True
        Me.lblIrisLocCap.Location = New System.Drawing.Point(5, 87)
        Me.lblIrisLocCap.Name = "lblIrisLocCap"
        Me.lblIrisLocCap.Size = New System.Drawing.Size(30, 16)
        Me.lblIrisLocCap.TabIndex = 36
        Me.lblIrisLocCap.Text = "Loc"
        '
        'txtIrisNet
        '
        Me.txtIrisNet.Location = New System.Drawing.Point(40, 57)
        Me.txtIrisNet.Name = "txtIrisNet"
        Me.txtIrisNet.Size = New System.Drawing.Size(38, 22)
        Me.txtIrisNet.TabIndex = 35
        '
        'lblIrisNetCap
        '
        Me.lblIrisNetCap.AutoSize = True
        Me.lblIrisNetCap.Location = New System.Drawing.Point(9, 60)
        Me.lblIrisNetCap.Name = "lblIrisNetCap"
        Me.lblIrisNetCap.Size = New System.Drawing.Size(29, 16)
        Me.lblIrisNetCap.TabIndex = 34
        Me.lblIrisNetCap.Text = "Net"
        '
        'txtIrisStn
        '
        Me.txtIrisStn.Location = New System.Drawing.Point(40, 30)
        Me.txtIrisStn.Name = "txtIrisStn"
        Me.txtIrisStn.Size = New System.Drawing.Size(58, 22)
        Me.txtIrisStn.TabIndex = 33
        '
        'lblIrisStnCap
        '
        Me.lblIrisStnCap.AutoSize = True
        Me.lblIrisStnCap.Location = New System.Drawing.Point(9, 33)
        Me.lblIrisStnCap.Name = "lblIrisStnCap"
        Me.lblIrisStnCap.Size = New System.Drawing.Size(27, 16)
        Me.lblIrisStnCap.TabIndex = 32
        Me.lblIrisStnCap.Text = "Stn"
        '
        'optBBNET
        '
        Me.optBBNET.AutoSize = True
        Me.optBBNET.Location = New System.Drawing.Point(225, 88)
        Me.optBBNET.Name = "optBBNET"
        Me.optBBNET.Size = New System.Drawing.Size(72, 20)
        Me.optBBNET.TabIndex = 31
        Me.optBBNET.Text = "BBNET"
        Me.optBBNET.UseVisualStyleBackColor = True
        '
        'optNZ
        '
        Me.optNZ.AutoSize = True
        Me.optNZ.Location = New System.Drawing.Point(225, 62)
        Me.optNZ.Name = "optNZ"
        Me.optNZ.Size = New System.Drawing.Size(73, 20)
        Me.optNZ.TabIndex = 30
        Me.optNZ.Text = "GeoNet"
        Me.optNZ.UseVisualStyleBackColor = True
        '
        'optLISS
        '
        Me.optLISS.AutoSize = True
        Me.optLISS.Location = New System.Drawing.Point(225, 36)
        Me.optLISS.Name = "optLISS"
        Me.optLISS.Size = New System.Drawing.Size(54, 20)
        Me.optLISS.TabIndex = 29
        Me.optLISS.Text = "LISS"
        Me.optLISS.UseVisualStyleBackColor = True
        '
        'optIRIS
        '
        Me.optIRIS.AutoSize = True
        Me.optIRIS.Checked = True
        Me.optIRIS.Location = New System.Drawing.Point(13, 8)
        Me.optIRIS.Name = "optIRIS"
        Me.optIRIS.Size = New System.Drawing.Size(51, 20)
        Me.optIRIS.TabIndex = 28
        Me.optIRIS.TabStop = True
        Me.optIRIS.Text = "IRIS"
        Me.optIRIS.UseVisualStyleBackColor = True
        '
        'cmdTestInfo
        '
        Me.cmdTestInfo.BackgroundImage = My.Resources.Resources.info_16
        Me.cmdTestInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdTestInfo.FlatAppearance.BorderSize = 0
        Me.cmdTestInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTestInfo.Location = New System.Drawing.Point(466, 417)
        Me.cmdTestInfo.Name = "cmdTestInfo"
        Me.cmdTestInfo.Size = New System.Drawing.Size(27, 25)
        Me.cmdTestInfo.TabIndex = 49
        Me.cmdTestInfo.UseVisualStyleBackColor = True
        '
        'FImgJobMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(769, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdTestInfo)
        Me.Controls.Add(Me.cmdTestImage)
        Me.Controls.Add(Me.tctrlOutAndSeismo)
        Me.Controls.Add(Me.pnlUpper)
        Me.Controls.Add(Me.lblImageChanges)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lstJobs)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FImgJobMaint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Image Service Job Maintenance"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlUpper.ResumeLayout(False)
        Me.pnlUpper.PerformLayout()
        CType(Me.nudScrapeImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tctrlOutAndSeismo.ResumeLayout(False)
        Me.tabOutAndTimes.ResumeLayout(False)
        Me.tabOutAndTimes.PerformLayout()
        CType(Me.nudDayInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDates.ResumeLayout(False)
        Me.tabDates.PerformLayout()
        CType(Me.nudTrgDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTargTimeOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSrcTimeOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSeismo.ResumeLayout(False)
        Me.pnlSeismos.ResumeLayout(False)
        Me.pnlSeismos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstJobs As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsbtnSaveChanges As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgBrowseFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tsbtnRemoveJob As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblImageChanges As System.Windows.Forms.Label
    Friend WithEvents tsddAddImageJobs As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmnuLoadImgJobSpec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuManualImageJob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmnuIRISPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstxtTest As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbtnTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkSuspended As System.Windows.Forms.CheckBox
    Friend WithEvents pnlUpper As System.Windows.Forms.Panel
    Friend WithEvents txtScrapeSeek4 As System.Windows.Forms.TextBox
    Friend WithEvents txtScrapeSeek3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrefix2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefix1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtScrapeSeek2 As System.Windows.Forms.TextBox
    Friend WithEvents txtScrapeSeek1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudScrapeImages As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboScrapeType As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSecondaryURL As System.Windows.Forms.TextBox
    Friend WithEvents lblURL2Cap As System.Windows.Forms.Label
    Friend WithEvents txtSourceFile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkBaseIncludes As System.Windows.Forms.CheckBox
    Friend WithEvents txtBaseURL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsbtnEditJob As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCancelEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tctrlOutAndSeismo As System.Windows.Forms.TabControl
    Friend WithEvents tabOutAndTimes As System.Windows.Forms.TabPage
    Friend WithEvents nudEndHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStartHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdGetOutFolder As System.Windows.Forms.Button
    Friend WithEvents txtOutFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents txtLapseTime As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tabSeismo As System.Windows.Forms.TabPage
    Friend WithEvents cmdTestImage As System.Windows.Forms.Button
    Friend WithEvents txtSuffix As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdTestInfo As System.Windows.Forms.Button
    Friend WithEvents lblDayIntervalCap As System.Windows.Forms.Label
    Friend WithEvents cboDayMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblDayModeCap As System.Windows.Forms.Label
    Friend WithEvents cmdGetCopyFolder As System.Windows.Forms.Button
    Friend WithEvents txtCopyFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tabDates As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudTargTimeOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDatedTrgFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkDatedTrgFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkTargetUsesDates As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSrcTimeOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDatedFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkDatedFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSourceDates As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudTrgDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlSeismos As System.Windows.Forms.Panel
    Friend WithEvents lblAvailabilityMessage As System.Windows.Forms.Label
    Friend WithEvents chkIsSeismoImage As System.Windows.Forms.CheckBox
    Friend WithEvents txtSeisWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblIrisWidthCap As System.Windows.Forms.Label
    Friend WithEvents txtSeisHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblIrisHeightCap As System.Windows.Forms.Label
    Friend WithEvents cmdGetNOA As System.Windows.Forms.Button
    Friend WithEvents txtNoaStn As System.Windows.Forms.TextBox
    Friend WithEvents lblBBNetStnCap As System.Windows.Forms.Label
    Friend WithEvents cmdGetNZ As System.Windows.Forms.Button
    Friend WithEvents txtNZStn As System.Windows.Forms.TextBox
    Friend WithEvents lblGeoNetStnCap As System.Windows.Forms.Label
    Friend WithEvents cmdGetLISS As System.Windows.Forms.Button
    Friend WithEvents txtLissStn As System.Windows.Forms.TextBox
    Friend WithEvents lblLissStnCap As System.Windows.Forms.Label
    Friend WithEvents txtIrisChan As System.Windows.Forms.TextBox
    Friend WithEvents lblIrisChnCap As System.Windows.Forms.Label
    Friend WithEvents txtIrisLoc As System.Windows.Forms.TextBox
    Friend WithEvents lblIrisLocCap As System.Windows.Forms.Label
    Friend WithEvents txtIrisNet As System.Windows.Forms.TextBox
    Friend WithEvents lblIrisNetCap As System.Windows.Forms.Label
    Friend WithEvents txtIrisStn As System.Windows.Forms.TextBox
    Friend WithEvents lblIrisStnCap As System.Windows.Forms.Label
    Friend WithEvents optBBNET As System.Windows.Forms.RadioButton
    Friend WithEvents optNZ As System.Windows.Forms.RadioButton
    Friend WithEvents optLISS As System.Windows.Forms.RadioButton
    Friend WithEvents optIRIS As System.Windows.Forms.RadioButton
    Friend WithEvents nudDayInterval As System.Windows.Forms.NumericUpDown
End Class
