<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMMSCompare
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
        Me.nud1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud2 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStrongResult = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdCalc = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBigResult = New System.Windows.Forms.Label()
        Me.nudDecimal = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nud1
        '
        Me.nud1.DecimalPlaces = 1
        Me.nud1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud1.Location = New System.Drawing.Point(185, 14)
        Me.nud1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nud1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud1.Name = "nud1"
        Me.nud1.Size = New System.Drawing.Size(70, 26)
        Me.nud1.TabIndex = 0
        Me.nud1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "MM of smaller quake"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "MM of larger quake"
        '
        'nud2
        '
        Me.nud2.DecimalPlaces = 1
        Me.nud2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud2.Location = New System.Drawing.Point(185, 53)
        Me.nud2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nud2.Maximum = New Decimal(New Integer() {105, 0, 0, 65536})
        Me.nud2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud2.Name = "nud2"
        Me.nud2.Size = New System.Drawing.Size(70, 26)
        Me.nud2.TabIndex = 1
        Me.nud2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 47)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "The larger quake is approximately"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStrongResult
        '
        Me.lblStrongResult.BackColor = System.Drawing.Color.White
        Me.lblStrongResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStrongResult.Location = New System.Drawing.Point(185, 163)
        Me.lblStrongResult.Name = "lblStrongResult"
        Me.lblStrongResult.Size = New System.Drawing.Size(165, 22)
        Me.lblStrongResult.TabIndex = 6
        Me.lblStrongResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(356, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "x stronger"
        '
        'cmdCalc
        '
        Me.cmdCalc.Location = New System.Drawing.Point(274, 14)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(156, 65)
        Me.cmdCalc.TabIndex = 2
        Me.cmdCalc.Text = "&Calculate"
        Me.cmdCalc.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(356, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "x bigger"
        '
        'lblBigResult
        '
        Me.lblBigResult.BackColor = System.Drawing.Color.White
        Me.lblBigResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBigResult.Location = New System.Drawing.Point(185, 136)
        Me.lblBigResult.Name = "lblBigResult"
        Me.lblBigResult.Size = New System.Drawing.Size(165, 22)
        Me.lblBigResult.TabIndex = 8
        Me.lblBigResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudDecimal
        '
        Me.nudDecimal.Location = New System.Drawing.Point(185, 92)
        Me.nudDecimal.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDecimal.Name = "nudDecimal"
        Me.nudDecimal.Size = New System.Drawing.Size(36, 26)
        Me.nudDecimal.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Decimal places"
        '
        'FMMSCompare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(448, 202)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudDecimal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBigResult)
        Me.Controls.Add(Me.cmdCalc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblStrongResult)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nud2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nud1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMMSCompare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Moment Of Magnitude Comparison"
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStrongResult As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBigResult As System.Windows.Forms.Label
    Friend WithEvents nudDecimal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
