<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MagnitudesReport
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
        Dim ChartArea22 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend40 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea23 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend41 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea21 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend39 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea24 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend42 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MagnitudesReport))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnCreateCharts = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnShowHelp = New System.Windows.Forms.ToolStripButton()
        Me.tabctrlCharts = New System.Windows.Forms.TabControl()
        Me.tabMag5 = New System.Windows.Forms.TabPage()
        Me.chartM5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartM5Strip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnM5JPG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM5PNG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM5GIF = New System.Windows.Forms.ToolStripButton()
        Me.tabMag6 = New System.Windows.Forms.TabPage()
        Me.chartM6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartM6Strip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnM6JPG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM6PNG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM6GIF = New System.Windows.Forms.ToolStripButton()
        Me.tabMag7 = New System.Windows.Forms.TabPage()
        Me.chartM7 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartM7Strip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnM7JPG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM7PNG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM7GIF = New System.Windows.Forms.ToolStripButton()
        Me.tabMag8 = New System.Windows.Forms.TabPage()
        Me.chartM8 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartM8Strip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnM8JPG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM8PNG = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnM8GIF = New System.Windows.Forms.ToolStripButton()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.tabctrlChartSettings = New System.Windows.Forms.TabControl()
        Me.tabColumns = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdResetTitles = New System.Windows.Forms.Button()
        Me.opt52D = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkCalcM8 = New System.Windows.Forms.CheckBox()
        Me.opt52W = New System.Windows.Forms.RadioButton()
        Me.opt12 = New System.Windows.Forms.RadioButton()
        Me.chkCalcM7 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtM8Title = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkCalcM6 = New System.Windows.Forms.CheckBox()
        Me.txtM7Title = New System.Windows.Forms.TextBox()
        Me.txtM5Title = New System.Windows.Forms.TextBox()
        Me.chkCalcM5 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtM6Title = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabPie = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tabCustom = New System.Windows.Forms.TabPage()
        Me.pnlCustom = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudPeriods = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tabStatic = New System.Windows.Forms.TabPage()
        Me.gboxChartBack = New System.Windows.Forms.GroupBox()
        Me.cmdChartSurround = New System.Windows.Forms.Button()
        Me.lblChartBackColour = New System.Windows.Forms.Label()
        Me.cboChartAreaGradient = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.gboxLegends = New System.Windows.Forms.GroupBox()
        Me.lstLegendDock = New System.Windows.Forms.ListBox()
        Me.lstLegendAlign = New System.Windows.Forms.ListBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lstWeekEndDay = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpFinishDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.cboProvider = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkConvertMagnitudes = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sslblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.tabctrlCharts.SuspendLayout()
        Me.tabMag5.SuspendLayout()
        CType(Me.chartM5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.chartM5Strip.SuspendLayout()
        Me.tabMag6.SuspendLayout()
        CType(Me.chartM6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.chartM6Strip.SuspendLayout()
        Me.tabMag7.SuspendLayout()
        CType(Me.chartM7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.chartM7Strip.SuspendLayout()
        Me.tabMag8.SuspendLayout()
        CType(Me.chartM8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.chartM8Strip.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.tabctrlChartSettings.SuspendLayout()
        Me.tabColumns.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPie.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCustom.SuspendLayout()
        Me.pnlCustom.SuspendLayout()
        CType(Me.nudPeriods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStatic.SuspendLayout()
        Me.gboxChartBack.SuspendLayout()
        Me.gboxLegends.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCreateCharts, Me.tsbtnSaveSettings, Me.tsbtnExit, Me.tsbtnShowHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1046, 28)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnCreateCharts
        '
        Me.tsbtnCreateCharts.Image = CType(resources.GetObject("tsbtnCreateCharts.Image"), System.Drawing.Image)
        Me.tsbtnCreateCharts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCreateCharts.Name = "tsbtnCreateCharts"
        Me.tsbtnCreateCharts.Size = New System.Drawing.Size(153, 25)
        Me.tsbtnCreateCharts.Text = "&Create The Charts"
        '
        'tsbtnSaveSettings
        '
        Me.tsbtnSaveSettings.Image = My.Resources.Resources.save_16
        Me.tsbtnSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveSettings.Name = "tsbtnSaveSettings"
        Me.tsbtnSaveSettings.Size = New System.Drawing.Size(213, 25)
        Me.tsbtnSaveSettings.Text = "&Save The Current Settings "
        Me.tsbtnSaveSettings.ToolTipText = "Titles, Selections and WeekDay end are saved but dates are not "
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(103, 25)
        Me.tsbtnExit.Text = "&Exit Charts"
        '
        'tsbtnShowHelp
        '
        Me.tsbtnShowHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnShowHelp.Image = My.Resources.Resources.help_16
        Me.tsbtnShowHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnShowHelp.Name = "tsbtnShowHelp"
        Me.tsbtnShowHelp.Size = New System.Drawing.Size(105, 25)
        Me.tsbtnShowHelp.Text = "Show &Help"
        '
        'tabctrlCharts
        '
        Me.tabctrlCharts.Controls.Add(Me.tabMag5)
        Me.tabctrlCharts.Controls.Add(Me.tabMag6)
        Me.tabctrlCharts.Controls.Add(Me.tabMag7)
        Me.tabctrlCharts.Controls.Add(Me.tabMag8)
        Me.tabctrlCharts.Controls.Add(Me.tabSettings)
        Me.tabctrlCharts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlCharts.ImageList = Me.ImageList1
        Me.tabctrlCharts.Location = New System.Drawing.Point(0, 28)
        Me.tabctrlCharts.Name = "tabctrlCharts"
        Me.tabctrlCharts.SelectedIndex = 0
        Me.tabctrlCharts.Size = New System.Drawing.Size(1046, 591)
        Me.tabctrlCharts.TabIndex = 1
        '
        'tabMag5
        '
        Me.tabMag5.Controls.Add(Me.chartM5)
        Me.tabMag5.Controls.Add(Me.chartM5Strip)
        Me.tabMag5.ImageIndex = 1
        Me.tabMag5.Location = New System.Drawing.Point(4, 27)
        Me.tabMag5.Name = "tabMag5"
        Me.tabMag5.Size = New System.Drawing.Size(1038, 560)
        Me.tabMag5.TabIndex = 3
        Me.tabMag5.Text = "Magnitude 5"
        Me.tabMag5.UseVisualStyleBackColor = True
        '
        'chartM5
        '
        Me.chartM5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.chartM5.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea22.Name = "ChartArea1"
        Me.chartM5.ChartAreas.Add(ChartArea22)
        Me.chartM5.Dock = System.Windows.Forms.DockStyle.Fill
        Legend40.Alignment = System.Drawing.StringAlignment.Center
        Legend40.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend40.Name = "Legend1"
        Me.chartM5.Legends.Add(Legend40)
        Me.chartM5.Location = New System.Drawing.Point(0, 25)
        Me.chartM5.Name = "chartM5"
        Series25.ChartArea = "ChartArea1"
        Series25.Legend = "Legend1"
        Series25.Name = "Series1"
        Me.chartM5.Series.Add(Series25)
        Me.chartM5.Size = New System.Drawing.Size(1038, 535)
        Me.chartM5.TabIndex = 0
        Me.chartM5.Text = "Chart1"
        '
        'chartM5Strip
        '
        Me.chartM5Strip.BackColor = System.Drawing.Color.White
        Me.chartM5Strip.Enabled = False
        Me.chartM5Strip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.chartM5Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbtnM5JPG, Me.tsbtnM5PNG, Me.tsbtnM5GIF})
        Me.chartM5Strip.Location = New System.Drawing.Point(0, 0)
        Me.chartM5Strip.Name = "chartM5Strip"
        Me.chartM5Strip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.chartM5Strip.Size = New System.Drawing.Size(1038, 25)
        Me.chartM5Strip.TabIndex = 2
        Me.chartM5Strip.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripLabel1.Text = "Save the Chart as:"
        '
        'tsbtnM5JPG
        '
        Me.tsbtnM5JPG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM5JPG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM5JPG.Name = "tsbtnM5JPG"
        Me.tsbtnM5JPG.Size = New System.Drawing.Size(46, 22)
        Me.tsbtnM5JPG.Text = "JPG"
        '
        'tsbtnM5PNG
        '
        Me.tsbtnM5PNG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM5PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM5PNG.Name = "tsbtnM5PNG"
        Me.tsbtnM5PNG.Size = New System.Drawing.Size(51, 22)
        Me.tsbtnM5PNG.Text = "PNG"
        '
        'tsbtnM5GIF
        '
        Me.tsbtnM5GIF.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM5GIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM5GIF.Name = "tsbtnM5GIF"
        Me.tsbtnM5GIF.Size = New System.Drawing.Size(44, 22)
        Me.tsbtnM5GIF.Text = "GIF"
        '
        'tabMag6
        '
        Me.tabMag6.Controls.Add(Me.chartM6)
        Me.tabMag6.Controls.Add(Me.chartM6Strip)
        Me.tabMag6.ImageIndex = 1
        Me.tabMag6.Location = New System.Drawing.Point(4, 27)
        Me.tabMag6.Name = "tabMag6"
        Me.tabMag6.Size = New System.Drawing.Size(1038, 560)
        Me.tabMag6.TabIndex = 0
        Me.tabMag6.Text = "Magnitude 6"
        Me.tabMag6.UseVisualStyleBackColor = True
        '
        'chartM6
        '
        Me.chartM6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.chartM6.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea23.Name = "ChartArea1"
        Me.chartM6.ChartAreas.Add(ChartArea23)
        Me.chartM6.Dock = System.Windows.Forms.DockStyle.Fill
        Legend41.Alignment = System.Drawing.StringAlignment.Center
        Legend41.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend41.Name = "Legend1"
        Me.chartM6.Legends.Add(Legend41)
        Me.chartM6.Location = New System.Drawing.Point(0, 25)
        Me.chartM6.Name = "chartM6"
        Series26.ChartArea = "ChartArea1"
        Series26.Legend = "Legend1"
        Series26.Name = "Series1"
        Me.chartM6.Series.Add(Series26)
        Me.chartM6.Size = New System.Drawing.Size(1038, 535)
        Me.chartM6.TabIndex = 2
        Me.chartM6.Text = "Chart1"
        '
        'chartM6Strip
        '
        Me.chartM6Strip.BackColor = System.Drawing.Color.White
        Me.chartM6Strip.Enabled = False
        Me.chartM6Strip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.chartM6Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tsbtnM6JPG, Me.tsbtnM6PNG, Me.tsbtnM6GIF})
        Me.chartM6Strip.Location = New System.Drawing.Point(0, 0)
        Me.chartM6Strip.Name = "chartM6Strip"
        Me.chartM6Strip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.chartM6Strip.Size = New System.Drawing.Size(1038, 25)
        Me.chartM6Strip.TabIndex = 3
        Me.chartM6Strip.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripLabel2.Text = "Save the Chart as:"
        '
        'tsbtnM6JPG
        '
        Me.tsbtnM6JPG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM6JPG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM6JPG.Name = "tsbtnM6JPG"
        Me.tsbtnM6JPG.Size = New System.Drawing.Size(46, 22)
        Me.tsbtnM6JPG.Text = "JPG"
        '
        'tsbtnM6PNG
        '
        Me.tsbtnM6PNG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM6PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM6PNG.Name = "tsbtnM6PNG"
        Me.tsbtnM6PNG.Size = New System.Drawing.Size(51, 22)
        Me.tsbtnM6PNG.Text = "PNG"
        '
        'tsbtnM6GIF
        '
        Me.tsbtnM6GIF.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM6GIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM6GIF.Name = "tsbtnM6GIF"
        Me.tsbtnM6GIF.Size = New System.Drawing.Size(44, 22)
        Me.tsbtnM6GIF.Text = "GIF"
        '
        'tabMag7
        '
        Me.tabMag7.Controls.Add(Me.chartM7)
        Me.tabMag7.Controls.Add(Me.chartM7Strip)
        Me.tabMag7.ImageIndex = 1
        Me.tabMag7.Location = New System.Drawing.Point(4, 27)
        Me.tabMag7.Name = "tabMag7"
        Me.tabMag7.Size = New System.Drawing.Size(1038, 560)
        Me.tabMag7.TabIndex = 1
        Me.tabMag7.Text = "Magnitude 7"
        Me.tabMag7.UseVisualStyleBackColor = True
        '
        'chartM7
        '
        Me.chartM7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.chartM7.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea21.Name = "ChartArea1"
        Me.chartM7.ChartAreas.Add(ChartArea21)
        Me.chartM7.Dock = System.Windows.Forms.DockStyle.Fill
        Legend39.Alignment = System.Drawing.StringAlignment.Center
        Legend39.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend39.Name = "Legend1"
        Me.chartM7.Legends.Add(Legend39)
        Me.chartM7.Location = New System.Drawing.Point(0, 25)
        Me.chartM7.Name = "chartM7"
        Series27.ChartArea = "ChartArea1"
        Series27.Legend = "Legend1"
        Series27.Name = "Series1"
        Me.chartM7.Series.Add(Series27)
        Me.chartM7.Size = New System.Drawing.Size(1038, 535)
        Me.chartM7.TabIndex = 1
        Me.chartM7.Text = "Chart1"
        '
        'chartM7Strip
        '
        Me.chartM7Strip.BackColor = System.Drawing.Color.White
        Me.chartM7Strip.Enabled = False
        Me.chartM7Strip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.chartM7Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tsbtnM7JPG, Me.tsbtnM7PNG, Me.tsbtnM7GIF})
        Me.chartM7Strip.Location = New System.Drawing.Point(0, 0)
        Me.chartM7Strip.Name = "chartM7Strip"
        Me.chartM7Strip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.chartM7Strip.Size = New System.Drawing.Size(1038, 25)
        Me.chartM7Strip.TabIndex = 2
        Me.chartM7Strip.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripLabel3.Text = "Save the Chart as:"
        '
        'tsbtnM7JPG
        '
        Me.tsbtnM7JPG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM7JPG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM7JPG.Name = "tsbtnM7JPG"
        Me.tsbtnM7JPG.Size = New System.Drawing.Size(46, 22)
        Me.tsbtnM7JPG.Text = "JPG"
        '
        'tsbtnM7PNG
        '
        Me.tsbtnM7PNG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM7PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM7PNG.Name = "tsbtnM7PNG"
        Me.tsbtnM7PNG.Size = New System.Drawing.Size(51, 22)
        Me.tsbtnM7PNG.Text = "PNG"
        '
        'tsbtnM7GIF
        '
        Me.tsbtnM7GIF.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM7GIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM7GIF.Name = "tsbtnM7GIF"
        Me.tsbtnM7GIF.Size = New System.Drawing.Size(44, 22)
        Me.tsbtnM7GIF.Text = "GIF"
        '
        'tabMag8
        '
        Me.tabMag8.Controls.Add(Me.chartM8)
        Me.tabMag8.Controls.Add(Me.chartM8Strip)
        Me.tabMag8.ImageIndex = 1
        Me.tabMag8.Location = New System.Drawing.Point(4, 27)
        Me.tabMag8.Name = "tabMag8"
        Me.tabMag8.Size = New System.Drawing.Size(1038, 560)
        Me.tabMag8.TabIndex = 2
        Me.tabMag8.Text = "Magnitude 8 +"
        Me.tabMag8.UseVisualStyleBackColor = True
        '
        'chartM8
        '
        Me.chartM8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.chartM8.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea24.Name = "ChartArea1"
        Me.chartM8.ChartAreas.Add(ChartArea24)
        Me.chartM8.Dock = System.Windows.Forms.DockStyle.Fill
        Legend42.Alignment = System.Drawing.StringAlignment.Center
        Legend42.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend42.Name = "Legend1"
        Me.chartM8.Legends.Add(Legend42)
        Me.chartM8.Location = New System.Drawing.Point(0, 25)
        Me.chartM8.Name = "chartM8"
        Series28.ChartArea = "ChartArea1"
        Series28.Legend = "Legend1"
        Series28.Name = "Series1"
        Me.chartM8.Series.Add(Series28)
        Me.chartM8.Size = New System.Drawing.Size(1038, 535)
        Me.chartM8.TabIndex = 1
        Me.chartM8.Text = "Chart1"
        '
        'chartM8Strip
        '
        Me.chartM8Strip.BackColor = System.Drawing.Color.White
        Me.chartM8Strip.Enabled = False
        Me.chartM8Strip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.chartM8Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.tsbtnM8JPG, Me.tsbtnM8PNG, Me.tsbtnM8GIF})
        Me.chartM8Strip.Location = New System.Drawing.Point(0, 0)
        Me.chartM8Strip.Name = "chartM8Strip"
        Me.chartM8Strip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.chartM8Strip.Size = New System.Drawing.Size(1038, 25)
        Me.chartM8Strip.TabIndex = 2
        Me.chartM8Strip.Text = "ToolStrip1"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripLabel4.Text = "Save the Chart as:"
        '
        'tsbtnM8JPG
        '
        Me.tsbtnM8JPG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM8JPG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM8JPG.Name = "tsbtnM8JPG"
        Me.tsbtnM8JPG.Size = New System.Drawing.Size(46, 22)
        Me.tsbtnM8JPG.Text = "JPG"
        '
        'tsbtnM8PNG
        '
        Me.tsbtnM8PNG.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM8PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM8PNG.Name = "tsbtnM8PNG"
        Me.tsbtnM8PNG.Size = New System.Drawing.Size(51, 22)
        Me.tsbtnM8PNG.Text = "PNG"
        '
        'tsbtnM8GIF
        '
        Me.tsbtnM8GIF.Image = My.Resources.Resources.pictures_16
        Me.tsbtnM8GIF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnM8GIF.Name = "tsbtnM8GIF"
        Me.tsbtnM8GIF.Size = New System.Drawing.Size(44, 22)
        Me.tsbtnM8GIF.Text = "GIF"
        '
        'tabSettings
        '
        Me.tabSettings.AutoScroll = True
        Me.tabSettings.Controls.Add(Me.tabctrlChartSettings)
        Me.tabSettings.Controls.Add(Me.dtpFinishDate)
        Me.tabSettings.Controls.Add(Me.dtpStartDate)
        Me.tabSettings.Controls.Add(Me.cboProvider)
        Me.tabSettings.Controls.Add(Me.Label12)
        Me.tabSettings.Controls.Add(Me.Label10)
        Me.tabSettings.Controls.Add(Me.Label9)
        Me.tabSettings.Controls.Add(Me.chkConvertMagnitudes)
        Me.tabSettings.ImageIndex = 0
        Me.tabSettings.Location = New System.Drawing.Point(4, 27)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Size = New System.Drawing.Size(1038, 560)
        Me.tabSettings.TabIndex = 4
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.ToolTipText = "Set up the form"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'tabctrlChartSettings
        '
        Me.tabctrlChartSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabctrlChartSettings.Controls.Add(Me.tabColumns)
        Me.tabctrlChartSettings.Controls.Add(Me.tabPie)
        Me.tabctrlChartSettings.Controls.Add(Me.tabCustom)
        Me.tabctrlChartSettings.Controls.Add(Me.tabStatic)
        Me.tabctrlChartSettings.Location = New System.Drawing.Point(0, 74)
        Me.tabctrlChartSettings.Name = "tabctrlChartSettings"
        Me.tabctrlChartSettings.SelectedIndex = 0
        Me.tabctrlChartSettings.Size = New System.Drawing.Size(1038, 486)
        Me.tabctrlChartSettings.TabIndex = 26
        '
        'tabColumns
        '
        Me.tabColumns.AutoScroll = True
        Me.tabColumns.Controls.Add(Me.PictureBox1)
        Me.tabColumns.Controls.Add(Me.cmdResetTitles)
        Me.tabColumns.Controls.Add(Me.opt52D)
        Me.tabColumns.Controls.Add(Me.Label14)
        Me.tabColumns.Controls.Add(Me.Label13)
        Me.tabColumns.Controls.Add(Me.chkCalcM8)
        Me.tabColumns.Controls.Add(Me.opt52W)
        Me.tabColumns.Controls.Add(Me.opt12)
        Me.tabColumns.Controls.Add(Me.chkCalcM7)
        Me.tabColumns.Controls.Add(Me.Label5)
        Me.tabColumns.Controls.Add(Me.txtM8Title)
        Me.tabColumns.Controls.Add(Me.Label1)
        Me.tabColumns.Controls.Add(Me.Label4)
        Me.tabColumns.Controls.Add(Me.chkCalcM6)
        Me.tabColumns.Controls.Add(Me.txtM7Title)
        Me.tabColumns.Controls.Add(Me.txtM5Title)
        Me.tabColumns.Controls.Add(Me.chkCalcM5)
        Me.tabColumns.Controls.Add(Me.Label3)
        Me.tabColumns.Controls.Add(Me.txtM6Title)
        Me.tabColumns.Controls.Add(Me.Label2)
        Me.tabColumns.Location = New System.Drawing.Point(4, 27)
        Me.tabColumns.Name = "tabColumns"
        Me.tabColumns.Padding = New System.Windows.Forms.Padding(3)
        Me.tabColumns.Size = New System.Drawing.Size(1030, 455)
        Me.tabColumns.TabIndex = 0
        Me.tabColumns.Text = "Magnitude Count Reports"
        Me.tabColumns.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.column_chart
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(10, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(118, 93)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'cmdResetTitles
        '
        Me.cmdResetTitles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResetTitles.Location = New System.Drawing.Point(870, 154)
        Me.cmdResetTitles.Name = "cmdResetTitles"
        Me.cmdResetTitles.Size = New System.Drawing.Size(119, 23)
        Me.cmdResetTitles.TabIndex = 25
        Me.cmdResetTitles.Text = "Re-set titles"
        Me.cmdResetTitles.UseVisualStyleBackColor = True
        Me.cmdResetTitles.Visible = False
        '
        'opt52D
        '
        Me.opt52D.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt52D.Checked = True
        Me.opt52D.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.opt52D.Location = New System.Drawing.Point(136, 26)
        Me.opt52D.Name = "opt52D"
        Me.opt52D.Size = New System.Drawing.Size(853, 25)
        Me.opt52D.TabIndex = 1
        Me.opt52D.TabStop = True
        Me.opt52D.Text = "Standard daily 52 week rolling counts with per day magnitude equivalents"
        Me.opt52D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt52D.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Firebrick
        Me.Label14.Location = New System.Drawing.Point(11, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(821, 18)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Format of the default text where '|magrange|' = the magnitude band, '|end|' = end" & _
            "ing date, '|provider|' = selected data source."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(11, 155)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(508, 20)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Chart of Magnitude |magrange| for period ending |end| Data from |provider|."
        '
        'chkCalcM8
        '
        Me.chkCalcM8.AutoSize = True
        Me.chkCalcM8.Checked = True
        Me.chkCalcM8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalcM8.Location = New System.Drawing.Point(229, 342)
        Me.chkCalcM8.Name = "chkCalcM8"
        Me.chkCalcM8.Size = New System.Drawing.Size(182, 22)
        Me.chkCalcM8.TabIndex = 19
        Me.chkCalcM8.Text = "Calculate Mag 8+ Chart"
        Me.chkCalcM8.UseVisualStyleBackColor = True
        '
        'opt52W
        '
        Me.opt52W.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt52W.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.opt52W.Location = New System.Drawing.Point(136, 51)
        Me.opt52W.Name = "opt52W"
        Me.opt52W.Size = New System.Drawing.Size(853, 25)
        Me.opt52W.TabIndex = 2
        Me.opt52W.Text = "Standard weekly 52 week rolling counts with per week magnitude equivalents"
        Me.opt52W.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt52W.UseVisualStyleBackColor = True
        '
        'opt12
        '
        Me.opt12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.opt12.Location = New System.Drawing.Point(134, 76)
        Me.opt12.Name = "opt12"
        Me.opt12.Size = New System.Drawing.Size(855, 25)
        Me.opt12.TabIndex = 3
        Me.opt12.Text = "Standard monthly 1 year rolling counts with per month magnitude equivalents"
        Me.opt12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt12.UseVisualStyleBackColor = True
        '
        'chkCalcM7
        '
        Me.chkCalcM7.AutoSize = True
        Me.chkCalcM7.Checked = True
        Me.chkCalcM7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalcM7.Location = New System.Drawing.Point(231, 285)
        Me.chkCalcM7.Name = "chkCalcM7"
        Me.chkCalcM7.Size = New System.Drawing.Size(173, 22)
        Me.chkCalcM7.TabIndex = 16
        Me.chkCalcM7.Text = "Calculate Mag 7 Chart"
        Me.chkCalcM7.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Firebrick
        Me.Label5.Location = New System.Drawing.Point(12, 391)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(995, 67)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'txtM8Title
        '
        Me.txtM8Title.Location = New System.Drawing.Point(14, 364)
        Me.txtM8Title.Name = "txtM8Title"
        Me.txtM8Title.Size = New System.Drawing.Size(975, 24)
        Me.txtM8Title.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 18)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Magnitude 5 Chart Title"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 18)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Magnitude 8+ Chart Title"
        '
        'chkCalcM6
        '
        Me.chkCalcM6.AutoSize = True
        Me.chkCalcM6.Checked = True
        Me.chkCalcM6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalcM6.Location = New System.Drawing.Point(231, 233)
        Me.chkCalcM6.Name = "chkCalcM6"
        Me.chkCalcM6.Size = New System.Drawing.Size(173, 22)
        Me.chkCalcM6.TabIndex = 13
        Me.chkCalcM6.Text = "Calculate Mag 6 Chart"
        Me.chkCalcM6.UseVisualStyleBackColor = True
        '
        'txtM7Title
        '
        Me.txtM7Title.Location = New System.Drawing.Point(14, 307)
        Me.txtM7Title.Name = "txtM7Title"
        Me.txtM7Title.Size = New System.Drawing.Size(975, 24)
        Me.txtM7Title.TabIndex = 17
        '
        'txtM5Title
        '
        Me.txtM5Title.Location = New System.Drawing.Point(14, 206)
        Me.txtM5Title.Name = "txtM5Title"
        Me.txtM5Title.Size = New System.Drawing.Size(975, 24)
        Me.txtM5Title.TabIndex = 11
        '
        'chkCalcM5
        '
        Me.chkCalcM5.AutoSize = True
        Me.chkCalcM5.Checked = True
        Me.chkCalcM5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalcM5.Location = New System.Drawing.Point(228, 184)
        Me.chkCalcM5.Name = "chkCalcM5"
        Me.chkCalcM5.Size = New System.Drawing.Size(173, 22)
        Me.chkCalcM5.TabIndex = 10
        Me.chkCalcM5.Text = "Calculate Mag 5 Chart"
        Me.chkCalcM5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 286)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 18)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Magnitude 7 Chart Title"
        '
        'txtM6Title
        '
        Me.txtM6Title.Location = New System.Drawing.Point(14, 255)
        Me.txtM6Title.Name = "txtM6Title"
        Me.txtM6Title.Size = New System.Drawing.Size(975, 24)
        Me.txtM6Title.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 18)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Magnitude 6 Chart Title"
        '
        'tabPie
        '
        Me.tabPie.AutoScroll = True
        Me.tabPie.Controls.Add(Me.Label16)
        Me.tabPie.Controls.Add(Me.PictureBox2)
        Me.tabPie.Location = New System.Drawing.Point(4, 27)
        Me.tabPie.Name = "tabPie"
        Me.tabPie.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPie.Size = New System.Drawing.Size(1030, 455)
        Me.tabPie.TabIndex = 1
        Me.tabPie.Text = "Energy Pie Charts"
        Me.tabPie.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(434, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(164, 25)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "COMING SOON"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.pie_chart
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(10, 26)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(118, 93)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'tabCustom
        '
        Me.tabCustom.AutoScroll = True
        Me.tabCustom.Controls.Add(Me.pnlCustom)
        Me.tabCustom.Location = New System.Drawing.Point(4, 27)
        Me.tabCustom.Name = "tabCustom"
        Me.tabCustom.Size = New System.Drawing.Size(1030, 455)
        Me.tabCustom.TabIndex = 2
        Me.tabCustom.Text = "Customised Reports"
        Me.tabCustom.UseVisualStyleBackColor = True
        '
        'pnlCustom
        '
        Me.pnlCustom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlCustom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCustom.Controls.Add(Me.Label15)
        Me.pnlCustom.Controls.Add(Me.cboPeriod)
        Me.pnlCustom.Controls.Add(Me.Label11)
        Me.pnlCustom.Controls.Add(Me.nudPeriods)
        Me.pnlCustom.Controls.Add(Me.Label8)
        Me.pnlCustom.Controls.Add(Me.Label7)
        Me.pnlCustom.Enabled = False
        Me.pnlCustom.Location = New System.Drawing.Point(3, 3)
        Me.pnlCustom.Name = "pnlCustom"
        Me.pnlCustom.Size = New System.Drawing.Size(1023, 449)
        Me.pnlCustom.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(433, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(164, 25)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "COMING SOON"
        '
        'cboPeriod
        '
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Items.AddRange(New Object() {"Day", "Week", "Month", "Lunar Month", "Year"})
        Me.cboPeriod.Location = New System.Drawing.Point(211, 32)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(162, 26)
        Me.cboPeriod.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(210, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 18)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Type of Period"
        '
        'nudPeriods
        '
        Me.nudPeriods.Location = New System.Drawing.Point(95, 33)
        Me.nudPeriods.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPeriods.Name = "nudPeriods"
        Me.nudPeriods.Size = New System.Drawing.Size(82, 24)
        Me.nudPeriods.TabIndex = 1
        Me.nudPeriods.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(87, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 18)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "No of Periods"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 447)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Custom" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Settings"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabStatic
        '
        Me.tabStatic.Controls.Add(Me.gboxChartBack)
        Me.tabStatic.Controls.Add(Me.gboxLegends)
        Me.tabStatic.Controls.Add(Me.lstWeekEndDay)
        Me.tabStatic.Controls.Add(Me.Label6)
        Me.tabStatic.Location = New System.Drawing.Point(4, 27)
        Me.tabStatic.Name = "tabStatic"
        Me.tabStatic.Size = New System.Drawing.Size(1030, 455)
        Me.tabStatic.TabIndex = 3
        Me.tabStatic.Text = "Static Settings"
        Me.tabStatic.UseVisualStyleBackColor = True
        '
        'gboxChartBack
        '
        Me.gboxChartBack.Controls.Add(Me.cmdChartSurround)
        Me.gboxChartBack.Controls.Add(Me.lblChartBackColour)
        Me.gboxChartBack.Controls.Add(Me.cboChartAreaGradient)
        Me.gboxChartBack.Controls.Add(Me.Label18)
        Me.gboxChartBack.Location = New System.Drawing.Point(187, 14)
        Me.gboxChartBack.Name = "gboxChartBack"
        Me.gboxChartBack.Size = New System.Drawing.Size(284, 142)
        Me.gboxChartBack.TabIndex = 13
        Me.gboxChartBack.TabStop = False
        Me.gboxChartBack.Text = "Chart Background"
        '
        'cmdChartSurround
        '
        Me.cmdChartSurround.Location = New System.Drawing.Point(171, 23)
        Me.cmdChartSurround.Name = "cmdChartSurround"
        Me.cmdChartSurround.Size = New System.Drawing.Size(93, 43)
        Me.cmdChartSurround.TabIndex = 8
        Me.cmdChartSurround.Text = "&Change"
        Me.cmdChartSurround.UseVisualStyleBackColor = True
        '
        'lblChartBackColour
        '
        Me.lblChartBackColour.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblChartBackColour.Location = New System.Drawing.Point(20, 23)
        Me.lblChartBackColour.Name = "lblChartBackColour"
        Me.lblChartBackColour.Size = New System.Drawing.Size(131, 42)
        Me.lblChartBackColour.TabIndex = 7
        Me.lblChartBackColour.Text = "Chart Area Colour"
        Me.lblChartBackColour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboChartAreaGradient
        '
        Me.cboChartAreaGradient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChartAreaGradient.FormattingEnabled = True
        Me.cboChartAreaGradient.Items.AddRange(New Object() {"None", "Left-Right", "Top-Bottom", "Centre", "Diagonal Left", "Diagonal Right", "Diagonal Centre", "Vertical Centre"})
        Me.cboChartAreaGradient.Location = New System.Drawing.Point(23, 97)
        Me.cboChartAreaGradient.Name = "cboChartAreaGradient"
        Me.cboChartAreaGradient.Size = New System.Drawing.Size(205, 26)
        Me.cboChartAreaGradient.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(20, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 18)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Chart Area Gradient Style"
        '
        'gboxLegends
        '
        Me.gboxLegends.Controls.Add(Me.lstLegendDock)
        Me.gboxLegends.Controls.Add(Me.lstLegendAlign)
        Me.gboxLegends.Controls.Add(Me.Label19)
        Me.gboxLegends.Controls.Add(Me.Label17)
        Me.gboxLegends.Location = New System.Drawing.Point(486, 14)
        Me.gboxLegends.Name = "gboxLegends"
        Me.gboxLegends.Size = New System.Drawing.Size(515, 142)
        Me.gboxLegends.TabIndex = 12
        Me.gboxLegends.TabStop = False
        Me.gboxLegends.Text = "Legends"
        '
        'lstLegendDock
        '
        Me.lstLegendDock.FormattingEnabled = True
        Me.lstLegendDock.ItemHeight = 18
        Me.lstLegendDock.Items.AddRange(New Object() {"Top", "Right", "Bottom", "Left"})
        Me.lstLegendDock.Location = New System.Drawing.Point(342, 24)
        Me.lstLegendDock.Name = "lstLegendDock"
        Me.lstLegendDock.Size = New System.Drawing.Size(112, 76)
        Me.lstLegendDock.TabIndex = 3
        '
        'lstLegendAlign
        '
        Me.lstLegendAlign.FormattingEnabled = True
        Me.lstLegendAlign.ItemHeight = 18
        Me.lstLegendAlign.Items.AddRange(New Object() {"Near", "Centre", "Far"})
        Me.lstLegendAlign.Location = New System.Drawing.Point(114, 24)
        Me.lstLegendAlign.Name = "lstLegendAlign"
        Me.lstLegendAlign.Size = New System.Drawing.Size(112, 58)
        Me.lstLegendAlign.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(251, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 18)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Docking"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 18)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Alignment"
        '
        'lstWeekEndDay
        '
        Me.lstWeekEndDay.FormattingEnabled = True
        Me.lstWeekEndDay.ItemHeight = 18
        Me.lstWeekEndDay.Items.AddRange(New Object() {"Friday", "Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday"})
        Me.lstWeekEndDay.Location = New System.Drawing.Point(14, 26)
        Me.lstWeekEndDay.Name = "lstWeekEndDay"
        Me.lstWeekEndDay.Size = New System.Drawing.Size(147, 130)
        Me.lstWeekEndDay.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 18)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Week end day"
        '
        'dtpFinishDate
        '
        Me.dtpFinishDate.Location = New System.Drawing.Point(258, 27)
        Me.dtpFinishDate.Name = "dtpFinishDate"
        Me.dtpFinishDate.Size = New System.Drawing.Size(175, 24)
        Me.dtpFinishDate.TabIndex = 3
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Enabled = False
        Me.dtpStartDate.Location = New System.Drawing.Point(14, 27)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(175, 24)
        Me.dtpStartDate.TabIndex = 2
        '
        'cboProvider
        '
        Me.cboProvider.FormattingEnabled = True
        Me.cboProvider.Location = New System.Drawing.Point(462, 29)
        Me.cboProvider.Name = "cboProvider"
        Me.cboProvider.Size = New System.Drawing.Size(237, 26)
        Me.cboProvider.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(459, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 18)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Provider"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(255, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 18)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Finishing Date"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(11, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Commencing Date"
        '
        'chkConvertMagnitudes
        '
        Me.chkConvertMagnitudes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkConvertMagnitudes.Location = New System.Drawing.Point(705, 19)
        Me.chkConvertMagnitudes.Name = "chkConvertMagnitudes"
        Me.chkConvertMagnitudes.Size = New System.Drawing.Size(282, 46)
        Me.chkConvertMagnitudes.TabIndex = 8
        Me.chkConvertMagnitudes.Text = "Convert mb and ML magnitudes to their approximate Mw equivalent"
        Me.chkConvertMagnitudes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkConvertMagnitudes.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "application.png")
        Me.ImageList1.Images.SetKeyName(1, "graph.png")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 619)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1046, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sslblInfo
        '
        Me.sslblInfo.Name = "sslblInfo"
        Me.sslblInfo.Size = New System.Drawing.Size(1031, 17)
        Me.sslblInfo.Spring = True
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.SolidColorOnly = True
        '
        'MagnitudesReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1046, 641)
        Me.Controls.Add(Me.tabctrlCharts)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MagnitudesReport"
        Me.Text = "Magnitudes / Counts / Energy Charts"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabctrlCharts.ResumeLayout(False)
        Me.tabMag5.ResumeLayout(False)
        Me.tabMag5.PerformLayout()
        CType(Me.chartM5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.chartM5Strip.ResumeLayout(False)
        Me.chartM5Strip.PerformLayout()
        Me.tabMag6.ResumeLayout(False)
        Me.tabMag6.PerformLayout()
        CType(Me.chartM6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.chartM6Strip.ResumeLayout(False)
        Me.chartM6Strip.PerformLayout()
        Me.tabMag7.ResumeLayout(False)
        Me.tabMag7.PerformLayout()
        CType(Me.chartM7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.chartM7Strip.ResumeLayout(False)
        Me.chartM7Strip.PerformLayout()
        Me.tabMag8.ResumeLayout(False)
        Me.tabMag8.PerformLayout()
        CType(Me.chartM8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.chartM8Strip.ResumeLayout(False)
        Me.chartM8Strip.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.tabctrlChartSettings.ResumeLayout(False)
        Me.tabColumns.ResumeLayout(False)
        Me.tabColumns.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPie.ResumeLayout(False)
        Me.tabPie.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCustom.ResumeLayout(False)
        Me.pnlCustom.ResumeLayout(False)
        Me.pnlCustom.PerformLayout()
        CType(Me.nudPeriods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStatic.ResumeLayout(False)
        Me.tabStatic.PerformLayout()
        Me.gboxChartBack.ResumeLayout(False)
        Me.gboxChartBack.PerformLayout()
        Me.gboxLegends.ResumeLayout(False)
        Me.gboxLegends.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnCreateCharts As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabctrlCharts As System.Windows.Forms.TabControl
    Friend WithEvents tabMag5 As System.Windows.Forms.TabPage
    Friend WithEvents chartM5 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabMag6 As System.Windows.Forms.TabPage
    Friend WithEvents chartM6 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabMag7 As System.Windows.Forms.TabPage
    Friend WithEvents chartM7 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabMag8 As System.Windows.Forms.TabPage
    Friend WithEvents chartM8 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sslblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents txtM5Title As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents opt52W As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lstWeekEndDay As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtM8Title As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtM7Title As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtM6Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents opt52D As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCustom As System.Windows.Forms.Panel
    Friend WithEvents dtpFinishDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudPeriods As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents opt12 As System.Windows.Forms.RadioButton
    Friend WithEvents chkConvertMagnitudes As System.Windows.Forms.CheckBox
    Friend WithEvents tsbtnSaveSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkCalcM8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalcM7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalcM6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalcM5 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProvider As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tsbtnShowHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents chartM5Strip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnM5JPG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM5PNG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM5GIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents chartM6Strip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnM6JPG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM6PNG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM6GIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents chartM7Strip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnM7JPG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM7PNG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM7GIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents chartM8Strip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnM8JPG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM8PNG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnM8GIF As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdResetTitles As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tabctrlChartSettings As System.Windows.Forms.TabControl
    Friend WithEvents tabColumns As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabPie As System.Windows.Forms.TabPage
    Friend WithEvents tabCustom As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tabStatic As System.Windows.Forms.TabPage
    Friend WithEvents cmdChartSurround As System.Windows.Forms.Button
    Friend WithEvents lblChartBackColour As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cboChartAreaGradient As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents gboxChartBack As System.Windows.Forms.GroupBox
    Friend WithEvents gboxLegends As System.Windows.Forms.GroupBox
    Friend WithEvents lstLegendDock As System.Windows.Forms.ListBox
    Friend WithEvents lstLegendAlign As System.Windows.Forms.ListBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
