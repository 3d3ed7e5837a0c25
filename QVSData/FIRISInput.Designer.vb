<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FIRISInput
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
        Me.txtNetwork = New System.Windows.Forms.TextBox()
        Me.txtStation = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtChannel = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.optSeismo = New System.Windows.Forms.RadioButton()
        Me.optSEED = New System.Windows.Forms.RadioButton()
        Me.picPlot = New System.Windows.Forms.PictureBox()
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The Network (e.g. IU or MN etc)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNetwork
        '
        Me.txtNetwork.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNetwork.Location = New System.Drawing.Point(104, 67)
        Me.txtNetwork.MaxLength = 4
        Me.txtNetwork.Name = "txtNetwork"
        Me.txtNetwork.Size = New System.Drawing.Size(48, 22)
        Me.txtNetwork.TabIndex = 1
        '
        'txtStation
        '
        Me.txtStation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStation.Location = New System.Drawing.Point(101, 115)
        Me.txtStation.MaxLength = 6
        Me.txtStation.Name = "txtStation"
        Me.txtStation.Size = New System.Drawing.Size(54, 22)
        Me.txtStation.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(245, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "The Station Code (e.g. SNZO etc)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLocation
        '
        Me.txtLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLocation.Location = New System.Drawing.Point(104, 163)
        Me.txtLocation.MaxLength = 4
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(48, 22)
        Me.txtLocation.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "The Location (if any e.g. 00,10 etc)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtChannel
        '
        Me.txtChannel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtChannel.Location = New System.Drawing.Point(104, 211)
        Me.txtChannel.MaxLength = 4
        Me.txtChannel.Name = "txtChannel"
        Me.txtChannel.Size = New System.Drawing.Size(48, 22)
        Me.txtChannel.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(245, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "The Channel (eg BHZ, HNE etc)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdTest
        '
        Me.cmdTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTest.Location = New System.Drawing.Point(93, 239)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(71, 26)
        Me.cmdTest.TabIndex = 8
        Me.cmdTest.Text = "&Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(67, 279)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(123, 31)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'optSeismo
        '
        Me.optSeismo.AutoSize = True
        Me.optSeismo.BackColor = System.Drawing.Color.Transparent
        Me.optSeismo.Checked = True
        Me.optSeismo.Location = New System.Drawing.Point(12, 12)
        Me.optSeismo.Name = "optSeismo"
        Me.optSeismo.Size = New System.Drawing.Size(103, 20)
        Me.optSeismo.TabIndex = 10
        Me.optSeismo.TabStop = True
        Me.optSeismo.Text = "Seismogram"
        Me.optSeismo.UseVisualStyleBackColor = False
        '
        'optSEED
        '
        Me.optSEED.AutoSize = True
        Me.optSEED.BackColor = System.Drawing.Color.Transparent
        Me.optSEED.Location = New System.Drawing.Point(141, 12)
        Me.optSEED.Name = "optSEED"
        Me.optSEED.Size = New System.Drawing.Size(97, 20)
        Me.optSEED.TabIndex = 11
        Me.optSEED.Text = "Plot (SEED)"
        Me.optSEED.UseVisualStyleBackColor = False
        '
        'picPlot
        '
        Me.picPlot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picPlot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPlot.Location = New System.Drawing.Point(259, 10)
        Me.picPlot.Name = "picPlot"
        Me.picPlot.Size = New System.Drawing.Size(237, 299)
        Me.picPlot.TabIndex = 12
        Me.picPlot.TabStop = False
        '
        'FIRISInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.MagBlueFade600x300
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(513, 332)
        Me.Controls.Add(Me.picPlot)
        Me.Controls.Add(Me.optSEED)
        Me.Controls.Add(Me.optSeismo)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.txtChannel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtStation)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNetwork)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FIRISInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IRIS Seismogram / Plot"
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNetwork As System.Windows.Forms.TextBox
    Friend WithEvents txtStation As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtChannel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents optSeismo As System.Windows.Forms.RadioButton
    Friend WithEvents optSEED As System.Windows.Forms.RadioButton
    Friend WithEvents picPlot As System.Windows.Forms.PictureBox
End Class
