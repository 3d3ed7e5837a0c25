<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSpaceWeather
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSpaceWeather))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picLaymans = New System.Windows.Forms.PictureBox()
        Me.picTopLeft = New System.Windows.Forms.PictureBox()
        Me.picTopMiddle = New System.Windows.Forms.PictureBox()
        Me.picBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picBottomMiddle = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvLay = New System.Windows.Forms.DataGridView()
        Me.c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblLaymansSynopsis = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sslblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssbtnChangeType = New System.Windows.Forms.ToolStripDropDownButton()
        Me.sslblType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssmnuGIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssmnuJPG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssmnuPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picLaymans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopMiddle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottomMiddle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.picLaymans, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.picTopLeft, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picTopMiddle, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picBottomLeft, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.picBottomMiddle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(950, 643)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'picLaymans
        '
        Me.picLaymans.BackColor = System.Drawing.Color.Gray
        Me.picLaymans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picLaymans.ErrorImage = CType(resources.GetObject("picLaymans.ErrorImage"), System.Drawing.Image)
        Me.picLaymans.ImageLocation = ""
        Me.picLaymans.Location = New System.Drawing.Point(635, 324)
        Me.picLaymans.Name = "picLaymans"
        Me.picLaymans.Size = New System.Drawing.Size(312, 316)
        Me.picLaymans.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLaymans.TabIndex = 5
        Me.picLaymans.TabStop = False
        Me.picLaymans.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.picLaymans, "Sunspots & Flux")
        '
        'picTopLeft
        '
        Me.picTopLeft.BackColor = System.Drawing.Color.Gray
        Me.picTopLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTopLeft.ErrorImage = CType(resources.GetObject("picTopLeft.ErrorImage"), System.Drawing.Image)
        Me.picTopLeft.ImageLocation = ""
        Me.picTopLeft.Location = New System.Drawing.Point(3, 3)
        Me.picTopLeft.Name = "picTopLeft"
        Me.picTopLeft.Size = New System.Drawing.Size(310, 315)
        Me.picTopLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTopLeft.TabIndex = 0
        Me.picTopLeft.TabStop = False
        Me.picTopLeft.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.picTopLeft, "Solar Wind")
        '
        'picTopMiddle
        '
        Me.picTopMiddle.BackColor = System.Drawing.Color.Gray
        Me.picTopMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTopMiddle.ErrorImage = CType(resources.GetObject("picTopMiddle.ErrorImage"), System.Drawing.Image)
        Me.picTopMiddle.ImageLocation = ""
        Me.picTopMiddle.Location = New System.Drawing.Point(319, 3)
        Me.picTopMiddle.Name = "picTopMiddle"
        Me.picTopMiddle.Size = New System.Drawing.Size(310, 315)
        Me.picTopMiddle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTopMiddle.TabIndex = 1
        Me.picTopMiddle.TabStop = False
        Me.picTopMiddle.Tag = "1"
        '
        'picBottomLeft
        '
        Me.picBottomLeft.BackColor = System.Drawing.Color.Gray
        Me.picBottomLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBottomLeft.ErrorImage = CType(resources.GetObject("picBottomLeft.ErrorImage"), System.Drawing.Image)
        Me.picBottomLeft.ImageLocation = ""
        Me.picBottomLeft.Location = New System.Drawing.Point(3, 324)
        Me.picBottomLeft.Name = "picBottomLeft"
        Me.picBottomLeft.Size = New System.Drawing.Size(310, 316)
        Me.picBottomLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBottomLeft.TabIndex = 2
        Me.picBottomLeft.TabStop = False
        Me.picBottomLeft.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.picBottomLeft, "Induction Magnetometer at Gakona")
        '
        'picBottomMiddle
        '
        Me.picBottomMiddle.BackColor = System.Drawing.Color.Gray
        Me.picBottomMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBottomMiddle.ErrorImage = CType(resources.GetObject("picBottomMiddle.ErrorImage"), System.Drawing.Image)
        Me.picBottomMiddle.ImageLocation = ""
        Me.picBottomMiddle.Location = New System.Drawing.Point(319, 324)
        Me.picBottomMiddle.Name = "picBottomMiddle"
        Me.picBottomMiddle.Size = New System.Drawing.Size(310, 316)
        Me.picBottomMiddle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBottomMiddle.TabIndex = 3
        Me.picBottomMiddle.TabStop = False
        Me.picBottomMiddle.Tag = "1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvLay)
        Me.Panel1.Controls.Add(Me.lblLaymansSynopsis)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(635, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 315)
        Me.Panel1.TabIndex = 4
        '
        'dgvLay
        '
        Me.dgvLay.AllowUserToAddRows = False
        Me.dgvLay.AllowUserToDeleteRows = False
        Me.dgvLay.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLay.ColumnHeadersVisible = False
        Me.dgvLay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c1, Me.c2, Me.c3, Me.c4})
        Me.dgvLay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLay.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLay.Location = New System.Drawing.Point(0, 108)
        Me.dgvLay.MultiSelect = False
        Me.dgvLay.Name = "dgvLay"
        Me.dgvLay.ReadOnly = True
        Me.dgvLay.RowHeadersVisible = False
        Me.dgvLay.Size = New System.Drawing.Size(312, 207)
        Me.dgvLay.TabIndex = 6
        '
        'c1
        '
        Me.c1.HeaderText = "Col 1"
        Me.c1.Name = "c1"
        Me.c1.ReadOnly = True
        Me.c1.Width = 5
        '
        'c2
        '
        Me.c2.HeaderText = "Col 2"
        Me.c2.Name = "c2"
        Me.c2.ReadOnly = True
        Me.c2.Width = 5
        '
        'c3
        '
        Me.c3.HeaderText = "Col 3"
        Me.c3.Name = "c3"
        Me.c3.ReadOnly = True
        Me.c3.Width = 5
        '
        'c4
        '
        Me.c4.HeaderText = "Col 4"
        Me.c4.Name = "c4"
        Me.c4.ReadOnly = True
        Me.c4.Width = 5
        '
        'lblLaymansSynopsis
        '
        Me.lblLaymansSynopsis.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLaymansSynopsis.Location = New System.Drawing.Point(0, 30)
        Me.lblLaymansSynopsis.Name = "lblLaymansSynopsis"
        Me.lblLaymansSynopsis.Size = New System.Drawing.Size(312, 78)
        Me.lblLaymansSynopsis.TabIndex = 7
        Me.lblLaymansSynopsis.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 30)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Layman's Sunspot Count"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssbtnChangeType, Me.sslblType, Me.sslblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 643)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(950, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sslblMsg
        '
        Me.sslblMsg.Name = "sslblMsg"
        Me.sslblMsg.Size = New System.Drawing.Size(778, 17)
        Me.sslblMsg.Spring = True
        Me.sslblMsg.Text = "Left click to advance image, right click for preview where you can set the save"
        '
        'ssbtnChangeType
        '
        Me.ssbtnChangeType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ssbtnChangeType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssmnuGIF, Me.ssmnuJPG, Me.ssmnuPNG})
        Me.ssbtnChangeType.Image = CType(resources.GetObject("ssbtnChangeType.Image"), System.Drawing.Image)
        Me.ssbtnChangeType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ssbtnChangeType.Name = "ssbtnChangeType"
        Me.ssbtnChangeType.Size = New System.Drawing.Size(102, 20)
        Me.ssbtnChangeType.Text = "Change Format"
        Me.ssbtnChangeType.ToolTipText = "Change the image format type"
        '
        'sslblType
        '
        Me.sslblType.Name = "sslblType"
        Me.sslblType.Size = New System.Drawing.Size(24, 17)
        Me.sslblType.Text = "GIF"
        '
        'ssmnuGIF
        '
        Me.ssmnuGIF.Name = "ssmnuGIF"
        Me.ssmnuGIF.Size = New System.Drawing.Size(98, 22)
        Me.ssmnuGIF.Text = "GIF"
        '
        'ssmnuJPG
        '
        Me.ssmnuJPG.Name = "ssmnuJPG"
        Me.ssmnuJPG.Size = New System.Drawing.Size(98, 22)
        Me.ssmnuJPG.Text = "JPG"
        '
        'ssmnuPNG
        '
        Me.ssmnuPNG.Name = "ssmnuPNG"
        Me.ssmnuPNG.Size = New System.Drawing.Size(98, 22)
        Me.ssmnuPNG.Text = "PNG"
        '
        'FSpaceWeather
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(950, 665)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "FSpaceWeather"
        Me.Text = "Space Weather Indicators"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picLaymans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopMiddle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottomMiddle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvLay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picTopMiddle As System.Windows.Forms.PictureBox
    Friend WithEvents picBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picBottomMiddle As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picLaymans As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvLay As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLaymansSynopsis As System.Windows.Forms.Label
    Friend WithEvents c1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sslblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssbtnChangeType As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ssmnuGIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssmnuJPG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssmnuPNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sslblType As System.Windows.Forms.ToolStripStatusLabel
End Class
