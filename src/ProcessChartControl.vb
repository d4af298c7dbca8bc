' A user control that pairs a chart of per-shot channel values with a statistics grid, and lets
' the user step a cursor through the shots. The caller hands over chart data, shot numbers and
' timestamps through the setters, then calls one of the TableUpdate methods to fill one grid row
' per channel with mean, max, min and population standard deviation. Grid checkboxes toggle series
' visibility, and a row-header click picks the series that drives the horizontal marker and the
' deviation search. Cursor moves are clamped to 1..LogShotNo.Count, scroll the view by IntervalX
' and are re-raised as this control's own events. The wave button builds a waveform CSV path from
' the log file name and the shot at the cursor.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Public Class ProcessChartControl


    ''' <summary>
    ''' Created in Load and attached as the X cursor; its Position is used as a 1-based shot
    ''' position throughout.
    ''' </summary>
    Dim FCursor As System.Windows.Forms.DataVisualization.Charting.Cursor
    ''' <summary>
    ''' Visibility flags indexed by channel number 1..32 (slot 0 unused); Load sets all to True and
    ''' the grid checkbox column keeps them in step.
    ''' </summary>
    Dim CHonoff(32) As Boolean
    ''' <summary>
    ''' Parallel to LogDateTime: element k belongs to shot position k+1, and its Count is the upper
    ''' bound for the cursor.
    ''' </summary>
    Dim LogShotNo As ArrayList
    Dim LogDateTime As ArrayList
    Dim ChartData As Object
    Dim LogSetLine As Object
    Dim Xmin As Double = 0
    Dim Xmax As Double = 0
    Dim Ymin As Double = 0
    Dim Ymax As Double = 0
    Dim chartpaintshotcount As Integer
    Public CurrentSeries As Object
    ''' <summary>
    ''' Shared, so a single waveform window serves every instance of this control; it is created on
    ''' the first button click and then reused.
    ''' </summary>
    Shared Wform As WaveForm
    ''' <summary>
    ''' Amount by which the X scale view shifts when the cursor leaves the visible range.
    ''' </summary>
    Dim ChartIntervalX As Integer
    ''' <summary>
    ''' Standard and Tolerance are copied from the Avg and Sigma cells when a row header is clicked.
    ''' </summary>
    Public Standard As Double
    Public Tolerance As Double
    Dim SetLine As ArrayList
    Public LogFilename As String  ' ドロップしたファイルの名称
    Public ReplaceLogfilename As String
    Public Event AxisViewChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event SelectionRangeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event SelectionRangeChanging(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event CursorPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Indexed by series number 1..32; slot 0 and slots after the first empty series keep whatever
    ''' they held before.
    ''' </summary>
    Dim ChartValue(34) As Double
    ''' <summary>
    ''' Current shot position, 1-based; chart point index is this value minus 1.
    ''' </summary>
    Dim ChartCursorPositon As Integer = 1


    Public Sub New()

        ' 画面表示に必要な初期化処理
        InitializeComponent()
    End Sub

    Public Property IntervalX() As Integer
        Get
            Return ChartIntervalX
        End Get

        Set(ByVal Value As Integer)
            ChartIntervalX = Value
        End Set
    End Property

    Public Sub SetChartData(ByRef Data As Object)
        ChartData = Data
    End Sub

    ''' <summary>
    ''' Must be set before the cursor moves while Filename is non-empty, because the cursor handlers
    ''' read Count and index this list.
    ''' </summary>
    Public Sub SetShotNo(ByRef ShotNo As ArrayList)
        LogShotNo = ShotNo
    End Sub
    Public Sub SetDateTime(ByRef [DateTime] As ArrayList)
        LogDateTime = [DateTime]
    End Sub

    Public Sub Line(ByRef MemoryLine As Object)
        LogSetLine = MemoryLine
    End Sub

    Private Sub StatisticsChartControl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Console.WriteLine(e.KeyCode)
    End Sub

    Private Sub ProcessChartControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Create a new cursor.
        FCursor = New System.Windows.Forms.DataVisualization.Charting.Cursor
        ' Configure the color, interval and behavior of the cursor.
        FCursor.LineColor = Color.Red
        FCursor.IsUserEnabled = True
        FCursor.IsUserSelectionEnabled = True
        ' Interval 1 makes the cursor snap to whole shot positions.
        FCursor.Interval = 1
        Dim myChartArea As ChartArea
        ' Make the cursor visible on the chart.
        myChartArea = Chart1.ChartAreas("ChartArea1")
        myChartArea.CursorX = FCursor
        Dim I As Integer
        For I = 1 To 32
            ' Indices 1..32 line up with the series names Series1..Series32 used elsewhere.
            CHonoff(I) = True
        Next


    End Sub

    Private Sub ProcessChartControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Below 400 pixels the grid is hidden and the chart takes the full width; otherwise the
        ' chart gets what is left, e.g. width 1000 with a 300-wide grid gives a 700-wide chart.
        If sender.width < 400 Then
            Chart1.Width = sender.width
            DataGridViewStatistics.Visible = False
        Else
            Chart1.Width = sender.width - DataGridViewStatistics.Width
            DataGridViewStatistics.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The caller's array is indexed by channel 1..ModuleNumber*8; element 0 is not read. Sigma
    ''' divides by n, not n-1, e.g. values 1,2,3 give Avg 2, vsum 2 and Sigma sqrt(2/3), about
    ''' 0.816.
    ''' </summary>
    Public Sub TableUpdateDBL(ByRef ArrayList() As ArrayList)

        Dim Avg As Double
        Dim Sigma As Double
        Dim vsum As Double
        Dim vdata() As Double

        DataGridViewStatistics.Rows.Clear()
        chartpaintshotcount = 0

        ' Rows are added in channel order, so grid row chno-1 is channel chno; the color line
        ' below and the checkbox handler rely on this.
        For chno As Integer = 1 To Statistics.ModuleNumber * 8  'CHループ 
            'cvs変換
            vdata = ArrayList(chno).ToArray(GetType(Double))

            If vdata.Length <> 0 Then
                '平均
                Avg = vdata.Average()
                '分散
                vsum = vdata.Select(Function(i) (i - Avg) ^ 2).Sum()
                '標準偏差
                Sigma = Math.Sqrt(vsum / vdata.Count())
                'DataGridViewStatisticsに書き込み
                DataGridViewStatistics.Rows.Add(CHonoff(chno), chno, Avg, vdata.Max, vdata.Min, Sigma)
            ElseIf vdata.Length = 0 Then
                Avg = 0
                Sigma = 0
                ' For an empty channel only four cells are filled, so the zero sigma lands in the
                ' column that holds Max for non-empty channels.
                DataGridViewStatistics.Rows.Add(CHonoff(chno), chno, Avg, Sigma)
            End If
            ' Resolves automatic palette colors to concrete ones so that Series.Color can be read
            ' on the next line.
            Me.Chart1.ApplyPaletteColors()  'グラフに色をつける
            ' Colors the channel-number cell with its series color, so the grid doubles as a
            ' legend.
            DataGridViewStatistics.Item(1, chno - 1).Style.BackColor = Chart1.Series("Series" & chno).Color
        Next chno

    End Sub

    ''' <summary>
    ''' Same steps as TableUpdateDBL for integer data; Average and the squared differences still
    ''' produce Double results, so Avg may be fractional.
    ''' </summary>
    Public Sub TableUpdateINT(ByRef ArrayList() As ArrayList)

        Dim Avg As Double
        Dim Sigma As Double
        Dim vsum As Double
        Dim vdata() As Integer

        chartpaintshotcount = 0
        DataGridViewStatistics.Rows.Clear()

        For chno As Integer = 1 To Statistics.ModuleNumber * 8  'CHループ 
            'cvs変換
            vdata = ArrayList(chno).ToArray(GetType(Integer))

            If vdata.Length <> 0 Then
                '平均
                Avg = vdata.Average()
                '分散
                vsum = vdata.Select(Function(i) (i - Avg) ^ 2).Sum()
                '標準偏差
                Sigma = Math.Sqrt(vsum / vdata.Count())
                'DataGridViewStatisticsに書き込み
                DataGridViewStatistics.Rows.Add(CHonoff(chno), chno, Avg, vdata.Max, vdata.Min, Sigma)
            ElseIf vdata.Length = 0 Then
                Avg = 0
                Sigma = 0
                DataGridViewStatistics.Rows.Add(CHonoff(chno), chno, Avg, Sigma)
            End If
            Me.Chart1.ApplyPaletteColors()  'グラフに色をつける
            DataGridViewStatistics.Item(1, chno - 1).Style.BackColor = Chart1.Series("Series" & chno).Color
        Next chno

    End Sub

    ''' <summary>
    ''' Writes a single row labelled channel 1 with its checkbox on. There is no empty check here,
    ''' so an empty list makes Enumerable.Average throw InvalidOperationException.
    ''' </summary>
    Public Sub TableUpdate1(ByRef ArrayList1 As ArrayList)

        Dim Avg1 As Double
        Dim Sigma1 As Double
        Dim vsum1 As Double
        Dim vdata1() As Double


        DataGridViewStatistics.Rows.Clear()

        'cvs変換
        vdata1 = ArrayList1.ToArray(GetType(Double))

        '平均
        Avg1 = vdata1.Average()
        '分散
        vsum1 = vdata1.Select(Function(i) (i - Avg1) ^ 2).Sum()
        '標準偏差
        Sigma1 = Math.Sqrt(vsum1 / vdata1.Count())
        'DataGridViewStatisticsに書き込み
        DataGridViewStatistics.Rows.Add(True, 1, Avg1, vdata1.Max, vdata1.Min, Sigma1)

    End Sub
    ''' <summary>
    ''' Besides the usual statistics it appends Max again and Sum*Interval, a rectangle-rule
    ''' integral: values 2,4,6 with Interval 0.5 give 12*0.5 = 6. Checkboxes are always set True
    ''' here rather than taken from CHonoff.
    ''' </summary>
    Public Sub TableUpdateInteg(ByRef ArrayList() As ArrayList, ByVal Interval As Double)

        Dim Avg As Double
        Dim Sigma As Double
        Dim vsum As Double
        Dim vdata() As Double


        DataGridViewStatistics.Rows.Clear()

        For chno As Integer = 1 To Statistics.ModuleNumber * 8  'CHループ 
            'cvs変換
            vdata = ArrayList(chno).ToArray(GetType(Double))

            If vdata.Length <> 0 Then
                '平均
                Avg = vdata.Average()
                '分散
                vsum = vdata.Select(Function(i) (i - Avg) ^ 2).Sum()
                '標準偏差
                Sigma = Math.Sqrt(vsum / vdata.Count())
                'DataGridViewStatisticsに書き込み
                DataGridViewStatistics.Rows.Add(True, chno, Avg, vdata.Max, vdata.Min, Sigma, vdata.Max(), vdata.Sum() * Interval)
            ElseIf vdata.Length = 0 Then
                Avg = 0
                Sigma = 0
                DataGridViewStatistics.Rows.Add(True, chno, Avg, Sigma)
            End If
            Me.Chart1.ApplyPaletteColors()  'グラフに色をつける
            DataGridViewStatistics.Item(1, chno - 1).Style.BackColor = Chart1.Series("Series" & chno).Color
        Next chno

    End Sub

    Private Sub DataGridViewStatistics_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStatistics.CellValueChanged
        '指定列かどうか取得
        If e.ColumnIndex = 0 Then
            ' Reads the checkbox column (0) and enables the series at the same index, so the order
            ' of series in Chart1 must match the channel order of the rows.
            If DataGridViewStatistics.Item(e.ColumnIndex, e.RowIndex).Value Then

                Chart1.Series(e.RowIndex).Enabled = True
                CHonoff(e.RowIndex + 1) = True  '非表示→表示動作

            Else
                Chart1.Series(e.RowIndex).Enabled = False
                CHonoff(e.RowIndex + 1) = False  '表示→非表示動作
            End If

        End If

    End Sub

    Private Sub DataGridViewStatistics_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewStatistics.CurrentCellDirtyStateChanged
        ' A checkbox edit normally commits only when the cell loses focus; committing as soon as
        ' it becomes dirty makes CellValueChanged fire on the click itself.
        If DataGridViewStatistics.CurrentCellAddress.X = 0 AndAlso DataGridViewStatistics.IsCurrentCellDirty Then

            'チェックボックスがクリックされたらcellvalue~Changedイベントが起きる
            DataGridViewStatistics.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    Public Property Filename() As String
        Get
            Return LogFilename
        End Get
        Set(ByVal Value As String)
            LogFilename = Value
        End Set
    End Property

    Private Sub Chart1_AxisViewChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles Chart1.AxisViewChanged
        ' Only X-axis events are forwarded, with this control as sender.
        If e.Axis.Name = "X axis" Then
            RaiseEvent AxisViewChanged(Me, e)
        End If
    End Sub

    Private Sub Chart1_SelectionRangeChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanged
        If e.Axis.Name = "X axis" Then
            RaiseEvent SelectionRangeChanged(Me, e)
        End If
    End Sub

    Private Sub Chart1_SelectionRangeChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanging
        If e.Axis.Name = "X axis" Then
            RaiseEvent SelectionRangeChanging(Me, e)
        End If
    End Sub

    Private Sub Chart1_CursorPositionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.CursorPositionChanged
        ' Nothing happens until a file name is set. The wave button shows only when no range is
        ' selected, meaning selection start equals end.
        If e.Axis.Name = "X axis" And Filename <> "" Then
            If FCursor.SelectionStart = FCursor.SelectionEnd Then
                WaveButton.Visible = True
            Else
                WaveButton.Visible = False
            End If
            ' Clamps the cursor to 1..Count; with Count 50, position 0 becomes 1, 60 becomes 50,
            ' and 12 stays 12.
            If FCursor.Position > 0 And FCursor.Position < LogShotNo.Count Then
                ChartCursorPositon = CInt(FCursor.Position)
            End If
            If FCursor.Position <= 0 Then
                FCursor.Position = 1
                ChartCursorPositon = 1
            End If

            If FCursor.Position >= LogShotNo.Count Then
                FCursor.Position = LogShotNo.Count
                ChartCursorPositon = CInt(FCursor.Position)
            End If
            Dim area As ChartArea = Chart1.ChartAreas(0) 'カーソルがないため
            ' Scrolls at most one IntervalX step per event; e.g. with view position 0, size 20 and
            ' interval 10, a cursor at 21 moves the view to 10.
            If ChartCursorPositon > area.AxisX.ScaleView.Position + area.AxisX.ScaleView.Size Then
                area.AxisX.ScaleView.Position += IntervalX
            End If
            If ChartCursorPositon < area.AxisX.ScaleView.Position Then
                area.AxisX.ScaleView.Position -= IntervalX
            End If
            'マーカーライン設定の反映
            MarkerUpdate()
            ' Raised after the marker is updated, so handlers see the final position.
            RaiseEvent CursorPositionChanged(Me, e)
        End If
    End Sub

    Public ReadOnly Property Value() As Double()
        Get
            Dim i As Integer
            i = 1
            ' Reads each series' Y value at the cursor point (index CursorPositon-1) and stops at
            ' the first series with no points.
            Do While i <= 32
                If Chart1.Series("Series" & i).Points.Count = 0 Then
                    Exit Do
                End If
                ChartValue(i) = Chart1.Series("Series" & i).Points(CursorPositon - 1).YValues(0)
                i = i + 1
            Loop
            Return ChartValue

        End Get
    End Property


    Public Property CursorPositon() As Integer
        Get
            Return ChartCursorPositon
        End Get
        Set(ByVal Value As Integer)
            ' A Value of exactly 0 matches no branch and leaves the position unchanged; FCursor is
            ' then re-set to that position. With no file loaded the position is forced to 1.
            If Filename <> "" Then
                If Value > 0 And Value < LogShotNo.Count Then
                    ChartCursorPositon = Value
                ElseIf Value < 0 Then
                    ChartCursorPositon = 1
                ElseIf Value >= LogShotNo.Count Then
                    ChartCursorPositon = LogShotNo.Count
                End If
                'FCursor位置
                FCursor.Position = ChartCursorPositon
            Else
                ChartCursorPositon = 1
            End If

            'マーカーライン設定の反映
            MarkerUpdate()
        End Set
    End Property

    Private Sub CursorPositonY()
    End Sub

    Private Sub MarkerUpdate()
        ' Moves the chart's horizontal Y cursor to CurrentSeries' value at the current shot, which
        ' serves as the marker line; the shot must exist in that series.
        If Filename <> "" And CurrentSeries IsNot Nothing Then
            Chart1.ChartAreas(0).CursorY.Position = CurrentSeries.Points(CursorPositon - 1).YValues(0)
        End If

    End Sub

    ''' <summary>
    ''' Reuses the shared window and looks for the file that WaveFileName derives from the shot at
    ''' the cursor.
    ''' </summary>
    Public Sub WaveButton_Click() Handles WaveButton.Click
        '波形表示
        If LogShotNo IsNot Nothing Then
            If Wform Is Nothing Then
                Wform = New WaveForm
            End If
            Wform.Show()
            Dim AddSeconds As Integer = -2

            ' FCursor.Position is truncated to a 1-based shot position, which WaveFileName turns
            ' into list index id-1.
            Dim wavefilename As String = Me.WaveFileName(LogFilename, CInt(FCursor.Position), AddSeconds)


            If System.IO.File.Exists(wavefilename) Then
                Wform.ReadWaveForm(wavefilename)
            Else
                MsgBox(My.Resources.String10)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds "&lt;base&gt;_&lt;HHmmss&gt;_&lt;6-digit shot&gt;.csv" beside the log, e.g. base
    ''' log_A_B with shot 42 at 13:05:09 gives log_A_B_130509_000042.csv. A base name without any
    ''' underscore makes strs(1) throw.
    ''' </summary>
    Public Function WaveFileName(ByVal LogPath As String, ByVal id As Integer, ByVal AddSeconds As Integer) As String

        Dim timeText As String
        Dim shotnoText As String
        Dim wavePath As String

        Dim baseName As String = Path.GetFileNameWithoutExtension(LogPath)
        Dim strs As Array = baseName.Split("_")
        Dim middlePart As String = strs(1)
        Dim pos As Integer
        For pos = 2 To strs.Length - 2
            middlePart = middlePart & "_" & strs(pos)
        Next pos
        Dim lastPart As String = strs(strs.Length - 1)

        Dim Shotno As Integer = LogShotNo(id - 1)
        Dim dt As DateTime = LogDateTime(id - 1)
        shotnoText = String.Format("{0:000000}", Shotno)
        timeText = String.Format("{0:HHmmss}", dt)

        Dim WaveLogFilename As String = baseName & "_" & timeText & "_" & shotnoText & ".csv"
        ' The Replace is case-sensitive, so the path changes only when it contains the base name
        ' followed by a lowercase ".csv".
        wavePath = LogPath.Replace(baseName & ".csv", WaveLogFilename)
        LogPath = wavePath

        Return Path.GetDirectoryName(LogPath) & "\" & Path.GetFileName(LogPath)
    End Function

    ''' <summary>
    ''' Returns the first entry of the log folder listing, in the order Directory.GetFiles gives, or
    ''' the String11 resource text when the folder holds no files.
    ''' </summary>
    Public Function WaveFileName2(ByVal LogPath As String, ByVal id As Integer) As String

        Dim files() As String

        Dim baseName As String = Path.GetFileNameWithoutExtension(LogPath)
        Dim strs As Array = baseName.Split("_")
        Dim middlePart As String = strs(1)
        Dim pos As Integer
        For pos = 2 To strs.Length - 2
            middlePart = middlePart & "_" & strs(pos)
        Next pos
        Dim lastPart As String = strs(strs.Length - 1)

        Dim Shotno As Integer = LogShotNo(id - 1)
        Dim dt As DateTime = LogDateTime(id - 1)

        files = Directory.GetFiles(Path.GetDirectoryName(LogPath))
        If files.Count > 0 Then
            Return files(0)
            '次へ、前への波形ファイルの参照に対し、ファイルがフォルダ内に無い場合
        Else
            Return My.Resources.String11
        End If

    End Function

    Private Sub Chart1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.Resize
    End Sub

#Region "InputKeyboard"
    Private Sub 座標軸設定ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 座標軸設定ToolStripMenuItem.Click
        ' Opens the dialog modally, with this control as owner.
        Dim ChartControlDialog As New StatisticsChartControlDialog
        ChartControlDialog.ShowDialog(Me)
    End Sub

    Private Sub 閾値線設定ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 閾値線設定ToolStripMenuItem.Click

        Dim ChartControlSetLine As New MarkerLineSettings
        ChartControlSetLine.ShowDialog(Me)
    End Sub

    Private Sub DataGridViewStatistics_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridViewStatistics.RowHeaderMouseClick
        ' Selects the series for this row; with Standard=Avg and Tolerance=Sigma, NextValue and
        ' PreviousValue find shots more than one sigma from the mean.
        CurrentSeries = Chart1.Series("Series" & (e.RowIndex + 1).ToString)
        '閾値/幅更新
        Tolerance = DataGridViewStatistics.Rows(e.RowIndex).Cells("Sigma").Value
        Standard = DataGridViewStatistics.Rows(e.RowIndex).Cells("Avg").Value
        MarkerUpdate()

    End Sub

    ''' <summary>
    ''' Going through CursorPositon reuses its clamping, the FCursor move and the marker update; the
    ''' event is raised with Nothing as arguments. Example: cursor 5, standard 10, tolerance 2,
    ''' index 5 holds 11 and index 6 holds 13, so the cursor goes to 7.
    ''' </summary>
    Public Sub NextValue(ByVal standardValue As Double, ByVal toleranceValue As Double)
        If Filename <> "" And CurrentSeries IsNot Nothing Then
            Dim YValue As Double
            ' Starts one shot after the cursor: point index Position is shot Position + 1. Nothing
            ' moves if no value lies outside standardValue ± toleranceValue.
            For i As Integer = CInt(FCursor.Position) To LogShotNo.Count - 1

                YValue = CurrentSeries.points(i).yvalues(0)
                '値の前後判定
                If Math.Abs(YValue - standardValue) > toleranceValue Then
                    CursorPositon = i + 1
                    RaiseEvent CursorPositionChanged(Me, Nothing)
                    Exit For
                End If
                Console.WriteLine(YValue)
            Next i

        End If

    End Sub

    ''' <summary>
    ''' Starts at index Position-2, which is the shot before the cursor, and scans back to index 0;
    ''' at cursor 1 the start is -1, so the loop does not run.
    ''' </summary>
    Public Sub PreviousValue(ByVal standardValue As Double, ByVal toleranceValue As Double)
        If Filename <> "" And CurrentSeries IsNot Nothing Then
            Dim YValue As Double
            For i As Integer = CInt(FCursor.Position - 2) To 0 Step -1

                YValue = CurrentSeries.points(i).yvalues(0)
                '値の前後判定
                If Math.Abs(YValue - standardValue) > toleranceValue Then
                    CursorPositon = i + 1
                    RaiseEvent CursorPositionChanged(Me, Nothing)
                    Exit For
                End If
                Console.WriteLine(YValue)
            Next i
        End If
    End Sub
#End Region

End Class
