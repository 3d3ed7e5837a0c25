<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWeb01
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
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnForward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslblUrl = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnInfo = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 41)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(954, 479)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnBack, Me.tsbtnForward, Me.ToolStripSeparator1, Me.tsbtnRefresh, Me.ToolStripSeparator2, Me.tslblUrl, Me.tsbtnInfo, Me.tsbtnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(954, 41)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnBack
        '
        Me.tsbtnBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnBack.Enabled = False
        Me.tsbtnBack.Image = Global.QVSData.My.Resources.Resources.arrow_back_32
        Me.tsbtnBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBack.Name = "tsbtnBack"
        Me.tsbtnBack.Size = New System.Drawing.Size(36, 38)
        Me.tsbtnBack.ToolTipText = "Go Back to the previous page"
        '
        'tsbtnForward
        '
        Me.tsbtnForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnForward.Enabled = False
        Me.tsbtnForward.Image = Global.QVSData.My.Resources.Resources.arrow_forward_32
        Me.tsbtnForward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnForward.Name = "tsbtnForward"
        Me.tsbtnForward.Size = New System.Drawing.Size(36, 38)
        Me.tsbtnForward.ToolTipText = "Go Forward to the next page"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'tsbtnRefresh
        '
        Me.tsbtnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnRefresh.Image = Global.QVSData.My.Resources.Resources.refresh_32
        Me.tsbtnRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRefresh.Name = "tsbtnRefresh"
        Me.tsbtnRefresh.Size = New System.Drawing.Size(36, 38)
        Me.tsbtnRefresh.Text = "ToolStripButton2"
        Me.tsbtnRefresh.ToolTipText = "Refresh the page"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 41)
        '
        'tslblUrl
        '
        Me.tslblUrl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslblUrl.Name = "tslblUrl"
        Me.tslblUrl.Size = New System.Drawing.Size(0, 38)
        Me.tslblUrl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbtnInfo
        '
        Me.tsbtnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnInfo.Image = Global.QVSData.My.Resources.Resources.info_32
        Me.tsbtnInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnInfo.Name = "tsbtnInfo"
        Me.tsbtnInfo.Size = New System.Drawing.Size(36, 38)
        Me.tsbtnInfo.Text = "ToolStripButton1"
        Me.tsbtnInfo.Visible = False
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnClose.Image = Global.QVSData.My.Resources.Resources.close_32
        Me.tsbtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(36, 38)
        Me.tsbtnClose.ToolTipText = "Close this page"
        '
        'FWeb01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(954, 520)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FWeb01"
        Me.Text = "Web site"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslblUrl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnInfo As System.Windows.Forms.ToolStripButton
End Class
