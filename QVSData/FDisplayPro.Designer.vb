<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDisplayPro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FDisplayPro))
        Dim dockPanelSkin6 As WeifenLuo.WinFormsUI.Docking.DockPanelSkin = New WeifenLuo.WinFormsUI.Docking.DockPanelSkin
        Dim autoHideStripSkin6 As WeifenLuo.WinFormsUI.Docking.AutoHideStripSkin = New WeifenLuo.WinFormsUI.Docking.AutoHideStripSkin
        Dim dockPanelGradient18 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient
        Dim tabGradient19 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim dockPaneStripSkin6 As WeifenLuo.WinFormsUI.Docking.DockPaneStripSkin = New WeifenLuo.WinFormsUI.Docking.DockPaneStripSkin
        Dim dockPaneStripGradient6 As WeifenLuo.WinFormsUI.Docking.DockPaneStripGradient = New WeifenLuo.WinFormsUI.Docking.DockPaneStripGradient
        Dim tabGradient20 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim dockPanelGradient19 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient
        Dim tabGradient21 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim dockPaneStripToolWindowGradient6 As WeifenLuo.WinFormsUI.Docking.DockPaneStripToolWindowGradient = New WeifenLuo.WinFormsUI.Docking.DockPaneStripToolWindowGradient
        Dim tabGradient22 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim tabGradient23 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim dockPanelGradient20 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient
        Dim tabGradient24 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim tabGradient25 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Me.tsTop = New System.Windows.Forms.ToolStrip
        Me.tsbtnClear = New System.Windows.Forms.ToolStripButton
        Me.tsbtnRefresh = New System.Windows.Forms.ToolStripButton
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton
        Me.tslblEDIT = New System.Windows.Forms.ToolStripLabel
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton
        Me.dockPanel = New WeifenLuo.WinFormsUI.Docking.DockPanel
        Me.tsTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsTop
        '
        Me.tsTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnClear, Me.tsbtnRefresh, Me.tsbtnClose, Me.tslblEDIT, Me.tsbtnHelp})
        Me.tsTop.Location = New System.Drawing.Point(0, 0)
        Me.tsTop.Name = "tsTop"
        Me.tsTop.Size = New System.Drawing.Size(726, 25)
        Me.tsTop.TabIndex = 0
        Me.tsTop.Text = "ToolStrip1"
        '
        'tsbtnClear
        '
        Me.tsbtnClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnClear.Image = CType(resources.GetObject("tsbtnClear.Image"), System.Drawing.Image)
        Me.tsbtnClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClear.Name = "tsbtnClear"
        Me.tsbtnClear.Size = New System.Drawing.Size(170, 22)
        Me.tsbtnClear.Text = "Clear Filters && Refresh [F4]"
        '
        'tsbtnRefresh
        '
        Me.tsbtnRefresh.Image = My.Resources.Resources.refresh_16
        Me.tsbtnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRefresh.Name = "tsbtnRefresh"
        Me.tsbtnRefresh.Size = New System.Drawing.Size(134, 22)
        Me.tsbtnRefresh.Text = "Refresh Form [F5]"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.Image = My.Resources.Resources.close_16
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(121, 22)
        Me.tsbtnClose.Text = "Close Form [F7]"
        '
        'tslblEDIT
        '
        Me.tslblEDIT.BackColor = System.Drawing.SystemColors.Control
        Me.tslblEDIT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslblEDIT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslblEDIT.ForeColor = System.Drawing.Color.Red
        Me.tslblEDIT.Name = "tslblEDIT"
        Me.tslblEDIT.Size = New System.Drawing.Size(192, 22)
        Me.tslblEDIT.Text = "** Event Edit In Progress **"
        Me.tslblEDIT.Visible = False
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(53, 22)
        Me.tsbtnHelp.Text = "Help"
        '
        'dockPanel
        '
        Me.dockPanel.ActiveAutoHideContent = Nothing
        Me.dockPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dockPanel.DockBackColor = System.Drawing.SystemColors.Control
        Me.dockPanel.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.DockingWindow
        Me.dockPanel.DocumentTabStripLocation = WeifenLuo.WinFormsUI.Docking.DocumentTabStripLocation.Bottom
        Me.dockPanel.Location = New System.Drawing.Point(0, 25)
        Me.dockPanel.Name = "dockPanel"
        Me.dockPanel.Size = New System.Drawing.Size(726, 359)
        dockPanelGradient18.EndColor = System.Drawing.SystemColors.ControlLight
        dockPanelGradient18.StartColor = System.Drawing.SystemColors.ControlLight
        autoHideStripSkin6.DockStripGradient = dockPanelGradient18
        tabGradient19.EndColor = System.Drawing.SystemColors.Control
        tabGradient19.StartColor = System.Drawing.SystemColors.Control
        tabGradient19.TextColor = System.Drawing.SystemColors.ControlDarkDark
        autoHideStripSkin6.TabGradient = tabGradient19
        dockPanelSkin6.AutoHideStripSkin = autoHideStripSkin6
        tabGradient20.EndColor = System.Drawing.SystemColors.ControlLightLight
        tabGradient20.StartColor = System.Drawing.SystemColors.ControlLightLight
        tabGradient20.TextColor = System.Drawing.SystemColors.ControlText
        dockPaneStripGradient6.ActiveTabGradient = tabGradient20
        dockPanelGradient19.EndColor = System.Drawing.SystemColors.Control
        dockPanelGradient19.StartColor = System.Drawing.SystemColors.Control
        dockPaneStripGradient6.DockStripGradient = dockPanelGradient19
        tabGradient21.EndColor = System.Drawing.SystemColors.ControlLight
        tabGradient21.StartColor = System.Drawing.SystemColors.ControlLight
        tabGradient21.TextColor = System.Drawing.SystemColors.ControlText
        dockPaneStripGradient6.InactiveTabGradient = tabGradient21
        dockPaneStripSkin6.DocumentGradient = dockPaneStripGradient6
        tabGradient22.EndColor = System.Drawing.SystemColors.ActiveCaption
        tabGradient22.StartColor = System.Drawing.SystemColors.GradientActiveCaption
        tabGradient22.TextColor = System.Drawing.SystemColors.ActiveCaptionText
        dockPaneStripToolWindowGradient6.ActiveCaptionGradient = tabGradient22
        tabGradient23.EndColor = System.Drawing.SystemColors.Control
        tabGradient23.StartColor = System.Drawing.SystemColors.Control
        tabGradient23.TextColor = System.Drawing.SystemColors.ControlText
        dockPaneStripToolWindowGradient6.ActiveTabGradient = tabGradient23
        dockPanelGradient20.EndColor = System.Drawing.SystemColors.ControlLight
        dockPanelGradient20.StartColor = System.Drawing.SystemColors.ControlLight
        dockPaneStripToolWindowGradient6.DockStripGradient = dockPanelGradient20
        tabGradient24.EndColor = System.Drawing.SystemColors.GradientInactiveCaption
        tabGradient24.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        tabGradient24.StartColor = System.Drawing.SystemColors.GradientInactiveCaption
        tabGradient24.TextColor = System.Drawing.SystemColors.ControlText
        dockPaneStripToolWindowGradient6.InactiveCaptionGradient = tabGradient24
        tabGradient25.EndColor = System.Drawing.Color.Transparent
        tabGradient25.StartColor = System.Drawing.Color.Transparent
        tabGradient25.TextColor = System.Drawing.SystemColors.ControlDarkDark
        dockPaneStripToolWindowGradient6.InactiveTabGradient = tabGradient25
        dockPaneStripSkin6.ToolWindowGradient = dockPaneStripToolWindowGradient6
        dockPanelSkin6.DockPaneStripSkin = dockPaneStripSkin6
        Me.dockPanel.Theme = New QVSDockPanelTheme(dockPanelSkin6)
        Me.dockPanel.TabIndex = 1
        '
        'FDisplayPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(726, 384)
        Me.Controls.Add(Me.dockPanel)
        Me.Controls.Add(Me.tsTop)
        Me.Name = "FDisplayPro"
        Me.Tag = "DATA"
        Me.Text = "FDisplayPro"
        Me.tsTop.ResumeLayout(False)
        Me.tsTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsTop As System.Windows.Forms.ToolStrip
    Friend WithEvents dockPanel As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents tsbtnClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslblEDIT As System.Windows.Forms.ToolStripLabel
End Class
