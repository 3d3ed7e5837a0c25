<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAreaShapesMaintain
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
        Me.dcbTop = New GarreRix.BRIRENIXControlBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstShapes = New System.Windows.Forms.ListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAdd = New System.Windows.Forms.ToolStripButton()
        Me.gboxValues = New System.Windows.Forms.GroupBox()
        Me.lblFlag = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEvents = New System.Windows.Forms.Label()
        Me.lblEventsCap = New System.Windows.Forms.Label()
        Me.lblLonMax = New System.Windows.Forms.Label()
        Me.lblLonMin = New System.Windows.Forms.Label()
        Me.lblLatMax = New System.Windows.Forms.Label()
        Me.lblLatMin = New System.Windows.Forms.Label()
        Me.lblMaxLonCap = New System.Windows.Forms.Label()
        Me.lblMinLonCap = New System.Windows.Forms.Label()
        Me.lblLatMaxCap = New System.Windows.Forms.Label()
        Me.lblLatMinCap = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.chkIEBOnly = New System.Windows.Forms.CheckBox()
        Me.txtShapeName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboNumEvents = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmdCancelShape = New System.Windows.Forms.Button()
        Me.cmdSaveShape = New System.Windows.Forms.Button()
        Me.txtMaxLon = New System.Windows.Forms.TextBox()
        Me.txtMinLon = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMaxLat = New System.Windows.Forms.TextBox()
        Me.txtMinLat = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.gboxValues.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'dcbTop
        '
        Me.dcbTop.BackColor = System.Drawing.Color.DimGray
        Me.dcbTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dcbTop.Caption = "Area Shapes Maintenance"
        Me.dcbTop.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dcbTop.CloseBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.CloseEnabled = True
        Me.dcbTop.CloseHoverColour = System.Drawing.Color.Red
        Me.dcbTop.CloseVisible = True
        Me.dcbTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.dcbTop.ForeColor = System.Drawing.Color.White
        Me.dcbTop.Location = New System.Drawing.Point(0, 0)
        Me.dcbTop.MaxBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MaxHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MaximiseEnabled = False
        Me.dcbTop.MaximiseVisible = False
        Me.dcbTop.MinBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MinimiseEnabled = True
        Me.dcbTop.MinimiseVisible = True
        Me.dcbTop.Name = "dcbTop"
        Me.dcbTop.Size = New System.Drawing.Size(720, 30)
        Me.dcbTop.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Shapes in database"
        '
        'lstShapes
        '
        Me.lstShapes.AccessibleDescription = "List of loaded shapes from the database"
        Me.lstShapes.AccessibleName = "Shapes List"
        Me.lstShapes.AccessibleRole = System.Windows.Forms.AccessibleRole.List
        Me.lstShapes.FormattingEnabled = True
        Me.lstShapes.ItemHeight = 18
        Me.lstShapes.Location = New System.Drawing.Point(12, 97)
        Me.lstShapes.Name = "lstShapes"
        Me.lstShapes.Size = New System.Drawing.Size(266, 328)
        Me.lstShapes.Sorted = True
        Me.lstShapes.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnEdit, Me.tsbtnDelete, Me.tsbtnAdd, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(720, 29)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnEdit
        '
        Me.tsbtnEdit.AccessibleDescription = "Edits the currently selected area shape"
        Me.tsbtnEdit.AccessibleName = "Edit shape"
        Me.tsbtnEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuItem
        Me.tsbtnEdit.ForeColor = System.Drawing.Color.Black
        Me.tsbtnEdit.Image = My.Resources.edit_16_nb
        Me.tsbtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEdit.Name = "tsbtnEdit"
        Me.tsbtnEdit.Size = New System.Drawing.Size(146, 26)
        Me.tsbtnEdit.Text = "&Edit current shape"
        '
        'tsbtnDelete
        '
        Me.tsbtnDelete.ForeColor = System.Drawing.Color.Black
        Me.tsbtnDelete.Image = My.Resources.delete_16
        Me.tsbtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelete.Name = "tsbtnDelete"
        Me.tsbtnDelete.Size = New System.Drawing.Size(164, 26)
        Me.tsbtnDelete.Text = "&Delete current shape"
        '
        'tsbtnAdd
        '
        Me.tsbtnAdd.AccessibleDescription = "Adds a new shape to the list"
        Me.tsbtnAdd.AccessibleName = "AddShape"
        Me.tsbtnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuItem
        Me.tsbtnAdd.BackColor = System.Drawing.Color.Transparent
        Me.tsbtnAdd.ForeColor = System.Drawing.Color.Black
        Me.tsbtnAdd.Image = My.Resources.add_16
        Me.tsbtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAdd.Name = "tsbtnAdd"
        Me.tsbtnAdd.Size = New System.Drawing.Size(128, 26)
        Me.tsbtnAdd.Text = "&Add new shape"
        '
        'gboxValues
        '
        Me.gboxValues.Controls.Add(Me.lblFlag)
        Me.gboxValues.Controls.Add(Me.Label2)
        Me.gboxValues.Controls.Add(Me.lblEvents)
        Me.gboxValues.Controls.Add(Me.lblEventsCap)
        Me.gboxValues.Controls.Add(Me.lblLonMax)
        Me.gboxValues.Controls.Add(Me.lblLonMin)
        Me.gboxValues.Controls.Add(Me.lblLatMax)
        Me.gboxValues.Controls.Add(Me.lblLatMin)
        Me.gboxValues.Controls.Add(Me.lblMaxLonCap)
        Me.gboxValues.Controls.Add(Me.lblMinLonCap)
        Me.gboxValues.Controls.Add(Me.lblLatMaxCap)
        Me.gboxValues.Controls.Add(Me.lblLatMinCap)
        Me.gboxValues.Location = New System.Drawing.Point(284, 89)
        Me.gboxValues.Name = "gboxValues"
        Me.gboxValues.Size = New System.Drawing.Size(419, 133)
        Me.gboxValues.TabIndex = 1
        Me.gboxValues.TabStop = False
        Me.gboxValues.Text = "Values for selected shape"
        '
        'lblFlag
        '
        Me.lblFlag.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblFlag.Location = New System.Drawing.Point(304, 101)
        Me.lblFlag.Name = "lblFlag"
        Me.lblFlag.Size = New System.Drawing.Size(94, 21)
        Me.lblFlag.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(17, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Only used in IRIS IEB URL Builder"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEvents
        '
        Me.lblEvents.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblEvents.Location = New System.Drawing.Point(305, 76)
        Me.lblEvents.Name = "lblEvents"
        Me.lblEvents.Size = New System.Drawing.Size(94, 21)
        Me.lblEvents.TabIndex = 9
        '
        'lblEventsCap
        '
        Me.lblEventsCap.Location = New System.Drawing.Point(17, 79)
        Me.lblEventsCap.Name = "lblEventsCap"
        Me.lblEventsCap.Size = New System.Drawing.Size(268, 18)
        Me.lblEventsCap.TabIndex = 8
        Me.lblEventsCap.Text = "Number of Events (URL Builder)"
        Me.lblEventsCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLonMax
        '
        Me.lblLonMax.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLonMax.Location = New System.Drawing.Point(305, 51)
        Me.lblLonMax.Name = "lblLonMax"
        Me.lblLonMax.Size = New System.Drawing.Size(94, 21)
        Me.lblLonMax.TabIndex = 7
        '
        'lblLonMin
        '
        Me.lblLonMin.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLonMin.Location = New System.Drawing.Point(305, 26)
        Me.lblLonMin.Name = "lblLonMin"
        Me.lblLonMin.Size = New System.Drawing.Size(94, 21)
        Me.lblLonMin.TabIndex = 3
        '
        'lblLatMax
        '
        Me.lblLatMax.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLatMax.Location = New System.Drawing.Point(102, 51)
        Me.lblLatMax.Name = "lblLatMax"
        Me.lblLatMax.Size = New System.Drawing.Size(94, 21)
        Me.lblLatMax.TabIndex = 5
        '
        'lblLatMin
        '
        Me.lblLatMin.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLatMin.Location = New System.Drawing.Point(102, 26)
        Me.lblLatMin.Name = "lblLatMin"
        Me.lblLatMin.Size = New System.Drawing.Size(94, 21)
        Me.lblLatMin.TabIndex = 1
        '
        'lblMaxLonCap
        '
        Me.lblMaxLonCap.Location = New System.Drawing.Point(212, 51)
        Me.lblMaxLonCap.Name = "lblMaxLonCap"
        Me.lblMaxLonCap.Size = New System.Drawing.Size(73, 18)
        Me.lblMaxLonCap.TabIndex = 6
        Me.lblMaxLonCap.Text = "Max Lon"
        Me.lblMaxLonCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMinLonCap
        '
        Me.lblMinLonCap.Location = New System.Drawing.Point(212, 26)
        Me.lblMinLonCap.Name = "lblMinLonCap"
        Me.lblMinLonCap.Size = New System.Drawing.Size(73, 18)
        Me.lblMinLonCap.TabIndex = 2
        Me.lblMinLonCap.Text = "Min Lon"
        Me.lblMinLonCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLatMaxCap
        '
        Me.lblLatMaxCap.Location = New System.Drawing.Point(14, 51)
        Me.lblLatMaxCap.Name = "lblLatMaxCap"
        Me.lblLatMaxCap.Size = New System.Drawing.Size(73, 18)
        Me.lblLatMaxCap.TabIndex = 4
        Me.lblLatMaxCap.Text = "Max Lat"
        Me.lblLatMaxCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLatMinCap
        '
        Me.lblLatMinCap.Location = New System.Drawing.Point(14, 26)
        Me.lblLatMinCap.Name = "lblLatMinCap"
        Me.lblLatMinCap.Size = New System.Drawing.Size(73, 18)
        Me.lblLatMinCap.TabIndex = 0
        Me.lblLatMinCap.Text = "Min Lat"
        Me.lblLatMinCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = "Note to user"
        Me.Label4.AccessibleName = "User Note"
        Me.Label4.AccessibleRole = System.Windows.Forms.AccessibleRole.StaticText
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Khaki
        Me.Label4.Location = New System.Drawing.Point(12, 430)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(696, 38)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Please Note: Shapes that cross the anti-meridian may not work properly in some charts and lists"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlEdit
        '
        Me.pnlEdit.AccessibleDescription = "Panel containing editing controls"
        Me.pnlEdit.AccessibleName = "Edit panel"
        Me.pnlEdit.Controls.Add(Me.chkIEBOnly)
        Me.pnlEdit.Controls.Add(Me.txtShapeName)
        Me.pnlEdit.Controls.Add(Me.Label16)
        Me.pnlEdit.Controls.Add(Me.cboNumEvents)
        Me.pnlEdit.Controls.Add(Me.Label15)
        Me.pnlEdit.Controls.Add(Me.cmdCancelShape)
        Me.pnlEdit.Controls.Add(Me.cmdSaveShape)
        Me.pnlEdit.Controls.Add(Me.txtMaxLon)
        Me.pnlEdit.Controls.Add(Me.txtMinLon)
        Me.pnlEdit.Controls.Add(Me.Label7)
        Me.pnlEdit.Controls.Add(Me.Label8)
        Me.pnlEdit.Controls.Add(Me.txtMaxLat)
        Me.pnlEdit.Controls.Add(Me.txtMinLat)
        Me.pnlEdit.Controls.Add(Me.Label5)
        Me.pnlEdit.Controls.Add(Me.Label6)
        Me.pnlEdit.Enabled = False
        Me.pnlEdit.Location = New System.Drawing.Point(284, 239)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(419, 183)
        Me.pnlEdit.TabIndex = 2
        '
        'chkIEBOnly
        '
        Me.chkIEBOnly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIEBOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIEBOnly.Location = New System.Drawing.Point(19, 119)
        Me.chkIEBOnly.Name = "chkIEBOnly"
        Me.chkIEBOnly.Size = New System.Drawing.Size(379, 23)
        Me.chkIEBOnly.TabIndex = 14
        Me.chkIEBOnly.Text = "This shape can only be used in the IEB URL Builder"
        Me.chkIEBOnly.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIEBOnly.UseVisualStyleBackColor = True
        '
        'txtShapeName
        '
        Me.txtShapeName.Location = New System.Drawing.Point(105, 8)
        Me.txtShapeName.Name = "txtShapeName"
        Me.txtShapeName.Size = New System.Drawing.Size(296, 24)
        Me.txtShapeName.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(14, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 18)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Name"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboNumEvents
        '
        Me.cboNumEvents.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumEvents.FormattingEnabled = True
        Me.cboNumEvents.Items.AddRange(New Object() {"20", "50", "100", "200", "300", "400", "500", "600", "700", "800", "900", "1000", "1500", "2000", "2500", "3000", "3500", "4000", "4500", "5000"})
        Me.cboNumEvents.Location = New System.Drawing.Point(308, 88)
        Me.cboNumEvents.Name = "cboNumEvents"
        Me.cboNumEvents.Size = New System.Drawing.Size(93, 26)
        Me.cboNumEvents.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(17, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(268, 18)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Number of Events (URL Builder)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancelShape
        '
        Me.cmdCancelShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelShape.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelShape.Location = New System.Drawing.Point(17, 148)
        Me.cmdCancelShape.Name = "cmdCancelShape"
        Me.cmdCancelShape.Size = New System.Drawing.Size(114, 24)
        Me.cmdCancelShape.TabIndex = 7
        Me.cmdCancelShape.Text = "&Cancel"
        Me.cmdCancelShape.UseVisualStyleBackColor = True
        '
        'cmdSaveShape
        '
        Me.cmdSaveShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveShape.ForeColor = System.Drawing.Color.Black
        Me.cmdSaveShape.Location = New System.Drawing.Point(287, 148)
        Me.cmdSaveShape.Name = "cmdSaveShape"
        Me.cmdSaveShape.Size = New System.Drawing.Size(114, 24)
        Me.cmdSaveShape.TabIndex = 6
        Me.cmdSaveShape.Text = "&Save shape"
        Me.cmdSaveShape.UseVisualStyleBackColor = True
        '
        'txtMaxLon
        '
        Me.txtMaxLon.Location = New System.Drawing.Point(308, 60)
        Me.txtMaxLon.Name = "txtMaxLon"
        Me.txtMaxLon.Size = New System.Drawing.Size(91, 24)
        Me.txtMaxLon.TabIndex = 4
        '
        'txtMinLon
        '
        Me.txtMinLon.Location = New System.Drawing.Point(308, 35)
        Me.txtMinLon.Name = "txtMinLon"
        Me.txtMinLon.Size = New System.Drawing.Size(91, 24)
        Me.txtMinLon.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(212, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 18)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Max Lon"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(212, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 18)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Min Lon"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaxLat
        '
        Me.txtMaxLat.Location = New System.Drawing.Point(105, 60)
        Me.txtMaxLat.Name = "txtMaxLat"
        Me.txtMaxLat.Size = New System.Drawing.Size(91, 24)
        Me.txtMaxLat.TabIndex = 2
        '
        'txtMinLat
        '
        Me.txtMinLat.Location = New System.Drawing.Point(105, 35)
        Me.txtMinLat.Name = "txtMinLat"
        Me.txtMinLat.Size = New System.Drawing.Size(91, 24)
        Me.txtMinLat.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(14, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Max Lat"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(14, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 18)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Min Lat"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnHelp.Image = My.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(23, 26)
        Me.tsbtnHelp.Text = "&Help"
        Me.tsbtnHelp.ToolTipText = "Launch Help Page"
        '
        'FAreaShapesMaintain
        '
        Me.AccessibleDescription = ""
        Me.AccessibleName = "Area shapes menu bar"
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.BackgroundImage = My.Resources.LightSlateGreyButtonised600
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(720, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gboxValues)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lstShapes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dcbTop)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FAreaShapesMaintain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Area Shapes Maintenance"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gboxValues.ResumeLayout(False)
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dcbTop As GarreRix.BRIRENIXControlBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstShapes As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents gboxValues As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLatMax As System.Windows.Forms.Label
    Friend WithEvents lblLatMin As System.Windows.Forms.Label
    Friend WithEvents lblMaxLonCap As System.Windows.Forms.Label
    Friend WithEvents lblMinLonCap As System.Windows.Forms.Label
    Friend WithEvents lblLatMaxCap As System.Windows.Forms.Label
    Friend WithEvents lblLatMinCap As System.Windows.Forms.Label
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents txtMaxLon As System.Windows.Forms.TextBox
    Friend WithEvents txtMinLon As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMaxLat As System.Windows.Forms.TextBox
    Friend WithEvents txtMinLat As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLonMax As System.Windows.Forms.Label
    Friend WithEvents lblLonMin As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelShape As System.Windows.Forms.Button
    Friend WithEvents cmdSaveShape As System.Windows.Forms.Button
    Friend WithEvents tsbtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtShapeName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboNumEvents As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvents As System.Windows.Forms.Label
    Friend WithEvents lblEventsCap As System.Windows.Forms.Label
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkIEBOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lblFlag As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
End Class
