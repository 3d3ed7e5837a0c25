<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLocationsInput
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
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.pnlLower = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdBrowseOutput = New System.Windows.Forms.Button()
        Me.txtDownload = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblMiniHelp = New System.Windows.Forms.Label()
        Me.gboxImages = New System.Windows.Forms.GroupBox()
        Me.optGraphOnly = New System.Windows.Forms.RadioButton()
        Me.optMapOnly = New System.Windows.Forms.RadioButton()
        Me.optMapAndGraph = New System.Windows.Forms.RadioButton()
        Me.pnlUpper = New System.Windows.Forms.Panel()
        Me.cmdBrowseTemp = New System.Windows.Forms.Button()
        Me.txtTempLocn = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLower.SuspendLayout()
        Me.gboxImages.SuspendLayout()
        Me.pnlUpper.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLower
        '
        Me.pnlLower.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlLower.Controls.Add(Me.Label2)
        Me.pnlLower.Controls.Add(Me.cmdBrowseOutput)
        Me.pnlLower.Controls.Add(Me.txtDownload)
        Me.pnlLower.Location = New System.Drawing.Point(6, 151)
        Me.pnlLower.Name = "pnlLower"
        Me.pnlLower.Size = New System.Drawing.Size(536, 91)
        Me.pnlLower.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(266, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "The location for the downloaded plot/image"
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.Image = My.Resources.Resources.look_sml
        Me.cmdBrowseOutput.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(465, 32)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(65, 38)
        Me.cmdBrowseOutput.TabIndex = 7
        Me.cmdBrowseOutput.Text = "Browse"
        Me.cmdBrowseOutput.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBrowseOutput.UseVisualStyleBackColor = True
        '
        'txtDownload
        '
        Me.txtDownload.Location = New System.Drawing.Point(10, 24)
        Me.txtDownload.MaxLength = 260
        Me.txtDownload.Multiline = True
        Me.txtDownload.Name = "txtDownload"
        Me.txtDownload.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDownload.Size = New System.Drawing.Size(449, 53)
        Me.txtDownload.TabIndex = 6
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(395, 274)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(140, 38)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "&Accept"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(395, 248)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(140, 22)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblMiniHelp
        '
        Me.lblMiniHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMiniHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiniHelp.ForeColor = System.Drawing.Color.Firebrick
        Me.lblMiniHelp.Location = New System.Drawing.Point(18, 251)
        Me.lblMiniHelp.Name = "lblMiniHelp"
        Me.lblMiniHelp.Size = New System.Drawing.Size(366, 57)
        Me.lblMiniHelp.TabIndex = 9
        Me.lblMiniHelp.Text = "If you have selected 2 images (ie.e map and graph) then the sub folders \Map\ and " & _
            "\Graph\ are appended automatically, other wise the folder will be used as entered" & _
            " here."
        '
        'gboxImages
        '
        Me.gboxImages.Controls.Add(Me.optGraphOnly)
        Me.gboxImages.Controls.Add(Me.optMapOnly)
        Me.gboxImages.Controls.Add(Me.optMapAndGraph)
        Me.gboxImages.Location = New System.Drawing.Point(11, 2)
        Me.gboxImages.Name = "gboxImages"
        Me.gboxImages.Size = New System.Drawing.Size(524, 45)
        Me.gboxImages.TabIndex = 10
        Me.gboxImages.TabStop = False
        Me.gboxImages.Text = "Map/Graph combination"
        '
        'optGraphOnly
        '
        Me.optGraphOnly.AutoSize = True
        Me.optGraphOnly.Location = New System.Drawing.Point(398, 19)
        Me.optGraphOnly.Name = "optGraphOnly"
        Me.optGraphOnly.Size = New System.Drawing.Size(93, 20)
        Me.optGraphOnly.TabIndex = 2
        Me.optGraphOnly.Text = "Graph Only"
        Me.optGraphOnly.UseVisualStyleBackColor = True
        '
        'optMapOnly
        '
        Me.optMapOnly.AutoSize = True
        Me.optMapOnly.Location = New System.Drawing.Point(224, 19)
        Me.optMapOnly.Name = "optMapOnly"
        Me.optMapOnly.Size = New System.Drawing.Size(83, 20)
        Me.optMapOnly.TabIndex = 1
        Me.optMapOnly.Text = "Map Only"
        Me.optMapOnly.UseVisualStyleBackColor = True
        '
        'optMapAndGraph
        '
        Me.optMapAndGraph.AutoSize = True
        Me.optMapAndGraph.Checked = True
        Me.optMapAndGraph.Location = New System.Drawing.Point(30, 19)
        Me.optMapAndGraph.Name = "optMapAndGraph"
        Me.optMapAndGraph.Size = New System.Drawing.Size(105, 20)
        Me.optMapAndGraph.TabIndex = 0
        Me.optMapAndGraph.TabStop = True
        Me.optMapAndGraph.Text = "Map && Graph"
        Me.optMapAndGraph.UseVisualStyleBackColor = True
        '
        'pnlUpper
        '
        Me.pnlUpper.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlUpper.Controls.Add(Me.cmdBrowseTemp)
        Me.pnlUpper.Controls.Add(Me.txtTempLocn)
        Me.pnlUpper.Controls.Add(Me.Label1)
        Me.pnlUpper.Location = New System.Drawing.Point(6, 58)
        Me.pnlUpper.Name = "pnlUpper"
        Me.pnlUpper.Size = New System.Drawing.Size(533, 87)
        Me.pnlUpper.TabIndex = 11
        '
        'cmdBrowseTemp
        '
        Me.cmdBrowseTemp.Image = My.Resources.Resources.look_sml
        Me.cmdBrowseTemp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBrowseTemp.Location = New System.Drawing.Point(464, 35)
        Me.cmdBrowseTemp.Name = "cmdBrowseTemp"
        Me.cmdBrowseTemp.Size = New System.Drawing.Size(65, 38)
        Me.cmdBrowseTemp.TabIndex = 5
        Me.cmdBrowseTemp.Text = "Browse"
        Me.cmdBrowseTemp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBrowseTemp.UseVisualStyleBackColor = True
        '
        'txtTempLocn
        '
        Me.txtTempLocn.Location = New System.Drawing.Point(9, 27)
        Me.txtTempLocn.MaxLength = 260
        Me.txtTempLocn.Multiline = True
        Me.txtTempLocn.Name = "txtTempLocn"
        Me.txtTempLocn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTempLocn.Size = New System.Drawing.Size(449, 53)
        Me.txtTempLocn.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "The location for the temporary file download."
        '
        'FLocationsInput
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(547, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlUpper)
        Me.Controls.Add(Me.gboxImages)
        Me.Controls.Add(Me.lblMiniHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.pnlLower)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FLocationsInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please enter the following information required..."
        Me.pnlLower.ResumeLayout(False)
        Me.pnlLower.PerformLayout()
        Me.gboxImages.ResumeLayout(False)
        Me.gboxImages.PerformLayout()
        Me.pnlUpper.ResumeLayout(False)
        Me.pnlUpper.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pnlLower As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowseOutput As System.Windows.Forms.Button
    Friend WithEvents txtDownload As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblMiniHelp As System.Windows.Forms.Label
    Friend WithEvents gboxImages As System.Windows.Forms.GroupBox
    Friend WithEvents optGraphOnly As System.Windows.Forms.RadioButton
    Friend WithEvents optMapOnly As System.Windows.Forms.RadioButton
    Friend WithEvents optMapAndGraph As System.Windows.Forms.RadioButton
    Friend WithEvents pnlUpper As System.Windows.Forms.Panel
    Friend WithEvents cmdBrowseTemp As System.Windows.Forms.Button
    Friend WithEvents txtTempLocn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
