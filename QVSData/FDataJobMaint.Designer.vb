<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDataJobMaint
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnSaveChanges = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCancelChanges = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnRemoveJob = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCreateFile = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdUnlock = New System.Windows.Forms.Button()
        Me.cmdGetOutFolder = New System.Windows.Forms.Button()
        Me.txtOutFolder = New System.Windows.Forms.TextBox()
        Me.txtSecondaryURL = New System.Windows.Forms.TextBox()
        Me.txtIncomingFilename = New System.Windows.Forms.TextBox()
        Me.txtBaseURL = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtExtn = New System.Windows.Forms.TextBox()
        Me.txtFmt1 = New System.Windows.Forms.TextBox()
        Me.txtFmt2 = New System.Windows.Forms.TextBox()
        Me.txtFmt3 = New System.Windows.Forms.TextBox()
        Me.cmdJobTickHelp = New System.Windows.Forms.Button()
        Me.chkSuspended = New System.Windows.Forms.CheckBox()
        Me.dlgBrowseFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.chkMasterJob = New System.Windows.Forms.CheckBox()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.chkIgnoreInClass = New System.Windows.Forms.CheckBox()
        Me.pnlJobTicks = New System.Windows.Forms.Panel()
        Me.nudJobTicks = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnlChile = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkPhysicalFile = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDateFormat = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudAddDays = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkDatedDownload = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboZipType = New System.Windows.Forms.ComboBox()
        Me.txtUnzippedFile = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkZippedFile = New System.Windows.Forms.CheckBox()
        Me.txtSeekTerminator = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSeek9 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSeek8 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSeek7 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSeek6 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSeek5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSeek4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSeek3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeek2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSeek1 = New System.Windows.Forms.TextBox()
        Me.txtSeek0 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lstJobs = New System.Windows.Forms.ListBox()
        Me.tsbtnStdAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.pnlJobTicks.SuspendLayout()
        CType(Me.nudJobTicks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChile.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudAddDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnSaveChanges, Me.tsbtnCancelChanges, Me.tsbtnAdd, Me.tsbtnStdAdd, Me.tsbtnRemoveJob, Me.tsbtnCreateFile, Me.tsbtnExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(773, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnSaveChanges
        '
        Me.tsbtnSaveChanges.Image = My.Resources.Resources.save_16
        Me.tsbtnSaveChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveChanges.Name = "tsbtnSaveChanges"
        Me.tsbtnSaveChanges.Size = New System.Drawing.Size(109, 22)
        Me.tsbtnSaveChanges.Text = "&Save Changes"
        '
        'tsbtnCancelChanges
        '
        Me.tsbtnCancelChanges.Image = My.Resources.Resources.cancel_32
        Me.tsbtnCancelChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCancelChanges.Name = "tsbtnCancelChanges"
        Me.tsbtnCancelChanges.Size = New System.Drawing.Size(119, 22)
        Me.tsbtnCancelChanges.Text = "&Cancel Changes"
        Me.tsbtnCancelChanges.Visible = False
        '
        'tsbtnAdd
        '
        Me.tsbtnAdd.Image = My.Resources.Resources.add_16
        Me.tsbtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAdd.Name = "tsbtnAdd"
        Me.tsbtnAdd.Size = New System.Drawing.Size(62, 22)
        Me.tsbtnAdd.Text = "Add..."
        Me.tsbtnAdd.ToolTipText = "Works with configuration files from Bluefin Labs only."
        Me.tsbtnAdd.Visible = False
        '
        'tsbtnRemoveJob
        '
        Me.tsbtnRemoveJob.Image = My.Resources.Resources.delete_16
        Me.tsbtnRemoveJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRemoveJob.Name = "tsbtnRemoveJob"
        Me.tsbtnRemoveJob.Size = New System.Drawing.Size(120, 22)
        Me.tsbtnRemoveJob.Text = "&Remove this job"
        Me.tsbtnRemoveJob.ToolTipText = "Removes the job permanently."
        '
        'tsbtnCreateFile
        '
        Me.tsbtnCreateFile.Image = My.Resources.Resources.admin_16_nb
        Me.tsbtnCreateFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCreateFile.Name = "tsbtnCreateFile"
        Me.tsbtnCreateFile.Size = New System.Drawing.Size(90, 22)
        Me.tsbtnCreateFile.Text = "Create &File"
        Me.tsbtnCreateFile.Visible = False
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.AutoToolTip = False
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(48, 22)
        Me.tsbtnExit.Text = "&Exit"
        '
        'cmdUnlock
        '
        Me.cmdUnlock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnlock.Location = New System.Drawing.Point(414, 136)
        Me.cmdUnlock.Name = "cmdUnlock"
        Me.cmdUnlock.Size = New System.Drawing.Size(202, 27)
        Me.cmdUnlock.TabIndex = 3
        Me.cmdUnlock.Text = "&Unlock This Job"
        Me.ToolTip1.SetToolTip(Me.cmdUnlock, "Enables editing for this job. Beware making changes.")
        Me.cmdUnlock.UseVisualStyleBackColor = True
        '
        'cmdGetOutFolder
        '
        Me.cmdGetOutFolder.BackgroundImage = My.Resources.Resources.Binoculars_16
        Me.cmdGetOutFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGetOutFolder.Location = New System.Drawing.Point(736, 233)
        Me.cmdGetOutFolder.Name = "cmdGetOutFolder"
        Me.cmdGetOutFolder.Size = New System.Drawing.Size(22, 21)
        Me.cmdGetOutFolder.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cmdGetOutFolder, "Select the output folder")
        Me.cmdGetOutFolder.UseVisualStyleBackColor = True
        '
        'txtOutFolder
        '
        Me.txtOutFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutFolder.Location = New System.Drawing.Point(374, 231)
        Me.txtOutFolder.MaxLength = 500
        Me.txtOutFolder.Multiline = True
        Me.txtOutFolder.Name = "txtOutFolder"
        Me.txtOutFolder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutFolder.Size = New System.Drawing.Size(356, 44)
        Me.txtOutFolder.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtOutFolder, "Usually the item to be collected or the page to be scraped.")
        '
        'txtSecondaryURL
        '
        Me.txtSecondaryURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondaryURL.Location = New System.Drawing.Point(374, 63)
        Me.txtSecondaryURL.MaxLength = 500
        Me.txtSecondaryURL.Multiline = True
        Me.txtSecondaryURL.Name = "txtSecondaryURL"
        Me.txtSecondaryURL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSecondaryURL.Size = New System.Drawing.Size(371, 44)
        Me.txtSecondaryURL.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtSecondaryURL, "If used this must contain the file name.")
        '
        'txtIncomingFilename
        '
        Me.txtIncomingFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomingFilename.Location = New System.Drawing.Point(374, 109)
        Me.txtIncomingFilename.Name = "txtIncomingFilename"
        Me.txtIncomingFilename.Size = New System.Drawing.Size(370, 21)
        Me.txtIncomingFilename.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtIncomingFilename, "The file to be collected where not specified in the base url.")
        '
        'txtBaseURL
        '
        Me.txtBaseURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseURL.Location = New System.Drawing.Point(374, 13)
        Me.txtBaseURL.MaxLength = 500
        Me.txtBaseURL.Multiline = True
        Me.txtBaseURL.Name = "txtBaseURL"
        Me.txtBaseURL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBaseURL.Size = New System.Drawing.Size(371, 44)
        Me.txtBaseURL.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtBaseURL, "Usually the item to be collected or the page to be scraped.")
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(114, 6)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(166, 21)
        Me.txtName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtName, "The file to be collected where not specified in the base url.")
        '
        'txtExtn
        '
        Me.txtExtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtn.Location = New System.Drawing.Point(417, 6)
        Me.txtExtn.Name = "txtExtn"
        Me.txtExtn.Size = New System.Drawing.Size(66, 21)
        Me.txtExtn.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtExtn, "The file to be collected where not specified in the base url.")
        '
        'txtFmt1
        '
        Me.txtFmt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFmt1.Location = New System.Drawing.Point(114, 34)
        Me.txtFmt1.Name = "txtFmt1"
        Me.txtFmt1.Size = New System.Drawing.Size(50, 21)
        Me.txtFmt1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtFmt1, "The file to be collected where not specified in the base url.")
        '
        'txtFmt2
        '
        Me.txtFmt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFmt2.Location = New System.Drawing.Point(264, 34)
        Me.txtFmt2.Name = "txtFmt2"
        Me.txtFmt2.Size = New System.Drawing.Size(50, 21)
        Me.txtFmt2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtFmt2, "The file to be collected where not specified in the base url.")
        '
        'txtFmt3
        '
        Me.txtFmt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFmt3.Location = New System.Drawing.Point(434, 34)
        Me.txtFmt3.Name = "txtFmt3"
        Me.txtFmt3.Size = New System.Drawing.Size(50, 21)
        Me.txtFmt3.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtFmt3, "The file to be collected where not specified in the base url.")
        '
        'cmdJobTickHelp
        '
        Me.cmdJobTickHelp.Image = My.Resources.Resources.info_16
        Me.cmdJobTickHelp.Location = New System.Drawing.Point(173, 1)
        Me.cmdJobTickHelp.Name = "cmdJobTickHelp"
        Me.cmdJobTickHelp.Size = New System.Drawing.Size(25, 24)
        Me.cmdJobTickHelp.TabIndex = 40
        Me.cmdJobTickHelp.Tag = "http://help.example/service-data-imports/#jobticks"
        Me.ToolTip1.SetToolTip(Me.cmdJobTickHelp, "Help on job ticks. (Opens a web page)")
        Me.cmdJobTickHelp.UseVisualStyleBackColor = True
        '
        'chkSuspended
        '
        Me.chkSuspended.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuspended.Enabled = False
        Me.chkSuspended.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuspended.Location = New System.Drawing.Point(470, 34)
        Me.chkSuspended.Name = "chkSuspended"
        Me.chkSuspended.Size = New System.Drawing.Size(277, 31)
        Me.chkSuspended.TabIndex = 2
        Me.chkSuspended.Text = "This job is temporarily suspended."
        Me.chkSuspended.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuspended.UseVisualStyleBackColor = True
        '
        'chkMasterJob
        '
        Me.chkMasterJob.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMasterJob.Enabled = False
        Me.chkMasterJob.Location = New System.Drawing.Point(270, 33)
        Me.chkMasterJob.Name = "chkMasterJob"
        Me.chkMasterJob.Size = New System.Drawing.Size(194, 32)
        Me.chkMasterJob.TabIndex = 1
        Me.chkMasterJob.Text = "This is the Master Job"
        Me.chkMasterJob.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMasterJob.UseVisualStyleBackColor = True
        Me.chkMasterJob.Visible = False
        '
        'pnlData
        '
        Me.pnlData.Controls.Add(Me.chkIgnoreInClass)
        Me.pnlData.Controls.Add(Me.pnlJobTicks)
        Me.pnlData.Controls.Add(Me.pnlChile)
        Me.pnlData.Controls.Add(Me.chkPhysicalFile)
        Me.pnlData.Controls.Add(Me.GroupBox2)
        Me.pnlData.Controls.Add(Me.GroupBox1)
        Me.pnlData.Controls.Add(Me.txtSeekTerminator)
        Me.pnlData.Controls.Add(Me.Label12)
        Me.pnlData.Controls.Add(Me.txtSeek9)
        Me.pnlData.Controls.Add(Me.Label11)
        Me.pnlData.Controls.Add(Me.txtSeek8)
        Me.pnlData.Controls.Add(Me.Label8)
        Me.pnlData.Controls.Add(Me.txtSeek7)
        Me.pnlData.Controls.Add(Me.Label7)
        Me.pnlData.Controls.Add(Me.txtSeek6)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.txtSeek5)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtSeek4)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.txtSeek3)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.txtSeek2)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.cmdGetOutFolder)
        Me.pnlData.Controls.Add(Me.txtOutFolder)
        Me.pnlData.Controls.Add(Me.Label21)
        Me.pnlData.Controls.Add(Me.txtSeek1)
        Me.pnlData.Controls.Add(Me.txtSeek0)
        Me.pnlData.Controls.Add(Me.Label17)
        Me.pnlData.Controls.Add(Me.Label16)
        Me.pnlData.Controls.Add(Me.txtSecondaryURL)
        Me.pnlData.Controls.Add(Me.Label10)
        Me.pnlData.Controls.Add(Me.txtIncomingFilename)
        Me.pnlData.Controls.Add(Me.Label9)
        Me.pnlData.Controls.Add(Me.txtBaseURL)
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Enabled = False
        Me.pnlData.Location = New System.Drawing.Point(2, 170)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(768, 379)
        Me.pnlData.TabIndex = 4
        '
        'chkIgnoreInClass
        '
        Me.chkIgnoreInClass.AutoSize = True
        Me.chkIgnoreInClass.Location = New System.Drawing.Point(116, 269)
        Me.chkIgnoreInClass.Name = "chkIgnoreInClass"
        Me.chkIgnoreInClass.Size = New System.Drawing.Size(115, 20)
        Me.chkIgnoreInClass.TabIndex = 39
        Me.chkIgnoreInClass.Text = "Ignore In Class"
        Me.chkIgnoreInClass.UseVisualStyleBackColor = True
        Me.chkIgnoreInClass.Visible = False
        '
        'pnlJobTicks
        '
        Me.pnlJobTicks.Controls.Add(Me.cmdJobTickHelp)
        Me.pnlJobTicks.Controls.Add(Me.nudJobTicks)
        Me.pnlJobTicks.Controls.Add(Me.Label26)
        Me.pnlJobTicks.Location = New System.Drawing.Point(265, 132)
        Me.pnlJobTicks.Name = "pnlJobTicks"
        Me.pnlJobTicks.Size = New System.Drawing.Size(214, 28)
        Me.pnlJobTicks.TabIndex = 38
        Me.pnlJobTicks.Visible = False
        '
        'nudJobTicks
        '
        Me.nudJobTicks.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudJobTicks.Location = New System.Drawing.Point(109, 3)
        Me.nudJobTicks.Maximum = New Decimal(New Integer() {720, 0, 0, 0})
        Me.nudJobTicks.Name = "nudJobTicks"
        Me.nudJobTicks.Size = New System.Drawing.Size(58, 22)
        Me.nudJobTicks.TabIndex = 39
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(67, 16)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "Job Ticks"
        '
        'pnlChile
        '
        Me.pnlChile.Controls.Add(Me.txtFmt3)
        Me.pnlChile.Controls.Add(Me.Label25)
        Me.pnlChile.Controls.Add(Me.txtFmt2)
        Me.pnlChile.Controls.Add(Me.Label24)
        Me.pnlChile.Controls.Add(Me.txtFmt1)
        Me.pnlChile.Controls.Add(Me.Label23)
        Me.pnlChile.Controls.Add(Me.txtExtn)
        Me.pnlChile.Controls.Add(Me.Label22)
        Me.pnlChile.Controls.Add(Me.txtName)
        Me.pnlChile.Controls.Add(Me.Label13)
        Me.pnlChile.Enabled = False
        Me.pnlChile.Location = New System.Drawing.Point(261, 163)
        Me.pnlChile.Name = "pnlChile"
        Me.pnlChile.Size = New System.Drawing.Size(496, 63)
        Me.pnlChile.TabIndex = 15
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(355, 37)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 16)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Format 3"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(173, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 16)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Format 2"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 37)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 16)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Format 1"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(305, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 16)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Source Extn"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(2, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Source Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPhysicalFile
        '
        Me.chkPhysicalFile.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPhysicalFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPhysicalFile.Location = New System.Drawing.Point(557, 137)
        Me.chkPhysicalFile.Name = "chkPhysicalFile"
        Me.chkPhysicalFile.Size = New System.Drawing.Size(187, 18)
        Me.chkPhysicalFile.TabIndex = 14
        Me.chkPhysicalFile.Text = "Physical File"
        Me.chkPhysicalFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPhysicalFile.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtDateFormat)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.nudAddDays)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.chkDatedDownload)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 288)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(293, 82)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Date reliant?"
        '
        'txtDateFormat
        '
        Me.txtDateFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFormat.Location = New System.Drawing.Point(149, 47)
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.Size = New System.Drawing.Size(116, 21)
        Me.txtDateFormat.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 16)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Date Format"
        '
        'nudAddDays
        '
        Me.nudAddDays.Location = New System.Drawing.Point(255, 21)
        Me.nudAddDays.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudAddDays.Name = "nudAddDays"
        Me.nudAddDays.Size = New System.Drawing.Size(32, 22)
        Me.nudAddDays.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(155, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 16)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Add Days"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDatedDownload
        '
        Me.chkDatedDownload.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDatedDownload.Location = New System.Drawing.Point(6, 21)
        Me.chkDatedDownload.Name = "chkDatedDownload"
        Me.chkDatedDownload.Size = New System.Drawing.Size(143, 22)
        Me.chkDatedDownload.TabIndex = 0
        Me.chkDatedDownload.Text = "Dated Download"
        Me.chkDatedDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDatedDownload.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cboZipType)
        Me.GroupBox1.Controls.Add(Me.txtUnzippedFile)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.chkZippedFile)
        Me.GroupBox1.Location = New System.Drawing.Point(336, 288)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 82)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Compression?"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(166, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 16)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Type of zip file"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboZipType
        '
        Me.cboZipType.FormattingEnabled = True
        Me.cboZipType.Items.AddRange(New Object() {"GZip", "Zip"})
        Me.cboZipType.Location = New System.Drawing.Point(273, 17)
        Me.cboZipType.Name = "cboZipType"
        Me.cboZipType.Size = New System.Drawing.Size(116, 24)
        Me.cboZipType.TabIndex = 1
        '
        'txtUnzippedFile
        '
        Me.txtUnzippedFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnzippedFile.Location = New System.Drawing.Point(169, 47)
        Me.txtUnzippedFile.Name = "txtUnzippedFile"
        Me.txtUnzippedFile.Size = New System.Drawing.Size(220, 21)
        Me.txtUnzippedFile.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(157, 19)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Store Unzipped File As"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkZippedFile
        '
        Me.chkZippedFile.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkZippedFile.Location = New System.Drawing.Point(9, 18)
        Me.chkZippedFile.Name = "chkZippedFile"
        Me.chkZippedFile.Size = New System.Drawing.Size(146, 22)
        Me.chkZippedFile.TabIndex = 0
        Me.chkZippedFile.Text = "Zipped File"
        Me.chkZippedFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkZippedFile.UseVisualStyleBackColor = True
        '
        'txtSeekTerminator
        '
        Me.txtSeekTerminator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeekTerminator.Location = New System.Drawing.Point(116, 242)
        Me.txtSeekTerminator.Name = "txtSeekTerminator"
        Me.txtSeekTerminator.Size = New System.Drawing.Size(136, 21)
        Me.txtSeekTerminator.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 234)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 39)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Seek Terminator"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek9
        '
        Me.txtSeek9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek9.Location = New System.Drawing.Point(116, 211)
        Me.txtSeek9.Name = "txtSeek9"
        Me.txtSeek9.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek9.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 214)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Search for [10]"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek8
        '
        Me.txtSeek8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek8.Location = New System.Drawing.Point(116, 189)
        Me.txtSeek8.Name = "txtSeek8"
        Me.txtSeek8.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek8.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Search for [9]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek7
        '
        Me.txtSeek7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek7.Location = New System.Drawing.Point(116, 167)
        Me.txtSeek7.Name = "txtSeek7"
        Me.txtSeek7.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek7.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 16)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Search for [8]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek6
        '
        Me.txtSeek6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek6.Location = New System.Drawing.Point(116, 145)
        Me.txtSeek6.Name = "txtSeek6"
        Me.txtSeek6.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek6.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(11, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Search for [7]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek5
        '
        Me.txtSeek5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek5.Location = New System.Drawing.Point(116, 123)
        Me.txtSeek5.Name = "txtSeek5"
        Me.txtSeek5.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek5.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Search for [6]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek4
        '
        Me.txtSeek4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek4.Location = New System.Drawing.Point(116, 101)
        Me.txtSeek4.Name = "txtSeek4"
        Me.txtSeek4.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek4.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(11, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Search for [5]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek3
        '
        Me.txtSeek3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek3.Location = New System.Drawing.Point(116, 79)
        Me.txtSeek3.Name = "txtSeek3"
        Me.txtSeek3.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek3.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Search for [4]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek2
        '
        Me.txtSeek2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek2.Location = New System.Drawing.Point(116, 57)
        Me.txtSeek2.Name = "txtSeek2"
        Me.txtSeek2.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Search for [3]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(262, 231)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 37)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Output Folder"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeek1
        '
        Me.txtSeek1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek1.Location = New System.Drawing.Point(116, 35)
        Me.txtSeek1.Name = "txtSeek1"
        Me.txtSeek1.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek1.TabIndex = 1
        '
        'txtSeek0
        '
        Me.txtSeek0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeek0.Location = New System.Drawing.Point(116, 13)
        Me.txtSeek0.Name = "txtSeek0"
        Me.txtSeek0.Size = New System.Drawing.Size(136, 21)
        Me.txtSeek0.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(11, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 16)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Search for [2]"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(11, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 19)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Search for [1]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(262, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 37)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Second URL"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(262, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Source file"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(262, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 37)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Base or First URL"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Firebrick
        Me.Label20.Location = New System.Drawing.Point(281, 79)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(482, 54)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Warning: Making changes to this job may cause the service to fail. Ideally this s" & _
    "hould only be edited under guidance from Bluefin Labs."
        '
        'lstJobs
        '
        Me.lstJobs.FormattingEnabled = True
        Me.lstJobs.ItemHeight = 16
        Me.lstJobs.Location = New System.Drawing.Point(12, 34)
        Me.lstJobs.Name = "lstJobs"
        Me.lstJobs.Size = New System.Drawing.Size(252, 132)
        Me.lstJobs.TabIndex = 0
        '
        'tsbtnStdAdd
        '
        Me.tsbtnStdAdd.Image = My.Resources.Resources.add_16
        Me.tsbtnStdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStdAdd.Name = "tsbtnStdAdd"
        Me.tsbtnStdAdd.Size = New System.Drawing.Size(125, 22)
        Me.tsbtnStdAdd.Text = "&Add Missing Jobs"
        Me.tsbtnStdAdd.ToolTipText = "Add Missing Standard Jobs"
        Me.tsbtnStdAdd.Visible = False
        '
        'FDataJobMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(773, 552)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lstJobs)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.cmdUnlock)
        Me.Controls.Add(Me.chkMasterJob)
        Me.Controls.Add(Me.chkSuspended)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FDataJobMaint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Job Maintenance"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlJobTicks.ResumeLayout(False)
        Me.pnlJobTicks.PerformLayout()
        CType(Me.nudJobTicks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChile.ResumeLayout(False)
        Me.pnlChile.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudAddDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkSuspended As System.Windows.Forms.CheckBox
    Friend WithEvents tsbtnSaveChanges As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgBrowseFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tsbtnRemoveJob As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkMasterJob As System.Windows.Forms.CheckBox
    Friend WithEvents cmdUnlock As System.Windows.Forms.Button
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents chkPhysicalFile As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDateFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudAddDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkDatedDownload As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboZipType As System.Windows.Forms.ComboBox
    Friend WithEvents txtUnzippedFile As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkZippedFile As System.Windows.Forms.CheckBox
    Friend WithEvents txtSeekTerminator As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSeek9 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSeek8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSeek7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSeek6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSeek5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSeek4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSeek3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSeek2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdGetOutFolder As System.Windows.Forms.Button
    Friend WithEvents txtOutFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSeek1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSeek0 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSecondaryURL As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIncomingFilename As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBaseURL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsbtnCancelChanges As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lstJobs As System.Windows.Forms.ListBox
    Friend WithEvents pnlChile As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtExtn As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtFmt3 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtFmt2 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtFmt1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tsbtnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlJobTicks As System.Windows.Forms.Panel
    Friend WithEvents cmdJobTickHelp As System.Windows.Forms.Button
    Friend WithEvents nudJobTicks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreInClass As System.Windows.Forms.CheckBox
    Friend WithEvents tsbtnCreateFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStdAdd As System.Windows.Forms.ToolStripButton
End Class
