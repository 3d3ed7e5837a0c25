<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEditPhrases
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
        Me.lstPhrases = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdFinished = New System.Windows.Forms.Button()
        Me.gboxEdit = New System.Windows.Forms.GroupBox()
        Me.cmdSavePhrase = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPhrase = New System.Windows.Forms.TextBox()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.chkSaveMultiPart = New System.Windows.Forms.CheckBox()
        Me.gboxEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "List Of Phrases"
        '
        'lstPhrases
        '
        Me.lstPhrases.FormattingEnabled = True
        Me.lstPhrases.ItemHeight = 16
        Me.lstPhrases.Location = New System.Drawing.Point(12, 28)
        Me.lstPhrases.Name = "lstPhrases"
        Me.lstPhrases.Size = New System.Drawing.Size(317, 260)
        Me.lstPhrases.Sorted = True
        Me.lstPhrases.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(381, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(276, 59)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Click on a phrase in the list to edit it. You can change the text, or delete the " & _
    "item. Click on 'add' to create a new phrase."
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(352, 289)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(72, 27)
        Me.cmdDelete.TabIndex = 8
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(428, 289)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(72, 27)
        Me.cmdAdd.TabIndex = 7
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdFinished
        '
        Me.cmdFinished.Location = New System.Drawing.Point(596, 289)
        Me.cmdFinished.Name = "cmdFinished"
        Me.cmdFinished.Size = New System.Drawing.Size(86, 27)
        Me.cmdFinished.TabIndex = 5
        Me.cmdFinished.Text = "&Finished"
        Me.cmdFinished.UseVisualStyleBackColor = True
        '
        'gboxEdit
        '
        Me.gboxEdit.Controls.Add(Me.cmdSavePhrase)
        Me.gboxEdit.Controls.Add(Me.Label4)
        Me.gboxEdit.Controls.Add(Me.Label3)
        Me.gboxEdit.Controls.Add(Me.txtPhrase)
        Me.gboxEdit.Location = New System.Drawing.Point(352, 71)
        Me.gboxEdit.Name = "gboxEdit"
        Me.gboxEdit.Size = New System.Drawing.Size(329, 170)
        Me.gboxEdit.TabIndex = 4
        Me.gboxEdit.TabStop = False
        Me.gboxEdit.Text = "Editing Area"
        '
        'cmdSavePhrase
        '
        Me.cmdSavePhrase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePhrase.Location = New System.Drawing.Point(211, 135)
        Me.cmdSavePhrase.Name = "cmdSavePhrase"
        Me.cmdSavePhrase.Size = New System.Drawing.Size(107, 24)
        Me.cmdSavePhrase.TabIndex = 1
        Me.cmdSavePhrase.Text = "&Save this phrase"
        Me.cmdSavePhrase.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(283, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Edit the phrase and click on 'Save' when done."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(302, 36)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tip: Don't make search phrases too long. Only use sufficient letters to make the " & _
    "phrase unique."
        '
        'txtPhrase
        '
        Me.txtPhrase.Location = New System.Drawing.Point(12, 70)
        Me.txtPhrase.Name = "txtPhrase"
        Me.txtPhrase.Size = New System.Drawing.Size(306, 22)
        Me.txtPhrase.TabIndex = 0
        '
        'txtFirst
        '
        Me.txtFirst.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtFirst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFirst.Location = New System.Drawing.Point(265, 6)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(32, 15)
        Me.txtFirst.TabIndex = 0
        '
        'chkSaveMultiPart
        '
        Me.chkSaveMultiPart.AutoSize = True
        Me.chkSaveMultiPart.Location = New System.Drawing.Point(398, 257)
        Me.chkSaveMultiPart.Name = "chkSaveMultiPart"
        Me.chkSaveMultiPart.Size = New System.Drawing.Size(213, 20)
        Me.chkSaveMultiPart.TabIndex = 9
        Me.chkSaveMultiPart.Text = "Permit saving of multi-part filters"
        Me.chkSaveMultiPart.UseVisualStyleBackColor = True
        '
        'FEditPhrases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(694, 327)
        Me.Controls.Add(Me.chkSaveMultiPart)
        Me.Controls.Add(Me.txtFirst)
        Me.Controls.Add(Me.gboxEdit)
        Me.Controls.Add(Me.cmdFinished)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstPhrases)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FEditPhrases"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drop Down Phrases Editor"
        Me.gboxEdit.ResumeLayout(False)
        Me.gboxEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstPhrases As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdFinished As System.Windows.Forms.Button
    Friend WithEvents gboxEdit As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhrase As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdSavePhrase As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFirst As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveMultiPart As System.Windows.Forms.CheckBox
End Class
