<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FProviders
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gboxProviders = New System.Windows.Forms.GroupBox()
        Me.chkUSGS = New System.Windows.Forms.CheckBox()
        Me.chkEMSC = New System.Windows.Forms.CheckBox()
        Me.chkGNTNZ = New System.Windows.Forms.CheckBox()
        Me.chkPotsdam = New System.Windows.Forms.CheckBox()
        Me.chkAUST = New System.Windows.Forms.CheckBox()
        Me.chkJMA = New System.Windows.Forms.CheckBox()
        Me.chkNRCAN = New System.Windows.Forms.CheckBox()
        Me.chkUK = New System.Windows.Forms.CheckBox()
        Me.chkGRNOA = New System.Windows.Forms.CheckBox()
        Me.chkIRAN = New System.Windows.Forms.CheckBox()
        Me.chkVEDUR = New System.Windows.Forms.CheckBox()
        Me.chkANSS = New System.Windows.Forms.CheckBox()
        Me.chkCent = New System.Windows.Forms.CheckBox()
        Me.gboxDisplay = New System.Windows.Forms.GroupBox()
        Me.chkAutoRefresh = New System.Windows.Forms.CheckBox()
        Me.chkSuspendAR = New System.Windows.Forms.CheckBox()
        Me.chkMultiSelect = New System.Windows.Forms.CheckBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.gboxProviders.SuspendLayout()
        Me.gboxDisplay.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxProviders
        '
        Me.gboxProviders.Controls.Add(Me.chkUSGS)
        Me.gboxProviders.Controls.Add(Me.chkEMSC)
        Me.gboxProviders.Controls.Add(Me.chkGNTNZ)
        Me.gboxProviders.Controls.Add(Me.chkPotsdam)
        Me.gboxProviders.Controls.Add(Me.chkAUST)
        Me.gboxProviders.Controls.Add(Me.chkJMA)
        Me.gboxProviders.Controls.Add(Me.chkNRCAN)
        Me.gboxProviders.Controls.Add(Me.chkUK)
        Me.gboxProviders.Controls.Add(Me.chkGRNOA)
        Me.gboxProviders.Controls.Add(Me.chkIRAN)
        Me.gboxProviders.Controls.Add(Me.chkVEDUR)
        Me.gboxProviders.Controls.Add(Me.chkANSS)
        Me.gboxProviders.Controls.Add(Me.chkCent)
        Me.gboxProviders.Location = New System.Drawing.Point(6, 6)
        Me.gboxProviders.Name = "gboxProviders"
        Me.gboxProviders.Size = New System.Drawing.Size(230, 314)
        Me.gboxProviders.TabIndex = 0
        Me.gboxProviders.TabStop = False
        Me.gboxProviders.Text = "Providers to list"
        '
        'chkUSGS
        '
        Me.chkUSGS.AutoSize = True
        Me.chkUSGS.Location = New System.Drawing.Point(10, 22)
        Me.chkUSGS.Name = "chkUSGS"
        Me.chkUSGS.Size = New System.Drawing.Size(210, 20)
        Me.chkUSGS.TabIndex = 0
        Me.chkUSGS.Text = "USGS"
        Me.chkUSGS.UseVisualStyleBackColor = True
        '
        'chkEMSC
        '
        Me.chkEMSC.AutoSize = True
        Me.chkEMSC.Location = New System.Drawing.Point(10, 44)
        Me.chkEMSC.Name = "chkEMSC"
        Me.chkEMSC.Size = New System.Drawing.Size(210, 20)
        Me.chkEMSC.TabIndex = 1
        Me.chkEMSC.Text = "EMSC"
        Me.chkEMSC.UseVisualStyleBackColor = True
        '
        'chkGNTNZ
        '
        Me.chkGNTNZ.AutoSize = True
        Me.chkGNTNZ.Location = New System.Drawing.Point(10, 66)
        Me.chkGNTNZ.Name = "chkGNTNZ"
        Me.chkGNTNZ.Size = New System.Drawing.Size(210, 20)
        Me.chkGNTNZ.TabIndex = 2
        Me.chkGNTNZ.Text = "GeoNet NZ"
        Me.chkGNTNZ.UseVisualStyleBackColor = True
        '
        'chkPotsdam
        '
        Me.chkPotsdam.AutoSize = True
        Me.chkPotsdam.Location = New System.Drawing.Point(10, 88)
        Me.chkPotsdam.Name = "chkPotsdam"
        Me.chkPotsdam.Size = New System.Drawing.Size(210, 20)
        Me.chkPotsdam.TabIndex = 3
        Me.chkPotsdam.Text = "GFZ Potsdam"
        Me.chkPotsdam.UseVisualStyleBackColor = True
        '
        'chkAUST
        '
        Me.chkAUST.AutoSize = True
        Me.chkAUST.Location = New System.Drawing.Point(10, 110)
        Me.chkAUST.Name = "chkAUST"
        Me.chkAUST.Size = New System.Drawing.Size(210, 20)
        Me.chkAUST.TabIndex = 4
        Me.chkAUST.Text = "Geoscience Australia"
        Me.chkAUST.UseVisualStyleBackColor = True
        '
        'chkJMA
        '
        Me.chkJMA.AutoSize = True
        Me.chkJMA.Location = New System.Drawing.Point(10, 132)
        Me.chkJMA.Name = "chkJMA"
        Me.chkJMA.Size = New System.Drawing.Size(210, 20)
        Me.chkJMA.TabIndex = 5
        Me.chkJMA.Text = "JMA"
        Me.chkJMA.UseVisualStyleBackColor = True
        '
        'chkNRCAN
        '
        Me.chkNRCAN.AutoSize = True
        Me.chkNRCAN.Location = New System.Drawing.Point(10, 154)
        Me.chkNRCAN.Name = "chkNRCAN"
        Me.chkNRCAN.Size = New System.Drawing.Size(210, 20)
        Me.chkNRCAN.TabIndex = 6
        Me.chkNRCAN.Text = "NRCan"
        Me.chkNRCAN.UseVisualStyleBackColor = True
        '
        'chkUK
        '
        Me.chkUK.AutoSize = True
        Me.chkUK.Location = New System.Drawing.Point(10, 176)
        Me.chkUK.Name = "chkUK"
        Me.chkUK.Size = New System.Drawing.Size(210, 20)
        Me.chkUK.TabIndex = 7
        Me.chkUK.Text = "BGS UK"
        Me.chkUK.UseVisualStyleBackColor = True
        '
        'chkGRNOA
        '
        Me.chkGRNOA.AutoSize = True
        Me.chkGRNOA.Location = New System.Drawing.Point(10, 198)
        Me.chkGRNOA.Name = "chkGRNOA"
        Me.chkGRNOA.Size = New System.Drawing.Size(210, 20)
        Me.chkGRNOA.TabIndex = 8
        Me.chkGRNOA.Text = "NOA Greece"
        Me.chkGRNOA.UseVisualStyleBackColor = True
        '
        'chkIRAN
        '
        Me.chkIRAN.AutoSize = True
        Me.chkIRAN.Location = New System.Drawing.Point(10, 220)
        Me.chkIRAN.Name = "chkIRAN"
        Me.chkIRAN.Size = New System.Drawing.Size(210, 20)
        Me.chkIRAN.TabIndex = 9
        Me.chkIRAN.Text = "IRSC Iran"
        Me.chkIRAN.UseVisualStyleBackColor = True
        '
        'chkVEDUR
        '
        Me.chkVEDUR.AutoSize = True
        Me.chkVEDUR.Location = New System.Drawing.Point(10, 242)
        Me.chkVEDUR.Name = "chkVEDUR"
        Me.chkVEDUR.Size = New System.Drawing.Size(210, 20)
        Me.chkVEDUR.TabIndex = 10
        Me.chkVEDUR.Text = "IMO Iceland"
        Me.chkVEDUR.UseVisualStyleBackColor = True
        '
        'chkANSS
        '
        Me.chkANSS.AutoSize = True
        Me.chkANSS.Location = New System.Drawing.Point(10, 264)
        Me.chkANSS.Name = "chkANSS"
        Me.chkANSS.Size = New System.Drawing.Size(210, 20)
        Me.chkANSS.TabIndex = 11
        Me.chkANSS.Text = "ANSS Catalogue"
        Me.chkANSS.UseVisualStyleBackColor = True
        '
        'chkCent
        '
        Me.chkCent.AutoSize = True
        Me.chkCent.Location = New System.Drawing.Point(10, 286)
        Me.chkCent.Name = "chkCent"
        Me.chkCent.Size = New System.Drawing.Size(210, 20)
        Me.chkCent.TabIndex = 12
        Me.chkCent.Text = "Centennial Catalogue"
        Me.chkCent.UseVisualStyleBackColor = True
        '
        'gboxDisplay
        '
        Me.gboxDisplay.Controls.Add(Me.chkAutoRefresh)
        Me.gboxDisplay.Controls.Add(Me.chkSuspendAR)
        Me.gboxDisplay.Controls.Add(Me.chkMultiSelect)
        Me.gboxDisplay.Location = New System.Drawing.Point(6, 328)
        Me.gboxDisplay.Name = "gboxDisplay"
        Me.gboxDisplay.Size = New System.Drawing.Size(230, 94)
        Me.gboxDisplay.TabIndex = 1
        Me.gboxDisplay.TabStop = False
        Me.gboxDisplay.Text = "This list"
        '
        'chkAutoRefresh
        '
        Me.chkAutoRefresh.AutoSize = True
        Me.chkAutoRefresh.Location = New System.Drawing.Point(10, 22)
        Me.chkAutoRefresh.Name = "chkAutoRefresh"
        Me.chkAutoRefresh.Size = New System.Drawing.Size(210, 20)
        Me.chkAutoRefresh.TabIndex = 0
        Me.chkAutoRefresh.Text = "Auto-refresh every 5 minutes"
        Me.chkAutoRefresh.UseVisualStyleBackColor = True
        '
        'chkSuspendAR
        '
        Me.chkSuspendAR.AutoSize = True
        Me.chkSuspendAR.Location = New System.Drawing.Point(10, 44)
        Me.chkSuspendAR.Name = "chkSuspendAR"
        Me.chkSuspendAR.Size = New System.Drawing.Size(210, 20)
        Me.chkSuspendAR.TabIndex = 1
        Me.chkSuspendAR.Text = "Suspend auto-refresh for this list"
        Me.chkSuspendAR.UseVisualStyleBackColor = True
        '
        'chkMultiSelect
        '
        Me.chkMultiSelect.AutoSize = True
        Me.chkMultiSelect.Location = New System.Drawing.Point(10, 66)
        Me.chkMultiSelect.Name = "chkMultiSelect"
        Me.chkMultiSelect.Size = New System.Drawing.Size(210, 20)
        Me.chkMultiSelect.TabIndex = 2
        Me.chkMultiSelect.Text = "Multi-select rows (exports selected rows)"
        Me.chkMultiSelect.UseVisualStyleBackColor = True
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(6, 430)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(230, 28)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = "Refresh The List"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'FProviders
        '
        Me.AllowEndUserDocking = False
        Me.AutoHidePortion = 250.0R
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(242, 470)
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.gboxDisplay)
        Me.Controls.Add(Me.gboxProviders)
        Me.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft
        Me.Name = "FProviders"
        Me.Text = "Providers"
        Me.gboxProviders.ResumeLayout(False)
        Me.gboxProviders.PerformLayout()
        Me.gboxDisplay.ResumeLayout(False)
        Me.gboxDisplay.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxProviders As System.Windows.Forms.GroupBox
    Friend WithEvents chkUSGS As System.Windows.Forms.CheckBox
    Friend WithEvents chkEMSC As System.Windows.Forms.CheckBox
    Friend WithEvents chkGNTNZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkPotsdam As System.Windows.Forms.CheckBox
    Friend WithEvents chkAUST As System.Windows.Forms.CheckBox
    Friend WithEvents chkJMA As System.Windows.Forms.CheckBox
    Friend WithEvents chkNRCAN As System.Windows.Forms.CheckBox
    Friend WithEvents chkUK As System.Windows.Forms.CheckBox
    Friend WithEvents chkGRNOA As System.Windows.Forms.CheckBox
    Friend WithEvents chkIRAN As System.Windows.Forms.CheckBox
    Friend WithEvents chkVEDUR As System.Windows.Forms.CheckBox
    Friend WithEvents chkANSS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCent As System.Windows.Forms.CheckBox
    Friend WithEvents gboxDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuspendAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultiSelect As System.Windows.Forms.CheckBox
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
End Class
