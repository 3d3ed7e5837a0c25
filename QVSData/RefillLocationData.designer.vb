<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RefillLocationData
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboStyle = New System.Windows.Forms.ComboBox()
        Me.cboTable = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.chkBlankOnly = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkUseDates = New System.Windows.Forms.CheckBox()
        Me.chkUseGLCodes = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(573, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Refill the locations in one of the data tables using the FE/GL locations styles."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Khaki
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 91)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Please not that this CANNOT create USGS style locations based on distance from to" & _
    "wns."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(212, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Select the location style"
        '
        'cboStyle
        '
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.FormattingEnabled = True
        Me.cboStyle.Location = New System.Drawing.Point(209, 61)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.Size = New System.Drawing.Size(360, 26)
        Me.cboStyle.TabIndex = 3
        '
        'cboTable
        '
        Me.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTable.FormattingEnabled = True
        Me.cboTable.Location = New System.Drawing.Point(209, 123)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(360, 26)
        Me.cboTable.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(212, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(193, 18)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Select the table to transform"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(17, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 18)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Information and progress"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(19, 316)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(333, 109)
        Me.ListBox1.TabIndex = 7
        '
        'cmdStart
        '
        Me.cmdStart.Enabled = False
        Me.cmdStart.ForeColor = System.Drawing.Color.Black
        Me.cmdStart.Location = New System.Drawing.Point(367, 313)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(202, 36)
        Me.cmdStart.TabIndex = 8
        Me.cmdStart.Text = "&Begin transform"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.ForeColor = System.Drawing.Color.Black
        Me.cmdQuit.Location = New System.Drawing.Point(367, 390)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(202, 36)
        Me.cmdQuit.TabIndex = 9
        Me.cmdQuit.Text = "&Cancel /  Exit"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Image = My.Resources.Resources.help_16
        Me.cmdHelp.Location = New System.Drawing.Point(561, 33)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(27, 24)
        Me.cmdHelp.TabIndex = 10
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'chkBlankOnly
        '
        Me.chkBlankOnly.BackColor = System.Drawing.Color.Transparent
        Me.chkBlankOnly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBlankOnly.Location = New System.Drawing.Point(224, 196)
        Me.chkBlankOnly.Name = "chkBlankOnly"
        Me.chkBlankOnly.Size = New System.Drawing.Size(345, 75)
        Me.chkBlankOnly.TabIndex = 11
        Me.chkBlankOnly.Text = "Tick the box if you only wish to fill in blank locations. To completely replace t" & _
    "he locations leave the box un-ticked."
        Me.chkBlankOnly.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBlankOnly.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(33, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 18)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "From: "
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(91, 166)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(178, 24)
        Me.DateTimePicker1.TabIndex = 13
        Me.DateTimePicker1.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(381, 166)
        Me.DateTimePicker2.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(178, 24)
        Me.DateTimePicker2.TabIndex = 15
        Me.DateTimePicker2.Value = New Date(2050, 12, 31, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(323, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 18)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "To:"
        '
        'chkUseDates
        '
        Me.chkUseDates.BackColor = System.Drawing.Color.Transparent
        Me.chkUseDates.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseDates.Location = New System.Drawing.Point(36, 222)
        Me.chkUseDates.Name = "chkUseDates"
        Me.chkUseDates.Size = New System.Drawing.Size(127, 22)
        Me.chkUseDates.TabIndex = 16
        Me.chkUseDates.Text = "Use Dates"
        Me.chkUseDates.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseDates.UseVisualStyleBackColor = False
        '
        'chkUseGLCodes
        '
        Me.chkUseGLCodes.BackColor = System.Drawing.Color.Transparent
        Me.chkUseGLCodes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseGLCodes.Location = New System.Drawing.Point(224, 276)
        Me.chkUseGLCodes.Name = "chkUseGLCodes"
        Me.chkUseGLCodes.Size = New System.Drawing.Size(345, 20)
        Me.chkUseGLCodes.TabIndex = 17
        Me.chkUseGLCodes.Text = "Use Gabbitas-Loring Locations"
        Me.chkUseGLCodes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseGLCodes.UseVisualStyleBackColor = False
        '
        'RefillLocationData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(597, 441)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkUseGLCodes)
        Me.Controls.Add(Me.chkUseDates)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkBlankOnly)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboTable)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboStyle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "RefillLocationData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Refill Location Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cboStyle As System.Windows.Forms.ComboBox
    Private WithEvents cboTable As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents ListBox1 As System.Windows.Forms.ListBox
    Private WithEvents cmdStart As System.Windows.Forms.Button
    Private WithEvents cmdQuit As System.Windows.Forms.Button
    Private WithEvents cmdHelp As System.Windows.Forms.Button
    Private WithEvents chkBlankOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkUseDates As System.Windows.Forms.CheckBox
    Private WithEvents chkUseGLCodes As System.Windows.Forms.CheckBox
End Class
