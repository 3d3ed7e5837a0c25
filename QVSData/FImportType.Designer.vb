<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FImportType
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
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.BrirenixControlBox1 = New GarreRix.BRIRENIXControlBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(12, 59)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(340, 28)
        Me.cboType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select the type of Data File"
        '
        'cmdImport
        '
        Me.cmdImport.Location = New System.Drawing.Point(382, 99)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(138, 56)
        Me.cmdImport.TabIndex = 3
        Me.cmdImport.Text = "&Import"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(382, 59)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(137, 34)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'BrirenixControlBox1
        '
        Me.BrirenixControlBox1.BackColor = System.Drawing.Color.DimGray
        Me.BrirenixControlBox1.Caption = "Single File Import"
        Me.BrirenixControlBox1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrirenixControlBox1.CloseBackColour = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.CloseEnabled = True
        Me.BrirenixControlBox1.CloseHoverColour = System.Drawing.Color.Red
        Me.BrirenixControlBox1.CloseVisible = True
        Me.BrirenixControlBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BrirenixControlBox1.ForeColor = System.Drawing.Color.White
        Me.BrirenixControlBox1.Location = New System.Drawing.Point(0, 0)
        Me.BrirenixControlBox1.MaxBackColour = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.MaxHoverColour = System.Drawing.Color.SteelBlue
        Me.BrirenixControlBox1.MaximiseEnabled = True
        Me.BrirenixControlBox1.MaximiseVisible = False
        Me.BrirenixControlBox1.MinBackColour = System.Drawing.Color.Transparent
        Me.BrirenixControlBox1.MinHoverColour = System.Drawing.Color.SteelBlue
        Me.BrirenixControlBox1.MinimiseEnabled = True
        Me.BrirenixControlBox1.MinimiseVisible = False
        Me.BrirenixControlBox1.Name = "BrirenixControlBox1"
        Me.BrirenixControlBox1.Size = New System.Drawing.Size(541, 25)
        Me.BrirenixControlBox1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Khaki
        Me.Label2.Location = New System.Drawing.Point(15, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(337, 51)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "You can select any file type for import. All types are shown that have been initi" & _
            "alised INCLUDING suspended types."
        '
        'FImportType
        '
        Me.AcceptButton = Me.cmdImport
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.MagBlueFade600x300
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(541, 177)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BrirenixControlBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboType)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FImportType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Import File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents BrirenixControlBox1 As GarreRix.BRIRENIXControlBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
