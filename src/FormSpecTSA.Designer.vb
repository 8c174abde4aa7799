Partial Class FormSpecTSA
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title8 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title9 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title10 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TimeserieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeriodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SinusfitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BinaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageTimeSerie = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtNumberData = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdRange = New System.Windows.Forms.Button()
        Me.txtRangeto = New System.Windows.Forms.TextBox()
        Me.txtRangefrom = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmdTitle = New System.Windows.Forms.Button()
        Me.txtYaxis = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.RadioButtonNoTrend = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrder = New System.Windows.Forms.TextBox()
        Me.cmdTrend = New System.Windows.Forms.Button()
        Me.RadioButtonPolynom = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSpline = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtObservationTo = New System.Windows.Forms.TextBox()
        Me.txtObservationFrom = New System.Windows.Forms.TextBox()
        Me.txtObervationPeriod = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdOpenFile = New System.Windows.Forms.Button()
        Me.TabPagePDM = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCovers = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPDMTmin = New System.Windows.Forms.TextBox()
        Me.txtBins = New System.Windows.Forms.TextBox()
        Me.txtPDMTmax = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDeltaT = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.txtPDMPeriod = New System.Windows.Forms.TextBox()
        Me.cmdStopPDM = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdRunPDM = New System.Windows.Forms.Button()
        Me.TabPageSinusfit = New System.Windows.Forms.TabPage()
        Me.txtSinusFehlerGamma = New System.Windows.Forms.TextBox()
        Me.txtSinusFehlerT0 = New System.Windows.Forms.TextBox()
        Me.txtSinusFehlerAmplitude = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSinusFehlerPeriod = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtSinusMCLoop = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmdStopSinusMC = New System.Windows.Forms.Button()
        Me.cmdRunSinusMC = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtOrderSin = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.RadioButton2sin = New System.Windows.Forms.RadioButton()
        Me.RadioButton3sin = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonSinusOhne = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSinusOriginal = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSinusRMS = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSinusAmplitude = New System.Windows.Forms.TextBox()
        Me.txtSinusGamma = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSinusT0 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSinusPeriod = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdSinusfit = New System.Windows.Forms.Button()
        Me.TabPageBinary = New System.Windows.Forms.TabPage()
        Me.txtBinaryFehlerGamma = New System.Windows.Forms.TextBox()
        Me.txtBinaryFehlerT0 = New System.Windows.Forms.TextBox()
        Me.txtBinaryFehlerOmega = New System.Windows.Forms.TextBox()
        Me.txtBinaryFehlerE = New System.Windows.Forms.TextBox()
        Me.txtBinaryFehlerAmplitude = New System.Windows.Forms.TextBox()
        Me.txtBinaryFehlerPeriod = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtBinaryMCLoop = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmdStopBinaryMC = New System.Windows.Forms.Button()
        Me.cmdRunBinaryMC = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmdKepFit = New System.Windows.Forms.Button()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtKepOrder = New System.Windows.Forms.TextBox()
        Me.cmdKepTrend = New System.Windows.Forms.Button()
        Me.RadioButtonKepPoly = New System.Windows.Forms.RadioButton()
        Me.RadioButtonKepSpline = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2Binary = New System.Windows.Forms.RadioButton()
        Me.RadioButton1Binary = New System.Windows.Forms.RadioButton()
        Me.txtRMS = New System.Windows.Forms.TextBox()
        Me.cmdKepler = New System.Windows.Forms.Button()
        Me.txtKeplerGamma = New System.Windows.Forms.TextBox()
        Me.txtKeplerT0 = New System.Windows.Forms.TextBox()
        Me.txtKeplerOmega = New System.Windows.Forms.TextBox()
        Me.txtKeplerExcentrizität = New System.Windows.Forms.TextBox()
        Me.txtKeplerAmplitude = New System.Windows.Forms.TextBox()
        Me.txtKeplerPeriode = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPageTimeSerieG = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ChartTimeSerie = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPagePDMG = New System.Windows.Forms.TabPage()
        Me.RadioButtonPDMPhase = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPDMFunk = New System.Windows.Forms.RadioButton()
        Me.cmdOpenPDMChart = New System.Windows.Forms.Button()
        Me.cmdSavePDMPhase = New System.Windows.Forms.Button()
        Me.cmdSavePDMChart = New System.Windows.Forms.Button()
        Me.ChartPDM = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPageSinusfitG = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RBSinus3 = New System.Windows.Forms.RadioButton()
        Me.RBSinus1 = New System.Windows.Forms.RadioButton()
        Me.RBSinus2 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmdSaveSinusData = New System.Windows.Forms.Button()
        Me.ChartSinusfit = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPageBinaryG = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RBBinary2 = New System.Windows.Forms.RadioButton()
        Me.RBBinary3 = New System.Windows.Forms.RadioButton()
        Me.RBBinary1 = New System.Windows.Forms.RadioButton()
        Me.cmdSaveBinaryData = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChartBinary = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageTimeSerie.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPagePDM.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPageSinusfit.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.TabPageBinary.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPageTimeSerieG.SuspendLayout()
        CType(Me.ChartTimeSerie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePDMG.SuspendLayout()
        CType(Me.ChartPDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSinusfitG.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ChartSinusfit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBinaryG.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.ChartBinary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 701)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1036, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(320, 16)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TimeserieToolStripMenuItem, Me.PeriodToolStripMenuItem, Me.SinusfitToolStripMenuItem, Me.BinaryToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1036, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TimeserieToolStripMenuItem
        '
        Me.TimeserieToolStripMenuItem.Name = "TimeserieToolStripMenuItem"
        Me.TimeserieToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.TimeserieToolStripMenuItem.Text = "Time-Serie"
        '
        'PeriodToolStripMenuItem
        '
        Me.PeriodToolStripMenuItem.Name = "PeriodToolStripMenuItem"
        Me.PeriodToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.PeriodToolStripMenuItem.Text = "Period"
        '
        'SinusfitToolStripMenuItem
        '
        Me.SinusfitToolStripMenuItem.Name = "SinusfitToolStripMenuItem"
        Me.SinusfitToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SinusfitToolStripMenuItem.Text = "Sinusfit"
        '
        'BinaryToolStripMenuItem
        '
        Me.BinaryToolStripMenuItem.Name = "BinaryToolStripMenuItem"
        Me.BinaryToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.BinaryToolStripMenuItem.Text = "Binary"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1036, 677)
        Me.SplitContainer1.SplitterDistance = 320
        Me.SplitContainer1.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl1.Controls.Add(Me.TabPageTimeSerie)
        Me.TabControl1.Controls.Add(Me.TabPagePDM)
        Me.TabControl1.Controls.Add(Me.TabPageSinusfit)
        Me.TabControl1.Controls.Add(Me.TabPageBinary)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(320, 677)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageTimeSerie
        '
        Me.TabPageTimeSerie.AutoScroll = True
        Me.TabPageTimeSerie.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageTimeSerie.Controls.Add(Me.GroupBox9)
        Me.TabPageTimeSerie.Controls.Add(Me.cmdTitle)
        Me.TabPageTimeSerie.Controls.Add(Me.txtYaxis)
        Me.TabPageTimeSerie.Controls.Add(Me.Label5)
        Me.TabPageTimeSerie.Controls.Add(Me.GroupBox2)
        Me.TabPageTimeSerie.Controls.Add(Me.GroupBox1)
        Me.TabPageTimeSerie.Controls.Add(Me.cmdOpenFile)
        Me.TabPageTimeSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageTimeSerie.Location = New System.Drawing.Point(4, 4)
        Me.TabPageTimeSerie.Name = "TabPageTimeSerie"
        Me.TabPageTimeSerie.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTimeSerie.Size = New System.Drawing.Size(312, 651)
        Me.TabPageTimeSerie.TabIndex = 0
        Me.TabPageTimeSerie.Text = "Time-Serie"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox9.Controls.Add(Me.txtNumberData)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.cmdReset)
        Me.GroupBox9.Controls.Add(Me.cmdRange)
        Me.GroupBox9.Controls.Add(Me.txtRangeto)
        Me.GroupBox9.Controls.Add(Me.txtRangefrom)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 174)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(268, 136)
        Me.GroupBox9.TabIndex = 29
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Time range for analyze"
        '
        'txtNumberData
        '
        Me.txtNumberData.Location = New System.Drawing.Point(124, 79)
        Me.txtNumberData.Name = "txtNumberData"
        Me.txtNumberData.ReadOnly = True
        Me.txtNumberData.Size = New System.Drawing.Size(65, 20)
        Me.txtNumberData.TabIndex = 10
        Me.txtNumberData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "number of data points:"
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(152, 107)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(48, 23)
        Me.cmdReset.TabIndex = 10
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'cmdRange
        '
        Me.cmdRange.Location = New System.Drawing.Point(67, 107)
        Me.cmdRange.Name = "cmdRange"
        Me.cmdRange.Size = New System.Drawing.Size(79, 23)
        Me.cmdRange.TabIndex = 9
        Me.cmdRange.Text = "Show range"
        Me.cmdRange.UseVisualStyleBackColor = True
        '
        'txtRangeto
        '
        Me.txtRangeto.Location = New System.Drawing.Point(94, 47)
        Me.txtRangeto.Name = "txtRangeto"
        Me.txtRangeto.Size = New System.Drawing.Size(95, 20)
        Me.txtRangeto.TabIndex = 8
        Me.txtRangeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRangefrom
        '
        Me.txtRangefrom.Location = New System.Drawing.Point(94, 20)
        Me.txtRangefrom.Name = "txtRangefrom"
        Me.txtRangefrom.Size = New System.Drawing.Size(95, 20)
        Me.txtRangefrom.TabIndex = 7
        Me.txtRangefrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "to [JD]:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "from [JD]:"
        '
        'cmdTitle
        '
        Me.cmdTitle.Location = New System.Drawing.Point(226, 537)
        Me.cmdTitle.Name = "cmdTitle"
        Me.cmdTitle.Size = New System.Drawing.Size(58, 23)
        Me.cmdTitle.TabIndex = 28
        Me.cmdTitle.Text = "Update"
        Me.cmdTitle.UseVisualStyleBackColor = True
        '
        'txtYaxis
        '
        Me.txtYaxis.Location = New System.Drawing.Point(25, 539)
        Me.txtYaxis.Name = "txtYaxis"
        Me.txtYaxis.Size = New System.Drawing.Size(180, 20)
        Me.txtYaxis.TabIndex = 27
        Me.txtYaxis.Text = "RV [km/s]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 511)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Title Y-axis:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.RadioButtonNoTrend)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtOrder)
        Me.GroupBox2.Controls.Add(Me.cmdTrend)
        Me.GroupBox2.Controls.Add(Me.RadioButtonPolynom)
        Me.GroupBox2.Controls.Add(Me.RadioButtonSpline)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 316)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 183)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Removal long-term trend"
        '
        'TrackBar1
        '
        Me.TrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(86, 92)
        Me.TrackBar1.Maximum = 25
        Me.TrackBar1.Minimum = 12
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar1.Size = New System.Drawing.Size(168, 45)
        Me.TrackBar1.TabIndex = 16
        Me.TrackBar1.Value = 25
        '
        'RadioButtonNoTrend
        '
        Me.RadioButtonNoTrend.AutoSize = True
        Me.RadioButtonNoTrend.Checked = True
        Me.RadioButtonNoTrend.Location = New System.Drawing.Point(9, 24)
        Me.RadioButtonNoTrend.Name = "RadioButtonNoTrend"
        Me.RadioButtonNoTrend.Size = New System.Drawing.Size(94, 17)
        Me.RadioButtonNoTrend.TabIndex = 14
        Me.RadioButtonNoTrend.TabStop = True
        Me.RadioButtonNoTrend.Text = "no trend curve"
        Me.RadioButtonNoTrend.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(134, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 26)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "order in range of 1 to 20, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 is linear"
        '
        'txtOrder
        '
        Me.txtOrder.Location = New System.Drawing.Point(94, 54)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.Size = New System.Drawing.Size(34, 20)
        Me.txtOrder.TabIndex = 12
        Me.txtOrder.Text = "1"
        Me.txtOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdTrend
        '
        Me.cmdTrend.Location = New System.Drawing.Point(67, 143)
        Me.cmdTrend.Name = "cmdTrend"
        Me.cmdTrend.Size = New System.Drawing.Size(133, 23)
        Me.cmdTrend.TabIndex = 11
        Me.cmdTrend.Text = "Run"
        Me.cmdTrend.UseVisualStyleBackColor = True
        '
        'RadioButtonPolynom
        '
        Me.RadioButtonPolynom.AutoSize = True
        Me.RadioButtonPolynom.Location = New System.Drawing.Point(9, 55)
        Me.RadioButtonPolynom.Name = "RadioButtonPolynom"
        Me.RadioButtonPolynom.Size = New System.Drawing.Size(74, 17)
        Me.RadioButtonPolynom.TabIndex = 9
        Me.RadioButtonPolynom.Text = "polynomial"
        Me.RadioButtonPolynom.UseVisualStyleBackColor = True
        '
        'RadioButtonSpline
        '
        Me.RadioButtonSpline.AutoSize = True
        Me.RadioButtonSpline.Location = New System.Drawing.Point(9, 92)
        Me.RadioButtonSpline.Name = "RadioButtonSpline"
        Me.RadioButtonSpline.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonSpline.TabIndex = 10
        Me.RadioButtonSpline.Text = "spline"
        Me.RadioButtonSpline.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox1.Controls.Add(Me.txtObservationTo)
        Me.GroupBox1.Controls.Add(Me.txtObservationFrom)
        Me.GroupBox1.Controls.Add(Me.txtObervationPeriod)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 104)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Observation period"
        '
        'txtObservationTo
        '
        Me.txtObservationTo.Location = New System.Drawing.Point(94, 45)
        Me.txtObservationTo.Name = "txtObservationTo"
        Me.txtObservationTo.ReadOnly = True
        Me.txtObservationTo.Size = New System.Drawing.Size(95, 20)
        Me.txtObservationTo.TabIndex = 8
        Me.txtObservationTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtObservationFrom
        '
        Me.txtObservationFrom.Location = New System.Drawing.Point(94, 22)
        Me.txtObservationFrom.Name = "txtObservationFrom"
        Me.txtObservationFrom.ReadOnly = True
        Me.txtObservationFrom.Size = New System.Drawing.Size(95, 20)
        Me.txtObservationFrom.TabIndex = 7
        Me.txtObservationFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtObervationPeriod
        '
        Me.txtObervationPeriod.Location = New System.Drawing.Point(94, 73)
        Me.txtObervationPeriod.Name = "txtObervationPeriod"
        Me.txtObervationPeriod.ReadOnly = True
        Me.txtObervationPeriod.Size = New System.Drawing.Size(95, 20)
        Me.txtObervationPeriod.TabIndex = 6
        Me.txtObervationPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "span [days]:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "to [JD]:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "from [JD]:"
        '
        'cmdOpenFile
        '
        Me.cmdOpenFile.Location = New System.Drawing.Point(83, 22)
        Me.cmdOpenFile.Name = "cmdOpenFile"
        Me.cmdOpenFile.Size = New System.Drawing.Size(133, 23)
        Me.cmdOpenFile.TabIndex = 23
        Me.cmdOpenFile.Text = "Open Datafile"
        Me.cmdOpenFile.UseVisualStyleBackColor = True
        '
        'TabPagePDM
        '
        Me.TabPagePDM.AutoScroll = True
        Me.TabPagePDM.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePDM.Controls.Add(Me.GroupBox4)
        Me.TabPagePDM.Controls.Add(Me.GroupBox3)
        Me.TabPagePDM.Controls.Add(Me.txtPDMPeriod)
        Me.TabPagePDM.Controls.Add(Me.cmdStopPDM)
        Me.TabPagePDM.Controls.Add(Me.Label8)
        Me.TabPagePDM.Controls.Add(Me.cmdRunPDM)
        Me.TabPagePDM.Location = New System.Drawing.Point(4, 4)
        Me.TabPagePDM.Name = "TabPagePDM"
        Me.TabPagePDM.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePDM.Size = New System.Drawing.Size(312, 651)
        Me.TabPagePDM.TabIndex = 1
        Me.TabPagePDM.Text = "Period"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox4.Controls.Add(Me.txtCovers)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtPDMTmin)
        Me.GroupBox4.Controls.Add(Me.txtBins)
        Me.GroupBox4.Controls.Add(Me.txtPDMTmax)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtDeltaT)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(43, 116)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 236)
        Me.GroupBox4.TabIndex = 62
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Parameters:"
        '
        'txtCovers
        '
        Me.txtCovers.Location = New System.Drawing.Point(112, 200)
        Me.txtCovers.Name = "txtCovers"
        Me.txtCovers.Size = New System.Drawing.Size(40, 20)
        Me.txtCovers.TabIndex = 48
        Me.txtCovers.Text = "2"
        Me.txtCovers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Period from [days]:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Period to [days]:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Resolution [days]:"
        '
        'txtPDMTmin
        '
        Me.txtPDMTmin.Location = New System.Drawing.Point(112, 35)
        Me.txtPDMTmin.Name = "txtPDMTmin"
        Me.txtPDMTmin.Size = New System.Drawing.Size(73, 20)
        Me.txtPDMTmin.TabIndex = 39
        Me.txtPDMTmin.Text = "1"
        Me.txtPDMTmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBins
        '
        Me.txtBins.Location = New System.Drawing.Point(112, 165)
        Me.txtBins.Name = "txtBins"
        Me.txtBins.Size = New System.Drawing.Size(40, 20)
        Me.txtBins.TabIndex = 47
        Me.txtBins.Text = "5"
        Me.txtBins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPDMTmax
        '
        Me.txtPDMTmax.Location = New System.Drawing.Point(112, 70)
        Me.txtPDMTmax.Name = "txtPDMTmax"
        Me.txtPDMTmax.Size = New System.Drawing.Size(73, 20)
        Me.txtPDMTmax.TabIndex = 40
        Me.txtPDMTmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Number of covers:"
        '
        'txtDeltaT
        '
        Me.txtDeltaT.Location = New System.Drawing.Point(112, 106)
        Me.txtDeltaT.Name = "txtDeltaT"
        Me.txtDeltaT.Size = New System.Drawing.Size(73, 20)
        Me.txtDeltaT.TabIndex = 41
        Me.txtDeltaT.Text = "1"
        Me.txtDeltaT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Number of bins:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Location = New System.Drawing.Point(43, 22)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 88)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Use Time-Serie:"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(27, 59)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(145, 17)
        Me.RadioButton2.TabIndex = 54
        Me.RadioButton2.Text = " Long-term removed Data"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(27, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton1.TabIndex = 53
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Original Data "
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'txtPDMPeriod
        '
        Me.txtPDMPeriod.Location = New System.Drawing.Point(131, 452)
        Me.txtPDMPeriod.Name = "txtPDMPeriod"
        Me.txtPDMPeriod.Size = New System.Drawing.Size(88, 20)
        Me.txtPDMPeriod.TabIndex = 60
        Me.txtPDMPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdStopPDM
        '
        Me.cmdStopPDM.Location = New System.Drawing.Point(165, 377)
        Me.cmdStopPDM.Name = "cmdStopPDM"
        Me.cmdStopPDM.Size = New System.Drawing.Size(78, 23)
        Me.cmdStopPDM.TabIndex = 59
        Me.cmdStopPDM.Text = "Stop"
        Me.cmdStopPDM.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 455)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "Period [days]:"
        '
        'cmdRunPDM
        '
        Me.cmdRunPDM.Location = New System.Drawing.Point(43, 377)
        Me.cmdRunPDM.Name = "cmdRunPDM"
        Me.cmdRunPDM.Size = New System.Drawing.Size(116, 23)
        Me.cmdRunPDM.TabIndex = 57
        Me.cmdRunPDM.Text = "Run"
        Me.cmdRunPDM.UseVisualStyleBackColor = True
        '
        'TabPageSinusfit
        '
        Me.TabPageSinusfit.AutoScroll = True
        Me.TabPageSinusfit.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusFehlerGamma)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusFehlerT0)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusFehlerAmplitude)
        Me.TabPageSinusfit.Controls.Add(Me.Label34)
        Me.TabPageSinusfit.Controls.Add(Me.Label33)
        Me.TabPageSinusfit.Controls.Add(Me.Label32)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusFehlerPeriod)
        Me.TabPageSinusfit.Controls.Add(Me.Label31)
        Me.TabPageSinusfit.Controls.Add(Me.GroupBox10)
        Me.TabPageSinusfit.Controls.Add(Me.GroupBox7)
        Me.TabPageSinusfit.Controls.Add(Me.GroupBox6)
        Me.TabPageSinusfit.Controls.Add(Me.Label23)
        Me.TabPageSinusfit.Controls.Add(Me.TxtSinusRMS)
        Me.TabPageSinusfit.Controls.Add(Me.Label12)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusAmplitude)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusGamma)
        Me.TabPageSinusfit.Controls.Add(Me.Label15)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusT0)
        Me.TabPageSinusfit.Controls.Add(Me.Label14)
        Me.TabPageSinusfit.Controls.Add(Me.txtSinusPeriod)
        Me.TabPageSinusfit.Controls.Add(Me.Label13)
        Me.TabPageSinusfit.Controls.Add(Me.cmdSinusfit)
        Me.TabPageSinusfit.Location = New System.Drawing.Point(4, 4)
        Me.TabPageSinusfit.Name = "TabPageSinusfit"
        Me.TabPageSinusfit.Size = New System.Drawing.Size(312, 651)
        Me.TabPageSinusfit.TabIndex = 2
        Me.TabPageSinusfit.Text = "Sinusfit"
        '
        'txtSinusFehlerGamma
        '
        Me.txtSinusFehlerGamma.Location = New System.Drawing.Point(238, 233)
        Me.txtSinusFehlerGamma.Name = "txtSinusFehlerGamma"
        Me.txtSinusFehlerGamma.Size = New System.Drawing.Size(62, 20)
        Me.txtSinusFehlerGamma.TabIndex = 76
        Me.txtSinusFehlerGamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSinusFehlerT0
        '
        Me.txtSinusFehlerT0.Location = New System.Drawing.Point(238, 197)
        Me.txtSinusFehlerT0.Name = "txtSinusFehlerT0"
        Me.txtSinusFehlerT0.Size = New System.Drawing.Size(62, 20)
        Me.txtSinusFehlerT0.TabIndex = 75
        Me.txtSinusFehlerT0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSinusFehlerAmplitude
        '
        Me.txtSinusFehlerAmplitude.Location = New System.Drawing.Point(238, 160)
        Me.txtSinusFehlerAmplitude.Name = "txtSinusFehlerAmplitude"
        Me.txtSinusFehlerAmplitude.Size = New System.Drawing.Size(62, 20)
        Me.txtSinusFehlerAmplitude.TabIndex = 74
        Me.txtSinusFehlerAmplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(211, 236)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 13)
        Me.Label34.TabIndex = 73
        Me.Label34.Text = "+/-"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(211, 200)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(21, 13)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "+/-"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(211, 163)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 13)
        Me.Label32.TabIndex = 71
        Me.Label32.Text = "+/-"
        '
        'txtSinusFehlerPeriod
        '
        Me.txtSinusFehlerPeriod.Location = New System.Drawing.Point(237, 124)
        Me.txtSinusFehlerPeriod.Name = "txtSinusFehlerPeriod"
        Me.txtSinusFehlerPeriod.Size = New System.Drawing.Size(63, 20)
        Me.txtSinusFehlerPeriod.TabIndex = 70
        Me.txtSinusFehlerPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(210, 127)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 13)
        Me.Label31.TabIndex = 69
        Me.Label31.Text = "+/-"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtSinusMCLoop)
        Me.GroupBox10.Controls.Add(Me.Label30)
        Me.GroupBox10.Controls.Add(Me.cmdStopSinusMC)
        Me.GroupBox10.Controls.Add(Me.cmdRunSinusMC)
        Me.GroupBox10.Location = New System.Drawing.Point(21, 517)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(266, 100)
        Me.GroupBox10.TabIndex = 68
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Uncertainty (Monte Carlo Simulation):"
        '
        'txtSinusMCLoop
        '
        Me.txtSinusMCLoop.Location = New System.Drawing.Point(108, 29)
        Me.txtSinusMCLoop.Name = "txtSinusMCLoop"
        Me.txtSinusMCLoop.Size = New System.Drawing.Size(43, 20)
        Me.txtSinusMCLoop.TabIndex = 3
        Me.txtSinusMCLoop.Text = "200"
        Me.txtSinusMCLoop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(18, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(85, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "number of loops:"
        '
        'cmdStopSinusMC
        '
        Me.cmdStopSinusMC.Location = New System.Drawing.Point(108, 63)
        Me.cmdStopSinusMC.Name = "cmdStopSinusMC"
        Me.cmdStopSinusMC.Size = New System.Drawing.Size(75, 23)
        Me.cmdStopSinusMC.TabIndex = 1
        Me.cmdStopSinusMC.Text = "Stop"
        Me.cmdStopSinusMC.UseVisualStyleBackColor = True
        '
        'cmdRunSinusMC
        '
        Me.cmdRunSinusMC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRunSinusMC.Location = New System.Drawing.Point(14, 63)
        Me.cmdRunSinusMC.Name = "cmdRunSinusMC"
        Me.cmdRunSinusMC.Size = New System.Drawing.Size(75, 23)
        Me.cmdRunSinusMC.TabIndex = 0
        Me.cmdRunSinusMC.Text = "Run"
        Me.cmdRunSinusMC.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox7.Controls.Add(Me.Button5)
        Me.GroupBox7.Controls.Add(Me.TrackBar2)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.txtOrderSin)
        Me.GroupBox7.Controls.Add(Me.Button8)
        Me.GroupBox7.Controls.Add(Me.RadioButton2sin)
        Me.GroupBox7.Controls.Add(Me.RadioButton3sin)
        Me.GroupBox7.Location = New System.Drawing.Point(19, 357)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(268, 154)
        Me.GroupBox7.TabIndex = 67
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Removal long-term trend"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(141, 115)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 23)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Fit"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TrackBar2
        '
        Me.TrackBar2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(90, 67)
        Me.TrackBar2.Maximum = 25
        Me.TrackBar2.Minimum = 5
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar2.Size = New System.Drawing.Size(168, 45)
        Me.TrackBar2.TabIndex = 16
        Me.TrackBar2.Value = 25
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(138, 29)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(126, 26)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "order in range of 1 to 20, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 is linear"
        '
        'txtOrderSin
        '
        Me.txtOrderSin.Location = New System.Drawing.Point(98, 29)
        Me.txtOrderSin.Name = "txtOrderSin"
        Me.txtOrderSin.Size = New System.Drawing.Size(34, 20)
        Me.txtOrderSin.TabIndex = 12
        Me.txtOrderSin.Text = "1"
        Me.txtOrderSin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(17, 115)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(104, 23)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "Run"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'RadioButton2sin
        '
        Me.RadioButton2sin.AutoSize = True
        Me.RadioButton2sin.Checked = True
        Me.RadioButton2sin.Location = New System.Drawing.Point(13, 30)
        Me.RadioButton2sin.Name = "RadioButton2sin"
        Me.RadioButton2sin.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton2sin.TabIndex = 9
        Me.RadioButton2sin.TabStop = True
        Me.RadioButton2sin.Text = "polynomial"
        Me.RadioButton2sin.UseVisualStyleBackColor = True
        '
        'RadioButton3sin
        '
        Me.RadioButton3sin.AutoSize = True
        Me.RadioButton3sin.Location = New System.Drawing.Point(13, 67)
        Me.RadioButton3sin.Name = "RadioButton3sin"
        Me.RadioButton3sin.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton3sin.TabIndex = 10
        Me.RadioButton3sin.Text = "spline"
        Me.RadioButton3sin.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox6.Controls.Add(Me.RadioButtonSinusOhne)
        Me.GroupBox6.Controls.Add(Me.RadioButtonSinusOriginal)
        Me.GroupBox6.Location = New System.Drawing.Point(19, 18)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(195, 88)
        Me.GroupBox6.TabIndex = 66
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Use Time-Serie:"
        '
        'RadioButtonSinusOhne
        '
        Me.RadioButtonSinusOhne.AutoSize = True
        Me.RadioButtonSinusOhne.Location = New System.Drawing.Point(27, 59)
        Me.RadioButtonSinusOhne.Name = "RadioButtonSinusOhne"
        Me.RadioButtonSinusOhne.Size = New System.Drawing.Size(145, 17)
        Me.RadioButtonSinusOhne.TabIndex = 54
        Me.RadioButtonSinusOhne.Text = " Long-term removed Data"
        Me.RadioButtonSinusOhne.UseVisualStyleBackColor = True
        '
        'RadioButtonSinusOriginal
        '
        Me.RadioButtonSinusOriginal.AutoSize = True
        Me.RadioButtonSinusOriginal.Checked = True
        Me.RadioButtonSinusOriginal.Location = New System.Drawing.Point(27, 27)
        Me.RadioButtonSinusOriginal.Name = "RadioButtonSinusOriginal"
        Me.RadioButtonSinusOriginal.Size = New System.Drawing.Size(89, 17)
        Me.RadioButtonSinusOriginal.TabIndex = 53
        Me.RadioButtonSinusOriginal.TabStop = True
        Me.RadioButtonSinusOriginal.Text = "Original Data "
        Me.RadioButtonSinusOriginal.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 273)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(67, 13)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "RMS [km/s]:"
        '
        'TxtSinusRMS
        '
        Me.TxtSinusRMS.Location = New System.Drawing.Point(100, 270)
        Me.TxtSinusRMS.Name = "TxtSinusRMS"
        Me.TxtSinusRMS.Size = New System.Drawing.Size(104, 20)
        Me.TxtSinusRMS.TabIndex = 64
        Me.TxtSinusRMS.Text = "0"
        Me.TxtSinusRMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 163)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Amplitude [km/s]:"
        '
        'txtSinusAmplitude
        '
        Me.txtSinusAmplitude.Location = New System.Drawing.Point(100, 160)
        Me.txtSinusAmplitude.Name = "txtSinusAmplitude"
        Me.txtSinusAmplitude.Size = New System.Drawing.Size(104, 20)
        Me.txtSinusAmplitude.TabIndex = 27
        Me.txtSinusAmplitude.Text = "1"
        Me.txtSinusAmplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSinusGamma
        '
        Me.txtSinusGamma.Location = New System.Drawing.Point(100, 233)
        Me.txtSinusGamma.Name = "txtSinusGamma"
        Me.txtSinusGamma.Size = New System.Drawing.Size(104, 20)
        Me.txtSinusGamma.TabIndex = 26
        Me.txtSinusGamma.Text = "0"
        Me.txtSinusGamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 236)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Gamma [km/s]:"
        '
        'txtSinusT0
        '
        Me.txtSinusT0.Location = New System.Drawing.Point(100, 197)
        Me.txtSinusT0.Name = "txtSinusT0"
        Me.txtSinusT0.Size = New System.Drawing.Size(104, 20)
        Me.txtSinusT0.TabIndex = 24
        Me.txtSinusT0.Text = "0"
        Me.txtSinusT0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 200)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "T0 [JD]:"
        '
        'txtSinusPeriod
        '
        Me.txtSinusPeriod.Location = New System.Drawing.Point(100, 124)
        Me.txtSinusPeriod.Name = "txtSinusPeriod"
        Me.txtSinusPeriod.Size = New System.Drawing.Size(104, 20)
        Me.txtSinusPeriod.TabIndex = 22
        Me.txtSinusPeriod.Text = "1"
        Me.txtSinusPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Period [days]:"
        '
        'cmdSinusfit
        '
        Me.cmdSinusfit.Location = New System.Drawing.Point(47, 313)
        Me.cmdSinusfit.Name = "cmdSinusfit"
        Me.cmdSinusfit.Size = New System.Drawing.Size(195, 23)
        Me.cmdSinusfit.TabIndex = 20
        Me.cmdSinusfit.Text = "Fit"
        Me.cmdSinusfit.UseVisualStyleBackColor = True
        '
        'TabPageBinary
        '
        Me.TabPageBinary.AutoScroll = True
        Me.TabPageBinary.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageBinary.Controls.Add(Me.txtBinaryFehlerGamma)
        Me.TabPageBinary.Controls.Add(Me.txtBinaryFehlerT0)
        Me.TabPageBinary.Controls.Add(Me.txtBinaryFehlerOmega)
        Me.TabPageBinary.Controls.Add(Me.txtBinaryFehlerE)
        Me.TabPageBinary.Controls.Add(Me.txtBinaryFehlerAmplitude)
        Me.TabPageBinary.Controls.Add(Me.txtBinaryFehlerPeriod)
        Me.TabPageBinary.Controls.Add(Me.Label41)
        Me.TabPageBinary.Controls.Add(Me.Label40)
        Me.TabPageBinary.Controls.Add(Me.Label39)
        Me.TabPageBinary.Controls.Add(Me.Label38)
        Me.TabPageBinary.Controls.Add(Me.Label37)
        Me.TabPageBinary.Controls.Add(Me.Label36)
        Me.TabPageBinary.Controls.Add(Me.GroupBox11)
        Me.TabPageBinary.Controls.Add(Me.GroupBox8)
        Me.TabPageBinary.Controls.Add(Me.Label22)
        Me.TabPageBinary.Controls.Add(Me.GroupBox5)
        Me.TabPageBinary.Controls.Add(Me.txtRMS)
        Me.TabPageBinary.Controls.Add(Me.cmdKepler)
        Me.TabPageBinary.Controls.Add(Me.txtKeplerGamma)
        Me.TabPageBinary.Controls.Add(Me.txtKeplerT0)
        Me.TabPageBinary.Controls.Add(Me.txtKeplerOmega)
        Me.TabPageBinary.Controls.Add(Me.txtKeplerExcentrizität)
        Me.TabPageBinary.Controls.Add(Me.txtKeplerAmplitude)
        Me.TabPageBinary.Controls.Add(Me.txtKeplerPeriode)
        Me.TabPageBinary.Controls.Add(Me.Label21)
        Me.TabPageBinary.Controls.Add(Me.Label20)
        Me.TabPageBinary.Controls.Add(Me.Label19)
        Me.TabPageBinary.Controls.Add(Me.Label18)
        Me.TabPageBinary.Controls.Add(Me.Label17)
        Me.TabPageBinary.Controls.Add(Me.Label16)
        Me.TabPageBinary.Location = New System.Drawing.Point(4, 4)
        Me.TabPageBinary.Name = "TabPageBinary"
        Me.TabPageBinary.Size = New System.Drawing.Size(312, 651)
        Me.TabPageBinary.TabIndex = 3
        Me.TabPageBinary.Text = "Binary"
        '
        'txtBinaryFehlerGamma
        '
        Me.txtBinaryFehlerGamma.Location = New System.Drawing.Point(232, 256)
        Me.txtBinaryFehlerGamma.Name = "txtBinaryFehlerGamma"
        Me.txtBinaryFehlerGamma.Size = New System.Drawing.Size(66, 20)
        Me.txtBinaryFehlerGamma.TabIndex = 81
        Me.txtBinaryFehlerGamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBinaryFehlerT0
        '
        Me.txtBinaryFehlerT0.Location = New System.Drawing.Point(232, 225)
        Me.txtBinaryFehlerT0.Name = "txtBinaryFehlerT0"
        Me.txtBinaryFehlerT0.Size = New System.Drawing.Size(66, 20)
        Me.txtBinaryFehlerT0.TabIndex = 80
        Me.txtBinaryFehlerT0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBinaryFehlerOmega
        '
        Me.txtBinaryFehlerOmega.Location = New System.Drawing.Point(232, 192)
        Me.txtBinaryFehlerOmega.Name = "txtBinaryFehlerOmega"
        Me.txtBinaryFehlerOmega.Size = New System.Drawing.Size(66, 20)
        Me.txtBinaryFehlerOmega.TabIndex = 79
        Me.txtBinaryFehlerOmega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBinaryFehlerE
        '
        Me.txtBinaryFehlerE.Location = New System.Drawing.Point(232, 162)
        Me.txtBinaryFehlerE.Name = "txtBinaryFehlerE"
        Me.txtBinaryFehlerE.Size = New System.Drawing.Size(66, 20)
        Me.txtBinaryFehlerE.TabIndex = 78
        Me.txtBinaryFehlerE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBinaryFehlerAmplitude
        '
        Me.txtBinaryFehlerAmplitude.Location = New System.Drawing.Point(232, 128)
        Me.txtBinaryFehlerAmplitude.Name = "txtBinaryFehlerAmplitude"
        Me.txtBinaryFehlerAmplitude.Size = New System.Drawing.Size(66, 20)
        Me.txtBinaryFehlerAmplitude.TabIndex = 77
        Me.txtBinaryFehlerAmplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBinaryFehlerPeriod
        '
        Me.txtBinaryFehlerPeriod.Location = New System.Drawing.Point(232, 99)
        Me.txtBinaryFehlerPeriod.Name = "txtBinaryFehlerPeriod"
        Me.txtBinaryFehlerPeriod.Size = New System.Drawing.Size(66, 20)
        Me.txtBinaryFehlerPeriod.TabIndex = 76
        Me.txtBinaryFehlerPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(205, 259)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 13)
        Me.Label41.TabIndex = 75
        Me.Label41.Text = "+/-"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(205, 228)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(21, 13)
        Me.Label40.TabIndex = 74
        Me.Label40.Text = "+/-"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(205, 195)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(21, 13)
        Me.Label39.TabIndex = 73
        Me.Label39.Text = "+/-"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(205, 165)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(21, 13)
        Me.Label38.TabIndex = 72
        Me.Label38.Text = "+/-"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(205, 131)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(21, 13)
        Me.Label37.TabIndex = 71
        Me.Label37.Text = "+/-"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(205, 102)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(21, 13)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "+/-"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtBinaryMCLoop)
        Me.GroupBox11.Controls.Add(Me.Label35)
        Me.GroupBox11.Controls.Add(Me.cmdStopBinaryMC)
        Me.GroupBox11.Controls.Add(Me.cmdRunBinaryMC)
        Me.GroupBox11.Location = New System.Drawing.Point(21, 534)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(266, 100)
        Me.GroupBox11.TabIndex = 69
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Uncertainty (Monte Carlo Simulation):"
        '
        'txtBinaryMCLoop
        '
        Me.txtBinaryMCLoop.Location = New System.Drawing.Point(108, 29)
        Me.txtBinaryMCLoop.Name = "txtBinaryMCLoop"
        Me.txtBinaryMCLoop.Size = New System.Drawing.Size(43, 20)
        Me.txtBinaryMCLoop.TabIndex = 3
        Me.txtBinaryMCLoop.Text = "200"
        Me.txtBinaryMCLoop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(18, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(85, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "number of loops:"
        '
        'cmdStopBinaryMC
        '
        Me.cmdStopBinaryMC.Location = New System.Drawing.Point(108, 63)
        Me.cmdStopBinaryMC.Name = "cmdStopBinaryMC"
        Me.cmdStopBinaryMC.Size = New System.Drawing.Size(75, 23)
        Me.cmdStopBinaryMC.TabIndex = 1
        Me.cmdStopBinaryMC.Text = "Stop"
        Me.cmdStopBinaryMC.UseVisualStyleBackColor = True
        '
        'cmdRunBinaryMC
        '
        Me.cmdRunBinaryMC.Location = New System.Drawing.Point(14, 63)
        Me.cmdRunBinaryMC.Name = "cmdRunBinaryMC"
        Me.cmdRunBinaryMC.Size = New System.Drawing.Size(75, 23)
        Me.cmdRunBinaryMC.TabIndex = 0
        Me.cmdRunBinaryMC.Text = "Run"
        Me.cmdRunBinaryMC.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox8.Controls.Add(Me.cmdKepFit)
        Me.GroupBox8.Controls.Add(Me.TrackBar3)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.txtKepOrder)
        Me.GroupBox8.Controls.Add(Me.cmdKepTrend)
        Me.GroupBox8.Controls.Add(Me.RadioButtonKepPoly)
        Me.GroupBox8.Controls.Add(Me.RadioButtonKepSpline)
        Me.GroupBox8.Location = New System.Drawing.Point(19, 361)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(268, 154)
        Me.GroupBox8.TabIndex = 68
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Removal long-term trend"
        '
        'cmdKepFit
        '
        Me.cmdKepFit.Location = New System.Drawing.Point(141, 115)
        Me.cmdKepFit.Name = "cmdKepFit"
        Me.cmdKepFit.Size = New System.Drawing.Size(95, 23)
        Me.cmdKepFit.TabIndex = 17
        Me.cmdKepFit.Text = "Fit"
        Me.cmdKepFit.UseVisualStyleBackColor = True
        '
        'TrackBar3
        '
        Me.TrackBar3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar3.LargeChange = 1
        Me.TrackBar3.Location = New System.Drawing.Point(90, 67)
        Me.TrackBar3.Maximum = 25
        Me.TrackBar3.Minimum = 5
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar3.Size = New System.Drawing.Size(168, 45)
        Me.TrackBar3.TabIndex = 16
        Me.TrackBar3.Value = 25
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(126, 26)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "order in range of 1 to 20, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 is linear"
        '
        'txtKepOrder
        '
        Me.txtKepOrder.Location = New System.Drawing.Point(98, 29)
        Me.txtKepOrder.Name = "txtKepOrder"
        Me.txtKepOrder.Size = New System.Drawing.Size(34, 20)
        Me.txtKepOrder.TabIndex = 12
        Me.txtKepOrder.Text = "1"
        Me.txtKepOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdKepTrend
        '
        Me.cmdKepTrend.Location = New System.Drawing.Point(17, 115)
        Me.cmdKepTrend.Name = "cmdKepTrend"
        Me.cmdKepTrend.Size = New System.Drawing.Size(96, 23)
        Me.cmdKepTrend.TabIndex = 11
        Me.cmdKepTrend.Text = "Run"
        Me.cmdKepTrend.UseVisualStyleBackColor = True
        '
        'RadioButtonKepPoly
        '
        Me.RadioButtonKepPoly.AutoSize = True
        Me.RadioButtonKepPoly.Checked = True
        Me.RadioButtonKepPoly.Location = New System.Drawing.Point(13, 30)
        Me.RadioButtonKepPoly.Name = "RadioButtonKepPoly"
        Me.RadioButtonKepPoly.Size = New System.Drawing.Size(74, 17)
        Me.RadioButtonKepPoly.TabIndex = 9
        Me.RadioButtonKepPoly.TabStop = True
        Me.RadioButtonKepPoly.Text = "polynomial"
        Me.RadioButtonKepPoly.UseVisualStyleBackColor = True
        '
        'RadioButtonKepSpline
        '
        Me.RadioButtonKepSpline.AutoSize = True
        Me.RadioButtonKepSpline.Location = New System.Drawing.Point(13, 67)
        Me.RadioButtonKepSpline.Name = "RadioButtonKepSpline"
        Me.RadioButtonKepSpline.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonKepSpline.TabIndex = 10
        Me.RadioButtonKepSpline.Text = "spline"
        Me.RadioButtonKepSpline.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 293)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 13)
        Me.Label22.TabIndex = 63
        Me.Label22.Text = "RMS [km/s]:"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.GroupBox5.Controls.Add(Me.RadioButton2Binary)
        Me.GroupBox5.Controls.Add(Me.RadioButton1Binary)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 76)
        Me.GroupBox5.TabIndex = 62
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Use Time-Serie:"
        '
        'RadioButton2Binary
        '
        Me.RadioButton2Binary.AutoSize = True
        Me.RadioButton2Binary.Location = New System.Drawing.Point(27, 50)
        Me.RadioButton2Binary.Name = "RadioButton2Binary"
        Me.RadioButton2Binary.Size = New System.Drawing.Size(145, 17)
        Me.RadioButton2Binary.TabIndex = 54
        Me.RadioButton2Binary.Text = " Long-term removed Data"
        Me.RadioButton2Binary.UseVisualStyleBackColor = True
        '
        'RadioButton1Binary
        '
        Me.RadioButton1Binary.AutoSize = True
        Me.RadioButton1Binary.Checked = True
        Me.RadioButton1Binary.Location = New System.Drawing.Point(27, 27)
        Me.RadioButton1Binary.Name = "RadioButton1Binary"
        Me.RadioButton1Binary.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton1Binary.TabIndex = 53
        Me.RadioButton1Binary.TabStop = True
        Me.RadioButton1Binary.Text = "Original Data "
        Me.RadioButton1Binary.UseVisualStyleBackColor = True
        '
        'txtRMS
        '
        Me.txtRMS.Location = New System.Drawing.Point(93, 290)
        Me.txtRMS.Name = "txtRMS"
        Me.txtRMS.Size = New System.Drawing.Size(98, 20)
        Me.txtRMS.TabIndex = 27
        Me.txtRMS.Text = "0"
        Me.txtRMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdKepler
        '
        Me.cmdKepler.Location = New System.Drawing.Point(46, 316)
        Me.cmdKepler.Name = "cmdKepler"
        Me.cmdKepler.Size = New System.Drawing.Size(200, 23)
        Me.cmdKepler.TabIndex = 26
        Me.cmdKepler.Text = "Fit"
        Me.cmdKepler.UseVisualStyleBackColor = True
        '
        'txtKeplerGamma
        '
        Me.txtKeplerGamma.Location = New System.Drawing.Point(93, 256)
        Me.txtKeplerGamma.Name = "txtKeplerGamma"
        Me.txtKeplerGamma.Size = New System.Drawing.Size(98, 20)
        Me.txtKeplerGamma.TabIndex = 25
        Me.txtKeplerGamma.Text = "0"
        Me.txtKeplerGamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKeplerT0
        '
        Me.txtKeplerT0.Location = New System.Drawing.Point(93, 225)
        Me.txtKeplerT0.Name = "txtKeplerT0"
        Me.txtKeplerT0.Size = New System.Drawing.Size(98, 20)
        Me.txtKeplerT0.TabIndex = 24
        Me.txtKeplerT0.Text = "0"
        Me.txtKeplerT0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKeplerOmega
        '
        Me.txtKeplerOmega.Location = New System.Drawing.Point(93, 192)
        Me.txtKeplerOmega.Name = "txtKeplerOmega"
        Me.txtKeplerOmega.Size = New System.Drawing.Size(98, 20)
        Me.txtKeplerOmega.TabIndex = 23
        Me.txtKeplerOmega.Text = "0"
        Me.txtKeplerOmega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKeplerExcentrizität
        '
        Me.txtKeplerExcentrizität.Location = New System.Drawing.Point(93, 162)
        Me.txtKeplerExcentrizität.Name = "txtKeplerExcentrizität"
        Me.txtKeplerExcentrizität.Size = New System.Drawing.Size(98, 20)
        Me.txtKeplerExcentrizität.TabIndex = 22
        Me.txtKeplerExcentrizität.Text = "0"
        Me.txtKeplerExcentrizität.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKeplerAmplitude
        '
        Me.txtKeplerAmplitude.Location = New System.Drawing.Point(93, 128)
        Me.txtKeplerAmplitude.Name = "txtKeplerAmplitude"
        Me.txtKeplerAmplitude.Size = New System.Drawing.Size(98, 20)
        Me.txtKeplerAmplitude.TabIndex = 21
        Me.txtKeplerAmplitude.Text = "1"
        Me.txtKeplerAmplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKeplerPeriode
        '
        Me.txtKeplerPeriode.Location = New System.Drawing.Point(93, 99)
        Me.txtKeplerPeriode.Name = "txtKeplerPeriode"
        Me.txtKeplerPeriode.Size = New System.Drawing.Size(98, 20)
        Me.txtKeplerPeriode.TabIndex = 20
        Me.txtKeplerPeriode.Text = "1"
        Me.txtKeplerPeriode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(5, 259)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Gamma [km/s]:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 228)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "T0 [JD]:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 195)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Omega [deg]:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 165)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Eccentricity [-]:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Period [days]:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Amplitude [km/s]:"
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl2.Controls.Add(Me.TabPageTimeSerieG)
        Me.TabControl2.Controls.Add(Me.TabPagePDMG)
        Me.TabControl2.Controls.Add(Me.TabPageSinusfitG)
        Me.TabControl2.Controls.Add(Me.TabPageBinaryG)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(712, 677)
        Me.TabControl2.TabIndex = 0
        '
        'TabPageTimeSerieG
        '
        Me.TabPageTimeSerieG.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageTimeSerieG.Controls.Add(Me.Button1)
        Me.TabPageTimeSerieG.Controls.Add(Me.ChartTimeSerie)
        Me.TabPageTimeSerieG.Location = New System.Drawing.Point(4, 4)
        Me.TabPageTimeSerieG.Name = "TabPageTimeSerieG"
        Me.TabPageTimeSerieG.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTimeSerieG.Size = New System.Drawing.Size(704, 651)
        Me.TabPageTimeSerieG.TabIndex = 0
        Me.TabPageTimeSerieG.Text = "Time-Serie"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(26, 611)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(197, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Save Time-Serie removed long-term"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChartTimeSerie
        '
        Me.ChartTimeSerie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartTimeSerie.BackColor = System.Drawing.SystemColors.Control
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.Title = "Julian Date"
        ChartArea1.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisY.IsStartedFromZero = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.Title = "RV [km/s]"
        ChartArea1.Name = "ChartArea1"
        ChartArea2.AxisX.IsStartedFromZero = False
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX.LogarithmBase = 8.0R
        ChartArea2.AxisX.Title = "Julian Date"
        ChartArea2.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea2.AxisY.IsStartedFromZero = False
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.LogarithmBase = 8.0R
        ChartArea2.AxisY.Title = "RV [km/s]"
        ChartArea2.Name = "ChartArea2"
        Me.ChartTimeSerie.ChartAreas.Add(ChartArea1)
        Me.ChartTimeSerie.ChartAreas.Add(ChartArea2)
        Me.ChartTimeSerie.Location = New System.Drawing.Point(3, 6)
        Me.ChartTimeSerie.Name = "ChartTimeSerie"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Navy
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea2"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.Navy
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "Series3"
        Me.ChartTimeSerie.Series.Add(Series1)
        Me.ChartTimeSerie.Series.Add(Series2)
        Me.ChartTimeSerie.Series.Add(Series3)
        Me.ChartTimeSerie.Size = New System.Drawing.Size(693, 599)
        Me.ChartTimeSerie.TabIndex = 0
        Me.ChartTimeSerie.Text = "Chart1"
        Title1.DockedToChartArea = "ChartArea1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title1.IsDockedInsideChartArea = False
        Title1.Name = "Title1"
        Title1.Text = "Time-Serie"
        Title2.DockedToChartArea = "ChartArea2"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title2.IsDockedInsideChartArea = False
        Title2.Name = "Title2"
        Title2.Text = "Time-Serie removed long-term"
        Me.ChartTimeSerie.Titles.Add(Title1)
        Me.ChartTimeSerie.Titles.Add(Title2)
        '
        'TabPagePDMG
        '
        Me.TabPagePDMG.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePDMG.Controls.Add(Me.RadioButtonPDMPhase)
        Me.TabPagePDMG.Controls.Add(Me.RadioButtonPDMFunk)
        Me.TabPagePDMG.Controls.Add(Me.cmdOpenPDMChart)
        Me.TabPagePDMG.Controls.Add(Me.cmdSavePDMPhase)
        Me.TabPagePDMG.Controls.Add(Me.cmdSavePDMChart)
        Me.TabPagePDMG.Controls.Add(Me.ChartPDM)
        Me.TabPagePDMG.Location = New System.Drawing.Point(4, 4)
        Me.TabPagePDMG.Name = "TabPagePDMG"
        Me.TabPagePDMG.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePDMG.Size = New System.Drawing.Size(704, 651)
        Me.TabPagePDMG.TabIndex = 1
        Me.TabPagePDMG.Text = "Period"
        '
        'RadioButtonPDMPhase
        '
        Me.RadioButtonPDMPhase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonPDMPhase.AutoSize = True
        Me.RadioButtonPDMPhase.Location = New System.Drawing.Point(460, 548)
        Me.RadioButtonPDMPhase.Name = "RadioButtonPDMPhase"
        Me.RadioButtonPDMPhase.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonPDMPhase.TabIndex = 25
        Me.RadioButtonPDMPhase.Text = "Phase"
        Me.RadioButtonPDMPhase.UseVisualStyleBackColor = True
        '
        'RadioButtonPDMFunk
        '
        Me.RadioButtonPDMFunk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonPDMFunk.AutoSize = True
        Me.RadioButtonPDMFunk.Checked = True
        Me.RadioButtonPDMFunk.Location = New System.Drawing.Point(379, 548)
        Me.RadioButtonPDMFunk.Name = "RadioButtonPDMFunk"
        Me.RadioButtonPDMFunk.Size = New System.Drawing.Size(77, 17)
        Me.RadioButtonPDMFunk.TabIndex = 24
        Me.RadioButtonPDMFunk.TabStop = True
        Me.RadioButtonPDMFunk.Text = "PDM-Chart"
        Me.RadioButtonPDMFunk.UseVisualStyleBackColor = True
        '
        'cmdOpenPDMChart
        '
        Me.cmdOpenPDMChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOpenPDMChart.Location = New System.Drawing.Point(288, 545)
        Me.cmdOpenPDMChart.Name = "cmdOpenPDMChart"
        Me.cmdOpenPDMChart.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpenPDMChart.TabIndex = 23
        Me.cmdOpenPDMChart.Text = "Open Chart:"
        Me.cmdOpenPDMChart.UseVisualStyleBackColor = True
        '
        'cmdSavePDMPhase
        '
        Me.cmdSavePDMPhase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSavePDMPhase.Location = New System.Drawing.Point(123, 545)
        Me.cmdSavePDMPhase.Name = "cmdSavePDMPhase"
        Me.cmdSavePDMPhase.Size = New System.Drawing.Size(75, 23)
        Me.cmdSavePDMPhase.TabIndex = 22
        Me.cmdSavePDMPhase.Text = "Save Phase"
        Me.cmdSavePDMPhase.UseVisualStyleBackColor = True
        '
        'cmdSavePDMChart
        '
        Me.cmdSavePDMChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSavePDMChart.Location = New System.Drawing.Point(16, 545)
        Me.cmdSavePDMChart.Name = "cmdSavePDMChart"
        Me.cmdSavePDMChart.Size = New System.Drawing.Size(101, 23)
        Me.cmdSavePDMChart.TabIndex = 21
        Me.cmdSavePDMChart.Text = "Save PDM-Chart"
        Me.cmdSavePDMChart.UseVisualStyleBackColor = True
        '
        'ChartPDM
        '
        Me.ChartPDM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartPDM.BackColor = System.Drawing.SystemColors.Control
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX.Title = "Day"
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY.Title = "Theta"
        ChartArea3.Name = "ChartArea2"
        ChartArea4.AxisX.IsStartedFromZero = False
        ChartArea4.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisX.Maximum = 2.0R
        ChartArea4.AxisX.Minimum = 0.0R
        ChartArea4.AxisX.Title = "Phase"
        ChartArea4.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisY.Title = "RV [km/s]"
        ChartArea4.Name = "ChartArea1"
        Me.ChartPDM.ChartAreas.Add(ChartArea3)
        Me.ChartPDM.ChartAreas.Add(ChartArea4)
        Me.ChartPDM.Location = New System.Drawing.Point(3, 3)
        Me.ChartPDM.Name = "ChartPDM"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.Color = System.Drawing.Color.Navy
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "Series1"
        Series5.ChartArea = "ChartArea2"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Navy
        Series5.Name = "Series2"
        Me.ChartPDM.Series.Add(Series4)
        Me.ChartPDM.Series.Add(Series5)
        Me.ChartPDM.Size = New System.Drawing.Size(695, 536)
        Me.ChartPDM.TabIndex = 0
        Me.ChartPDM.Text = "Chart1"
        Title3.DockedToChartArea = "ChartArea1"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title3.IsDockedInsideChartArea = False
        Title3.Name = "Title1"
        Title3.Text = "Phase-Chart"
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title4.Name = "Title2"
        Title4.Text = "PDM-Chart"
        Me.ChartPDM.Titles.Add(Title3)
        Me.ChartPDM.Titles.Add(Title4)
        '
        'TabPageSinusfitG
        '
        Me.TabPageSinusfitG.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageSinusfitG.Controls.Add(Me.Panel2)
        Me.TabPageSinusfitG.Controls.Add(Me.Panel1)
        Me.TabPageSinusfitG.Controls.Add(Me.Button3)
        Me.TabPageSinusfitG.Controls.Add(Me.cmdSaveSinusData)
        Me.TabPageSinusfitG.Controls.Add(Me.ChartSinusfit)
        Me.TabPageSinusfitG.Location = New System.Drawing.Point(4, 4)
        Me.TabPageSinusfitG.Name = "TabPageSinusfitG"
        Me.TabPageSinusfitG.Size = New System.Drawing.Size(704, 651)
        Me.TabPageSinusfitG.TabIndex = 2
        Me.TabPageSinusfitG.Text = "Sinusfit"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.RadioButton9)
        Me.Panel2.Controls.Add(Me.RadioButton8)
        Me.Panel2.Controls.Add(Me.RadioButton10)
        Me.Panel2.Location = New System.Drawing.Point(447, 551)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(229, 23)
        Me.Panel2.TabIndex = 26
        '
        'RadioButton9
        '
        Me.RadioButton9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(83, 3)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton9.TabIndex = 18
        Me.RadioButton9.Text = "Residuals"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(160, 3)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton8.TabIndex = 19
        Me.RadioButton8.Text = "Phase"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Location = New System.Drawing.Point(2, 3)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton10.TabIndex = 17
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Time-Serie"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.RBSinus3)
        Me.Panel1.Controls.Add(Me.RBSinus1)
        Me.Panel1.Controls.Add(Me.RBSinus2)
        Me.Panel1.Location = New System.Drawing.Point(107, 551)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 21)
        Me.Panel1.TabIndex = 25
        '
        'RBSinus3
        '
        Me.RBSinus3.AutoSize = True
        Me.RBSinus3.Location = New System.Drawing.Point(131, 3)
        Me.RBSinus3.Name = "RBSinus3"
        Me.RBSinus3.Size = New System.Drawing.Size(55, 17)
        Me.RBSinus3.TabIndex = 24
        Me.RBSinus3.TabStop = True
        Me.RBSinus3.Text = "Phase"
        Me.RBSinus3.UseVisualStyleBackColor = True
        '
        'RBSinus1
        '
        Me.RBSinus1.AutoSize = True
        Me.RBSinus1.Checked = True
        Me.RBSinus1.Location = New System.Drawing.Point(8, 3)
        Me.RBSinus1.Name = "RBSinus1"
        Me.RBSinus1.Size = New System.Drawing.Size(40, 17)
        Me.RBSinus1.TabIndex = 22
        Me.RBSinus1.TabStop = True
        Me.RBSinus1.Text = "RV"
        Me.RBSinus1.UseVisualStyleBackColor = True
        '
        'RBSinus2
        '
        Me.RBSinus2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RBSinus2.AutoSize = True
        Me.RBSinus2.Location = New System.Drawing.Point(54, 3)
        Me.RBSinus2.Name = "RBSinus2"
        Me.RBSinus2.Size = New System.Drawing.Size(71, 17)
        Me.RBSinus2.TabIndex = 23
        Me.RBSinus2.TabStop = True
        Me.RBSinus2.Text = "Residuals"
        Me.RBSinus2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(366, 551)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "Open Chart:"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cmdSaveSinusData
        '
        Me.cmdSaveSinusData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveSinusData.Location = New System.Drawing.Point(21, 551)
        Me.cmdSaveSinusData.Name = "cmdSaveSinusData"
        Me.cmdSaveSinusData.Size = New System.Drawing.Size(78, 23)
        Me.cmdSaveSinusData.TabIndex = 5
        Me.cmdSaveSinusData.Text = "Save Data"
        Me.cmdSaveSinusData.UseVisualStyleBackColor = True
        '
        'ChartSinusfit
        '
        Me.ChartSinusfit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartSinusfit.BackColor = System.Drawing.SystemColors.Control
        ChartArea5.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea5.AxisX.Title = "Julian Date"
        ChartArea5.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea5.AxisY.IsStartedFromZero = False
        ChartArea5.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea5.AxisY.Title = "RV  [km/s]"
        ChartArea5.Name = "ChartArea1"
        ChartArea6.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea6.AxisX.Title = "Julian Date"
        ChartArea6.AxisY.IsStartedFromZero = False
        ChartArea6.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea6.AxisY.Title = "(O - C)  [km/s]"
        ChartArea6.Name = "ChartArea3"
        ChartArea7.AxisX.IsStartedFromZero = False
        ChartArea7.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea7.AxisX.Maximum = 2.0R
        ChartArea7.AxisX.Minimum = 0.0R
        ChartArea7.AxisX.Title = "Phase"
        ChartArea7.AxisY.IsStartedFromZero = False
        ChartArea7.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea7.AxisY.Title = "RV [km/s]"
        ChartArea7.Name = "ChartArea2"
        Me.ChartSinusfit.ChartAreas.Add(ChartArea5)
        Me.ChartSinusfit.ChartAreas.Add(ChartArea6)
        Me.ChartSinusfit.ChartAreas.Add(ChartArea7)
        Me.ChartSinusfit.Location = New System.Drawing.Point(3, 3)
        Me.ChartSinusfit.Name = "ChartSinusfit"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series6.Color = System.Drawing.Color.Navy
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series6.Name = "Series1"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series7.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series7.Name = "Series2"
        Series8.ChartArea = "ChartArea2"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series8.Color = System.Drawing.Color.Navy
        Series8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series8.Name = "Series3"
        Series9.ChartArea = "ChartArea3"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series9.Color = System.Drawing.Color.Navy
        Series9.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series9.Name = "Series4"
        Series10.ChartArea = "ChartArea3"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Color = System.Drawing.Color.Red
        Series10.Name = "Series5"
        Series11.ChartArea = "ChartArea2"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series11.Color = System.Drawing.Color.Red
        Series11.Name = "Series6"
        Me.ChartSinusfit.Series.Add(Series6)
        Me.ChartSinusfit.Series.Add(Series7)
        Me.ChartSinusfit.Series.Add(Series8)
        Me.ChartSinusfit.Series.Add(Series9)
        Me.ChartSinusfit.Series.Add(Series10)
        Me.ChartSinusfit.Series.Add(Series11)
        Me.ChartSinusfit.Size = New System.Drawing.Size(693, 542)
        Me.ChartSinusfit.TabIndex = 0
        Title5.DockedToChartArea = "ChartArea1"
        Title5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title5.IsDockedInsideChartArea = False
        Title5.Name = "Title1"
        Title5.Text = "Time-Serie"
        Title6.DockedToChartArea = "ChartArea3"
        Title6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title6.IsDockedInsideChartArea = False
        Title6.Name = "Title2"
        Title6.Text = "Residuals"
        Title7.DockedToChartArea = "ChartArea2"
        Title7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title7.IsDockedInsideChartArea = False
        Title7.Name = "Title3"
        Title7.Text = "Phase-Chart"
        Me.ChartSinusfit.Titles.Add(Title5)
        Me.ChartSinusfit.Titles.Add(Title6)
        Me.ChartSinusfit.Titles.Add(Title7)
        '
        'TabPageBinaryG
        '
        Me.TabPageBinaryG.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageBinaryG.Controls.Add(Me.Panel4)
        Me.TabPageBinaryG.Controls.Add(Me.Panel3)
        Me.TabPageBinaryG.Controls.Add(Me.cmdSaveBinaryData)
        Me.TabPageBinaryG.Controls.Add(Me.Button2)
        Me.TabPageBinaryG.Controls.Add(Me.ChartBinary)
        Me.TabPageBinaryG.Location = New System.Drawing.Point(4, 4)
        Me.TabPageBinaryG.Name = "TabPageBinaryG"
        Me.TabPageBinaryG.Size = New System.Drawing.Size(704, 651)
        Me.TabPageBinaryG.TabIndex = 3
        Me.TabPageBinaryG.Text = "Binary"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.RadioButton5)
        Me.Panel4.Controls.Add(Me.RadioButton6)
        Me.Panel4.Controls.Add(Me.RadioButton7)
        Me.Panel4.Location = New System.Drawing.Point(463, 547)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(233, 25)
        Me.Panel4.TabIndex = 29
        '
        'RadioButton5
        '
        Me.RadioButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(3, 5)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton5.TabIndex = 13
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Time-Serie"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(84, 5)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton6.TabIndex = 14
        Me.RadioButton6.Text = "Residuals"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(161, 5)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton7.TabIndex = 15
        Me.RadioButton7.Text = "Phase"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.RBBinary2)
        Me.Panel3.Controls.Add(Me.RBBinary3)
        Me.Panel3.Controls.Add(Me.RBBinary1)
        Me.Panel3.Location = New System.Drawing.Point(110, 548)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 24)
        Me.Panel3.TabIndex = 28
        '
        'RBBinary2
        '
        Me.RBBinary2.AutoSize = True
        Me.RBBinary2.Location = New System.Drawing.Point(48, 3)
        Me.RBBinary2.Name = "RBBinary2"
        Me.RBBinary2.Size = New System.Drawing.Size(71, 17)
        Me.RBBinary2.TabIndex = 26
        Me.RBBinary2.Text = "Residuals"
        Me.RBBinary2.UseVisualStyleBackColor = True
        '
        'RBBinary3
        '
        Me.RBBinary3.AutoSize = True
        Me.RBBinary3.Location = New System.Drawing.Point(125, 3)
        Me.RBBinary3.Name = "RBBinary3"
        Me.RBBinary3.Size = New System.Drawing.Size(55, 17)
        Me.RBBinary3.TabIndex = 27
        Me.RBBinary3.Text = "Phase"
        Me.RBBinary3.UseVisualStyleBackColor = True
        '
        'RBBinary1
        '
        Me.RBBinary1.AutoSize = True
        Me.RBBinary1.Checked = True
        Me.RBBinary1.Location = New System.Drawing.Point(2, 3)
        Me.RBBinary1.Name = "RBBinary1"
        Me.RBBinary1.Size = New System.Drawing.Size(40, 17)
        Me.RBBinary1.TabIndex = 25
        Me.RBBinary1.TabStop = True
        Me.RBBinary1.Text = "RV"
        Me.RBBinary1.UseVisualStyleBackColor = True
        '
        'cmdSaveBinaryData
        '
        Me.cmdSaveBinaryData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveBinaryData.Location = New System.Drawing.Point(14, 549)
        Me.cmdSaveBinaryData.Name = "cmdSaveBinaryData"
        Me.cmdSaveBinaryData.Size = New System.Drawing.Size(79, 23)
        Me.cmdSaveBinaryData.TabIndex = 21
        Me.cmdSaveBinaryData.Text = "Save data"
        Me.cmdSaveBinaryData.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(372, 549)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Open Chart:"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ChartBinary
        '
        Me.ChartBinary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartBinary.BackColor = System.Drawing.SystemColors.Control
        ChartArea8.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea8.AxisX.Title = "Julian Date"
        ChartArea8.AxisY.IsStartedFromZero = False
        ChartArea8.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea8.AxisY.Title = "RV [km/s]"
        ChartArea8.Name = "ChartArea1"
        ChartArea9.AxisX.IsStartedFromZero = False
        ChartArea9.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea9.AxisX.Title = "Julian Date"
        ChartArea9.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea9.AxisY.Title = "(O - C)   [km/s]"
        ChartArea9.Name = "ChartArea3"
        ChartArea10.AxisX.IsStartedFromZero = False
        ChartArea10.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea10.AxisX.Maximum = 2.0R
        ChartArea10.AxisX.Minimum = 0.0R
        ChartArea10.AxisX.Title = "Phase"
        ChartArea10.AxisY.IsStartedFromZero = False
        ChartArea10.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea10.AxisY.Title = "RV [km/s]"
        ChartArea10.Name = "ChartArea2"
        Me.ChartBinary.ChartAreas.Add(ChartArea8)
        Me.ChartBinary.ChartAreas.Add(ChartArea9)
        Me.ChartBinary.ChartAreas.Add(ChartArea10)
        Me.ChartBinary.Location = New System.Drawing.Point(3, 3)
        Me.ChartBinary.Name = "ChartBinary"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series12.Color = System.Drawing.Color.Navy
        Series12.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series12.Name = "Series1"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series13.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series13.Name = "Series2"
        Series14.ChartArea = "ChartArea2"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series14.Color = System.Drawing.Color.Navy
        Series14.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series14.Name = "Series3"
        Series15.ChartArea = "ChartArea3"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series15.Color = System.Drawing.Color.Navy
        Series15.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series15.Name = "Series4"
        Series16.ChartArea = "ChartArea3"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series16.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series16.Name = "Series5"
        Series17.ChartArea = "ChartArea2"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series17.Color = System.Drawing.Color.Red
        Series17.Name = "Series6"
        Me.ChartBinary.Series.Add(Series12)
        Me.ChartBinary.Series.Add(Series13)
        Me.ChartBinary.Series.Add(Series14)
        Me.ChartBinary.Series.Add(Series15)
        Me.ChartBinary.Series.Add(Series16)
        Me.ChartBinary.Series.Add(Series17)
        Me.ChartBinary.Size = New System.Drawing.Size(698, 540)
        Me.ChartBinary.TabIndex = 1
        Title8.DockedToChartArea = "ChartArea1"
        Title8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title8.IsDockedInsideChartArea = False
        Title8.Name = "Title1"
        Title8.Text = "Time-Serie"
        Title9.DockedToChartArea = "ChartArea3"
        Title9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title9.IsDockedInsideChartArea = False
        Title9.Name = "Title2"
        Title9.Text = "Residuals"
        Title10.DockedToChartArea = "ChartArea2"
        Title10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Title10.IsDockedInsideChartArea = False
        Title10.Name = "Title3"
        Title10.Text = "Phase-Chart"
        Me.ChartBinary.Titles.Add(Title8)
        Me.ChartBinary.Titles.Add(Title9)
        Me.ChartBinary.Titles.Add(Title10)
        '
        'FormSpecTSA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1036, 723)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormSpecTSA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SpecTSA,  Spectroscopic Time-Series Analysis, Version 2.0"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageTimeSerie.ResumeLayout(False)
        Me.TabPageTimeSerie.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPagePDM.ResumeLayout(False)
        Me.TabPagePDM.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPageSinusfit.ResumeLayout(False)
        Me.TabPageSinusfit.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPageBinary.ResumeLayout(False)
        Me.TabPageBinary.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPageTimeSerieG.ResumeLayout(False)
        CType(Me.ChartTimeSerie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePDMG.ResumeLayout(False)
        Me.TabPagePDMG.PerformLayout()
        CType(Me.ChartPDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSinusfitG.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ChartSinusfit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBinaryG.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.ChartBinary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
