<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class FCriteria
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdMagInfo = New System.Windows.Forms.Button()
        Me.cmdFilterInfo = New System.Windows.Forms.Button()
        Me.cmdPinMag = New System.Windows.Forms.Button()
        Me.txtMaxMag = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMinMag = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNetSource = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdEditPhrases = New System.Windows.Forms.Button()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLonMax = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLonMin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLatMax = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLatMin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSaveShape = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboShapes = New System.Windows.Forms.ComboBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optSR = New System.Windows.Forms.RadioButton()
        Me.optFE757 = New System.Windows.Forms.RadioButton()
        Me.optGLSub = New System.Windows.Forms.RadioButton()
        Me.chkUseRegions = New System.Windows.Forms.CheckBox()
        Me.cboRegions = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdMagInfo)
        Me.GroupBox1.Controls.Add(Me.cmdFilterInfo)
        Me.GroupBox1.Controls.Add(Me.cmdPinMag)
        Me.GroupBox1.Controls.Add(Me.txtMaxMag)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtMinMag)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtNetSource)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmdEditPhrases)
        Me.GroupBox1.Controls.Add(Me.txtFilter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 258)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdMagInfo
        '
        Me.cmdMagInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdMagInfo.FlatAppearance.BorderSize = 0
        Me.cmdMagInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMagInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMagInfo.Image = Global.QVSData.My.Resources.Resources.info_16
        Me.cmdMagInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMagInfo.Location = New System.Drawing.Point(9, 231)
        Me.cmdMagInfo.Name = "cmdMagInfo"
        Me.cmdMagInfo.Size = New System.Drawing.Size(111, 21)
        Me.cmdMagInfo.TabIndex = 11
        Me.cmdMagInfo.Text = "Magnitude Info"
        Me.cmdMagInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMagInfo.UseVisualStyleBackColor = True
        '
        'cmdFilterInfo
        '
        Me.cmdFilterInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFilterInfo.FlatAppearance.BorderSize = 0
        Me.cmdFilterInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFilterInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFilterInfo.Image = Global.QVSData.My.Resources.Resources.info_16
        Me.cmdFilterInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFilterInfo.Location = New System.Drawing.Point(9, 69)
        Me.cmdFilterInfo.Name = "cmdFilterInfo"
        Me.cmdFilterInfo.Size = New System.Drawing.Size(105, 21)
        Me.cmdFilterInfo.TabIndex = 2
        Me.cmdFilterInfo.Text = "Criteria Info"
        Me.cmdFilterInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFilterInfo.UseVisualStyleBackColor = True
        '
        'cmdPinMag
        '
        Me.cmdPinMag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPinMag.FlatAppearance.BorderSize = 0
        Me.cmdPinMag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPinMag.Image = Global.QVSData.My.Resources.Resources.PINRight16
        Me.cmdPinMag.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPinMag.Location = New System.Drawing.Point(6, 203)
        Me.cmdPinMag.Name = "cmdPinMag"
        Me.cmdPinMag.Size = New System.Drawing.Size(199, 28)
        Me.cmdPinMag.TabIndex = 10
        Me.cmdPinMag.Text = "Pin the minimum magnitude"
        Me.cmdPinMag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPinMag.UseVisualStyleBackColor = True
        '
        'txtMaxMag
        '
        Me.txtMaxMag.Location = New System.Drawing.Point(146, 175)
        Me.txtMaxMag.Name = "txtMaxMag"
        Me.txtMaxMag.Size = New System.Drawing.Size(59, 22)
        Me.txtMaxMag.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Maximum Magnitude"
        '
        'txtMinMag
        '
        Me.txtMinMag.Location = New System.Drawing.Point(146, 147)
        Me.txtMinMag.Name = "txtMinMag"
        Me.txtMinMag.Size = New System.Drawing.Size(59, 22)
        Me.txtMinMag.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Minimum Magnitude"
        '
        'txtNetSource
        '
        Me.txtNetSource.Location = New System.Drawing.Point(146, 106)
        Me.txtNetSource.Name = "txtNetSource"
        Me.txtNetSource.Size = New System.Drawing.Size(59, 22)
        Me.txtNetSource.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Network Source"
        '
        'cmdEditPhrases
        '
        Me.cmdEditPhrases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditPhrases.Location = New System.Drawing.Point(120, 67)
        Me.cmdEditPhrases.Name = "cmdEditPhrases"
        Me.cmdEditPhrases.Size = New System.Drawing.Size(85, 24)
        Me.cmdEditPhrases.TabIndex = 3
        Me.cmdEditPhrases.Text = "&Edit Phrases"
        Me.ToolTip1.SetToolTip(Me.cmdEditPhrases, "Load the phrase Editor")
        Me.cmdEditPhrases.UseVisualStyleBackColor = True
        '
        'txtFilter
        '
        Me.txtFilter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtFilter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtFilter.Location = New System.Drawing.Point(6, 39)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(199, 22)
        Me.txtFilter.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Filter Phrase"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtLonMax)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtLonMin)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtLatMax)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtLatMin)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmdSaveShape)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cboShapes)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 265)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 242)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Firebrick
        Me.Label11.Location = New System.Drawing.Point(119, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "West is negative"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Firebrick
        Me.Label10.Location = New System.Drawing.Point(116, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "South is negative"
        '
        'txtLonMax
        '
        Me.txtLonMax.Location = New System.Drawing.Point(146, 132)
        Me.txtLonMax.Name = "txtLonMax"
        Me.txtLonMax.Size = New System.Drawing.Size(59, 22)
        Me.txtLonMax.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 19)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Maximum Longitude"
        '
        'txtLonMin
        '
        Me.txtLonMin.Location = New System.Drawing.Point(146, 104)
        Me.txtLonMin.Name = "txtLonMin"
        Me.txtLonMin.Size = New System.Drawing.Size(59, 22)
        Me.txtLonMin.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Minimum Longitude"
        '
        'txtLatMax
        '
        Me.txtLatMax.Location = New System.Drawing.Point(146, 62)
        Me.txtLatMax.Name = "txtLatMax"
        Me.txtLatMax.Size = New System.Drawing.Size(59, 22)
        Me.txtLatMax.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Maximum Latitude"
        '
        'txtLatMin
        '
        Me.txtLatMin.Location = New System.Drawing.Point(146, 34)
        Me.txtLatMin.Name = "txtLatMin"
        Me.txtLatMin.Size = New System.Drawing.Size(59, 22)
        Me.txtLatMin.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Minimum Latitude"
        '
        'cmdSaveShape
        '
        Me.cmdSaveShape.FlatAppearance.BorderSize = 0
        Me.cmdSaveShape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveShape.Image = Global.QVSData.My.Resources.Resources.save_16
        Me.cmdSaveShape.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSaveShape.Location = New System.Drawing.Point(93, 211)
        Me.cmdSaveShape.Name = "cmdSaveShape"
        Me.cmdSaveShape.Size = New System.Drawing.Size(112, 25)
        Me.cmdSaveShape.TabIndex = 12
        Me.cmdSaveShape.Text = "&Save Shape"
        Me.cmdSaveShape.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveShape.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(178, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Select a shape from your list."
        '
        'cboShapes
        '
        Me.cboShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShapes.FormattingEnabled = True
        Me.cboShapes.Location = New System.Drawing.Point(6, 186)
        Me.cboShapes.Name = "cboShapes"
        Me.cboShapes.Size = New System.Drawing.Size(199, 21)
        Me.cboShapes.TabIndex = 11
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(87, 599)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(122, 24)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = "&Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(13, 599)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(68, 24)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "&Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clears the boxes but does NOT refresh")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'optSR
        '
        Me.optSR.AutoSize = True
        Me.optSR.Checked = True
        Me.optSR.Enabled = False
        Me.optSR.Location = New System.Drawing.Point(13, 534)
        Me.optSR.Name = "optSR"
        Me.optSR.Size = New System.Drawing.Size(45, 20)
        Me.optSR.TabIndex = 4
        Me.optSR.TabStop = True
        Me.optSR.Text = "SR"
        Me.ToolTip1.SetToolTip(Me.optSR, "The main 50 Seismic Regions")
        Me.optSR.UseVisualStyleBackColor = True
        '
        'optFE757
        '
        Me.optFE757.AutoSize = True
        Me.optFE757.Enabled = False
        Me.optFE757.Location = New System.Drawing.Point(64, 534)
        Me.optFE757.Name = "optFE757"
        Me.optFE757.Size = New System.Drawing.Size(43, 20)
        Me.optFE757.TabIndex = 5
        Me.optFE757.Text = "FE"
        Me.ToolTip1.SetToolTip(Me.optFE757, "Flinn-Engdahl geographical area names depending on settings")
        Me.optFE757.UseVisualStyleBackColor = True
        '
        'optGLSub
        '
        Me.optGLSub.AutoSize = True
        Me.optGLSub.Enabled = False
        Me.optGLSub.Location = New System.Drawing.Point(113, 534)
        Me.optGLSub.Name = "optGLSub"
        Me.optGLSub.Size = New System.Drawing.Size(109, 20)
        Me.optGLSub.TabIndex = 9
        Me.optGLSub.Text = "GL Sub Areas"
        Me.ToolTip1.SetToolTip(Me.optGLSub, "Gabbitas-Loring (FE) geographical sub area")
        Me.optGLSub.UseVisualStyleBackColor = True
        Me.optGLSub.Visible = False
        '
        'chkUseRegions
        '
        Me.chkUseRegions.AutoSize = True
        Me.chkUseRegions.Location = New System.Drawing.Point(13, 507)
        Me.chkUseRegions.Name = "chkUseRegions"
        Me.chkUseRegions.Size = New System.Drawing.Size(157, 20)
        Me.chkUseRegions.TabIndex = 7
        Me.chkUseRegions.Text = "Use Seismic Regions"
        Me.chkUseRegions.UseVisualStyleBackColor = True
        '
        'cboRegions
        '
        Me.cboRegions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegions.Enabled = False
        Me.cboRegions.FormattingEnabled = True
        Me.cboRegions.Location = New System.Drawing.Point(10, 560)
        Me.cboRegions.Name = "cboRegions"
        Me.cboRegions.Size = New System.Drawing.Size(208, 24)
        Me.cboRegions.TabIndex = 8
        '
        'FCriteria
        '
        Me.AllowEndUserDocking = False
        Me.AutoHidePortion = 250.0R
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(242, 635)
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.optGLSub)
        Me.Controls.Add(Me.cboRegions)
        Me.Controls.Add(Me.chkUseRegions)
        Me.Controls.Add(Me.optFE757)
        Me.Controls.Add(Me.optSR)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FCriteria"
        Me.Text = "Selection Criteria"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEditPhrases As System.Windows.Forms.Button
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLonMax As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLonMin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLatMax As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLatMin As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveShape As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboShapes As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaxMag As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMinMag As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNetSource As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdPinMag As System.Windows.Forms.Button
    Friend WithEvents cmdFilterInfo As System.Windows.Forms.Button
    Friend WithEvents cmdMagInfo As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents optSR As System.Windows.Forms.RadioButton
    Friend WithEvents optFE757 As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseRegions As System.Windows.Forms.CheckBox
    Friend WithEvents cboRegions As System.Windows.Forms.ComboBox
    Friend WithEvents optGLSub As System.Windows.Forms.RadioButton
End Class
