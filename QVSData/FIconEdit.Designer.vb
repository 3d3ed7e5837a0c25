<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FIconEdit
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
        Me.lblIconName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboXType = New System.Windows.Forms.ComboBox()
        Me.txtXPos = New System.Windows.Forms.TextBox()
        Me.txtYPos = New System.Windows.Forms.TextBox()
        Me.cboYType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkUseHS = New System.Windows.Forms.CheckBox()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Icon Name"
        '
        'lblIconName
        '
        Me.lblIconName.BackColor = System.Drawing.Color.AliceBlue
        Me.lblIconName.Location = New System.Drawing.Point(120, 9)
        Me.lblIconName.Name = "lblIconName"
        Me.lblIconName.Size = New System.Drawing.Size(195, 22)
        Me.lblIconName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "X Position"
        '
        'cboXType
        '
        Me.cboXType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXType.FormattingEnabled = True
        Me.cboXType.Items.AddRange(New Object() {"Fraction", "Pixels", "Relative Pixels"})
        Me.cboXType.Location = New System.Drawing.Point(186, 50)
        Me.cboXType.Name = "cboXType"
        Me.cboXType.Size = New System.Drawing.Size(129, 26)
        Me.cboXType.TabIndex = 3
        '
        'txtXPos
        '
        Me.txtXPos.Location = New System.Drawing.Point(123, 50)
        Me.txtXPos.Name = "txtXPos"
        Me.txtXPos.Size = New System.Drawing.Size(57, 24)
        Me.txtXPos.TabIndex = 4
        '
        'txtYPos
        '
        Me.txtYPos.Location = New System.Drawing.Point(123, 82)
        Me.txtYPos.Name = "txtYPos"
        Me.txtYPos.Size = New System.Drawing.Size(57, 24)
        Me.txtYPos.TabIndex = 7
        '
        'cboYType
        '
        Me.cboYType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYType.FormattingEnabled = True
        Me.cboYType.Items.AddRange(New Object() {"Fraction", "Pixels", "Relative Pixels"})
        Me.cboYType.Location = New System.Drawing.Point(186, 82)
        Me.cboYType.Name = "cboYType"
        Me.cboYType.Size = New System.Drawing.Size(129, 26)
        Me.cboYType.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Y Position"
        '
        'chkUseHS
        '
        Me.chkUseHS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseHS.Location = New System.Drawing.Point(12, 122)
        Me.chkUseHS.Name = "chkUseHS"
        Me.chkUseHS.Size = New System.Drawing.Size(303, 22)
        Me.chkUseHS.TabIndex = 8
        Me.chkUseHS.Text = "Uses the hotspot."
        Me.chkUseHS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseHS.UseVisualStyleBackColor = True
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(173, 172)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(142, 33)
        Me.cmdAccept.TabIndex = 9
        Me.cmdAccept.Text = "&Accept Changes"
        Me.cmdAccept.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(15, 172)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(98, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'FIconEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(338, 220)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.chkUseHS)
        Me.Controls.Add(Me.txtYPos)
        Me.Controls.Add(Me.cboYType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtXPos)
        Me.Controls.Add(Me.cboXType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblIconName)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FIconEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Icon Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIconName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboXType As System.Windows.Forms.ComboBox
    Friend WithEvents txtXPos As System.Windows.Forms.TextBox
    Friend WithEvents txtYPos As System.Windows.Forms.TextBox
    Friend WithEvents cboYType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkUseHS As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAccept As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
