<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FHeliBuilder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FHeliBuilder))
        Me.lstchkHelis = New System.Windows.Forms.CheckedListBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.fbdHTMLFile = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tabSingle = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tabDouble = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnSelect = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDeselect = New System.Windows.Forms.ToolStripButton()
        Me.tsddbtnWebRefresh = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnu30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tslblTiming = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.chkShortcut = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tabSingle.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDouble.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstchkHelis
        '
        Me.lstchkHelis.CheckOnClick = True
        Me.lstchkHelis.FormattingEnabled = True
        Me.lstchkHelis.Location = New System.Drawing.Point(12, 37)
        Me.lstchkHelis.Name = "lstchkHelis"
        Me.lstchkHelis.Size = New System.Drawing.Size(439, 531)
        Me.lstchkHelis.TabIndex = 0
        Me.lstchkHelis.ThreeDCheckBoxes = True
        Me.ToolTip1.SetToolTip(Me.lstchkHelis, "Select the helicorders to view")
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(467, 531)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(198, 37)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save Selections"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Saves the file which you can then view on the My... menu")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdPreview
        '
        Me.cmdPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview.Location = New System.Drawing.Point(467, 474)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(198, 30)
        Me.cmdPreview.TabIndex = 3
        Me.cmdPreview.Text = "&Preview Selections"
        Me.ToolTip1.SetToolTip(Me.cmdPreview, "Creates a temporary view so you can see what it looks like")
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(457, 37)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(215, 282)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(207, 253)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Help"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 247)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(207, 253)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Suggestion"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.SlateBlue
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 247)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tabSingle)
        Me.TabControl2.Controls.Add(Me.tabDouble)
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(457, 325)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(215, 143)
        Me.TabControl2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.TabControl2, "Select the page style")
        '
        'tabSingle
        '
        Me.tabSingle.Controls.Add(Me.PictureBox1)
        Me.tabSingle.Location = New System.Drawing.Point(4, 22)
        Me.tabSingle.Name = "tabSingle"
        Me.tabSingle.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSingle.Size = New System.Drawing.Size(207, 117)
        Me.tabSingle.TabIndex = 0
        Me.tabSingle.Text = "Full Single"
        Me.tabSingle.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.helis_sng
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(201, 111)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Creates a full size plot in a single column.")
        '
        'tabDouble
        '
        Me.tabDouble.Controls.Add(Me.PictureBox2)
        Me.tabDouble.Location = New System.Drawing.Point(4, 22)
        Me.tabDouble.Name = "tabDouble"
        Me.tabDouble.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDouble.Size = New System.Drawing.Size(207, 117)
        Me.tabDouble.TabIndex = 1
        Me.tabDouble.Text = "Small Double(Links)"
        Me.tabDouble.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.helis_dbl
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(201, 111)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Creates side by side thumbnails with links to the full plot.")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnSelect, Me.tsbtnDeselect, Me.tsddbtnWebRefresh, Me.tslblTiming, Me.tsbtnClose, Me.tsbtnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(678, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnSelect
        '
        Me.tsbtnSelect.Image = My.Resources.Resources.add_16
        Me.tsbtnSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSelect.Name = "tsbtnSelect"
        Me.tsbtnSelect.Size = New System.Drawing.Size(81, 22)
        Me.tsbtnSelect.Text = "&Select All"
        '
        'tsbtnDeselect
        '
        Me.tsbtnDeselect.Image = My.Resources.Resources.cancel_32
        Me.tsbtnDeselect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDeselect.Name = "tsbtnDeselect"
        Me.tsbtnDeselect.Size = New System.Drawing.Size(99, 22)
        Me.tsbtnDeselect.Text = "&De-select All"
        '
        'tsddbtnWebRefresh
        '
        Me.tsddbtnWebRefresh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu30, Me.mnu25, Me.mnu20, Me.mnu15, Me.mnu10, Me.mnu05})
        Me.tsddbtnWebRefresh.Image = My.Resources.Resources.refresh_16
        Me.tsddbtnWebRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnWebRefresh.Name = "tsddbtnWebRefresh"
        Me.tsddbtnWebRefresh.Size = New System.Drawing.Size(176, 22)
        Me.tsddbtnWebRefresh.Text = "Web Page Refresh Time"
        '
        'mnu30
        '
        Me.mnu30.Checked = True
        Me.mnu30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu30.Name = "mnu30"
        Me.mnu30.Size = New System.Drawing.Size(151, 22)
        Me.mnu30.Text = "30 Minutes"
        '
        'mnu25
        '
        Me.mnu25.Name = "mnu25"
        Me.mnu25.Size = New System.Drawing.Size(151, 22)
        Me.mnu25.Text = "25 Minutes"
        '
        'mnu20
        '
        Me.mnu20.Name = "mnu20"
        Me.mnu20.Size = New System.Drawing.Size(151, 22)
        Me.mnu20.Text = "20 Minutes"
        '
        'mnu15
        '
        Me.mnu15.Name = "mnu15"
        Me.mnu15.Size = New System.Drawing.Size(151, 22)
        Me.mnu15.Text = "15 Minutes"
        '
        'mnu10
        '
        Me.mnu10.Name = "mnu10"
        Me.mnu10.Size = New System.Drawing.Size(151, 22)
        Me.mnu10.Text = "10 Minutes"
        '
        'mnu05
        '
        Me.mnu05.Name = "mnu05"
        Me.mnu05.Size = New System.Drawing.Size(151, 22)
        Me.mnu05.Text = "5 Minutes"
        '
        'tslblTiming
        '
        Me.tslblTiming.AutoSize = False
        Me.tslblTiming.BackColor = System.Drawing.SystemColors.Control
        Me.tslblTiming.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslblTiming.Name = "tslblTiming"
        Me.tslblTiming.Size = New System.Drawing.Size(30, 22)
        Me.tslblTiming.Text = "30"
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
        'tmrLoad
        '
        Me.tmrLoad.Interval = 250
        '
        'chkShortcut
        '
        Me.chkShortcut.AutoSize = True
        Me.chkShortcut.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShortcut.Location = New System.Drawing.Point(486, 510)
        Me.chkShortcut.Name = "chkShortcut"
        Me.chkShortcut.Size = New System.Drawing.Size(172, 20)
        Me.chkShortcut.TabIndex = 6
        Me.chkShortcut.Text = "Create Desktop Shortcut"
        Me.chkShortcut.UseVisualStyleBackColor = True
        '
        'FHeliBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(678, 576)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkShortcut)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lstchkHelis)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FHeliBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Helicorder Dynamic Page Builder"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tabSingle.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDouble.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstchkHelis As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents fbdHTMLFile As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tabSingle As System.Windows.Forms.TabPage
    Friend WithEvents tabDouble As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDeselect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsddbtnWebRefresh As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnu30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslblTiming As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnu20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents chkShortcut As System.Windows.Forms.CheckBox
End Class
