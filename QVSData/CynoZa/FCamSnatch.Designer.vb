Imports QVSData
Namespace Global.CynoZa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCamSnatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCamSnatch))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tmrClick = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSrcBase = New System.Windows.Forms.Label()
        Me.cmdSnapNow = New System.Windows.Forms.Button()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabUpdate = New System.Windows.Forms.TabPage()
        Me.nudInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabStore = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudSnapInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkFileInURL = New System.Windows.Forms.CheckBox()
        Me.chkSrcDates = New System.Windows.Forms.CheckBox()
        Me.pnlSrcDateControl = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkFolderMonth = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkFolderYear = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkFolderDay = New System.Windows.Forms.CheckBox()
        Me.chkFolderHr = New System.Windows.Forms.CheckBox()
        Me.lblSecsCount = New System.Windows.Forms.Label()
        Me.cmdSetSourceFile = New System.Windows.Forms.Button()
        Me.cmdSetStoreFolder = New System.Windows.Forms.Button()
        Me.cmdSetSource = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblUTCTime = New System.Windows.Forms.Label()
        Me.lblBaseURL = New System.Windows.Forms.Label()
        Me.lblCamFile = New System.Windows.Forms.Label()
        Me.lblOutFolder = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnStart = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStop = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClearAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnLoadSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.lblSrcDates = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.chkViewOnly = New System.Windows.Forms.CheckBox()
        Me.lblImageError = New System.Windows.Forms.Label()
        Me.pnlPicture = New System.Windows.Forms.Panel()
        Me.picSnag = New System.Windows.Forms.PictureBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtn100 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnFit = New System.Windows.Forms.ToolStripButton()
        Me.picSnapping = New System.Windows.Forms.PictureBox()
        Me.pnlControls.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabUpdate.SuspendLayout()
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStore.SuspendLayout()
        CType(Me.nudSnapInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSrcDateControl.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPicture.SuspendLayout()
        CType(Me.picSnag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.picSnapping, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tmrClick
        '
        Me.tmrClick.Interval = 1000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Source"
        '
        'lblSrcBase
        '
        Me.lblSrcBase.AutoSize = True
        Me.lblSrcBase.Location = New System.Drawing.Point(69, 29)
        Me.lblSrcBase.Name = "lblSrcBase"
        Me.lblSrcBase.Size = New System.Drawing.Size(11, 16)
        Me.lblSrcBase.TabIndex = 19
        Me.lblSrcBase.Text = " "
        '
        'cmdSnapNow
        '
        Me.cmdSnapNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSnapNow.Enabled = False
        Me.cmdSnapNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSnapNow.Location = New System.Drawing.Point(662, 543)
        Me.cmdSnapNow.Name = "cmdSnapNow"
        Me.cmdSnapNow.Size = New System.Drawing.Size(104, 40)
        Me.cmdSnapNow.TabIndex = 20
        Me.cmdSnapNow.Text = "SNAP NOW!"
        Me.ToolTip1.SetToolTip(Me.cmdSnapNow, "Take a shot right now whether the timer is running or not.")
        Me.cmdSnapNow.UseVisualStyleBackColor = True
        '
        'pnlControls
        '
        Me.pnlControls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlControls.Controls.Add(Me.txtPrefix)
        Me.pnlControls.Controls.Add(Me.Label13)
        Me.pnlControls.Controls.Add(Me.Label12)
        Me.pnlControls.Controls.Add(Me.Label11)
        Me.pnlControls.Controls.Add(Me.TabControl1)
        Me.pnlControls.Controls.Add(Me.chkFileInURL)
        Me.pnlControls.Controls.Add(Me.chkSrcDates)
        Me.pnlControls.Controls.Add(Me.pnlSrcDateControl)
        Me.pnlControls.Controls.Add(Me.lblSecsCount)
        Me.pnlControls.Controls.Add(Me.cmdSetSourceFile)
        Me.pnlControls.Controls.Add(Me.cmdSetStoreFolder)
        Me.pnlControls.Controls.Add(Me.cmdSetSource)
        Me.pnlControls.Location = New System.Drawing.Point(646, 29)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(126, 488)
        Me.pnlControls.TabIndex = 21
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(8, 245)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(110, 22)
        Me.txtPrefix.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 226)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 16)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Store file prefix"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(102, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 21)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "s"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 15)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Update in"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabUpdate)
        Me.TabControl1.Controls.Add(Me.tabStore)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(118, 72)
        Me.TabControl1.TabIndex = 36
        '
        'tabUpdate
        '
        Me.tabUpdate.Controls.Add(Me.nudInterval)
        Me.tabUpdate.Controls.Add(Me.Label2)
        Me.tabUpdate.Location = New System.Drawing.Point(4, 24)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUpdate.Size = New System.Drawing.Size(110, 44)
        Me.tabUpdate.TabIndex = 0
        Me.tabUpdate.Text = "Update"
        Me.tabUpdate.UseVisualStyleBackColor = True
        '
        'nudInterval
        '
        Me.nudInterval.Location = New System.Drawing.Point(50, 11)
        Me.nudInterval.Maximum = New Decimal(New Integer() {21600, 0, 0, 0})
        Me.nudInterval.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudInterval.Name = "nudInterval"
        Me.nudInterval.Size = New System.Drawing.Size(55, 21)
        Me.nudInterval.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.nudInterval, "Max 21600 (6 hours), Min 2")
        Me.nudInterval.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 42)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Camera Click (Secs)"
        '
        'tabStore
        '
        Me.tabStore.Controls.Add(Me.Label10)
        Me.tabStore.Controls.Add(Me.nudSnapInterval)
        Me.tabStore.Controls.Add(Me.Label9)
        Me.tabStore.Location = New System.Drawing.Point(4, 24)
        Me.tabStore.Name = "tabStore"
        Me.tabStore.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStore.Size = New System.Drawing.Size(110, 44)
        Me.tabStore.TabIndex = 1
        Me.tabStore.Text = "Store"
        Me.tabStore.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(69, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "snaps"
        '
        'nudSnapInterval
        '
        Me.nudSnapInterval.Location = New System.Drawing.Point(68, 6)
        Me.nudSnapInterval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudSnapInterval.Name = "nudSnapInterval"
        Me.nudSnapInterval.Size = New System.Drawing.Size(37, 21)
        Me.nudSnapInterval.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(1, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 40)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "If View Only store image every"
        '
        'chkFileInURL
        '
        Me.chkFileInURL.AutoSize = True
        Me.chkFileInURL.Location = New System.Drawing.Point(11, 173)
        Me.chkFileInURL.Name = "chkFileInURL"
        Me.chkFileInURL.Size = New System.Drawing.Size(92, 20)
        Me.chkFileInURL.TabIndex = 35
        Me.chkFileInURL.Text = "File in URL"
        Me.chkFileInURL.UseVisualStyleBackColor = True
        '
        'chkSrcDates
        '
        Me.chkSrcDates.Location = New System.Drawing.Point(11, 272)
        Me.chkSrcDates.Name = "chkSrcDates"
        Me.chkSrcDates.Size = New System.Drawing.Size(103, 36)
        Me.chkSrcDates.TabIndex = 34
        Me.chkSrcDates.Text = "Source uses dates"
        Me.chkSrcDates.UseVisualStyleBackColor = True
        '
        'pnlSrcDateControl
        '
        Me.pnlSrcDateControl.Controls.Add(Me.Label7)
        Me.pnlSrcDateControl.Controls.Add(Me.chkFolderMonth)
        Me.pnlSrcDateControl.Controls.Add(Me.Label6)
        Me.pnlSrcDateControl.Controls.Add(Me.chkFolderYear)
        Me.pnlSrcDateControl.Controls.Add(Me.Label5)
        Me.pnlSrcDateControl.Controls.Add(Me.Label4)
        Me.pnlSrcDateControl.Controls.Add(Me.chkFolderDay)
        Me.pnlSrcDateControl.Controls.Add(Me.chkFolderHr)
        Me.pnlSrcDateControl.Enabled = False
        Me.pnlSrcDateControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSrcDateControl.Location = New System.Drawing.Point(6, 310)
        Me.pnlSrcDateControl.Name = "pnlSrcDateControl"
        Me.pnlSrcDateControl.Size = New System.Drawing.Size(116, 174)
        Me.pnlSrcDateControl.TabIndex = 33
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "e.g. ...2010/03"
        '
        'chkFolderMonth
        '
        Me.chkFolderMonth.AutoSize = True
        Me.chkFolderMonth.BackColor = System.Drawing.Color.Transparent
        Me.chkFolderMonth.Checked = True
        Me.chkFolderMonth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolderMonth.Location = New System.Drawing.Point(6, 47)
        Me.chkFolderMonth.Name = "chkFolderMonth"
        Me.chkFolderMonth.Size = New System.Drawing.Size(99, 19)
        Me.chkFolderMonth.TabIndex = 38
        Me.chkFolderMonth.Text = "Folder Month"
        Me.chkFolderMonth.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "e.g. ...2010"
        '
        'chkFolderYear
        '
        Me.chkFolderYear.AutoSize = True
        Me.chkFolderYear.BackColor = System.Drawing.Color.Transparent
        Me.chkFolderYear.Checked = True
        Me.chkFolderYear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolderYear.Location = New System.Drawing.Point(6, 4)
        Me.chkFolderYear.Name = "chkFolderYear"
        Me.chkFolderYear.Size = New System.Drawing.Size(89, 19)
        Me.chkFolderYear.TabIndex = 36
        Me.chkFolderYear.Text = "Folder Year"
        Me.chkFolderYear.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "e.g. ...2010/03/26/15"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "e.g. ...2010/03/26"
        '
        'chkFolderDay
        '
        Me.chkFolderDay.AutoSize = True
        Me.chkFolderDay.BackColor = System.Drawing.Color.Transparent
        Me.chkFolderDay.Checked = True
        Me.chkFolderDay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolderDay.Location = New System.Drawing.Point(6, 90)
        Me.chkFolderDay.Name = "chkFolderDay"
        Me.chkFolderDay.Size = New System.Drawing.Size(85, 19)
        Me.chkFolderDay.TabIndex = 33
        Me.chkFolderDay.Text = "Folder Day"
        Me.chkFolderDay.UseVisualStyleBackColor = False
        '
        'chkFolderHr
        '
        Me.chkFolderHr.AutoSize = True
        Me.chkFolderHr.BackColor = System.Drawing.Color.Transparent
        Me.chkFolderHr.Checked = True
        Me.chkFolderHr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolderHr.Location = New System.Drawing.Point(6, 133)
        Me.chkFolderHr.Name = "chkFolderHr"
        Me.chkFolderHr.Size = New System.Drawing.Size(77, 19)
        Me.chkFolderHr.TabIndex = 32
        Me.chkFolderHr.Text = "Folder Hr"
        Me.chkFolderHr.UseVisualStyleBackColor = False
        '
        'lblSecsCount
        '
        Me.lblSecsCount.BackColor = System.Drawing.Color.Transparent
        Me.lblSecsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecsCount.Location = New System.Drawing.Point(65, 78)
        Me.lblSecsCount.Name = "lblSecsCount"
        Me.lblSecsCount.Size = New System.Drawing.Size(34, 15)
        Me.lblSecsCount.TabIndex = 32
        Me.lblSecsCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSetSourceFile
        '
        Me.cmdSetSourceFile.Location = New System.Drawing.Point(4, 192)
        Me.cmdSetSourceFile.Name = "cmdSetSourceFile"
        Me.cmdSetSourceFile.Size = New System.Drawing.Size(116, 27)
        Me.cmdSetSourceFile.TabIndex = 29
        Me.cmdSetSourceFile.Text = "&Set Source File"
        Me.ToolTip1.SetToolTip(Me.cmdSetSourceFile, "Tick the box above if the base URL has the file name in it.")
        Me.cmdSetSourceFile.UseVisualStyleBackColor = True
        '
        'cmdSetStoreFolder
        '
        Me.cmdSetStoreFolder.Location = New System.Drawing.Point(5, 137)
        Me.cmdSetStoreFolder.Name = "cmdSetStoreFolder"
        Me.cmdSetStoreFolder.Size = New System.Drawing.Size(116, 30)
        Me.cmdSetStoreFolder.TabIndex = 22
        Me.cmdSetStoreFolder.Text = "Set Store &Folder"
        Me.cmdSetStoreFolder.UseVisualStyleBackColor = True
        '
        'cmdSetSource
        '
        Me.cmdSetSource.Location = New System.Drawing.Point(4, 96)
        Me.cmdSetSource.Name = "cmdSetSource"
        Me.cmdSetSource.Size = New System.Drawing.Size(116, 41)
        Me.cmdSetSource.TabIndex = 21
        Me.cmdSetSource.Text = "Set Source &Base"
        Me.cmdSetSource.UseVisualStyleBackColor = True
        '
        'lblUTCTime
        '
        Me.lblUTCTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUTCTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUTCTime.Location = New System.Drawing.Point(662, 520)
        Me.lblUTCTime.Name = "lblUTCTime"
        Me.lblUTCTime.Size = New System.Drawing.Size(104, 20)
        Me.lblUTCTime.TabIndex = 41
        Me.lblUTCTime.Text = "UTC 00:00:00"
        Me.lblUTCTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblUTCTime, "Double click for current UTC time")
        '
        'lblBaseURL
        '
        Me.lblBaseURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBaseURL.BackColor = System.Drawing.Color.LightCoral
        Me.lblBaseURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseURL.Location = New System.Drawing.Point(15, 533)
        Me.lblBaseURL.Name = "lblBaseURL"
        Me.lblBaseURL.Size = New System.Drawing.Size(60, 15)
        Me.lblBaseURL.TabIndex = 22
        Me.lblBaseURL.Text = "Base URL"
        Me.lblBaseURL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCamFile
        '
        Me.lblCamFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCamFile.BackColor = System.Drawing.Color.LightCoral
        Me.lblCamFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCamFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCamFile.Location = New System.Drawing.Point(15, 551)
        Me.lblCamFile.Name = "lblCamFile"
        Me.lblCamFile.Size = New System.Drawing.Size(60, 15)
        Me.lblCamFile.TabIndex = 23
        Me.lblCamFile.Text = "Cam File"
        Me.lblCamFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOutFolder
        '
        Me.lblOutFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOutFolder.BackColor = System.Drawing.Color.LightCoral
        Me.lblOutFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutFolder.Location = New System.Drawing.Point(81, 533)
        Me.lblOutFolder.Name = "lblOutFolder"
        Me.lblOutFolder.Size = New System.Drawing.Size(74, 15)
        Me.lblOutFolder.TabIndex = 24
        Me.lblOutFolder.Text = "Out Folder"
        Me.lblOutFolder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnStart, Me.tsbtnStop, Me.tsbtnClearAll, Me.tsbtnSaveSettings, Me.tsbtnLoadSettings, Me.tsbtnExit, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(772, 25)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnStart
        '
        Me.tsbtnStart.Image = My.Resources.Resources.arrow_fwd_grn_16
        Me.tsbtnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStart.Name = "tsbtnStart"
        Me.tsbtnStart.Size = New System.Drawing.Size(94, 22)
        Me.tsbtnStart.Text = "&Start Timer"
        '
        'tsbtnStop
        '
        Me.tsbtnStop.Image = My.Resources.Resources.stop_16
        Me.tsbtnStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStop.Name = "tsbtnStop"
        Me.tsbtnStop.Size = New System.Drawing.Size(92, 22)
        Me.tsbtnStop.Text = "St&op Timer"
        '
        'tsbtnClearAll
        '
        Me.tsbtnClearAll.Image = My.Resources.Resources.admin_16_nb
        Me.tsbtnClearAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClearAll.Name = "tsbtnClearAll"
        Me.tsbtnClearAll.Size = New System.Drawing.Size(151, 22)
        Me.tsbtnClearAll.Text = "&Clear current settings"
        '
        'tsbtnSaveSettings
        '
        Me.tsbtnSaveSettings.Image = My.Resources.Resources.save_16
        Me.tsbtnSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveSettings.Name = "tsbtnSaveSettings"
        Me.tsbtnSaveSettings.Size = New System.Drawing.Size(105, 22)
        Me.tsbtnSaveSettings.Text = "Save Camera"
        '
        'tsbtnLoadSettings
        '
        Me.tsbtnLoadSettings.Image = My.Resources.Resources.arrow_up_16_nb
        Me.tsbtnLoadSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLoadSettings.Name = "tsbtnLoadSettings"
        Me.tsbtnLoadSettings.Size = New System.Drawing.Size(104, 22)
        Me.tsbtnLoadSettings.Text = "&Load Camera"
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(48, 22)
        Me.tsbtnExit.Text = "E&xit"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(53, 22)
        Me.tsbtnHelp.Text = "&Help"
        Me.tsbtnHelp.ToolTipText = "Show the Help file"
        '
        'lblSrcDates
        '
        Me.lblSrcDates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSrcDates.BackColor = System.Drawing.Color.LightGreen
        Me.lblSrcDates.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSrcDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrcDates.Location = New System.Drawing.Point(81, 551)
        Me.lblSrcDates.Name = "lblSrcDates"
        Me.lblSrcDates.Size = New System.Drawing.Size(74, 15)
        Me.lblSrcDates.TabIndex = 26
        Me.lblSrcDates.Text = "Source Dates"
        Me.lblSrcDates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(219, 535)
        Me.TrackBar1.Maximum = 12
        Me.TrackBar1.Minimum = -12
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(258, 50)
        Me.TrackBar1.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(170, 550)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "-12 Hr"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(479, 550)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "+12 Hr"
        '
        'lblOffset
        '
        Me.lblOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffset.Location = New System.Drawing.Point(530, 537)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(54, 41)
        Me.lblOffset.TabIndex = 42
        Me.lblOffset.Text = "0"
        Me.lblOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkViewOnly
        '
        Me.chkViewOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkViewOnly.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkViewOnly.Location = New System.Drawing.Point(589, 532)
        Me.chkViewOnly.Name = "chkViewOnly"
        Me.chkViewOnly.Size = New System.Drawing.Size(42, 52)
        Me.chkViewOnly.TabIndex = 43
        Me.chkViewOnly.Text = "View Only"
        Me.chkViewOnly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkViewOnly.UseVisualStyleBackColor = True
        '
        'lblImageError
        '
        Me.lblImageError.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImageError.AutoSize = True
        Me.lblImageError.BackColor = System.Drawing.Color.Red
        Me.lblImageError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImageError.ForeColor = System.Drawing.Color.White
        Me.lblImageError.Location = New System.Drawing.Point(4, 571)
        Me.lblImageError.Name = "lblImageError"
        Me.lblImageError.Size = New System.Drawing.Size(201, 18)
        Me.lblImageError.TabIndex = 44
        Me.lblImageError.Text = "** IMAGE RETRIEVE ERROR **"
        Me.lblImageError.Visible = False
        '
        'pnlPicture
        '
        Me.pnlPicture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPicture.AutoScroll = True
        Me.pnlPicture.BackColor = System.Drawing.Color.Gray
        Me.pnlPicture.Controls.Add(Me.picSnag)
        Me.pnlPicture.Location = New System.Drawing.Point(15, 77)
        Me.pnlPicture.Name = "pnlPicture"
        Me.pnlPicture.Size = New System.Drawing.Size(625, 450)
        Me.pnlPicture.TabIndex = 45
        '
        'picSnag
        '
        Me.picSnag.BackColor = System.Drawing.Color.Gray
        Me.picSnag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSnag.Location = New System.Drawing.Point(0, 0)
        Me.picSnag.Margin = New System.Windows.Forms.Padding(4)
        Me.picSnag.Name = "picSnag"
        Me.picSnag.Size = New System.Drawing.Size(540, 247)
        Me.picSnag.TabIndex = 2
        Me.picSnag.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnZoomIn, Me.tsbtnZoomOut, Me.ToolStripSeparator1, Me.tsbtn100, Me.ToolStripSeparator2, Me.tsbtnFit})
        Me.ToolStrip2.Location = New System.Drawing.Point(15, 52)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(625, 25)
        Me.ToolStrip2.TabIndex = 46
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbtnZoomIn
        '
        Me.tsbtnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoomIn.Image = My.Resources.Resources.zoom_in_16
        Me.tsbtnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoomIn.Name = "tsbtnZoomIn"
        Me.tsbtnZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoomIn.Text = "Zoom In"
        '
        'tsbtnZoomOut
        '
        Me.tsbtnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoomOut.Image = My.Resources.Resources.zoom_out_16
        Me.tsbtnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoomOut.Name = "tsbtnZoomOut"
        Me.tsbtnZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoomOut.Text = "Zoom Out"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtn100
        '
        Me.tsbtn100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn100.Image = CType(resources.GetObject("tsbtn100.Image"), System.Drawing.Image)
        Me.tsbtn100.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn100.Name = "tsbtn100"
        Me.tsbtn100.Size = New System.Drawing.Size(45, 22)
        Me.tsbtn100.Text = "100%"
        Me.tsbtn100.ToolTipText = "Set to 100%"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnFit
        '
        Me.tsbtnFit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnFit.Image = CType(resources.GetObject("tsbtnFit.Image"), System.Drawing.Image)
        Me.tsbtnFit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFit.Name = "tsbtnFit"
        Me.tsbtnFit.Size = New System.Drawing.Size(26, 22)
        Me.tsbtnFit.Text = "Fit"
        '
        'picSnapping
        '
        Me.picSnapping.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSnapping.BackgroundImage = My.Resources.Resources.pictures_16
        Me.picSnapping.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picSnapping.Location = New System.Drawing.Point(635, 549)
        Me.picSnapping.Name = "picSnapping"
        Me.picSnapping.Size = New System.Drawing.Size(23, 23)
        Me.picSnapping.TabIndex = 47
        Me.picSnapping.TabStop = False
        Me.picSnapping.Visible = False
        '
        'FCamSnatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(772, 591)
        Me.Controls.Add(Me.picSnapping)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.pnlPicture)
        Me.Controls.Add(Me.lblImageError)
        Me.Controls.Add(Me.chkViewOnly)
        Me.Controls.Add(Me.lblOffset)
        Me.Controls.Add(Me.lblUTCTime)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.lblSrcDates)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblOutFolder)
        Me.Controls.Add(Me.lblCamFile)
        Me.Controls.Add(Me.lblBaseURL)
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.cmdSnapNow)
        Me.Controls.Add(Me.lblSrcBase)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(780, 590)
        Me.Name = "FCamSnatch"
        Me.Text = "Web Image Snagger"
        Me.pnlControls.ResumeLayout(False)
        Me.pnlControls.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabUpdate.ResumeLayout(False)
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStore.ResumeLayout(False)
        Me.tabStore.PerformLayout()
        CType(Me.nudSnapInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSrcDateControl.ResumeLayout(False)
        Me.pnlSrcDateControl.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPicture.ResumeLayout(False)
        CType(Me.picSnag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.picSnapping, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tmrClick As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSrcBase As System.Windows.Forms.Label
    Friend WithEvents cmdSnapNow As System.Windows.Forms.Button
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents lblSecsCount As System.Windows.Forms.Label
    Friend WithEvents cmdSetSourceFile As System.Windows.Forms.Button
    Friend WithEvents cmdSetStoreFolder As System.Windows.Forms.Button
    Friend WithEvents cmdSetSource As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblBaseURL As System.Windows.Forms.Label
    Friend WithEvents lblCamFile As System.Windows.Forms.Label
    Friend WithEvents lblOutFolder As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkSrcDates As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSrcDateControl As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkFolderMonth As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkFolderYear As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkFolderDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkFolderHr As System.Windows.Forms.CheckBox
    Friend WithEvents lblSrcDates As System.Windows.Forms.Label
    Friend WithEvents tsbtnClearAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSaveSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnLoadSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkFileInURL As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblUTCTime As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents chkViewOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lblImageError As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabUpdate As System.Windows.Forms.TabPage
    Friend WithEvents tabStore As System.Windows.Forms.TabPage
    Friend WithEvents nudInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudSnapInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlPicture As System.Windows.Forms.Panel
    Friend WithEvents picSnag As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtn100 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnFit As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents picSnapping As System.Windows.Forms.PictureBox
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
End Class
End Namespace
