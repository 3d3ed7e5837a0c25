<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPlaceNames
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLatitude = New System.Windows.Forms.TextBox()
        Me.txtLongitude = New System.Windows.Forms.TextBox()
        Me.txtPlaceName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdGetName = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdAntipodes = New System.Windows.Forms.Button()
        Me.cmdTranspose = New System.Windows.Forms.Button()
        Me.cmdFlyOrig = New System.Windows.Forms.Button()
        Me.cmdFlyNear = New System.Windows.Forms.Button()
        Me.llblGeoNames = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNrLon = New System.Windows.Forms.Label()
        Me.lblNrLat = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDistTo = New System.Windows.Forms.Label()
        Me.chkAddCountry = New System.Windows.Forms.CheckBox()
        Me.chkAddNear = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.close_vistastyle
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(464, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(47, 22)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader.Location = New System.Drawing.Point(35, 5)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(305, 41)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "Place name from Latitude and Longitude." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "With grateful thanks to Geo" & _
            "Names.org"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(34, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Latitude"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(34, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Longitude"
        '
        'txtLatitude
        '
        Me.txtLatitude.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLatitude.Location = New System.Drawing.Point(165, 115)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(119, 26)
        Me.txtLatitude.TabIndex = 4
        '
        'txtLongitude
        '
        Me.txtLongitude.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLongitude.Location = New System.Drawing.Point(165, 156)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(119, 26)
        Me.txtLongitude.TabIndex = 5
        '
        'txtPlaceName
        '
        Me.txtPlaceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaceName.Location = New System.Drawing.Point(165, 218)
        Me.txtPlaceName.Name = "txtPlaceName"
        Me.txtPlaceName.Size = New System.Drawing.Size(336, 26)
        Me.txtPlaceName.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtPlaceName, "Double click to add to clipboard")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(34, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 45)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Place Name (Nearest)"
        '
        'cmdGetName
        '
        Me.cmdGetName.Location = New System.Drawing.Point(299, 116)
        Me.cmdGetName.Name = "cmdGetName"
        Me.cmdGetName.Size = New System.Drawing.Size(89, 65)
        Me.cmdGetName.TabIndex = 8
        Me.cmdGetName.Text = "&Get Name"
        Me.cmdGetName.UseVisualStyleBackColor = True
        '
        'cmdCopyToClipboard
        '
        Me.cmdCopyToClipboard.BackgroundImage = My.Resources.Resources.clipboard_trnsp
        Me.cmdCopyToClipboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCopyToClipboard.Location = New System.Drawing.Point(475, 190)
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        Me.cmdCopyToClipboard.Size = New System.Drawing.Size(26, 23)
        Me.cmdCopyToClipboard.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdCopyToClipboard, "Copy the name to the clipboard")
        Me.cmdCopyToClipboard.UseVisualStyleBackColor = True
        '
        'cmdAntipodes
        '
        Me.cmdAntipodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAntipodes.Location = New System.Drawing.Point(394, 117)
        Me.cmdAntipodes.Name = "cmdAntipodes"
        Me.cmdAntipodes.Size = New System.Drawing.Size(83, 30)
        Me.cmdAntipodes.TabIndex = 12
        Me.cmdAntipodes.Text = "&Antipodes"
        Me.ToolTip1.SetToolTip(Me.cmdAntipodes, "Creates the antipodes version of the values.")
        Me.cmdAntipodes.UseVisualStyleBackColor = True
        '
        'cmdTranspose
        '
        Me.cmdTranspose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTranspose.Location = New System.Drawing.Point(395, 152)
        Me.cmdTranspose.Name = "cmdTranspose"
        Me.cmdTranspose.Size = New System.Drawing.Size(83, 30)
        Me.cmdTranspose.TabIndex = 21
        Me.cmdTranspose.Text = "&Transpose"
        Me.ToolTip1.SetToolTip(Me.cmdTranspose, "Transposes the latitude and longitude values.")
        Me.cmdTranspose.UseVisualStyleBackColor = True
        '
        'cmdFlyOrig
        '
        Me.cmdFlyOrig.BackgroundImage = My.Resources.Resources.google_earth_icon
        Me.cmdFlyOrig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFlyOrig.Location = New System.Drawing.Point(165, 275)
        Me.cmdFlyOrig.Name = "cmdFlyOrig"
        Me.cmdFlyOrig.Size = New System.Drawing.Size(24, 24)
        Me.cmdFlyOrig.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.cmdFlyOrig, "Fly to the original location")
        Me.cmdFlyOrig.UseVisualStyleBackColor = True
        '
        'cmdFlyNear
        '
        Me.cmdFlyNear.BackgroundImage = My.Resources.Resources.google_earth_icon
        Me.cmdFlyNear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFlyNear.Location = New System.Drawing.Point(195, 275)
        Me.cmdFlyNear.Name = "cmdFlyNear"
        Me.cmdFlyNear.Size = New System.Drawing.Size(24, 24)
        Me.cmdFlyNear.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.cmdFlyNear, "Fly to the nearby location")
        Me.cmdFlyNear.UseVisualStyleBackColor = True
        '
        'llblGeoNames
        '
        Me.llblGeoNames.BackColor = System.Drawing.Color.Transparent
        Me.llblGeoNames.Location = New System.Drawing.Point(261, 277)
        Me.llblGeoNames.Name = "llblGeoNames"
        Me.llblGeoNames.Size = New System.Drawing.Size(217, 18)
        Me.llblGeoNames.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkSalmon
        Me.Label4.Location = New System.Drawing.Point(35, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(443, 52)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Please enter the values as DECIMAL latitude and longitude." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remember that Latitudes south o" & _
            "f the equator and longitudes west of the Prime Meridian are entered as negative " & _
            "values."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(162, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Lat:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(271, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Lon:"
        '
        'lblNrLon
        '
        Me.lblNrLon.BackColor = System.Drawing.Color.Transparent
        Me.lblNrLon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrLon.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNrLon.Location = New System.Drawing.Point(309, 250)
        Me.lblNrLon.Name = "lblNrLon"
        Me.lblNrLon.Size = New System.Drawing.Size(59, 15)
        Me.lblNrLon.TabIndex = 15
        '
        'lblNrLat
        '
        Me.lblNrLat.BackColor = System.Drawing.Color.Transparent
        Me.lblNrLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrLat.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNrLat.Location = New System.Drawing.Point(200, 250)
        Me.lblNrLat.Name = "lblNrLat"
        Me.lblNrLat.Size = New System.Drawing.Size(59, 15)
        Me.lblNrLat.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(379, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Dist:"
        '
        'lblDistTo
        '
        Me.lblDistTo.BackColor = System.Drawing.Color.Transparent
        Me.lblDistTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistTo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDistTo.Location = New System.Drawing.Point(416, 250)
        Me.lblDistTo.Name = "lblDistTo"
        Me.lblDistTo.Size = New System.Drawing.Size(85, 15)
        Me.lblDistTo.TabIndex = 18
        '
        'chkAddCountry
        '
        Me.chkAddCountry.AutoSize = True
        Me.chkAddCountry.BackColor = System.Drawing.Color.Transparent
        Me.chkAddCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddCountry.ForeColor = System.Drawing.Color.Black
        Me.chkAddCountry.Location = New System.Drawing.Point(165, 193)
        Me.chkAddCountry.Name = "chkAddCountry"
        Me.chkAddCountry.Size = New System.Drawing.Size(144, 19)
        Me.chkAddCountry.TabIndex = 19
        Me.chkAddCountry.Text = "Add the country name"
        Me.chkAddCountry.UseVisualStyleBackColor = False
        '
        'chkAddNear
        '
        Me.chkAddNear.AutoSize = True
        Me.chkAddNear.BackColor = System.Drawing.Color.Transparent
        Me.chkAddNear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddNear.ForeColor = System.Drawing.Color.Black
        Me.chkAddNear.Location = New System.Drawing.Point(325, 193)
        Me.chkAddNear.Name = "chkAddNear"
        Me.chkAddNear.Size = New System.Drawing.Size(72, 19)
        Me.chkAddNear.TabIndex = 20
        Me.chkAddNear.Text = "Add 'Nr.'"
        Me.chkAddNear.UseVisualStyleBackColor = False
        '
        'FPlaceNames
        '
        Me.AcceptButton = Me.cmdGetName
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.Resources.MagBlueFade600x300
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(513, 308)
        Me.Controls.Add(Me.cmdFlyNear)
        Me.Controls.Add(Me.cmdFlyOrig)
        Me.Controls.Add(Me.cmdTranspose)
        Me.Controls.Add(Me.chkAddNear)
        Me.Controls.Add(Me.chkAddCountry)
        Me.Controls.Add(Me.lblDistTo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblNrLat)
        Me.Controls.Add(Me.lblNrLon)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdAntipodes)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.llblGeoNames)
        Me.Controls.Add(Me.cmdCopyToClipboard)
        Me.Controls.Add(Me.cmdGetName)
        Me.Controls.Add(Me.txtPlaceName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLongitude)
        Me.Controls.Add(Me.txtLatitude)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FPlaceNames"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Place Name Finder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLatitude As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents txtPlaceName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdGetName As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents llblGeoNames As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdAntipodes As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNrLon As System.Windows.Forms.Label
    Friend WithEvents lblNrLat As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDistTo As System.Windows.Forms.Label
    Friend WithEvents chkAddCountry As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddNear As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTranspose As System.Windows.Forms.Button
    Friend WithEvents cmdFlyOrig As System.Windows.Forms.Button
    Friend WithEvents cmdFlyNear As System.Windows.Forms.Button
End Class
