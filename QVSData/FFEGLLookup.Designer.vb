<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FFEGLLookup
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
        Me.txtLatOrLatLon = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLongitude = New System.Windows.Forms.TextBox()
        Me.chkUseGL = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dcbTop = New GarreRix.BRIRENIXControlBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblGSA = New System.Windows.Forms.Label()
        Me.lblGA = New System.Windows.Forms.Label()
        Me.lblSR = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdGetInfo = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkPrefixNumbers = New System.Windows.Forms.CheckBox()
        Me.cboPrefixFormat = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCopyAll = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLatOrLatLon
        '
        Me.txtLatOrLatLon.Location = New System.Drawing.Point(12, 63)
        Me.txtLatOrLatLon.Name = "txtLatOrLatLon"
        Me.txtLatOrLatLon.Size = New System.Drawing.Size(214, 24)
        Me.txtLatOrLatLon.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtLatOrLatLon, "The latitude in decimal format " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or latitude and longitude with a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "comma seperator. All decimal format.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Latitude or Latitude, Longitude"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(290, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Longitude (if not opposite)"
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(293, 64)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(176, 24)
        Me.txtLongitude.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtLongitude, "Longitude if not given opposite")
        '
        'chkUseGL
        '
        Me.chkUseGL.BackColor = System.Drawing.Color.Transparent
        Me.chkUseGL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseGL.ForeColor = System.Drawing.Color.White
        Me.chkUseGL.Location = New System.Drawing.Point(116, 169)
        Me.chkUseGL.Name = "chkUseGL"
        Me.chkUseGL.Size = New System.Drawing.Size(353, 29)
        Me.chkUseGL.TabIndex = 3
        Me.chkUseGL.Text = "GL area names will be used if this is checked"
        Me.chkUseGL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkUseGL, "Switches to use GL areas. (NZ only at present)")
        Me.chkUseGL.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Khaki
        Me.Label3.Location = New System.Drawing.Point(9, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(470, 42)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Lat and Lon must be decimal values and signed negative if South/West"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dcbTop
        '
        Me.dcbTop.BackColor = System.Drawing.Color.SlateGray
        Me.dcbTop.Caption = "FEGL Lookup"
        Me.dcbTop.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dcbTop.CloseBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.CloseEnabled = True
        Me.dcbTop.CloseHoverColour = System.Drawing.Color.Red
        Me.dcbTop.CloseVisible = True
        Me.dcbTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.dcbTop.ForeColor = System.Drawing.Color.White
        Me.dcbTop.Location = New System.Drawing.Point(0, 0)
        Me.dcbTop.MaxBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MaxHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MaximiseEnabled = True
        Me.dcbTop.MaximiseVisible = False
        Me.dcbTop.MinBackColour = System.Drawing.Color.Transparent
        Me.dcbTop.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.dcbTop.MinimiseEnabled = True
        Me.dcbTop.MinimiseVisible = False
        Me.dcbTop.Name = "dcbTop"
        Me.dcbTop.Size = New System.Drawing.Size(496, 30)
        Me.dcbTop.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblGSA)
        Me.Panel1.Controls.Add(Me.lblGA)
        Me.Panel1.Controls.Add(Me.lblSR)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(13, 239)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(471, 93)
        Me.Panel1.TabIndex = 10
        '
        'lblGSA
        '
        Me.lblGSA.Location = New System.Drawing.Point(131, 66)
        Me.lblGSA.Name = "lblGSA"
        Me.lblGSA.Size = New System.Drawing.Size(333, 19)
        Me.lblGSA.TabIndex = 5
        Me.lblGSA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGA
        '
        Me.lblGA.Location = New System.Drawing.Point(131, 36)
        Me.lblGA.Name = "lblGA"
        Me.lblGA.Size = New System.Drawing.Size(333, 19)
        Me.lblGA.TabIndex = 3
        Me.lblGA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSR
        '
        Me.lblSR.Location = New System.Drawing.Point(131, 9)
        Me.lblSR.Name = "lblSR"
        Me.lblSR.Size = New System.Drawing.Size(333, 19)
        Me.lblSR.TabIndex = 1
        Me.lblSR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 18)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Geo Sub Area:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 18)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Geo Area:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Seismic Region:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdGetInfo
        '
        Me.cmdGetInfo.Location = New System.Drawing.Point(379, 204)
        Me.cmdGetInfo.Name = "cmdGetInfo"
        Me.cmdGetInfo.Size = New System.Drawing.Size(100, 29)
        Me.cmdGetInfo.TabIndex = 4
        Me.cmdGetInfo.Text = "&Get Info"
        Me.ToolTip1.SetToolTip(Me.cmdGetInfo, "Perform the search")
        Me.cmdGetInfo.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Khaki
        Me.Label10.Location = New System.Drawing.Point(12, 199)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(286, 37)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Double click a name below to copy to clipboard"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPrefixNumbers
        '
        Me.chkPrefixNumbers.BackColor = System.Drawing.Color.Transparent
        Me.chkPrefixNumbers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPrefixNumbers.ForeColor = System.Drawing.Color.White
        Me.chkPrefixNumbers.Location = New System.Drawing.Point(178, 134)
        Me.chkPrefixNumbers.Name = "chkPrefixNumbers"
        Me.chkPrefixNumbers.Size = New System.Drawing.Size(291, 29)
        Me.chkPrefixNumbers.TabIndex = 2
        Me.chkPrefixNumbers.Text = "Prefix the names with the number"
        Me.chkPrefixNumbers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkPrefixNumbers, "The number of the region or area is appended to the name.")
        Me.chkPrefixNumbers.UseVisualStyleBackColor = False
        '
        'cboPrefixFormat
        '
        Me.cboPrefixFormat.FormattingEnabled = True
        Me.cboPrefixFormat.Items.AddRange(New Object() {"0 - Name", "0-Name", "00 - Name", "00-Name"})
        Me.cboPrefixFormat.Location = New System.Drawing.Point(21, 135)
        Me.cboPrefixFormat.Name = "cboPrefixFormat"
        Me.cboPrefixFormat.Size = New System.Drawing.Size(151, 26)
        Me.cboPrefixFormat.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cboPrefixFormat, "Sets the format of the number prefix.")
        '
        'cmdCopyAll
        '
        Me.cmdCopyAll.Image = Global.QVSData.My.Resources.Resources.clipboard_trnsp
        Me.cmdCopyAll.Location = New System.Drawing.Point(313, 205)
        Me.cmdCopyAll.Name = "cmdCopyAll"
        Me.cmdCopyAll.Size = New System.Drawing.Size(29, 24)
        Me.cmdCopyAll.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmdCopyAll, "Caopy all lines to clipboard")
        Me.cmdCopyAll.UseVisualStyleBackColor = True
        '
        'FFEGLLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = Global.QVSData.My.Resources.Resources.MagBlueFade600x300
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(496, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCopyAll)
        Me.Controls.Add(Me.cboPrefixFormat)
        Me.Controls.Add(Me.chkPrefixNumbers)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdGetInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dcbTop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkUseGL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLongitude)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLatOrLatLon)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FFEGLLookup"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FFEGLLookup"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLatOrLatLon As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents chkUseGL As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dcbTop As GarreRix.BRIRENIXControlBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblGSA As System.Windows.Forms.Label
    Friend WithEvents lblGA As System.Windows.Forms.Label
    Friend WithEvents lblSR As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdGetInfo As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkPrefixNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboPrefixFormat As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCopyAll As System.Windows.Forms.Button
End Class
