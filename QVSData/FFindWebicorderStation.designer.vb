<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FFindWebicorderStation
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboStation = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboChannel = New System.Windows.Forms.ComboBox()
        Me.cmdOKLoad = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.cboNetwork = New System.Windows.Forms.ComboBox()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.lstResults = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLon = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblChanData = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdLoadToLeft = New System.Windows.Forms.Button()
        Me.cmdOKRun = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Network"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Select a Station"
        '
        'cboStation
        '
        Me.cboStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStation.FormattingEnabled = True
        Me.cboStation.Location = New System.Drawing.Point(15, 81)
        Me.cboStation.Name = "cboStation"
        Me.cboStation.Size = New System.Drawing.Size(85, 23)
        Me.cboStation.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Select a Channel"
        '
        'cboChannel
        '
        Me.cboChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChannel.FormattingEnabled = True
        Me.cboChannel.Location = New System.Drawing.Point(15, 162)
        Me.cboChannel.Name = "cboChannel"
        Me.cboChannel.Size = New System.Drawing.Size(85, 23)
        Me.cboChannel.TabIndex = 4
        '
        'cmdOKLoad
        '
        Me.cmdOKLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKLoad.Location = New System.Drawing.Point(255, 226)
        Me.cmdOKLoad.Name = "cmdOKLoad"
        Me.cmdOKLoad.Size = New System.Drawing.Size(114, 33)
        Me.cmdOKLoad.TabIndex = 5
        Me.cmdOKLoad.Text = "&Load selected"
        Me.cmdOKLoad.UseVisualStyleBackColor = True
        '
        'cmdFind
        '
        Me.cmdFind.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdFind.FlatAppearance.BorderSize = 0
        Me.cmdFind.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cmdFind.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGreen
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFind.Location = New System.Drawing.Point(502, 54)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(28, 22)
        Me.cmdFind.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.cmdFind, "Search for a station")
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(202, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 15)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Or Find by Name"
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(304, 12)
        Me.txtFind.MaxLength = 15
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(192, 21)
        Me.txtFind.TabIndex = 22
        '
        'cboNetwork
        '
        Me.cboNetwork.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNetwork.FormattingEnabled = True
        Me.cboNetwork.Location = New System.Drawing.Point(15, 37)
        Me.cboNetwork.Name = "cboNetwork"
        Me.cboNetwork.Size = New System.Drawing.Size(85, 23)
        Me.cboNetwork.TabIndex = 24
        '
        'lblDetails
        '
        Me.lblDetails.Location = New System.Drawing.Point(16, 107)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(233, 23)
        Me.lblDetails.TabIndex = 25
        '
        'lstResults
        '
        Me.lstResults.FormattingEnabled = True
        Me.lstResults.ItemHeight = 15
        Me.lstResults.Location = New System.Drawing.Point(255, 106)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Size = New System.Drawing.Size(285, 79)
        Me.lstResults.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(202, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Or Find by Lat"
        '
        'txtLat
        '
        Me.txtLat.Location = New System.Drawing.Point(304, 34)
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Size = New System.Drawing.Size(119, 21)
        Me.txtLat.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(245, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "and Lon"
        '
        'txtLon
        '
        Me.txtLon.Location = New System.Drawing.Point(303, 56)
        Me.txtLon.Name = "txtLon"
        Me.txtLon.Size = New System.Drawing.Size(68, 21)
        Me.txtLon.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Firebrick
        Me.Label5.Location = New System.Drawing.Point(204, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(329, 17)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Lat and Lon MUST be decimal and negative for South and West"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(12, 188)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(180, 71)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Some networks do not have the State or Country contained in the name of the stati" & _
    "on."
        '
        'lblChanData
        '
        Me.lblChanData.Location = New System.Drawing.Point(106, 165)
        Me.lblChanData.Name = "lblChanData"
        Me.lblChanData.Size = New System.Drawing.Size(143, 23)
        Me.lblChanData.TabIndex = 33
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(429, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 15)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "(Or Lat, Lon)"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Firebrick
        Me.Label10.Location = New System.Drawing.Point(252, 188)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(288, 16)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Double-click to load to other side, or click button"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdLoadToLeft
        '
        Me.cmdLoadToLeft.BackgroundImage = My.Resources.Resources.arrow_back_32
        Me.cmdLoadToLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLoadToLeft.FlatAppearance.BorderSize = 0
        Me.cmdLoadToLeft.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdLoadToLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLoadToLeft.Location = New System.Drawing.Point(219, 133)
        Me.cmdLoadToLeft.Name = "cmdLoadToLeft"
        Me.cmdLoadToLeft.Size = New System.Drawing.Size(30, 26)
        Me.cmdLoadToLeft.TabIndex = 36
        Me.cmdLoadToLeft.UseVisualStyleBackColor = True
        '
        'cmdOKRun
        '
        Me.cmdOKRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKRun.Location = New System.Drawing.Point(375, 226)
        Me.cmdOKRun.Name = "cmdOKRun"
        Me.cmdOKRun.Size = New System.Drawing.Size(165, 33)
        Me.cmdOKRun.TabIndex = 37
        Me.cmdOKRun.Text = "&Display selected"
        Me.cmdOKRun.UseVisualStyleBackColor = True
        '
        'FFindWebicorderStation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(550, 271)
        Me.Controls.Add(Me.cmdOKRun)
        Me.Controls.Add(Me.cmdLoadToLeft)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblChanData)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtLon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstResults)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.cboNetwork)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.cmdOKLoad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboChannel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboStation)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FFindWebicorderStation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find Webicorder Station"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboStation As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOKLoad As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents cboNetwork As System.Windows.Forms.ComboBox
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents lstResults As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLon As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblChanData As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdLoadToLeft As System.Windows.Forms.Button
    Friend WithEvents cmdOKRun As System.Windows.Forms.Button
End Class
