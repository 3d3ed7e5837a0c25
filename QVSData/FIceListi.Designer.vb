<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FIceListi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FIceListi))
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdBeginDownload = New System.Windows.Forms.Button()
        Me.lstProgress = New System.Windows.Forms.ListBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabFetch = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkMergeMain = New System.Windows.Forms.CheckBox()
        Me.chkAddToRaw = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboEndWeek = New System.Windows.Forms.ComboBox()
        Me.cboStartWeek = New System.Windows.Forms.ComboBox()
        Me.cboStartYear = New System.Windows.Forms.ComboBox()
        Me.chkSaveDatedCopy = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabExisting = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.tabTransfer = New System.Windows.Forms.TabPage()
        Me.TabControl1.SuspendLayout()
        Me.tabFetch.SuspendLayout()
        Me.tabExisting.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdHelp
        '
        Me.cmdHelp.Image = My.Resources.Resources.help_32
        Me.cmdHelp.Location = New System.Drawing.Point(214, 448)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(45, 42)
        Me.cmdHelp.TabIndex = 26
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(31, 448)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 32)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(28, 273)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Progress"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBeginDownload
        '
        Me.cmdBeginDownload.Location = New System.Drawing.Point(332, 448)
        Me.cmdBeginDownload.Name = "cmdBeginDownload"
        Me.cmdBeginDownload.Size = New System.Drawing.Size(253, 42)
        Me.cmdBeginDownload.TabIndex = 18
        Me.cmdBeginDownload.Text = "&Begin the download/import"
        Me.cmdBeginDownload.UseVisualStyleBackColor = True
        '
        'lstProgress
        '
        Me.lstProgress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstProgress.FormattingEnabled = True
        Me.lstProgress.ItemHeight = 18
        Me.lstProgress.Location = New System.Drawing.Point(27, 292)
        Me.lstProgress.Name = "lstProgress"
        Me.lstProgress.Size = New System.Drawing.Size(558, 148)
        Me.lstProgress.TabIndex = 22
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabFetch)
        Me.TabControl1.Controls.Add(Me.tabExisting)
        Me.TabControl1.Controls.Add(Me.tabTransfer)
        Me.TabControl1.Location = New System.Drawing.Point(6, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(597, 253)
        Me.TabControl1.TabIndex = 28
        '
        'tabFetch
        '
        Me.tabFetch.Controls.Add(Me.Label3)
        Me.tabFetch.Controls.Add(Me.chkMergeMain)
        Me.tabFetch.Controls.Add(Me.chkAddToRaw)
        Me.tabFetch.Controls.Add(Me.Label6)
        Me.tabFetch.Controls.Add(Me.Label5)
        Me.tabFetch.Controls.Add(Me.cboEndWeek)
        Me.tabFetch.Controls.Add(Me.cboStartWeek)
        Me.tabFetch.Controls.Add(Me.cboStartYear)
        Me.tabFetch.Controls.Add(Me.chkSaveDatedCopy)
        Me.tabFetch.Controls.Add(Me.Label2)
        Me.tabFetch.Controls.Add(Me.Label1)
        Me.tabFetch.Location = New System.Drawing.Point(4, 27)
        Me.tabFetch.Name = "tabFetch"
        Me.tabFetch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFetch.Size = New System.Drawing.Size(589, 222)
        Me.tabFetch.TabIndex = 0
        Me.tabFetch.Text = "Fetch From Web"
        Me.tabFetch.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Firebrick
        Me.Label3.Location = New System.Drawing.Point(107, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(468, 21)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "If the Icelandic catalogue does not exist it will be created."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkMergeMain
        '
        Me.chkMergeMain.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMergeMain.Enabled = False
        Me.chkMergeMain.Location = New System.Drawing.Point(107, 182)
        Me.chkMergeMain.Name = "chkMergeMain"
        Me.chkMergeMain.Size = New System.Drawing.Size(468, 24)
        Me.chkMergeMain.TabIndex = 29
        Me.chkMergeMain.Text = "Add the data to the QVS format catalogue"
        Me.chkMergeMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMergeMain.UseVisualStyleBackColor = True
        '
        'chkAddToRaw
        '
        Me.chkAddToRaw.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAddToRaw.Enabled = False
        Me.chkAddToRaw.Location = New System.Drawing.Point(107, 125)
        Me.chkAddToRaw.Name = "chkAddToRaw"
        Me.chkAddToRaw.Size = New System.Drawing.Size(468, 24)
        Me.chkAddToRaw.TabIndex = 28
        Me.chkAddToRaw.Text = "Add the data to the Iceland catalogue"
        Me.chkAddToRaw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAddToRaw.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(505, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 18)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Week No"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(417, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 18)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Year"
        '
        'cboEndWeek
        '
        Me.cboEndWeek.FormattingEnabled = True
        Me.cboEndWeek.Location = New System.Drawing.Point(507, 65)
        Me.cboEndWeek.Name = "cboEndWeek"
        Me.cboEndWeek.Size = New System.Drawing.Size(68, 26)
        Me.cboEndWeek.TabIndex = 25
        '
        'cboStartWeek
        '
        Me.cboStartWeek.FormattingEnabled = True
        Me.cboStartWeek.Location = New System.Drawing.Point(507, 28)
        Me.cboStartWeek.Name = "cboStartWeek"
        Me.cboStartWeek.Size = New System.Drawing.Size(68, 26)
        Me.cboStartWeek.TabIndex = 24
        '
        'cboStartYear
        '
        Me.cboStartYear.FormattingEnabled = True
        Me.cboStartYear.Location = New System.Drawing.Point(416, 28)
        Me.cboStartYear.Name = "cboStartYear"
        Me.cboStartYear.Size = New System.Drawing.Size(82, 26)
        Me.cboStartYear.TabIndex = 23
        '
        'chkSaveDatedCopy
        '
        Me.chkSaveDatedCopy.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveDatedCopy.Checked = True
        Me.chkSaveDatedCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveDatedCopy.Location = New System.Drawing.Point(107, 97)
        Me.chkSaveDatedCopy.Name = "chkSaveDatedCopy"
        Me.chkSaveDatedCopy.Size = New System.Drawing.Size(468, 24)
        Me.chkSaveDatedCopy.TabIndex = 22
        Me.chkSaveDatedCopy.Text = "Save a dated copy of the download"
        Me.chkSaveDatedCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveDatedCopy.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(422, 18)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Please select the ending week number for the import (inclusive)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 31)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(405, 18)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Please select the starting year/week for the import (inclusive)"
        '
        'tabExisting
        '
        Me.tabExisting.Controls.Add(Me.Label7)
        Me.tabExisting.Controls.Add(Me.CheckBox1)
        Me.tabExisting.Controls.Add(Me.CheckBox2)
        Me.tabExisting.Location = New System.Drawing.Point(4, 27)
        Me.tabExisting.Name = "tabExisting"
        Me.tabExisting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExisting.Size = New System.Drawing.Size(589, 222)
        Me.tabExisting.TabIndex = 1
        Me.tabExisting.Text = "Existing File"
        Me.tabExisting.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Firebrick
        Me.Label7.Location = New System.Drawing.Point(107, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(468, 21)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "If the Icelandic catalogue does not exist it will be created."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Location = New System.Drawing.Point(107, 182)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(468, 24)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "Add the data to the QVS format catalogue"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(107, 129)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(468, 24)
        Me.CheckBox2.TabIndex = 31
        Me.CheckBox2.Text = "Add the data to the Iceland catalogue"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'tabTransfer
        '
        Me.tabTransfer.Location = New System.Drawing.Point(4, 27)
        Me.tabTransfer.Name = "tabTransfer"
        Me.tabTransfer.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTransfer.Size = New System.Drawing.Size(589, 222)
        Me.tabTransfer.TabIndex = 2
        Me.tabTransfer.Text = "Transfer Data"
        Me.tabTransfer.UseVisualStyleBackColor = True
        '
        'FIceListi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(606, 499)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdBeginDownload)
        Me.Controls.Add(Me.lstProgress)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FIceListi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Iceland Weekly Lists"
        Me.TabControl1.ResumeLayout(False)
        Me.tabFetch.ResumeLayout(False)
        Me.tabFetch.PerformLayout()
        Me.tabExisting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdBeginDownload As System.Windows.Forms.Button
    Friend WithEvents lstProgress As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabFetch As System.Windows.Forms.TabPage
    Friend WithEvents tabExisting As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboEndWeek As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartWeek As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartYear As System.Windows.Forms.ComboBox
    Friend WithEvents chkSaveDatedCopy As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabTransfer As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkMergeMain As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddToRaw As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
End Class
