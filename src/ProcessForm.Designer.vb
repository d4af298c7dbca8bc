<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProcessForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProcessForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.画面切替ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.統計ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計測ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.通常画面切替ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.日本語ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中文ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperationModeLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SettingFileNameLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProductionCountLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CycleTimeLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProcessFlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.StatisticsChartControl2 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl1 = New TrendViewer.StatisticsChartControl()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cycletime = New System.Windows.Forms.Label()
        Me.ProductshotCount = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.ProcessFlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowDrop = True
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.画面切替ToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.OperationModeLabel, Me.SettingFileNameLabel, Me.ProductionCountLabel, Me.CycleTimeLabel})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        '画面切替ToolStripMenuItem
        '
        Me.画面切替ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.統計ToolStripMenuItem, Me.計測ToolStripMenuItem, Me.読込ToolStripMenuItem, Me.通常画面切替ToolStripMenuItem})
        Me.画面切替ToolStripMenuItem.Name = "画面切替ToolStripMenuItem"
        resources.ApplyResources(Me.画面切替ToolStripMenuItem, "画面切替ToolStripMenuItem")
        '
        '統計ToolStripMenuItem
        '
        Me.統計ToolStripMenuItem.Name = "統計ToolStripMenuItem"
        resources.ApplyResources(Me.統計ToolStripMenuItem, "統計ToolStripMenuItem")
        '
        '計測ToolStripMenuItem
        '
        Me.計測ToolStripMenuItem.Name = "計測ToolStripMenuItem"
        resources.ApplyResources(Me.計測ToolStripMenuItem, "計測ToolStripMenuItem")
        '
        '読込ToolStripMenuItem
        '
        Me.読込ToolStripMenuItem.Name = "読込ToolStripMenuItem"
        resources.ApplyResources(Me.読込ToolStripMenuItem, "読込ToolStripMenuItem")
        '
        '通常画面切替ToolStripMenuItem
        '
        Me.通常画面切替ToolStripMenuItem.Name = "通常画面切替ToolStripMenuItem"
        resources.ApplyResources(Me.通常画面切替ToolStripMenuItem, "通常画面切替ToolStripMenuItem")
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.日本語ToolStripMenuItem, Me.中文ToolStripMenuItem, Me.中文ToolStripMenuItem1})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        resources.ApplyResources(Me.LanguageToolStripMenuItem, "LanguageToolStripMenuItem")
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        resources.ApplyResources(Me.EnglishToolStripMenuItem, "EnglishToolStripMenuItem")
        '
        '日本語ToolStripMenuItem
        '
        Me.日本語ToolStripMenuItem.Name = "日本語ToolStripMenuItem"
        resources.ApplyResources(Me.日本語ToolStripMenuItem, "日本語ToolStripMenuItem")
        '
        '中文ToolStripMenuItem
        '
        Me.中文ToolStripMenuItem.Name = "中文ToolStripMenuItem"
        resources.ApplyResources(Me.中文ToolStripMenuItem, "中文ToolStripMenuItem")
        '
        '中文ToolStripMenuItem1
        '
        Me.中文ToolStripMenuItem1.Name = "中文ToolStripMenuItem1"
        resources.ApplyResources(Me.中文ToolStripMenuItem1, "中文ToolStripMenuItem1")
        '
        'OperationModeLabel
        '
        Me.OperationModeLabel.Name = "OperationModeLabel"
        resources.ApplyResources(Me.OperationModeLabel, "OperationModeLabel")
        '
        'SettingFileNameLabel
        '
        Me.SettingFileNameLabel.Name = "SettingFileNameLabel"
        resources.ApplyResources(Me.SettingFileNameLabel, "SettingFileNameLabel")
        '
        'ProductionCountLabel
        '
        Me.ProductionCountLabel.Name = "ProductionCountLabel"
        resources.ApplyResources(Me.ProductionCountLabel, "ProductionCountLabel")
        '
        'CycleTimeLabel
        '
        Me.CycleTimeLabel.Name = "CycleTimeLabel"
        resources.ApplyResources(Me.CycleTimeLabel, "CycleTimeLabel")
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'ProcessFlowLayoutPanel1
        '
        resources.ApplyResources(Me.ProcessFlowLayoutPanel1, "ProcessFlowLayoutPanel1")
        Me.ProcessFlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl2)
        Me.ProcessFlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl1)
        Me.ProcessFlowLayoutPanel1.Name = "ProcessFlowLayoutPanel1"
        '
        'StatisticsChartControl2
        '
        Me.StatisticsChartControl2.CursorPositon = 1
        Me.StatisticsChartControl2.Filename = Nothing
        Me.StatisticsChartControl2.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl2, "StatisticsChartControl2")
        Me.StatisticsChartControl2.Name = "StatisticsChartControl2"
        '
        'StatisticsChartControl1
        '
        Me.StatisticsChartControl1.CursorPositon = 1
        Me.StatisticsChartControl1.Filename = Nothing
        Me.StatisticsChartControl1.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl1, "StatisticsChartControl1")
        Me.StatisticsChartControl1.Name = "StatisticsChartControl1"
        '
        'ProgressBar2
        '
        resources.ApplyResources(Me.ProgressBar2, "ProgressBar2")
        Me.ProgressBar2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ProgressBar2.Name = "ProgressBar2"
        '
        'UpdateButton
        '
        resources.ApplyResources(Me.UpdateButton, "UpdateButton")
        Me.UpdateButton.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ProgressBar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.DeepPink
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ProgressBar3
        '
        resources.ApplyResources(Me.ProgressBar3, "ProgressBar3")
        Me.ProgressBar3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ProgressBar3.Name = "ProgressBar3"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Turquoise
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Name = "Label11"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Controls.Add(Me.UpdateButton)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Chart4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Chart3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Chart2)
        Me.GroupBox1.Controls.Add(Me.Cycletime)
        Me.GroupBox1.Controls.Add(Me.ProductshotCount)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ProgressBar3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ProgressBar2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Chart4
        '
        resources.ApplyResources(Me.Chart4, "Chart4")
        Me.Chart4.BackColor = System.Drawing.Color.Transparent
        Me.Chart4.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea4.BackColor = System.Drawing.Color.Transparent
        ChartArea4.Name = "ChartArea1"
        Me.Chart4.ChartAreas.Add(ChartArea4)
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Me.Chart4.Legends.Add(Legend4)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Me.Chart4.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.Turquoise, System.Drawing.Color.DarkGray, System.Drawing.Color.Cyan, System.Drawing.Color.White, System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))}
        Series4.BorderColor = System.Drawing.Color.DarkSlateGray
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series4.Color = System.Drawing.Color.Transparent
        Series4.CustomProperties = "DoughnutRadius=53, PieStartAngle=270"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chart4.Series.Add(Series4)
        Title4.Font = New System.Drawing.Font("BIZ UDPゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.ForeColor = System.Drawing.Color.Turquoise
        Title4.Name = "Title1"
        Me.Chart4.Titles.Add(Title4)
        '
        'Chart3
        '
        resources.ApplyResources(Me.Chart3, "Chart3")
        Me.Chart3.BackColor = System.Drawing.Color.Transparent
        Me.Chart3.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea5.BackColor = System.Drawing.Color.Transparent
        ChartArea5.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea5)
        Legend5.Enabled = False
        Legend5.Name = "Legend1"
        Me.Chart3.Legends.Add(Legend5)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Me.Chart3.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.DeepPink, System.Drawing.Color.DarkGray, System.Drawing.Color.Cyan, System.Drawing.Color.White, System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))}
        Series5.BorderColor = System.Drawing.Color.DarkSlateGray
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series5.Color = System.Drawing.Color.Transparent
        Series5.CustomProperties = "DoughnutRadius=53, PieStartAngle=270"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chart3.Series.Add(Series5)
        Title5.Font = New System.Drawing.Font("BIZ UDPゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title5.ForeColor = System.Drawing.Color.DeepPink
        Title5.Name = "Title1"
        Me.Chart3.Titles.Add(Title5)
        '
        'Chart2
        '
        resources.ApplyResources(Me.Chart2, "Chart2")
        Me.Chart2.BackColor = System.Drawing.Color.Transparent
        Me.Chart2.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea6.BackColor = System.Drawing.Color.Transparent
        ChartArea6.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea6)
        Legend6.Enabled = False
        Legend6.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend6)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Me.Chart2.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.LimeGreen, System.Drawing.Color.DarkGray, System.Drawing.Color.Cyan, System.Drawing.Color.White, System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))}
        Series6.BorderColor = System.Drawing.Color.DarkSlateGray
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series6.Color = System.Drawing.Color.Transparent
        Series6.CustomProperties = "DoughnutRadius=53, PieStartAngle=270, CollectedThresholdUsePercent=False"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.Chart2.Series.Add(Series6)
        Title6.Font = New System.Drawing.Font("BIZ UDPゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title6.ForeColor = System.Drawing.Color.LimeGreen
        Title6.Name = "Title1"
        Me.Chart2.Titles.Add(Title6)
        '
        'Cycletime
        '
        Me.Cycletime.BackColor = System.Drawing.Color.White
        Me.Cycletime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Cycletime, "Cycletime")
        Me.Cycletime.Name = "Cycletime"
        '
        'ProductshotCount
        '
        Me.ProductshotCount.BackColor = System.Drawing.Color.White
        Me.ProductshotCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.ProductshotCount, "ProductshotCount")
        Me.ProductshotCount.Name = "ProductshotCount"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'ProcessForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.LightGray
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProcessFlowLayoutPanel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.Name = "ProcessForm"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ProcessFlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 画面切替ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionCountLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CycleTimeLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents OperationModeLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 通常画面切替ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 統計ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 計測ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessTimer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessFlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日本語ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Cycletime As System.Windows.Forms.Label
    Friend WithEvents ProductshotCount As System.Windows.Forms.Label
    Friend WithEvents SettingFileNameLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProcessChartControl1 As TrendViewer.StatisticsChartControl
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart4 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatisticsChartControl2 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl1 As TrendViewer.StatisticsChartControl
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
