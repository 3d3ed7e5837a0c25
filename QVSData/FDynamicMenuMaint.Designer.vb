<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDynamicMenuMaint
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
        Me.tvwMenus = New System.Windows.Forms.TreeView()
        Me.tstripMain = New System.Windows.Forms.ToolStrip()
        Me.tsbtnEditMenu = New System.Windows.Forms.ToolStripButton()
        Me.tsddbtnAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmnuAddMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuAddSep = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuAddUnattached = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSaveChanges = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCutMenu = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDeleteMenu = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnUp = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDown = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPlus = New System.Windows.Forms.Button()
        Me.cmdMinus = New System.Windows.Forms.Button()
        Me.txtIconSource = New System.Windows.Forms.TextBox()
        Me.txtToolTip = New System.Windows.Forms.TextBox()
        Me.chkSep = New System.Windows.Forms.CheckBox()
        Me.txtUrlAddress = New System.Windows.Forms.TextBox()
        Me.txtSelectedIcon = New System.Windows.Forms.TextBox()
        Me.dgvImages = New System.Windows.Forms.DataGridView()
        Me.dispicon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.iconname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mtext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtMenuName = New System.Windows.Forms.TextBox()
        Me.txtMenuText = New System.Windows.Forms.TextBox()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.cmdGetIcon = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveChanges = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudOrdinal = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tstripMain.SuspendLayout()
        CType(Me.dgvImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        CType(Me.nudOrdinal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tvwMenus
        '
        Me.tvwMenus.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvwMenus.Location = New System.Drawing.Point(0, 25)
        Me.tvwMenus.Name = "tvwMenus"
        Me.tvwMenus.ShowNodeToolTips = True
        Me.tvwMenus.Size = New System.Drawing.Size(363, 497)
        Me.tvwMenus.TabIndex = 0
        '
        'tstripMain
        '
        Me.tstripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnEditMenu, Me.tsddbtnAdd, Me.ToolStripSeparator1, Me.tsbtnSaveChanges, Me.tsbtnCutMenu, Me.tsbtnDeleteMenu, Me.tsbtnUp, Me.tsbtnDown, Me.tsbtnClose, Me.tsbtnHelp})
        Me.tstripMain.Location = New System.Drawing.Point(0, 0)
        Me.tstripMain.Name = "tstripMain"
        Me.tstripMain.Size = New System.Drawing.Size(782, 25)
        Me.tstripMain.TabIndex = 16
        Me.tstripMain.Text = "ToolStrip1"
        '
        'tsbtnEditMenu
        '
        Me.tsbtnEditMenu.Image = My.Resources.Resources.edit_16_nb
        Me.tsbtnEditMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEditMenu.Name = "tsbtnEditMenu"
        Me.tsbtnEditMenu.Size = New System.Drawing.Size(85, 22)
        Me.tsbtnEditMenu.Text = "&Edit menu"
        '
        'tsddbtnAdd
        '
        Me.tsddbtnAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuAddMenu, Me.tsmnuAddSep, Me.tsmnuAddUnattached})
        Me.tsddbtnAdd.Image = My.Resources.Resources.add_16
        Me.tsddbtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnAdd.Name = "tsddbtnAdd"
        Me.tsddbtnAdd.Size = New System.Drawing.Size(71, 22)
        Me.tsddbtnAdd.Text = "Add..."
        '
        'tsmnuAddMenu
        '
        Me.tsmnuAddMenu.Name = "tsmnuAddMenu"
        Me.tsmnuAddMenu.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuAddMenu.Text = "&Add A New Item"
        '
        'tsmnuAddSep
        '
        Me.tsmnuAddSep.Name = "tsmnuAddSep"
        Me.tsmnuAddSep.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuAddSep.Text = "Add A &Separator"
        '
        'tsmnuAddUnattached
        '
        Me.tsmnuAddUnattached.Name = "tsmnuAddUnattached"
        Me.tsmnuAddUnattached.Size = New System.Drawing.Size(213, 22)
        Me.tsmnuAddUnattached.Text = "Add From &Unattached"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnSaveChanges
        '
        Me.tsbtnSaveChanges.Image = My.Resources.Resources.save_16
        Me.tsbtnSaveChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveChanges.Name = "tsbtnSaveChanges"
        Me.tsbtnSaveChanges.Size = New System.Drawing.Size(109, 22)
        Me.tsbtnSaveChanges.Text = "&Save Changes"
        '
        'tsbtnCutMenu
        '
        Me.tsbtnCutMenu.Image = My.Resources.Resources.cut_16
        Me.tsbtnCutMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCutMenu.Name = "tsbtnCutMenu"
        Me.tsbtnCutMenu.Size = New System.Drawing.Size(83, 22)
        Me.tsbtnCutMenu.Tag = "C"
        Me.tsbtnCutMenu.Text = "&Cut menu"
        '
        'tsbtnDeleteMenu
        '
        Me.tsbtnDeleteMenu.Image = My.Resources.Resources.delete_16
        Me.tsbtnDeleteMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDeleteMenu.Name = "tsbtnDeleteMenu"
        Me.tsbtnDeleteMenu.Size = New System.Drawing.Size(110, 22)
        Me.tsbtnDeleteMenu.Text = "&Remove menu"
        Me.tsbtnDeleteMenu.ToolTipText = "Permanently delete this menu item"
        '
        'tsbtnUp
        '
        Me.tsbtnUp.Enabled = False
        Me.tsbtnUp.Image = My.Resources.Resources.arrow_up_16_nb
        Me.tsbtnUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUp.Name = "tsbtnUp"
        Me.tsbtnUp.Size = New System.Drawing.Size(43, 22)
        Me.tsbtnUp.Text = "&Up"
        Me.tsbtnUp.ToolTipText = "Move this menu up"
        '
        'tsbtnDown
        '
        Me.tsbtnDown.Enabled = False
        Me.tsbtnDown.Image = My.Resources.Resources.arrow_down_16_nb
        Me.tsbtnDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDown.Name = "tsbtnDown"
        Me.tsbtnDown.Size = New System.Drawing.Size(60, 22)
        Me.tsbtnDown.Text = "&Down"
        Me.tsbtnDown.ToolTipText = "Move this menu down"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.Image = My.Resources.Resources.close_16
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(59, 22)
        Me.tsbtnClose.Text = "&Close"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(53, 22)
        Me.tsbtnHelp.Text = "&Help"
        '
        'cmdPlus
        '
        Me.cmdPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlus.Location = New System.Drawing.Point(364, 28)
        Me.cmdPlus.Name = "cmdPlus"
        Me.cmdPlus.Size = New System.Drawing.Size(21, 29)
        Me.cmdPlus.TabIndex = 1
        Me.cmdPlus.Text = "+"
        Me.ToolTip1.SetToolTip(Me.cmdPlus, "Expand all")
        Me.cmdPlus.UseVisualStyleBackColor = True
        '
        'cmdMinus
        '
        Me.cmdMinus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMinus.Location = New System.Drawing.Point(364, 481)
        Me.cmdMinus.Name = "cmdMinus"
        Me.cmdMinus.Size = New System.Drawing.Size(21, 29)
        Me.cmdMinus.TabIndex = 2
        Me.cmdMinus.Text = "-"
        Me.ToolTip1.SetToolTip(Me.cmdMinus, "Collapse all")
        Me.cmdMinus.UseVisualStyleBackColor = True
        '
        'txtIconSource
        '
        Me.txtIconSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIconSource.Location = New System.Drawing.Point(88, 367)
        Me.txtIconSource.MaxLength = 500
        Me.txtIconSource.Name = "txtIconSource"
        Me.txtIconSource.Size = New System.Drawing.Size(268, 22)
        Me.txtIconSource.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.txtIconSource, "The file path for this icon. (or @ if in the program)")
        '
        'txtToolTip
        '
        Me.txtToolTip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtToolTip.Location = New System.Drawing.Point(62, 422)
        Me.txtToolTip.MaxLength = 100
        Me.txtToolTip.Name = "txtToolTip"
        Me.txtToolTip.Size = New System.Drawing.Size(320, 22)
        Me.txtToolTip.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.txtToolTip, "Use the ampersand ( & ) character to make a hot key letter. e.g &Seismo")
        '
        'chkSep
        '
        Me.chkSep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSep.AutoSize = True
        Me.chkSep.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSep.Enabled = False
        Me.chkSep.Location = New System.Drawing.Point(273, 35)
        Me.chkSep.Name = "chkSep"
        Me.chkSep.Size = New System.Drawing.Size(109, 20)
        Me.chkSep.TabIndex = 19
        Me.chkSep.Text = "Is a separator"
        Me.ToolTip1.SetToolTip(Me.chkSep, "Tick this to create a separator item")
        Me.chkSep.UseVisualStyleBackColor = True
        '
        'txtUrlAddress
        '
        Me.txtUrlAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrlAddress.Location = New System.Drawing.Point(44, 394)
        Me.txtUrlAddress.MaxLength = 500
        Me.txtUrlAddress.Name = "txtUrlAddress"
        Me.txtUrlAddress.Size = New System.Drawing.Size(338, 22)
        Me.txtUrlAddress.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtUrlAddress, "The URL for this item.")
        '
        'txtSelectedIcon
        '
        Me.txtSelectedIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedIcon.Location = New System.Drawing.Point(99, 341)
        Me.txtSelectedIcon.MaxLength = 40
        Me.txtSelectedIcon.Name = "txtSelectedIcon"
        Me.txtSelectedIcon.Size = New System.Drawing.Size(283, 22)
        Me.txtSelectedIcon.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.txtSelectedIcon, "The name of the icon file, or of the icon above.")
        '
        'dgvImages
        '
        Me.dgvImages.AllowUserToAddRows = False
        Me.dgvImages.AllowUserToDeleteRows = False
        Me.dgvImages.AllowUserToResizeColumns = False
        Me.dgvImages.AllowUserToResizeRows = False
        Me.dgvImages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvImages.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvImages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dispicon, Me.iconname, Me.mtext})
        Me.dgvImages.Location = New System.Drawing.Point(42, 123)
        Me.dgvImages.Name = "dgvImages"
        Me.dgvImages.RowHeadersVisible = False
        Me.dgvImages.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvImages.Size = New System.Drawing.Size(340, 184)
        Me.dgvImages.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.dgvImages, "Select an icon by double-clicking")
        '
        'dispicon
        '
        Me.dispicon.HeaderText = "Icon"
        Me.dispicon.Name = "dispicon"
        Me.dispicon.ReadOnly = True
        '
        'iconname
        '
        Me.iconname.HeaderText = "Icon Name"
        Me.iconname.Name = "iconname"
        Me.iconname.ReadOnly = True
        Me.iconname.Width = 200
        '
        'mtext
        '
        Me.mtext.HeaderText = "mtext"
        Me.mtext.Name = "mtext"
        Me.mtext.Visible = False
        '
        'txtMenuName
        '
        Me.txtMenuName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuName.Location = New System.Drawing.Point(90, 91)
        Me.txtMenuName.MaxLength = 40
        Me.txtMenuName.Name = "txtMenuName"
        Me.txtMenuName.Size = New System.Drawing.Size(292, 22)
        Me.txtMenuName.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtMenuName, "This must not contain any spaces or non-standard characters. Letters only please " & _
        "if possible")
        '
        'txtMenuText
        '
        Me.txtMenuText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuText.Location = New System.Drawing.Point(79, 63)
        Me.txtMenuText.MaxLength = 60
        Me.txtMenuText.Name = "txtMenuText"
        Me.txtMenuText.Size = New System.Drawing.Size(303, 22)
        Me.txtMenuText.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtMenuText, "Use the ampersand ( & ) character to make a hot key letter. e.g &Seismo")
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.Controls.Add(Me.cmdGetIcon)
        Me.pnlData.Controls.Add(Me.cmdCancel)
        Me.pnlData.Controls.Add(Me.cmdSaveChanges)
        Me.pnlData.Controls.Add(Me.Label9)
        Me.pnlData.Controls.Add(Me.nudOrdinal)
        Me.pnlData.Controls.Add(Me.Label8)
        Me.pnlData.Controls.Add(Me.txtIconSource)
        Me.pnlData.Controls.Add(Me.Label7)
        Me.pnlData.Controls.Add(Me.txtToolTip)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.chkSep)
        Me.pnlData.Controls.Add(Me.txtUrlAddress)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtSelectedIcon)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.dgvImages)
        Me.pnlData.Controls.Add(Me.txtMenuName)
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Controls.Add(Me.txtMenuText)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Enabled = False
        Me.pnlData.Location = New System.Drawing.Point(388, 25)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(391, 485)
        Me.pnlData.TabIndex = 19
        '
        'cmdGetIcon
        '
        Me.cmdGetIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGetIcon.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdGetIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGetIcon.Location = New System.Drawing.Point(358, 367)
        Me.cmdGetIcon.Name = "cmdGetIcon"
        Me.cmdGetIcon.Size = New System.Drawing.Size(22, 22)
        Me.cmdGetIcon.TabIndex = 39
        Me.cmdGetIcon.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(6, 456)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 25)
        Me.cmdCancel.TabIndex = 38
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSaveChanges
        '
        Me.cmdSaveChanges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveChanges.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.cmdSaveChanges.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdSaveChanges.FlatAppearance.BorderSize = 2
        Me.cmdSaveChanges.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.cmdSaveChanges.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveChanges.Location = New System.Drawing.Point(148, 450)
        Me.cmdSaveChanges.Name = "cmdSaveChanges"
        Me.cmdSaveChanges.Size = New System.Drawing.Size(234, 31)
        Me.cmdSaveChanges.TabIndex = 37
        Me.cmdSaveChanges.Text = "&Save Changes"
        Me.cmdSaveChanges.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 16)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Ordinal"
        '
        'nudOrdinal
        '
        Me.nudOrdinal.Location = New System.Drawing.Point(79, 34)
        Me.nudOrdinal.Name = "nudOrdinal"
        Me.nudOrdinal.Size = New System.Drawing.Size(51, 22)
        Me.nudOrdinal.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(7, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(252, 17)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Click 'Edit' on the tool bar to edit this menu."
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 370)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Icon Source"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 425)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Tool tip"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 397)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 16)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "URL"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 344)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Selected Icon"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Firebrick
        Me.Label3.Location = New System.Drawing.Point(44, 314)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(340, 16)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "The icon may appear larger here than it will on the menu."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 16)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Menu Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Menu Text"
        '
        'FDynamicMenuMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(782, 522)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.cmdMinus)
        Me.Controls.Add(Me.cmdPlus)
        Me.Controls.Add(Me.tvwMenus)
        Me.Controls.Add(Me.tstripMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(790, 460)
        Me.Name = "FDynamicMenuMaint"
        Me.Text = "Dynamic Menu Maintenance"
        Me.tstripMain.ResumeLayout(False)
        Me.tstripMain.PerformLayout()
        CType(Me.dgvImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.nudOrdinal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tvwMenus As System.Windows.Forms.TreeView
    Friend WithEvents tstripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdPlus As System.Windows.Forms.Button
    Friend WithEvents cmdMinus As System.Windows.Forms.Button
    Friend WithEvents tsbtnCutMenu As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDeleteMenu As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents txtIconSource As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtToolTip As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkSep As System.Windows.Forms.CheckBox
    Friend WithEvents txtUrlAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSelectedIcon As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvImages As System.Windows.Forms.DataGridView
    Friend WithEvents dispicon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents iconname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mtext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtMenuName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMenuText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsbtnEditMenu As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudOrdinal As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveChanges As System.Windows.Forms.Button
    Friend WithEvents tsbtnUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdGetIcon As System.Windows.Forms.Button
    Friend WithEvents tsddbtnAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmnuAddMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuAddSep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuAddUnattached As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnSaveChanges As System.Windows.Forms.ToolStripButton
End Class
