<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FImportMsgProcess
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblRecords = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblActioned = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblPos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.gboxOptions = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmdRetainCheck = New System.Windows.Forms.Button()
        Me.cboDefaultAction = New System.Windows.Forms.ComboBox()
        Me.cmdKeepNewDiscardOld = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdProcessAll = New System.Windows.Forms.Button()
        Me.cmdDiscardDuplicate = New System.Windows.Forms.Button()
        Me.cmdSaveAsNew = New System.Windows.Forms.Button()
        Me.cmdRevisionToExisting = New System.Windows.Forms.Button()
        Me.cmdForward = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblProvider = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudDiff = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblOldFileSource = New System.Windows.Forms.Label()
        Me.lblOldStations = New System.Windows.Forms.Label()
        Me.lblOldLocation = New System.Windows.Forms.Label()
        Me.lblOldDepth = New System.Windows.Forms.Label()
        Me.lblOldNetwork = New System.Windows.Forms.Label()
        Me.lblOldMagType = New System.Windows.Forms.Label()
        Me.lblOldMagnitude = New System.Windows.Forms.Label()
        Me.lblOldLongitude = New System.Windows.Forms.Label()
        Me.lblOldLatitude = New System.Windows.Forms.Label()
        Me.lblOldEventDate = New System.Windows.Forms.Label()
        Me.lblOldEventID = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblNewFileSource = New System.Windows.Forms.Label()
        Me.lblNewStations = New System.Windows.Forms.Label()
        Me.lblNewLocation = New System.Windows.Forms.Label()
        Me.lblNewDepth = New System.Windows.Forms.Label()
        Me.lblNewNetwork = New System.Windows.Forms.Label()
        Me.lblNewMagType = New System.Windows.Forms.Label()
        Me.lblNewMagnitude = New System.Windows.Forms.Label()
        Me.lblNewLongitude = New System.Windows.Forms.Label()
        Me.lblNewLatitude = New System.Windows.Forms.Label()
        Me.lblNewEventDate = New System.Windows.Forms.Label()
        Me.lblNewEventID = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMarker = New System.Windows.Forms.Label()
        Me.lblImportDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DasControlBox1 = New GarreRix.BRIRENIXControlBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.gboxOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudDiff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.sslblRecords, Me.ToolStripStatusLabel2, Me.sslblActioned, Me.ToolStripStatusLabel3, Me.sslblPos, Me.sslblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 422)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(783, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(122, 17)
        Me.ToolStripStatusLabel1.Text = "Records to process:"
        '
        'sslblRecords
        '
        Me.sslblRecords.AutoSize = False
        Me.sslblRecords.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblRecords.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblRecords.Name = "sslblRecords"
        Me.sslblRecords.Size = New System.Drawing.Size(50, 17)
        Me.sslblRecords.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(112, 17)
        Me.ToolStripStatusLabel2.Text = "Records Actioned:"
        '
        'sslblActioned
        '
        Me.sslblActioned.AutoSize = False
        Me.sslblActioned.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblActioned.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblActioned.Name = "sslblActioned"
        Me.sslblActioned.Size = New System.Drawing.Size(50, 17)
        Me.sslblActioned.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(33, 17)
        Me.ToolStripStatusLabel3.Text = "Pos:"
        '
        'sslblPos
        '
        Me.sslblPos.AutoSize = False
        Me.sslblPos.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblPos.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblPos.Name = "sslblPos"
        Me.sslblPos.Size = New System.Drawing.Size(50, 17)
        '
        'sslblStatus
        '
        Me.sslblStatus.Name = "sslblStatus"
        Me.sslblStatus.Size = New System.Drawing.Size(349, 17)
        Me.sslblStatus.Spring = True
        '
        'gboxOptions
        '
        Me.gboxOptions.Controls.Add(Me.Label15)
        Me.gboxOptions.Controls.Add(Me.cmdRetainCheck)
        Me.gboxOptions.Controls.Add(Me.cboDefaultAction)
        Me.gboxOptions.Controls.Add(Me.cmdKeepNewDiscardOld)
        Me.gboxOptions.Controls.Add(Me.Label2)
        Me.gboxOptions.Controls.Add(Me.cmdProcessAll)
        Me.gboxOptions.Controls.Add(Me.cmdDiscardDuplicate)
        Me.gboxOptions.Controls.Add(Me.cmdSaveAsNew)
        Me.gboxOptions.Controls.Add(Me.cmdRevisionToExisting)
        Me.gboxOptions.Controls.Add(Me.cmdForward)
        Me.gboxOptions.Controls.Add(Me.cmdBack)
        Me.gboxOptions.Location = New System.Drawing.Point(548, 31)
        Me.gboxOptions.Name = "gboxOptions"
        Me.gboxOptions.Size = New System.Drawing.Size(224, 358)
        Me.gboxOptions.TabIndex = 1
        Me.gboxOptions.TabStop = False
        Me.gboxOptions.Text = "Options"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 270)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 16)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Record controls"
        '
        'cmdRetainCheck
        '
        Me.cmdRetainCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRetainCheck.Location = New System.Drawing.Point(6, 144)
        Me.cmdRetainCheck.Name = "cmdRetainCheck"
        Me.cmdRetainCheck.Size = New System.Drawing.Size(212, 28)
        Me.cmdRetainCheck.TabIndex = 9
        Me.cmdRetainCheck.Tag = "K"
        Me.cmdRetainCheck.Text = "Retain New Data For &Checking"
        Me.cmdRetainCheck.UseVisualStyleBackColor = True
        '
        'cboDefaultAction
        '
        Me.cboDefaultAction.FormattingEnabled = True
        Me.cboDefaultAction.Location = New System.Drawing.Point(8, 195)
        Me.cboDefaultAction.Name = "cboDefaultAction"
        Me.cboDefaultAction.Size = New System.Drawing.Size(210, 24)
        Me.cboDefaultAction.TabIndex = 5
        '
        'cmdKeepNewDiscardOld
        '
        Me.cmdKeepNewDiscardOld.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeepNewDiscardOld.Location = New System.Drawing.Point(6, 51)
        Me.cmdKeepNewDiscardOld.Name = "cmdKeepNewDiscardOld"
        Me.cmdKeepNewDiscardOld.Size = New System.Drawing.Size(212, 31)
        Me.cmdKeepNewDiscardOld.TabIndex = 1
        Me.cmdKeepNewDiscardOld.Tag = "ND"
        Me.cmdKeepNewDiscardOld.Text = "&Keep New Event, Discard Existing"
        Me.cmdKeepNewDiscardOld.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Default Action"
        '
        'cmdProcessAll
        '
        Me.cmdProcessAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessAll.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdProcessAll.Image = My.Resources.Resources.applications_32
        Me.cmdProcessAll.Location = New System.Drawing.Point(6, 223)
        Me.cmdProcessAll.Name = "cmdProcessAll"
        Me.cmdProcessAll.Size = New System.Drawing.Size(212, 40)
        Me.cmdProcessAll.TabIndex = 6
        Me.cmdProcessAll.Text = "Process All"
        Me.ToolTip1.SetToolTip(Me.cmdProcessAll, "Processes ALL records using the selection, or the default if nothing selected.")
        Me.cmdProcessAll.UseVisualStyleBackColor = True
        '
        'cmdDiscardDuplicate
        '
        Me.cmdDiscardDuplicate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscardDuplicate.Location = New System.Drawing.Point(6, 114)
        Me.cmdDiscardDuplicate.Name = "cmdDiscardDuplicate"
        Me.cmdDiscardDuplicate.Size = New System.Drawing.Size(212, 28)
        Me.cmdDiscardDuplicate.TabIndex = 3
        Me.cmdDiscardDuplicate.Tag = "D"
        Me.cmdDiscardDuplicate.Text = "&Discard New Data (Duplicate)"
        Me.cmdDiscardDuplicate.UseVisualStyleBackColor = True
        '
        'cmdSaveAsNew
        '
        Me.cmdSaveAsNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAsNew.Location = New System.Drawing.Point(6, 84)
        Me.cmdSaveAsNew.Name = "cmdSaveAsNew"
        Me.cmdSaveAsNew.Size = New System.Drawing.Size(212, 28)
        Me.cmdSaveAsNew.TabIndex = 2
        Me.cmdSaveAsNew.Tag = "N"
        Me.cmdSaveAsNew.Text = "&Save New Event As New Record"
        Me.cmdSaveAsNew.UseVisualStyleBackColor = True
        '
        'cmdRevisionToExisting
        '
        Me.cmdRevisionToExisting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRevisionToExisting.Location = New System.Drawing.Point(6, 20)
        Me.cmdRevisionToExisting.Name = "cmdRevisionToExisting"
        Me.cmdRevisionToExisting.Size = New System.Drawing.Size(212, 29)
        Me.cmdRevisionToExisting.TabIndex = 0
        Me.cmdRevisionToExisting.Tag = "R"
        Me.cmdRevisionToExisting.Text = "New Event Is &Revision To Existing"
        Me.cmdRevisionToExisting.UseVisualStyleBackColor = True
        '
        'cmdForward
        '
        Me.cmdForward.BackColor = System.Drawing.Color.Transparent
        Me.cmdForward.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdForward.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdForward.Location = New System.Drawing.Point(6, 291)
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(212, 28)
        Me.cmdForward.TabIndex = 7
        Me.cmdForward.Text = "&>>>>>"
        Me.cmdForward.UseVisualStyleBackColor = False
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.Transparent
        Me.cmdBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Location = New System.Drawing.Point(6, 323)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(212, 28)
        Me.cmdBack.TabIndex = 8
        Me.cmdBack.Text = "&<<<<<"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblProvider)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.nudDiff)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblOldFileSource)
        Me.GroupBox1.Controls.Add(Me.lblOldStations)
        Me.GroupBox1.Controls.Add(Me.lblOldLocation)
        Me.GroupBox1.Controls.Add(Me.lblOldDepth)
        Me.GroupBox1.Controls.Add(Me.lblOldNetwork)
        Me.GroupBox1.Controls.Add(Me.lblOldMagType)
        Me.GroupBox1.Controls.Add(Me.lblOldMagnitude)
        Me.GroupBox1.Controls.Add(Me.lblOldLongitude)
        Me.GroupBox1.Controls.Add(Me.lblOldLatitude)
        Me.GroupBox1.Controls.Add(Me.lblOldEventDate)
        Me.GroupBox1.Controls.Add(Me.lblOldEventID)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(262, 357)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Existing Event Record"
        '
        'lblProvider
        '
        Me.lblProvider.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblProvider.Location = New System.Drawing.Point(91, 328)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(83, 21)
        Me.lblProvider.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(11, 328)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 16)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Provider"
        '
        'nudDiff
        '
        Me.nudDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDiff.Location = New System.Drawing.Point(160, 26)
        Me.nudDiff.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDiff.Name = "nudDiff"
        Me.nudDiff.Size = New System.Drawing.Size(38, 20)
        Me.nudDiff.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.nudDiff, "Seconds difference beyond which the time is coloured red.")
        Me.nudDiff.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Seconds difference to ignore:"
        '
        'lblOldFileSource
        '
        Me.lblOldFileSource.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldFileSource.ForeColor = System.Drawing.Color.Gray
        Me.lblOldFileSource.Location = New System.Drawing.Point(202, 78)
        Me.lblOldFileSource.Name = "lblOldFileSource"
        Me.lblOldFileSource.Size = New System.Drawing.Size(48, 16)
        Me.lblOldFileSource.TabIndex = 13
        '
        'lblOldStations
        '
        Me.lblOldStations.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldStations.Location = New System.Drawing.Point(126, 246)
        Me.lblOldStations.Name = "lblOldStations"
        Me.lblOldStations.Size = New System.Drawing.Size(101, 16)
        Me.lblOldStations.TabIndex = 20
        '
        'lblOldLocation
        '
        Me.lblOldLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldLocation.Location = New System.Drawing.Point(91, 269)
        Me.lblOldLocation.Name = "lblOldLocation"
        Me.lblOldLocation.Size = New System.Drawing.Size(163, 47)
        Me.lblOldLocation.TabIndex = 21
        '
        'lblOldDepth
        '
        Me.lblOldDepth.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldDepth.Location = New System.Drawing.Point(91, 222)
        Me.lblOldDepth.Name = "lblOldDepth"
        Me.lblOldDepth.Size = New System.Drawing.Size(136, 16)
        Me.lblOldDepth.TabIndex = 19
        '
        'lblOldNetwork
        '
        Me.lblOldNetwork.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldNetwork.ForeColor = System.Drawing.Color.Gray
        Me.lblOldNetwork.Location = New System.Drawing.Point(91, 77)
        Me.lblOldNetwork.Name = "lblOldNetwork"
        Me.lblOldNetwork.Size = New System.Drawing.Size(48, 16)
        Me.lblOldNetwork.TabIndex = 11
        '
        'lblOldMagType
        '
        Me.lblOldMagType.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldMagType.Location = New System.Drawing.Point(91, 198)
        Me.lblOldMagType.Name = "lblOldMagType"
        Me.lblOldMagType.Size = New System.Drawing.Size(48, 16)
        Me.lblOldMagType.TabIndex = 18
        '
        'lblOldMagnitude
        '
        Me.lblOldMagnitude.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldMagnitude.Location = New System.Drawing.Point(91, 174)
        Me.lblOldMagnitude.Name = "lblOldMagnitude"
        Me.lblOldMagnitude.Size = New System.Drawing.Size(159, 16)
        Me.lblOldMagnitude.TabIndex = 17
        '
        'lblOldLongitude
        '
        Me.lblOldLongitude.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldLongitude.Location = New System.Drawing.Point(91, 150)
        Me.lblOldLongitude.Name = "lblOldLongitude"
        Me.lblOldLongitude.Size = New System.Drawing.Size(159, 16)
        Me.lblOldLongitude.TabIndex = 16
        '
        'lblOldLatitude
        '
        Me.lblOldLatitude.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldLatitude.Location = New System.Drawing.Point(91, 126)
        Me.lblOldLatitude.Name = "lblOldLatitude"
        Me.lblOldLatitude.Size = New System.Drawing.Size(159, 16)
        Me.lblOldLatitude.TabIndex = 15
        '
        'lblOldEventDate
        '
        Me.lblOldEventDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldEventDate.Location = New System.Drawing.Point(91, 102)
        Me.lblOldEventDate.Name = "lblOldEventDate"
        Me.lblOldEventDate.Size = New System.Drawing.Size(159, 16)
        Me.lblOldEventDate.TabIndex = 14
        '
        'lblOldEventID
        '
        Me.lblOldEventID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOldEventID.ForeColor = System.Drawing.Color.Gray
        Me.lblOldEventID.Location = New System.Drawing.Point(91, 54)
        Me.lblOldEventID.Name = "lblOldEventID"
        Me.lblOldEventID.Size = New System.Drawing.Size(159, 16)
        Me.lblOldEventID.TabIndex = 10
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Gray
        Me.Label36.Location = New System.Drawing.Point(8, 269)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 16)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "Location"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Gray
        Me.Label37.Location = New System.Drawing.Point(8, 246)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(103, 16)
        Me.Label37.TabIndex = 8
        Me.Label37.Text = "Num Of Stations"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Location = New System.Drawing.Point(8, 222)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(44, 16)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "Depth"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Gray
        Me.Label39.Location = New System.Drawing.Point(8, 198)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(70, 16)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "Mag Type"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(8, 174)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 16)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "Magnitude"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(7, 150)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(67, 16)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Longitude"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Gray
        Me.Label42.Location = New System.Drawing.Point(8, 126)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 16)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Latitude"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Gray
        Me.Label43.Location = New System.Drawing.Point(8, 102)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 16)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Event Date"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Gray
        Me.Label44.Location = New System.Drawing.Point(145, 77)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(51, 16)
        Me.Label44.TabIndex = 12
        Me.Label44.Text = "Source"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(7, 78)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(57, 16)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Network"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Gray
        Me.Label46.Location = New System.Drawing.Point(7, 54)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(58, 16)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Event ID"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNewFileSource)
        Me.GroupBox2.Controls.Add(Me.lblNewStations)
        Me.GroupBox2.Controls.Add(Me.lblNewLocation)
        Me.GroupBox2.Controls.Add(Me.lblNewDepth)
        Me.GroupBox2.Controls.Add(Me.lblNewNetwork)
        Me.GroupBox2.Controls.Add(Me.lblNewMagType)
        Me.GroupBox2.Controls.Add(Me.lblNewMagnitude)
        Me.GroupBox2.Controls.Add(Me.lblNewLongitude)
        Me.GroupBox2.Controls.Add(Me.lblNewLatitude)
        Me.GroupBox2.Controls.Add(Me.lblNewEventDate)
        Me.GroupBox2.Controls.Add(Me.lblNewEventID)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblMarker)
        Me.GroupBox2.Controls.Add(Me.lblImportDate)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(281, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(261, 357)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "New Event Record"
        '
        'lblNewFileSource
        '
        Me.lblNewFileSource.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewFileSource.ForeColor = System.Drawing.Color.Gray
        Me.lblNewFileSource.Location = New System.Drawing.Point(201, 78)
        Me.lblNewFileSource.Name = "lblNewFileSource"
        Me.lblNewFileSource.Size = New System.Drawing.Size(48, 16)
        Me.lblNewFileSource.TabIndex = 16
        '
        'lblNewStations
        '
        Me.lblNewStations.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewStations.Location = New System.Drawing.Point(125, 246)
        Me.lblNewStations.Name = "lblNewStations"
        Me.lblNewStations.Size = New System.Drawing.Size(101, 16)
        Me.lblNewStations.TabIndex = 23
        '
        'lblNewLocation
        '
        Me.lblNewLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewLocation.Location = New System.Drawing.Point(90, 269)
        Me.lblNewLocation.Name = "lblNewLocation"
        Me.lblNewLocation.Size = New System.Drawing.Size(163, 47)
        Me.lblNewLocation.TabIndex = 24
        '
        'lblNewDepth
        '
        Me.lblNewDepth.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewDepth.Location = New System.Drawing.Point(90, 222)
        Me.lblNewDepth.Name = "lblNewDepth"
        Me.lblNewDepth.Size = New System.Drawing.Size(136, 16)
        Me.lblNewDepth.TabIndex = 22
        '
        'lblNewNetwork
        '
        Me.lblNewNetwork.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewNetwork.ForeColor = System.Drawing.Color.Gray
        Me.lblNewNetwork.Location = New System.Drawing.Point(90, 77)
        Me.lblNewNetwork.Name = "lblNewNetwork"
        Me.lblNewNetwork.Size = New System.Drawing.Size(48, 16)
        Me.lblNewNetwork.TabIndex = 14
        '
        'lblNewMagType
        '
        Me.lblNewMagType.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewMagType.Location = New System.Drawing.Point(90, 198)
        Me.lblNewMagType.Name = "lblNewMagType"
        Me.lblNewMagType.Size = New System.Drawing.Size(48, 16)
        Me.lblNewMagType.TabIndex = 21
        '
        'lblNewMagnitude
        '
        Me.lblNewMagnitude.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewMagnitude.Location = New System.Drawing.Point(90, 174)
        Me.lblNewMagnitude.Name = "lblNewMagnitude"
        Me.lblNewMagnitude.Size = New System.Drawing.Size(159, 16)
        Me.lblNewMagnitude.TabIndex = 20
        '
        'lblNewLongitude
        '
        Me.lblNewLongitude.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewLongitude.Location = New System.Drawing.Point(90, 150)
        Me.lblNewLongitude.Name = "lblNewLongitude"
        Me.lblNewLongitude.Size = New System.Drawing.Size(159, 16)
        Me.lblNewLongitude.TabIndex = 19
        '
        'lblNewLatitude
        '
        Me.lblNewLatitude.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewLatitude.Location = New System.Drawing.Point(90, 126)
        Me.lblNewLatitude.Name = "lblNewLatitude"
        Me.lblNewLatitude.Size = New System.Drawing.Size(159, 16)
        Me.lblNewLatitude.TabIndex = 18
        '
        'lblNewEventDate
        '
        Me.lblNewEventDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewEventDate.Location = New System.Drawing.Point(90, 102)
        Me.lblNewEventDate.Name = "lblNewEventDate"
        Me.lblNewEventDate.Size = New System.Drawing.Size(159, 16)
        Me.lblNewEventDate.TabIndex = 17
        '
        'lblNewEventID
        '
        Me.lblNewEventID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewEventID.ForeColor = System.Drawing.Color.Gray
        Me.lblNewEventID.Location = New System.Drawing.Point(90, 54)
        Me.lblNewEventID.Name = "lblNewEventID"
        Me.lblNewEventID.Size = New System.Drawing.Size(159, 16)
        Me.lblNewEventID.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(7, 269)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 16)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Location"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(7, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 16)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Num Of Stations"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(7, 222)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Depth"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(7, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Mag Type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(7, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Magnitude"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(6, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Longitude"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(7, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Latitude"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(7, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Event Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(144, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Source"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(6, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Network"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(6, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Event ID"
        '
        'lblMarker
        '
        Me.lblMarker.BackColor = System.Drawing.Color.DarkGray
        Me.lblMarker.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarker.ForeColor = System.Drawing.Color.White
        Me.lblMarker.Location = New System.Drawing.Point(217, 27)
        Me.lblMarker.Name = "lblMarker"
        Me.lblMarker.Size = New System.Drawing.Size(37, 21)
        Me.lblMarker.TabIndex = 12
        Me.lblMarker.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblImportDate
        '
        Me.lblImportDate.ForeColor = System.Drawing.Color.Silver
        Me.lblImportDate.Location = New System.Drawing.Point(124, 30)
        Me.lblImportDate.Name = "lblImportDate"
        Me.lblImportDate.Size = New System.Drawing.Size(83, 16)
        Me.lblImportDate.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Record imported:"
        '
        'DasControlBox1
        '
        Me.DasControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.DasControlBox1.BackgroundImage = My.Resources.Resources.menu_slice
        Me.DasControlBox1.Caption = "Import Message Processor"
        Me.DasControlBox1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DasControlBox1.CloseBackColour = System.Drawing.Color.Transparent
        Me.DasControlBox1.CloseEnabled = True
        Me.DasControlBox1.CloseHoverColour = System.Drawing.Color.Red
        Me.DasControlBox1.CloseVisible = True
        Me.DasControlBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DasControlBox1.Location = New System.Drawing.Point(0, 0)
        Me.DasControlBox1.MaxBackColour = System.Drawing.Color.Transparent
        Me.DasControlBox1.MaxHoverColour = System.Drawing.Color.SteelBlue
        Me.DasControlBox1.MaximiseEnabled = True
        Me.DasControlBox1.MaximiseVisible = False
        Me.DasControlBox1.MinBackColour = System.Drawing.Color.Transparent
        Me.DasControlBox1.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.DasControlBox1.MinimiseEnabled = True
        Me.DasControlBox1.MinimiseVisible = False
        Me.DasControlBox1.Name = "DasControlBox1"
        Me.DasControlBox1.Size = New System.Drawing.Size(783, 26)
        Me.DasControlBox1.TabIndex = 0
        '
        'cmdHelp
        '
        Me.cmdHelp.Image = My.Resources.Resources.help_16
        Me.cmdHelp.Location = New System.Drawing.Point(716, 388)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(25, 25)
        Me.cmdHelp.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "Popup help for the various options.")
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 392)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(698, 21)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Help on Revisions, Keep New, Save as New && Discard and default actions."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FImportMsgProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(783, 444)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gboxOptions)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.DasControlBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FImportMsgProcess"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.gboxOptions.ResumeLayout(False)
        Me.gboxOptions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudDiff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DasControlBox1 As GarreRix.BRIRENIXControlBox

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblRecords As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents gboxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdForward As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdDiscardDuplicate As System.Windows.Forms.Button
    Friend WithEvents cmdSaveAsNew As System.Windows.Forms.Button
    Friend WithEvents cmdRevisionToExisting As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdProcessAll As System.Windows.Forms.Button
    Friend WithEvents lblImportDate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDefaultAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblMarker As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblNewFileSource As System.Windows.Forms.Label
    Friend WithEvents lblNewStations As System.Windows.Forms.Label
    Friend WithEvents lblNewLocation As System.Windows.Forms.Label
    Friend WithEvents lblNewDepth As System.Windows.Forms.Label
    Friend WithEvents lblNewNetwork As System.Windows.Forms.Label
    Friend WithEvents lblNewMagType As System.Windows.Forms.Label
    Friend WithEvents lblNewMagnitude As System.Windows.Forms.Label
    Friend WithEvents lblNewLongitude As System.Windows.Forms.Label
    Friend WithEvents lblNewLatitude As System.Windows.Forms.Label
    Friend WithEvents lblNewEventDate As System.Windows.Forms.Label
    Friend WithEvents lblNewEventID As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblActioned As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblOldFileSource As System.Windows.Forms.Label
    Friend WithEvents lblOldStations As System.Windows.Forms.Label
    Friend WithEvents lblOldLocation As System.Windows.Forms.Label
    Friend WithEvents lblOldDepth As System.Windows.Forms.Label
    Friend WithEvents lblOldNetwork As System.Windows.Forms.Label
    Friend WithEvents lblOldMagType As System.Windows.Forms.Label
    Friend WithEvents lblOldMagnitude As System.Windows.Forms.Label
    Friend WithEvents lblOldLongitude As System.Windows.Forms.Label
    Friend WithEvents lblOldLatitude As System.Windows.Forms.Label
    Friend WithEvents lblOldEventDate As System.Windows.Forms.Label
    Friend WithEvents lblOldEventID As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmdKeepNewDiscardOld As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblPos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdRetainCheck As System.Windows.Forms.Button
    Friend WithEvents nudDiff As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
