Imports System.IO
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Statistics
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form release its handle and child controls even if disposing
        ' the component container throws.
        Try
            ' The container holds only Timer1 and PrintForm1, the two components created with it;
            ' the charts, buttons and strips are disposed through the form's Controls collection
            ' instead.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call sits outside the If so that the form's own cleanup also runs when
            ' disposing is False, when only unmanaged resources may be released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Statistics))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.画面切替ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計測ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.統計ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.列表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.列表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.プロセスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.トレンドToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.波形ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.日本語ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中文ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatisticsChartControl1 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl2 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl3 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl4 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl5 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl6 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl7 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl8 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl9 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl10 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl11 = New TrendViewer.StatisticsChartControl()
        Me.StatisticsChartControl12 = New TrendViewer.StatisticsChartControl()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl1)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl2)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl3)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl4)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl5)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl6)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl7)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl8)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl9)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl10)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl11)
        Me.FlowLayoutPanel1.Controls.Add(Me.StatisticsChartControl12)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel5})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        resources.ApplyResources(Me.ToolStripStatusLabel5, "ToolStripStatusLabel5")
        Me.ToolStripStatusLabel5.Spring = True
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        '画面切替ToolStripMenuItem
        '
        Me.画面切替ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.計測ToolStripMenuItem, Me.統計ToolStripMenuItem, Me.列表示ToolStripMenuItem, Me.列表示ToolStripMenuItem1, Me.プロセスToolStripMenuItem, Me.設定ToolStripMenuItem})
        Me.画面切替ToolStripMenuItem.Name = "画面切替ToolStripMenuItem"
        resources.ApplyResources(Me.画面切替ToolStripMenuItem, "画面切替ToolStripMenuItem")
        '
        '計測ToolStripMenuItem
        '
        Me.計測ToolStripMenuItem.Name = "計測ToolStripMenuItem"
        resources.ApplyResources(Me.計測ToolStripMenuItem, "計測ToolStripMenuItem")
        '
        '統計ToolStripMenuItem
        '
        Me.統計ToolStripMenuItem.Name = "統計ToolStripMenuItem"
        resources.ApplyResources(Me.統計ToolStripMenuItem, "統計ToolStripMenuItem")
        '
        '列表示ToolStripMenuItem
        '
        Me.列表示ToolStripMenuItem.Name = "列表示ToolStripMenuItem"
        resources.ApplyResources(Me.列表示ToolStripMenuItem, "列表示ToolStripMenuItem")
        '
        '列表示ToolStripMenuItem1
        '
        Me.列表示ToolStripMenuItem1.Name = "列表示ToolStripMenuItem1"
        resources.ApplyResources(Me.列表示ToolStripMenuItem1, "列表示ToolStripMenuItem1")
        '
        'プロセスToolStripMenuItem
        '
        Me.プロセスToolStripMenuItem.Name = "プロセスToolStripMenuItem"
        resources.ApplyResources(Me.プロセスToolStripMenuItem, "プロセスToolStripMenuItem")
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        resources.ApplyResources(Me.設定ToolStripMenuItem, "設定ToolStripMenuItem")
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.トレンドToolStripMenuItem, Me.波形ToolStripMenuItem, Me.印刷ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        resources.ApplyResources(Me.ファイルToolStripMenuItem, "ファイルToolStripMenuItem")
        '
        'トレンドToolStripMenuItem
        '
        Me.トレンドToolStripMenuItem.Name = "トレンドToolStripMenuItem"
        resources.ApplyResources(Me.トレンドToolStripMenuItem, "トレンドToolStripMenuItem")
        '
        '波形ToolStripMenuItem
        '
        Me.波形ToolStripMenuItem.Name = "波形ToolStripMenuItem"
        resources.ApplyResources(Me.波形ToolStripMenuItem, "波形ToolStripMenuItem")
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        resources.ApplyResources(Me.印刷ToolStripMenuItem, "印刷ToolStripMenuItem")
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.画面切替ToolStripMenuItem, Me.ファイルToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.ToolStripStatusLabel6})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        resources.ApplyResources(Me.ToolStripStatusLabel6, "ToolStripStatusLabel6")
        '
        'StatisticsChartControl1
        '
        Me.StatisticsChartControl1.CursorPositon = 1
        Me.StatisticsChartControl1.Filename = Nothing
        Me.StatisticsChartControl1.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl1, "StatisticsChartControl1")
        Me.StatisticsChartControl1.Name = "StatisticsChartControl1"
        '
        'StatisticsChartControl2
        '
        Me.StatisticsChartControl2.CursorPositon = 1
        Me.StatisticsChartControl2.Filename = Nothing
        Me.StatisticsChartControl2.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl2, "StatisticsChartControl2")
        Me.StatisticsChartControl2.Name = "StatisticsChartControl2"
        '
        'StatisticsChartControl3
        '
        Me.StatisticsChartControl3.CursorPositon = 1
        Me.StatisticsChartControl3.Filename = Nothing
        Me.StatisticsChartControl3.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl3, "StatisticsChartControl3")
        Me.StatisticsChartControl3.Name = "StatisticsChartControl3"
        '
        'StatisticsChartControl4
        '
        Me.StatisticsChartControl4.CursorPositon = 1
        Me.StatisticsChartControl4.Filename = Nothing
        Me.StatisticsChartControl4.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl4, "StatisticsChartControl4")
        Me.StatisticsChartControl4.Name = "StatisticsChartControl4"
        '
        'StatisticsChartControl5
        '
        Me.StatisticsChartControl5.CursorPositon = 1
        Me.StatisticsChartControl5.Filename = Nothing
        Me.StatisticsChartControl5.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl5, "StatisticsChartControl5")
        Me.StatisticsChartControl5.Name = "StatisticsChartControl5"
        '
        'StatisticsChartControl6
        '
        Me.StatisticsChartControl6.CursorPositon = 1
        Me.StatisticsChartControl6.Filename = Nothing
        Me.StatisticsChartControl6.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl6, "StatisticsChartControl6")
        Me.StatisticsChartControl6.Name = "StatisticsChartControl6"
        '
        'StatisticsChartControl7
        '
        Me.StatisticsChartControl7.CursorPositon = 1
        Me.StatisticsChartControl7.Filename = Nothing
        Me.StatisticsChartControl7.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl7, "StatisticsChartControl7")
        Me.StatisticsChartControl7.Name = "StatisticsChartControl7"
        '
        'StatisticsChartControl8
        '
        Me.StatisticsChartControl8.CursorPositon = 1
        Me.StatisticsChartControl8.Filename = Nothing
        Me.StatisticsChartControl8.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl8, "StatisticsChartControl8")
        Me.StatisticsChartControl8.Name = "StatisticsChartControl8"
        '
        'StatisticsChartControl9
        '
        Me.StatisticsChartControl9.CursorPositon = 1
        Me.StatisticsChartControl9.Filename = Nothing
        Me.StatisticsChartControl9.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl9, "StatisticsChartControl9")
        Me.StatisticsChartControl9.Name = "StatisticsChartControl9"
        '
        'StatisticsChartControl10
        '
        Me.StatisticsChartControl10.CursorPositon = 1
        Me.StatisticsChartControl10.Filename = Nothing
        Me.StatisticsChartControl10.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl10, "StatisticsChartControl10")
        Me.StatisticsChartControl10.Name = "StatisticsChartControl10"
        '
        'StatisticsChartControl11
        '
        Me.StatisticsChartControl11.CursorPositon = 1
        Me.StatisticsChartControl11.Filename = Nothing
        Me.StatisticsChartControl11.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl11, "StatisticsChartControl11")
        Me.StatisticsChartControl11.Name = "StatisticsChartControl11"
        '
        'StatisticsChartControl12
        '
        Me.StatisticsChartControl12.CursorPositon = 1
        Me.StatisticsChartControl12.Filename = Nothing
        Me.StatisticsChartControl12.IntervalX = 0
        resources.ApplyResources(Me.StatisticsChartControl12, "StatisticsChartControl12")
        Me.StatisticsChartControl12.Name = "StatisticsChartControl12"
        '
        'Statistics
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Statistics"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents is what lets Handles clauses bind to these controls, and InitializeComponent
    ''' assigns them by name, so rename them only through the designer.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' The twelve chart controls are added to FlowLayoutPanel1 ahead of the four buttons, so the
    ''' flow places them first, in numeric order. Each starts with CursorPositon 1, IntervalX 0 and
    ''' no Filename; size and position come from the resource file.
    ''' </summary>
    Friend WithEvents StatisticsChartControl1 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl2 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl3 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl4 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl5 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl6 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl7 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl8 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl9 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl10 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl11 As TrendViewer.StatisticsChartControl
    Friend WithEvents StatisticsChartControl12 As TrendViewer.StatisticsChartControl
    ''' <summary>
    ''' Timer1 ticks every 500 ms once enabled. InitializeComponent never enables it, so it stays
    ''' stopped until other code starts it. It belongs to the components container, so Dispose stops
    ''' and releases it.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' StatusStrip1 shows its labels in the order 3, 4, 1, 2, 5, not in numeric order. Label 5 has
    ''' Spring set, so it takes whatever width the other four leave over.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' PrintForm1 prints this form itself and sends the output straight to the printer. Its
    ''' PrinterSettings are read from the resource file rather than chosen at run time.
    ''' </summary>
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The buttons follow the twelve charts in FlowLayoutPanel1, so they wrap after the charts and
    ''' move whenever the panel width changes.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' MainMenuStrip points at this strip. It carries the three drop-down menus and also
    ''' ToolStripStatusLabel6.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 画面切替ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 計測ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 統計ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 列表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 列表示ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents トレンドToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 波形ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Language menu holds four items. The two 中文 items differ only by the trailing 1, and each
    ''' item's visible text comes from the culture-specific resources.
    ''' </summary>
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日本語ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This label is hosted on MenuStrip1, not on StatusStrip1, so it is laid out with the menu
    ''' items.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents プロセスToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dispose above does not close fs or sr, so whichever code opens the stream and reader must
    ''' also close them.
    ''' </summary>
    Dim fs As FileStream
    Dim sr As StreamReader
    ''' <summary>
    ''' A member named DateTime hides the System.DateTime type inside this class, so code here that
    ''' means the type must write System.DateTime in full.
    ''' </summary>
    Public DateTime As ArrayList                        '統計年月日
    ''' <summary>
    ''' Each ArrayList here is declared without New, so it is Nothing until other code assigns it.
    ''' Its items come back as Object and must be cast before use.
    ''' </summary>
    Private ShotNo As ArrayList                         'shot番号（検索条件初期値で使用）
    Public ShotNGJudge As ArrayList
    Private Interval As ArrayList
    'process用統計データ
    Public ProcessDateTime As ArrayList
    ''' <summary>
    ''' The Process lists are separate from DateTime, ShotNo and Interval. Filling one set leaves
    ''' the other set unchanged.
    ''' </summary>
    Public ProcessShotNo As ArrayList
    Public ProcessInterval As ArrayList
    ''' <summary>
    ''' This field is False on each new form instance until code sets it.
    ''' </summary>
    Public ProcessOperationmode As Boolean

    'ピークデータ

    'その他データ

    'インテグラルデータ
    'Process用データ
    'Process選択時

    ''' <summary>
    ''' Nothing until a chart is assigned, so check it before use.
    ''' </summary>
    Public LastSelection As StatisticsChartControl

    ''' <summary>
    ''' Each counter starts at 0 for every new Statistics instance. Nothing here resets them, so
    ''' code that reuses the form must clear them itself.
    ''' </summary>
    Private CH_errorcount As Integer
    Private CH_integralcount As Integer
    Private CH_peakcount As Integer
    Private CH_peak_integralcount As Integer
    Private CH_peak_timecount As Integer
    Private CH_section_averagecount As Integer
    Private CH_section_integral1count As Integer
    Private CH_section_integral2count As Integer
    Private CH_pointMonitorcount As Integer
    Private CH_eject_Monitorcount As Integer
    Private CH_RisingTimecount As Integer
    Private CH_FallingTimecount As Integer
    Private CH_maxcount As Integer
    Private CHindexcount As Integer
    Private underbercount As Integer
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart

End Class
