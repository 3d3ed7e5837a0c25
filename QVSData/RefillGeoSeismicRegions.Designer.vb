<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RefillGeoSeismicRegions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RefillGeoSeismicRegions))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboTables = New System.Windows.Forms.ComboBox
        Me.cboStartAt = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFinishAt = New System.Windows.Forms.ComboBox
        Me.chkNoFillCompleted = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstMsgs = New System.Windows.Forms.ListBox
        Me.cmdBegin = New System.Windows.Forms.Button
        Me.cmdPause = New System.Windows.Forms.Button
        Me.cmdFinished = New System.Windows.Forms.Button
        Me.cmdEnd = New System.Windows.Forms.Button
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.dtpFinishDate = New System.Windows.Forms.DateTimePicker
        Me.chkGLCodes = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkUpdateLocations = New System.Windows.Forms.CheckBox
        Me.lblUnpausing = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the database table:"
        '
        'cboTables
        '
        Me.cboTables.FormattingEnabled = True
        Me.cboTables.Location = New System.Drawing.Point(15, 30)
        Me.cboTables.Name = "cboTables"
        Me.cboTables.Size = New System.Drawing.Size(298, 26)
        Me.cboTables.TabIndex = 1
        '
        'cboStartAt
        '
        Me.cboStartAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartAt.FormattingEnabled = True
        Me.cboStartAt.Items.AddRange(New Object() {"The beginning", "A decade ago", "A year ago", "A Date I enter"})
        Me.cboStartAt.Location = New System.Drawing.Point(15, 116)
        Me.cboStartAt.Name = "cboStartAt"
        Me.cboStartAt.Size = New System.Drawing.Size(247, 26)
        Me.cboStartAt.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Start at:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Finish at:"
        '
        'cboFinishAt
        '
        Me.cboFinishAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishAt.FormattingEnabled = True
        Me.cboFinishAt.Items.AddRange(New Object() {"A Date I select", "Today (or the end)"})
        Me.cboFinishAt.Location = New System.Drawing.Point(15, 179)
        Me.cboFinishAt.Name = "cboFinishAt"
        Me.cboFinishAt.Size = New System.Drawing.Size(247, 26)
        Me.cboFinishAt.TabIndex = 7
        '
        'chkNoFillCompleted
        '
        Me.chkNoFillCompleted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoFillCompleted.Location = New System.Drawing.Point(468, 116)
        Me.chkNoFillCompleted.Name = "chkNoFillCompleted"
        Me.chkNoFillCompleted.Size = New System.Drawing.Size(156, 72)
        Me.chkNoFillCompleted.TabIndex = 9
        Me.chkNoFillCompleted.Text = "Do not fill records that are already completed"
        Me.chkNoFillCompleted.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Khaki
        Me.Label4.Location = New System.Drawing.Point(332, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(292, 93)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Have you backed up your database before commencing?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Definitely recommended!"
        '
        'lstMsgs
        '
        Me.lstMsgs.FormattingEnabled = True
        Me.lstMsgs.ItemHeight = 18
        Me.lstMsgs.Location = New System.Drawing.Point(15, 402)
        Me.lstMsgs.Name = "lstMsgs"
        Me.lstMsgs.Size = New System.Drawing.Size(381, 184)
        Me.lstMsgs.TabIndex = 13
        '
        'cmdBegin
        '
        Me.cmdBegin.ForeColor = System.Drawing.Color.Black
        Me.cmdBegin.Location = New System.Drawing.Point(448, 402)
        Me.cmdBegin.Name = "cmdBegin"
        Me.cmdBegin.Size = New System.Drawing.Size(178, 38)
        Me.cmdBegin.TabIndex = 14
        Me.cmdBegin.Text = "&Start Processing"
        Me.cmdBegin.UseVisualStyleBackColor = True
        '
        'cmdPause
        '
        Me.cmdPause.Enabled = False
        Me.cmdPause.ForeColor = System.Drawing.Color.Black
        Me.cmdPause.Location = New System.Drawing.Point(448, 446)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(178, 30)
        Me.cmdPause.TabIndex = 15
        Me.cmdPause.Text = "&Pause Processing"
        Me.cmdPause.UseVisualStyleBackColor = True
        '
        'cmdFinished
        '
        Me.cmdFinished.ForeColor = System.Drawing.Color.Black
        Me.cmdFinished.Location = New System.Drawing.Point(448, 548)
        Me.cmdFinished.Name = "cmdFinished"
        Me.cmdFinished.Size = New System.Drawing.Size(178, 38)
        Me.cmdFinished.TabIndex = 17
        Me.cmdFinished.Text = "&Finished (Exit)"
        Me.cmdFinished.UseVisualStyleBackColor = True
        '
        'cmdEnd
        '
        Me.cmdEnd.Enabled = False
        Me.cmdEnd.ForeColor = System.Drawing.Color.Black
        Me.cmdEnd.Location = New System.Drawing.Point(448, 514)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(178, 28)
        Me.cmdEnd.TabIndex = 16
        Me.cmdEnd.Text = "&End the run"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Enabled = False
        Me.dtpStartDate.Location = New System.Drawing.Point(268, 116)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(156, 24)
        Me.dtpStartDate.TabIndex = 5
        '
        'dtpFinishDate
        '
        Me.dtpFinishDate.Enabled = False
        Me.dtpFinishDate.Location = New System.Drawing.Point(268, 179)
        Me.dtpFinishDate.Name = "dtpFinishDate"
        Me.dtpFinishDate.Size = New System.Drawing.Size(156, 24)
        Me.dtpFinishDate.TabIndex = 8
        '
        'chkGLCodes
        '
        Me.chkGLCodes.AutoSize = True
        Me.chkGLCodes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkGLCodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGLCodes.Location = New System.Drawing.Point(23, 220)
        Me.chkGLCodes.Name = "chkGLCodes"
        Me.chkGLCodes.Size = New System.Drawing.Size(363, 22)
        Me.chkGLCodes.TabIndex = 10
        Me.chkGLCodes.Text = "Fill using the Gabbitas-Loring regional codes"
        Me.chkGLCodes.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Khaki
        Me.Label5.Location = New System.Drawing.Point(20, 255)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(605, 135)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'chkUpdateLocations
        '
        Me.chkUpdateLocations.AutoSize = True
        Me.chkUpdateLocations.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUpdateLocations.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUpdateLocations.Location = New System.Drawing.Point(433, 220)
        Me.chkUpdateLocations.Name = "chkUpdateLocations"
        Me.chkUpdateLocations.Size = New System.Drawing.Size(191, 22)
        Me.chkUpdateLocations.TabIndex = 11
        Me.chkUpdateLocations.Text = "Update locations also"
        Me.chkUpdateLocations.UseVisualStyleBackColor = True
        '
        'lblUnpausing
        '
        Me.lblUnpausing.Location = New System.Drawing.Point(451, 481)
        Me.lblUnpausing.Name = "lblUnpausing"
        Me.lblUnpausing.Size = New System.Drawing.Size(172, 22)
        Me.lblUnpausing.TabIndex = 18
        Me.lblUnpausing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RefillGeoSeismicRegions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(657, 599)
        Me.Controls.Add(Me.lblUnpausing)
        Me.Controls.Add(Me.chkUpdateLocations)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkGLCodes)
        Me.Controls.Add(Me.dtpFinishDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.cmdFinished)
        Me.Controls.Add(Me.cmdPause)
        Me.Controls.Add(Me.cmdBegin)
        Me.Controls.Add(Me.lstMsgs)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkNoFillCompleted)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboFinishAt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboStartAt)
        Me.Controls.Add(Me.cboTables)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RefillGeoSeismicRegions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Refill GeoSeismic Regions Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTables As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartAt As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboFinishAt As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoFillCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstMsgs As System.Windows.Forms.ListBox
    Friend WithEvents cmdBegin As System.Windows.Forms.Button
    Friend WithEvents cmdPause As System.Windows.Forms.Button
    Friend WithEvents cmdFinished As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFinishDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkGLCodes As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkUpdateLocations As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnpausing As System.Windows.Forms.Label
End Class
