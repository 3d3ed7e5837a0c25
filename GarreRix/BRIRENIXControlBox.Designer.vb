<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BRIRENIXControlBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblControlBoxCaption = New System.Windows.Forms.Label()
        Me.cmdMinimise = New System.Windows.Forms.Button()
        Me.cmdMaximise = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblControlBoxCaption
        '
        Me.lblControlBoxCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblControlBoxCaption.AutoEllipsis = True
        Me.lblControlBoxCaption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblControlBoxCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlBoxCaption.Location = New System.Drawing.Point(3, 1)
        Me.lblControlBoxCaption.Name = "lblControlBoxCaption"
        Me.lblControlBoxCaption.Size = New System.Drawing.Size(376, 25)
        Me.lblControlBoxCaption.TabIndex = 3
        Me.lblControlBoxCaption.Text = "control box caption"
        '
        'cmdMinimise
        '
        Me.cmdMinimise.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMinimise.BackColor = System.Drawing.Color.Transparent
        Me.cmdMinimise.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdMinimise.FlatAppearance.BorderSize = 0
        Me.cmdMinimise.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdMinimise.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMinimise.Image = Global.GarreRix.My.Resources.Resources.vista_min_trans
        Me.cmdMinimise.Location = New System.Drawing.Point(382, 0)
        Me.cmdMinimise.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMinimise.MaximumSize = New System.Drawing.Size(25, 18)
        Me.cmdMinimise.MinimumSize = New System.Drawing.Size(25, 18)
        Me.cmdMinimise.Name = "cmdMinimise"
        Me.cmdMinimise.Size = New System.Drawing.Size(25, 18)
        Me.cmdMinimise.TabIndex = 2
        Me.cmdMinimise.UseVisualStyleBackColor = False
        '
        'cmdMaximise
        '
        Me.cmdMaximise.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMaximise.BackColor = System.Drawing.Color.Transparent
        Me.cmdMaximise.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdMaximise.FlatAppearance.BorderSize = 0
        Me.cmdMaximise.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdMaximise.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdMaximise.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMaximise.Image = Global.GarreRix.My.Resources.Resources.vista_max_trans
        Me.cmdMaximise.Location = New System.Drawing.Point(406, 0)
        Me.cmdMaximise.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMaximise.MaximumSize = New System.Drawing.Size(27, 18)
        Me.cmdMaximise.MinimumSize = New System.Drawing.Size(27, 18)
        Me.cmdMaximise.Name = "cmdMaximise"
        Me.cmdMaximise.Size = New System.Drawing.Size(27, 18)
        Me.cmdMaximise.TabIndex = 1
        Me.cmdMaximise.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdClose.FlatAppearance.BorderSize = 0
        Me.cmdClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClose.Image = Global.GarreRix.My.Resources.Resources.vista_close_trans
        Me.cmdClose.Location = New System.Drawing.Point(433, 0)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(42, 18)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(42, 18)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(42, 18)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'BRIRENIXControlBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblControlBoxCaption)
        Me.Controls.Add(Me.cmdMinimise)
        Me.Controls.Add(Me.cmdMaximise)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "BRIRENIXControlBox"
        Me.Size = New System.Drawing.Size(476, 25)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdMaximise As System.Windows.Forms.Button
    Friend WithEvents cmdMinimise As System.Windows.Forms.Button
    Friend WithEvents lblControlBoxCaption As System.Windows.Forms.Label

End Class
