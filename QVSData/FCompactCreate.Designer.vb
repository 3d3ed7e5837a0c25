<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCompactCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCompactCreate))
        Me.cmdCreateDB = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optReplaceMissing = New System.Windows.Forms.RadioButton()
        Me.chkBackup = New System.Windows.Forms.CheckBox()
        Me.optCreateNew = New System.Windows.Forms.RadioButton()
        Me.lstMsgs = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'cmdCreateDB
        '
        Me.cmdCreateDB.Location = New System.Drawing.Point(422, 394)
        Me.cmdCreateDB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdCreateDB.Name = "cmdCreateDB"
        Me.cmdCreateDB.Size = New System.Drawing.Size(151, 124)
        Me.cmdCreateDB.TabIndex = 2
        Me.cmdCreateDB.Text = "Create"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Database"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"or Perfom Action"
        Me.cmdCreateDB.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optReplaceMissing)
        Me.GroupBox1.Controls.Add(Me.chkBackup)
        Me.GroupBox1.Controls.Add(Me.optCreateNew)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 253)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(3, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(555, 73)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optReplaceMissing
        '
        Me.optReplaceMissing.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optReplaceMissing.Location = New System.Drawing.Point(6, 165)
        Me.optReplaceMissing.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optReplaceMissing.Name = "optReplaceMissing"
        Me.optReplaceMissing.Size = New System.Drawing.Size(544, 24)
        Me.optReplaceMissing.TabIndex = 5
        Me.optReplaceMissing.Text = "Add additional tables that are missing"
        Me.optReplaceMissing.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.optReplaceMissing, "Download a database from Quillfeather Labs and replace the working copy with the downlo"& _ 
        "aded database.")
        Me.optReplaceMissing.UseVisualStyleBackColor = true
        '
        'chkBackup
        '
        Me.chkBackup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBackup.Checked = true
        Me.chkBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBackup.Enabled = false
        Me.chkBackup.Location = New System.Drawing.Point(6, 189)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(544, 54)
        Me.chkBackup.TabIndex = 4
        Me.chkBackup.Text = "Backup the existing database before doing anything."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(Seriously recommended"& _ 
        "!)"
        Me.chkBackup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkBackup, "Save the existing database in case things go wrong!")
        Me.chkBackup.UseVisualStyleBackColor = true
        '
        'optCreateNew
        '
        Me.optCreateNew.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optCreateNew.Checked = true
        Me.optCreateNew.Location = New System.Drawing.Point(6, 133)
        Me.optCreateNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCreateNew.Name = "optCreateNew"
        Me.optCreateNew.Size = New System.Drawing.Size(544, 24)
        Me.optCreateNew.TabIndex = 0
        Me.optCreateNew.TabStop = true
        Me.optCreateNew.Text = "Create a new database"
        Me.optCreateNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.optCreateNew, "Creates a new QVSData database and overwrites any it finds there.")
        Me.optCreateNew.UseVisualStyleBackColor = true
        '
        'lstMsgs
        '
        Me.lstMsgs.BackColor = System.Drawing.Color.FromArgb(CType(CType(215,Byte),Integer), CType(CType(232,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.lstMsgs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lstMsgs.FormattingEnabled = true
        Me.lstMsgs.ItemHeight = 15
        Me.lstMsgs.Location = New System.Drawing.Point(12, 259)
        Me.lstMsgs.Name = "lstMsgs"
        Me.lstMsgs.Size = New System.Drawing.Size(404, 259)
        Me.lstMsgs.TabIndex = 3
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'FCompactCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(215,Byte),Integer), CType(CType(232,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(583, 529)
        Me.Controls.Add(Me.lstMsgs)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCreateDB)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FCompactCreate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create QDCData Database"
        Me.GroupBox1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents cmdCreateDB As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optCreateNew As System.Windows.Forms.RadioButton
    Friend WithEvents lstMsgs As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkBackup As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents optReplaceMissing As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
