<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDeDupeResolver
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
        Me.dgvAutoID1 = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dgvAutoID2 = New System.Windows.Forms.DataGridView
        Me.dgvFormerValues = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdDeDupe = New System.Windows.Forms.Button
        Me.cmdForward = New System.Windows.Forms.Button
        Me.cmdBack = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optRemoveSecondID = New System.Windows.Forms.RadioButton
        Me.optRemoveFirstID = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optNoRenum = New System.Windows.Forms.RadioButton
        Me.optRenumAll = New System.Windows.Forms.RadioButton
        Me.optRenumMainOnlyFromLastFV = New System.Windows.Forms.RadioButton
        Me.optRenumFVOnly = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkRemoveMarkedFV = New System.Windows.Forms.CheckBox
        Me.lblProvider = New System.Windows.Forms.Label
        Me.chkReset = New System.Windows.Forms.CheckBox
        Me.cmdGoLeft = New System.Windows.Forms.Button
        Me.cmdGoRight = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdAutoResolve = New System.Windows.Forms.Button
        Me.lblTotals = New System.Windows.Forms.Label
        CType(Me.dgvAutoID1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAutoID2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFormerValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvAutoID1
        '
        Me.dgvAutoID1.AllowUserToAddRows = False
        Me.dgvAutoID1.AllowUserToDeleteRows = False
        Me.dgvAutoID1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAutoID1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAutoID1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAutoID1.Location = New System.Drawing.Point(12, 29)
        Me.dgvAutoID1.Name = "dgvAutoID1"
        Me.dgvAutoID1.RowHeadersVisible = False
        Me.dgvAutoID1.Size = New System.Drawing.Size(884, 78)
        Me.dgvAutoID1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "First Auto ID in Main Data File"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Second Auto ID in Main Data File"
        '
        'dgvAutoID2
        '
        Me.dgvAutoID2.AllowUserToAddRows = False
        Me.dgvAutoID2.AllowUserToDeleteRows = False
        Me.dgvAutoID2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAutoID2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAutoID2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAutoID2.Location = New System.Drawing.Point(12, 144)
        Me.dgvAutoID2.Name = "dgvAutoID2"
        Me.dgvAutoID2.RowHeadersVisible = False
        Me.dgvAutoID2.Size = New System.Drawing.Size(884, 76)
        Me.dgvAutoID2.TabIndex = 4
        '
        'dgvFormerValues
        '
        Me.dgvFormerValues.AllowUserToAddRows = False
        Me.dgvFormerValues.AllowUserToDeleteRows = False
        Me.dgvFormerValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFormerValues.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFormerValues.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFormerValues.Location = New System.Drawing.Point(12, 259)
        Me.dgvFormerValues.Name = "dgvFormerValues"
        Me.dgvFormerValues.RowHeadersVisible = False
        Me.dgvFormerValues.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFormerValues.Size = New System.Drawing.Size(884, 190)
        Me.dgvFormerValues.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 238)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(291, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Former Values records based on Quake ID"
        '
        'cmdDeDupe
        '
        Me.cmdDeDupe.Location = New System.Drawing.Point(763, 611)
        Me.cmdDeDupe.Name = "cmdDeDupe"
        Me.cmdDeDupe.Size = New System.Drawing.Size(132, 79)
        Me.cmdDeDupe.TabIndex = 10
        Me.cmdDeDupe.Text = "Do It!"
        Me.cmdDeDupe.UseVisualStyleBackColor = True
        '
        'cmdForward
        '
        Me.cmdForward.Location = New System.Drawing.Point(839, 469)
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(56, 46)
        Me.cmdForward.TabIndex = 11
        Me.cmdForward.Text = ">>>"
        Me.cmdForward.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(763, 469)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(56, 46)
        Me.cmdBack.TabIndex = 12
        Me.cmdBack.Text = "<<<"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optRemoveSecondID)
        Me.GroupBox1.Controls.Add(Me.optRemoveFirstID)
        Me.GroupBox1.Location = New System.Drawing.Point(461, 457)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 91)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Data Deletions"
        '
        'optRemoveSecondID
        '
        Me.optRemoveSecondID.Checked = True
        Me.optRemoveSecondID.Location = New System.Drawing.Point(17, 51)
        Me.optRemoveSecondID.Name = "optRemoveSecondID"
        Me.optRemoveSecondID.Size = New System.Drawing.Size(265, 22)
        Me.optRemoveSecondID.TabIndex = 11
        Me.optRemoveSecondID.TabStop = True
        Me.optRemoveSecondID.Text = "Remove the second Auto ID"
        Me.optRemoveSecondID.UseVisualStyleBackColor = True
        '
        'optRemoveFirstID
        '
        Me.optRemoveFirstID.Location = New System.Drawing.Point(17, 23)
        Me.optRemoveFirstID.Name = "optRemoveFirstID"
        Me.optRemoveFirstID.Size = New System.Drawing.Size(265, 22)
        Me.optRemoveFirstID.TabIndex = 10
        Me.optRemoveFirstID.Text = "Remove the first Auto ID"
        Me.optRemoveFirstID.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optNoRenum)
        Me.GroupBox2.Controls.Add(Me.optRenumAll)
        Me.GroupBox2.Controls.Add(Me.optRenumMainOnlyFromLastFV)
        Me.GroupBox2.Controls.Add(Me.optRenumFVOnly)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 457)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(429, 233)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Version Renumbering Options"
        '
        'optNoRenum
        '
        Me.optNoRenum.Checked = True
        Me.optNoRenum.Location = New System.Drawing.Point(18, 26)
        Me.optNoRenum.Name = "optNoRenum"
        Me.optNoRenum.Size = New System.Drawing.Size(297, 32)
        Me.optNoRenum.TabIndex = 3
        Me.optNoRenum.TabStop = True
        Me.optNoRenum.Text = "No renumbering needed"
        Me.optNoRenum.UseVisualStyleBackColor = True
        '
        'optRenumAll
        '
        Me.optRenumAll.Location = New System.Drawing.Point(18, 62)
        Me.optRenumAll.Name = "optRenumAll"
        Me.optRenumAll.Size = New System.Drawing.Size(405, 52)
        Me.optRenumAll.TabIndex = 2
        Me.optRenumAll.Text = "Renumber ALL from 1 (This must be set for auto-resolve to handle quakes with revi" & _
            "sions)"
        Me.optRenumAll.UseVisualStyleBackColor = True
        '
        'optRenumMainOnlyFromLastFV
        '
        Me.optRenumMainOnlyFromLastFV.Location = New System.Drawing.Point(18, 158)
        Me.optRenumMainOnlyFromLastFV.Name = "optRenumMainOnlyFromLastFV"
        Me.optRenumMainOnlyFromLastFV.Size = New System.Drawing.Size(297, 50)
        Me.optRenumMainOnlyFromLastFV.TabIndex = 1
        Me.optRenumMainOnlyFromLastFV.Text = "Renumber Main Data from last Former Values number"
        Me.optRenumMainOnlyFromLastFV.UseVisualStyleBackColor = True
        '
        'optRenumFVOnly
        '
        Me.optRenumFVOnly.Location = New System.Drawing.Point(18, 120)
        Me.optRenumFVOnly.Name = "optRenumFVOnly"
        Me.optRenumFVOnly.Size = New System.Drawing.Size(297, 32)
        Me.optRenumFVOnly.TabIndex = 0
        Me.optRenumFVOnly.Text = "Renumber Former Values from 1"
        Me.optRenumFVOnly.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRemoveMarkedFV)
        Me.GroupBox3.Location = New System.Drawing.Point(461, 554)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 108)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Former Values Deletions"
        '
        'chkRemoveMarkedFV
        '
        Me.chkRemoveMarkedFV.Location = New System.Drawing.Point(6, 28)
        Me.chkRemoveMarkedFV.Name = "chkRemoveMarkedFV"
        Me.chkRemoveMarkedFV.Size = New System.Drawing.Size(276, 22)
        Me.chkRemoveMarkedFV.TabIndex = 0
        Me.chkRemoveMarkedFV.Text = "Remove marked Former Values"
        Me.chkRemoveMarkedFV.UseVisualStyleBackColor = True
        '
        'lblProvider
        '
        Me.lblProvider.Location = New System.Drawing.Point(766, 529)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(128, 25)
        Me.lblProvider.TabIndex = 16
        Me.lblProvider.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkReset
        '
        Me.chkReset.AutoSize = True
        Me.chkReset.Checked = True
        Me.chkReset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReset.Location = New System.Drawing.Point(491, 668)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(226, 22)
        Me.chkReset.TabIndex = 17
        Me.chkReset.Text = "Reset after selection accepted"
        Me.chkReset.UseVisualStyleBackColor = True
        '
        'cmdGoLeft
        '
        Me.cmdGoLeft.Location = New System.Drawing.Point(769, 111)
        Me.cmdGoLeft.Name = "cmdGoLeft"
        Me.cmdGoLeft.Size = New System.Drawing.Size(53, 27)
        Me.cmdGoLeft.TabIndex = 18
        Me.cmdGoLeft.Text = "<<"
        Me.cmdGoLeft.UseVisualStyleBackColor = True
        '
        'cmdGoRight
        '
        Me.cmdGoRight.Location = New System.Drawing.Point(828, 111)
        Me.cmdGoRight.Name = "cmdGoRight"
        Me.cmdGoRight.Size = New System.Drawing.Size(53, 27)
        Me.cmdGoRight.TabIndex = 19
        Me.cmdGoRight.Text = ">>"
        Me.cmdGoRight.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(488, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(275, 26)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Scroll controls"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdAutoResolve
        '
        Me.cmdAutoResolve.Location = New System.Drawing.Point(763, 531)
        Me.cmdAutoResolve.Name = "cmdAutoResolve"
        Me.cmdAutoResolve.Size = New System.Drawing.Size(133, 37)
        Me.cmdAutoResolve.TabIndex = 21
        Me.cmdAutoResolve.Text = "&Auto-Resolve"
        Me.cmdAutoResolve.UseVisualStyleBackColor = True
        '
        'lblTotals
        '
        Me.lblTotals.Location = New System.Drawing.Point(434, 8)
        Me.lblTotals.Name = "lblTotals"
        Me.lblTotals.Size = New System.Drawing.Size(460, 19)
        Me.lblTotals.TabIndex = 22
        '
        'FDeDupeResolver
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(908, 702)
        Me.Controls.Add(Me.lblTotals)
        Me.Controls.Add(Me.cmdAutoResolve)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdGoRight)
        Me.Controls.Add(Me.cmdGoLeft)
        Me.Controls.Add(Me.chkReset)
        Me.Controls.Add(Me.lblProvider)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdForward)
        Me.Controls.Add(Me.cmdDeDupe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvFormerValues)
        Me.Controls.Add(Me.dgvAutoID2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvAutoID1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FDeDupeResolver"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "De-Duplication Resolver"
        CType(Me.dgvAutoID1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAutoID2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFormerValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvAutoID1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvAutoID2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFormerValues As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdDeDupe As System.Windows.Forms.Button
    Friend WithEvents cmdForward As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optRemoveSecondID As System.Windows.Forms.RadioButton
    Friend WithEvents optRemoveFirstID As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optRenumMainOnlyFromLastFV As System.Windows.Forms.RadioButton
    Friend WithEvents optRenumFVOnly As System.Windows.Forms.RadioButton
    Friend WithEvents optRenumAll As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRemoveMarkedFV As System.Windows.Forms.CheckBox
    Friend WithEvents optNoRenum As System.Windows.Forms.RadioButton
    Friend WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox
    Friend WithEvents cmdGoLeft As System.Windows.Forms.Button
    Friend WithEvents cmdGoRight As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdAutoResolve As System.Windows.Forms.Button
    Friend WithEvents lblTotals As System.Windows.Forms.Label

End Class
