<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSlideViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSlideViewer))
        Me.toolstripMain = New System.Windows.Forms.ToolStrip()
        Me.tsbtnBrowsePics = New System.Windows.Forms.ToolStripButton()
        Me.tsddbtnJobs = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbtnStartShow = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStopShow = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExitViewer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnViewerHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnViewerOptions = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sslblStatusCap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblTimeCap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslblImage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrSlide = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdForward = New System.Windows.Forms.Button()
        Me.picSlides = New System.Windows.Forms.PictureBox()
        Me.toolstripMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.picSlides, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolstripMain
        '
        Me.toolstripMain.AutoSize = False
        Me.toolstripMain.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolstripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolstripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnBrowsePics, Me.tsddbtnJobs, Me.tsbtnStartShow, Me.tsbtnStopShow, Me.tsbtnExitViewer, Me.ToolStripSeparator2, Me.tsbtnViewerHelp, Me.tsbtnViewerOptions})
        Me.toolstripMain.Location = New System.Drawing.Point(0, 0)
        Me.toolstripMain.Name = "toolstripMain"
        Me.toolstripMain.Size = New System.Drawing.Size(832, 75)
        Me.toolstripMain.TabIndex = 1
        Me.toolstripMain.Text = "toolstripMain"
        '
        'tsbtnBrowsePics
        '
        Me.tsbtnBrowsePics.Image = My.Resources.Resources.pictures_32
        Me.tsbtnBrowsePics.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnBrowsePics.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBrowsePics.Name = "tsbtnBrowsePics"
        Me.tsbtnBrowsePics.Size = New System.Drawing.Size(142, 72)
        Me.tsbtnBrowsePics.Text = "&Browse Images"
        Me.tsbtnBrowsePics.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnBrowsePics.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnBrowsePics.Visible = False
        '
        'tsddbtnJobs
        '
        Me.tsddbtnJobs.Image = My.Resources.Resources.pictures_32
        Me.tsddbtnJobs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbtnJobs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnJobs.Name = "tsddbtnJobs"
        Me.tsddbtnJobs.Size = New System.Drawing.Size(109, 72)
        Me.tsddbtnJobs.Text = "From Jobs"
        Me.tsddbtnJobs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsddbtnJobs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsddbtnJobs.Visible = False
        '
        'tsbtnStartShow
        '
        Me.tsbtnStartShow.Image = My.Resources.Resources.arrow_fwd_grn_32
        Me.tsbtnStartShow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnStartShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStartShow.Name = "tsbtnStartShow"
        Me.tsbtnStartShow.Size = New System.Drawing.Size(152, 72)
        Me.tsbtnStartShow.Text = "Start Slide Show"
        Me.tsbtnStartShow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnStopShow
        '
        Me.tsbtnStopShow.Image = My.Resources.Resources.stop_32
        Me.tsbtnStopShow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnStopShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStopShow.Name = "tsbtnStopShow"
        Me.tsbtnStopShow.Size = New System.Drawing.Size(150, 72)
        Me.tsbtnStopShow.Text = "Stop Slide Show"
        Me.tsbtnStopShow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExitViewer
        '
        Me.tsbtnExitViewer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExitViewer.AutoSize = False
        Me.tsbtnExitViewer.Image = My.Resources.Resources.close_32
        Me.tsbtnExitViewer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnExitViewer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExitViewer.Name = "tsbtnExitViewer"
        Me.tsbtnExitViewer.Size = New System.Drawing.Size(60, 72)
        Me.tsbtnExitViewer.Text = "&Exit"
        Me.tsbtnExitViewer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnExitViewer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 75)
        '
        'tsbtnViewerHelp
        '
        Me.tsbtnViewerHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnViewerHelp.Image = My.Resources.Resources.help_32
        Me.tsbtnViewerHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnViewerHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnViewerHelp.Name = "tsbtnViewerHelp"
        Me.tsbtnViewerHelp.Size = New System.Drawing.Size(52, 72)
        Me.tsbtnViewerHelp.Text = "&Help"
        Me.tsbtnViewerHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnViewerHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnViewerHelp.Visible = False
        '
        'tsbtnViewerOptions
        '
        Me.tsbtnViewerOptions.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnViewerOptions.Image = My.Resources.Resources.admin_32
        Me.tsbtnViewerOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnViewerOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnViewerOptions.Name = "tsbtnViewerOptions"
        Me.tsbtnViewerOptions.Size = New System.Drawing.Size(77, 72)
        Me.tsbtnViewerOptions.Text = "&Options"
        Me.tsbtnViewerOptions.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnViewerOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblStatusCap, Me.sslblStatus, Me.sslblTimeCap, Me.sslblTime, Me.sslblImage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 570)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(832, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sslblStatusCap
        '
        Me.sslblStatusCap.Name = "sslblStatusCap"
        Me.sslblStatusCap.Size = New System.Drawing.Size(49, 17)
        Me.sslblStatusCap.Text = "Status:"
        '
        'sslblStatus
        '
        Me.sslblStatus.AutoSize = False
        Me.sslblStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblStatus.Name = "sslblStatus"
        Me.sslblStatus.Size = New System.Drawing.Size(250, 17)
        '
        'sslblTimeCap
        '
        Me.sslblTimeCap.Name = "sslblTimeCap"
        Me.sslblTimeCap.Size = New System.Drawing.Size(52, 17)
        Me.sslblTimeCap.Text = "Timing:"
        '
        'sslblTime
        '
        Me.sslblTime.AutoSize = False
        Me.sslblTime.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblTime.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sslblTime.Name = "sslblTime"
        Me.sslblTime.Size = New System.Drawing.Size(100, 17)
        '
        'sslblImage
        '
        Me.sslblImage.AutoSize = False
        Me.sslblImage.Name = "sslblImage"
        Me.sslblImage.Size = New System.Drawing.Size(366, 17)
        Me.sslblImage.Spring = True
        Me.sslblImage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrSlide
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(0, 567)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(833, 2)
        Me.Label1.TabIndex = 4
        '
        'txtFirst
        '
        Me.txtFirst.BackColor = System.Drawing.Color.Gray
        Me.txtFirst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFirst.Location = New System.Drawing.Point(765, 550)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(52, 13)
        Me.txtFirst.TabIndex = 0
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Enabled = False
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Image = My.Resources.Resources.arrow_back_32
        Me.cmdBack.Location = New System.Drawing.Point(765, 500)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(55, 44)
        Me.cmdBack.TabIndex = 3
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'cmdForward
        '
        Me.cmdForward.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdForward.Enabled = False
        Me.cmdForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdForward.Image = My.Resources.Resources.arrow_forward_32
        Me.cmdForward.Location = New System.Drawing.Point(765, 450)
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(55, 44)
        Me.cmdForward.TabIndex = 2
        Me.cmdForward.UseVisualStyleBackColor = True
        '
        'picSlides
        '
        Me.picSlides.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSlides.BackColor = System.Drawing.Color.DarkGray
        Me.picSlides.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSlides.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSlides.Location = New System.Drawing.Point(12, 76)
        Me.picSlides.Name = "picSlides"
        Me.picSlides.Size = New System.Drawing.Size(733, 487)
        Me.picSlides.TabIndex = 2
        Me.picSlides.TabStop = False
        '
        'FSlideViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(832, 592)
        Me.Controls.Add(Me.txtFirst)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdForward)
        Me.Controls.Add(Me.picSlides)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.toolstripMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(840, 630)
        Me.Name = "FSlideViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Webicorder Plot Viewer"
        Me.toolstripMain.ResumeLayout(False)
        Me.toolstripMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.picSlides, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolstripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tmrSlide As System.Windows.Forms.Timer
    Friend WithEvents picSlides As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdForward As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents sslblStatusCap As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sslblTimeCap As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbtnBrowsePics As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStartShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStopShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExitViewer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnViewerHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnViewerOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtFirst As System.Windows.Forms.TextBox
    Friend WithEvents sslblImage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsddbtnJobs As System.Windows.Forms.ToolStripDropDownButton

End Class
