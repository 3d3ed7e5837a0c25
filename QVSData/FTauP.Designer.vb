<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTauP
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gboxStaTemp = New System.Windows.Forms.GroupBox()
        Me.txtStaLon = New System.Windows.Forms.TextBox()
        Me.txtStaLat = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblInstallStatus = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblEvtTime = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdDoIt = New System.Windows.Forms.Button()
        Me.cmdSelectData = New System.Windows.Forms.Button()
        Me.cmdEnterData = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEvtDeep = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblEvtLon = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblEvtLat = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chklstPhases = New System.Windows.Forms.CheckedListBox()
        Me.cboPhases = New System.Windows.Forms.ComboBox()
        Me.cboNetStation = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gboxStaTemp.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Lavender
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(792, 83)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The TauP Interface provides an intermediadiary between QVS Data and the Java comm" & _
            "and line program TauP." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TauP is Copyright" & _
            " (c) 1998-2011 Board of Trustees of the University of South Carolina."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 97)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(768, 462)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gboxStaTemp)
        Me.TabPage1.Controls.Add(Me.lblInstallStatus)
        Me.TabPage1.Controls.Add(Me.cmdHelp)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.lblEvtTime)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.cmdDoIt)
        Me.TabPage1.Controls.Add(Me.cmdSelectData)
        Me.TabPage1.Controls.Add(Me.cmdEnterData)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lblEvtDeep)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.lblEvtLon)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.lblEvtLat)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.chklstPhases)
        Me.TabPage1.Controls.Add(Me.cboPhases)
        Me.TabPage1.Controls.Add(Me.cboNetStation)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(760, 431)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Set-up"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gboxStaTemp
        '
        Me.gboxStaTemp.Controls.Add(Me.txtStaLon)
        Me.gboxStaTemp.Controls.Add(Me.txtStaLat)
        Me.gboxStaTemp.Controls.Add(Me.Label11)
        Me.gboxStaTemp.Controls.Add(Me.Label9)
        Me.gboxStaTemp.Controls.Add(Me.Label8)
        Me.gboxStaTemp.Location = New System.Drawing.Point(356, 211)
        Me.gboxStaTemp.Name = "gboxStaTemp"
        Me.gboxStaTemp.Size = New System.Drawing.Size(261, 121)
        Me.gboxStaTemp.TabIndex = 27
        Me.gboxStaTemp.TabStop = False
        Me.gboxStaTemp.Text = "Temporary Station Input"
        Me.gboxStaTemp.Visible = False
        '
        'txtStaLon
        '
        Me.txtStaLon.Location = New System.Drawing.Point(119, 88)
        Me.txtStaLon.Name = "txtStaLon"
        Me.txtStaLon.Size = New System.Drawing.Size(110, 24)
        Me.txtStaLon.TabIndex = 4
        '
        'txtStaLat
        '
        Me.txtStaLat.Location = New System.Drawing.Point(119, 61)
        Me.txtStaLat.Name = "txtStaLat"
        Me.txtStaLat.Size = New System.Drawing.Size(110, 24)
        Me.txtStaLat.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Stn Lon"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 18)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Stn Lat"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(8, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(243, 38)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Because the station load failed you can use this temporary input"
        '
        'lblInstallStatus
        '
        Me.lblInstallStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInstallStatus.ForeColor = System.Drawing.Color.Firebrick
        Me.lblInstallStatus.Location = New System.Drawing.Point(107, 354)
        Me.lblInstallStatus.Name = "lblInstallStatus"
        Me.lblInstallStatus.Size = New System.Drawing.Size(238, 55)
        Me.lblInstallStatus.TabIndex = 26
        Me.lblInstallStatus.Text = "TauP components required have been installed."
        Me.lblInstallStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInstallStatus.Visible = False
        '
        'cmdHelp
        '
        Me.cmdHelp.Image = My.Resources.Resources.help_32
        Me.cmdHelp.Location = New System.Drawing.Point(13, 360)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(51, 43)
        Me.cmdHelp.TabIndex = 25
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(649, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 18)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Phases"
        '
        'lblEvtTime
        '
        Me.lblEvtTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvtTime.Location = New System.Drawing.Point(186, 223)
        Me.lblEvtTime.Name = "lblEvtTime"
        Me.lblEvtTime.Size = New System.Drawing.Size(129, 19)
        Me.lblEvtTime.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 212)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 51)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Event TIME (hhmmss)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Date not needed)"
        '
        'cmdDoIt
        '
        Me.cmdDoIt.Image = My.Resources.Resources.applications_32
        Me.cmdDoIt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDoIt.Location = New System.Drawing.Point(393, 358)
        Me.cmdDoIt.Name = "cmdDoIt"
        Me.cmdDoIt.Size = New System.Drawing.Size(239, 46)
        Me.cmdDoIt.TabIndex = 21
        Me.cmdDoIt.Text = "Get the Arrival times" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.cmdDoIt.UseVisualStyleBackColor = True
        '
        'cmdSelectData
        '
        Me.cmdSelectData.Location = New System.Drawing.Point(485, 164)
        Me.cmdSelectData.Name = "cmdSelectData"
        Me.cmdSelectData.Size = New System.Drawing.Size(133, 28)
        Me.cmdSelectData.TabIndex = 17
        Me.cmdSelectData.Text = "Select Data"
        Me.cmdSelectData.UseVisualStyleBackColor = True
        '
        'cmdEnterData
        '
        Me.cmdEnterData.Location = New System.Drawing.Point(353, 164)
        Me.cmdEnterData.Name = "cmdEnterData"
        Me.cmdEnterData.Size = New System.Drawing.Size(133, 28)
        Me.cmdEnterData.TabIndex = 16
        Me.cmdEnterData.Text = "Enter Data"
        Me.cmdEnterData.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Firebrick
        Me.Label5.Location = New System.Drawing.Point(350, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(268, 62)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "If you started the form directly you can select and event, or enter the event dat" & _
            "a, using the buttons below."
        '
        'lblEvtDeep
        '
        Me.lblEvtDeep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvtDeep.Location = New System.Drawing.Point(186, 173)
        Me.lblEvtDeep.Name = "lblEvtDeep"
        Me.lblEvtDeep.Size = New System.Drawing.Size(129, 19)
        Me.lblEvtDeep.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 174)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 18)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Event Depth (km)"
        '
        'lblEvtLon
        '
        Me.lblEvtLon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvtLon.Location = New System.Drawing.Point(186, 135)
        Me.lblEvtLon.Name = "lblEvtLon"
        Me.lblEvtLon.Size = New System.Drawing.Size(129, 19)
        Me.lblEvtLon.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 18)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Event Longitude"
        '
        'lblEvtLat
        '
        Me.lblEvtLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvtLat.Location = New System.Drawing.Point(186, 97)
        Me.lblEvtLat.Name = "lblEvtLat"
        Me.lblEvtLat.Size = New System.Drawing.Size(129, 19)
        Me.lblEvtLat.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 18)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Event Latitude"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(619, 42)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "If you want to restrict the phases displayed set this to Select and then tick or u" & _
            "ntick the ones you want"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(619, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Select the network/station you wish to use. (Your last one will be remembered)"
        '
        'chklstPhases
        '
        Me.chklstPhases.CheckOnClick = True
        Me.chklstPhases.Enabled = False
        Me.chklstPhases.FormattingEnabled = True
        Me.chklstPhases.Location = New System.Drawing.Point(643, 98)
        Me.chklstPhases.Name = "chklstPhases"
        Me.chklstPhases.Size = New System.Drawing.Size(106, 327)
        Me.chklstPhases.TabIndex = 6
        '
        'cboPhases
        '
        Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhases.Enabled = False
        Me.cboPhases.FormattingEnabled = True
        Me.cboPhases.Items.AddRange(New Object() {"All", "Select"})
        Me.cboPhases.Location = New System.Drawing.Point(643, 38)
        Me.cboPhases.Name = "cboPhases"
        Me.cboPhases.Size = New System.Drawing.Size(106, 26)
        Me.cboPhases.TabIndex = 5
        '
        'cboNetStation
        '
        Me.cboNetStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNetStation.FormattingEnabled = True
        Me.cboNetStation.Location = New System.Drawing.Point(643, 6)
        Me.cboNetStation.Name = "cboNetStation"
        Me.cboNetStation.Size = New System.Drawing.Size(106, 26)
        Me.cboNetStation.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtOutput)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(760, 431)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Results"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutput.Location = New System.Drawing.Point(3, 3)
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOutput.Size = New System.Drawing.Size(754, 425)
        Me.txtOutput.TabIndex = 0
        Me.txtOutput.WordWrap = False
        '
        'FTauP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 577)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FTauP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TauP Interface (Arrival Times Calculator)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gboxStaTemp.ResumeLayout(False)
        Me.gboxStaTemp.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chklstPhases As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboPhases As System.Windows.Forms.ComboBox
    Friend WithEvents cboNetStation As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblEvtTime As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdDoIt As System.Windows.Forms.Button
    Friend WithEvents cmdSelectData As System.Windows.Forms.Button
    Friend WithEvents cmdEnterData As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblEvtDeep As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblEvtLon As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblEvtLat As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblInstallStatus As System.Windows.Forms.Label
    Friend WithEvents gboxStaTemp As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStaLon As System.Windows.Forms.TextBox
    Friend WithEvents txtStaLat As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
