' Shows per-channel statistics beside a chart of logged shot values and lets the user step a
' cursor through the shots. The TableUpdate methods fill the grid with the mean, max, min and
' population standard deviation of each channel's list, and color each row with its series color.
' Ticking a row's check box turns that series on or off and records it in CHonoff. Moving the
' chart cursor clamps it to the shot range, scrolls the view, moves the horizontal marker to the
' selected series and raises CursorPositionChanged. Once Filename is set, SetShotNo and
' SetDateTime must already have supplied the shot and time lists, because the cursor and wave-file
' code index them by cursor position.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Public Class StatisticsChartControl
#Region "Statistics Control"
    Private FCursor As System.Windows.Forms.DataVisualization.Charting.Cursor
    ''' <summary>
    ''' Per-channel visibility flags, indexed 1 to 32 to match "Series" &amp; j and grid row j - 1.
    ''' Index 0 is not used.
    ''' </summary>
    Private CHonoff(32) As Boolean
    Private LogShotNo As ArrayList
    Private LogDateTime As ArrayList
    Private ChartData As Object
    Private LogSetLine As Object

    Private Xmin As Double = 0
    Private Xmax As Double = 0
    Private Ymin As Double = 0
    Private Ymax As Double = 0
    Private chartpaintshotcount As Integer

    Public CurrentSeries As Object
    Private Shared Wform As WaveForm
    Private ChartIntervalX As Integer

    Public Standard As Double
    Public Tolerance As Double
    Private SetLine As ArrayList

    Public processON As Boolean = False
    Public Property IntervalX() As Integer
        Set(ByVal Value As Integer)
            ChartIntervalX = Value
        End Set
        Get
            Return ChartIntervalX
        End Get
    End Property

    Public Sub SetChartData(ByRef Data As Object)
        ChartData = Data
    End Sub
    Public Sub SetShotNo(ByRef ShotNo As ArrayList)
        LogShotNo = ShotNo
    End Sub
    Public Sub SetDateTime(ByRef [DateTime] As ArrayList)
        LogDateTime = [DateTime]
    End Sub
    Public Sub Line(ByRef MemoryLine As Object)
        LogSetLine = MemoryLine
    End Sub
    Private Sub StatisticsChartControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Console.WriteLine(e.KeyCode)
    End Sub

    ''' <summary>
    ''' Setting Interval to 1 makes the X cursor and any selection snap to whole shot numbers.
    ''' </summary>
    Private Sub StatisticsChartControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FCursor = New System.Windows.Forms.DataVisualization.Charting.Cursor
        FCursor.LineColor = Color.Red
        FCursor.IsUserEnabled = True 'ユーザーが操作できるようにする
        FCursor.IsUserSelectionEnabled = True
        FCursor.Interval = 1 '選択時の間隔設定
        Dim area As ChartArea
        'この部分でトレンドチャートコントロールのChartArea1というChartAreaを取得している
        area = Chart1.ChartAreas("ChartArea1")
        area.CursorX = FCursor

        ' Every channel starts visible, so rows added before any click show a ticked box.
        For i As Integer = 1 To 32
            CHonoff(i) = True
        Next

    End Sub
    ''' <summary>
    ''' Below 400 pixels the grid is hidden and the chart takes the full width. Otherwise the chart
    ''' gives up the grid's width.
    ''' </summary>
    Private Sub StatisticsChartControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If sender.width < 400 Then
            Chart1.Width = sender.width
            DataGridViewStatistics.Visible = False
        Else
            Chart1.Width = sender.width - DataGridViewStatistics.Width
            DataGridViewStatistics.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Adds one row per channel, 1 to ModuleNumber * 8, with each list at ArrayList(j). StDev
    ''' divides by the count, so it is the population form. Example: values 2 and 4 give Avg 3,
    ''' squared deviations 1 and 1, and sqrt(2 / 2) = 1.
    ''' </summary>
    Public Sub TableUpdateDBL(ByRef ArrayList() As ArrayList)
        Dim StDev As Double
        DataGridViewStatistics.Rows.Clear()
        chartpaintshotcount = 0
        For j As Integer = 1 To (Statistics.ModuleNumber * 8)
            Dim values() As Double = ArrayList(j).ToArray(GetType(Double))
            If values.Length <> 0 Then
                Dim Avg As Double = values.Average()
                StDev = Math.Sqrt(values.Select(Function(v) (v - Avg) ^ 2).Sum / values.Count)
                DataGridViewStatistics.Rows.Add(CHonoff(j), j, Avg, values.Max, values.Min, StDev)
            ElseIf values.Length = 0 Then
                Dim Avg As Double = 0
                StDev = 0
                DataGridViewStatistics.Rows.Add(CHonoff(j), j, Avg, StDev)
            End If
            ' Series that take their color from the palette have no concrete Color until the
            ' palette is applied. This call is made before the series color is copied to the row's
            ' number cell.
            Chart1.ApplyPaletteColors()
            DataGridViewStatistics(1, j - 1).Style.BackColor = Chart1.Series("Series" & j).Color
        Next
    End Sub
    ''' <summary>
    ''' Same as TableUpdateDBL, except that the lists are read as Integer. The mean and deviation
    ''' are still computed as Double.
    ''' </summary>
    Public Sub TableUpdateINT(ByRef ArrayList() As ArrayList)
        Dim StDev As Double
        chartpaintshotcount = 0
        DataGridViewStatistics.Rows.Clear()
        For j As Integer = 1 To (Statistics.ModuleNumber * 8)
            Dim values() As Integer = ArrayList(j).ToArray(GetType(Integer))
            If values.Length <> 0 Then
                Dim Avg As Double = values.Average()
                StDev = Math.Sqrt(values.Select(Function(v) (v - Avg) ^ 2).Sum / values.Count)
                DataGridViewStatistics.Rows.Add(CHonoff(j), j, Avg, values.Max, values.Min, StDev)
            ElseIf values.Length = 0 Then
                Dim Avg As Double = 0
                StDev = 0
                DataGridViewStatistics.Rows.Add(CHonoff(j), j, Avg, StDev)
            End If
            Chart1.ApplyPaletteColors()
            DataGridViewStatistics(1, j - 1).Style.BackColor = Chart1.Series("Series" & j).Color
        Next
    End Sub

    ''' <summary>
    ''' Fills a single row from one list. The list must not be empty, because Average throws on an
    ''' empty sequence.
    ''' </summary>
    Public Sub TableUpdate1(ByRef ArrayList1 As ArrayList)
        Dim StDev As Double
        DataGridViewStatistics.Rows.Clear()
        Dim values() As Double = ArrayList1.ToArray(GetType(Double))
        Dim Avg As Double = values.Average()
        StDev = Math.Sqrt(values.Select(Function(v) (v - Avg) ^ 2).Sum / values.Count)
        DataGridViewStatistics.Rows.Add(True, 1, Avg, values.Max, values.Min, StDev)
    End Sub


    ''' <summary>
    ''' Adds two columns past the deviation: the max again and values.Sum * Interval, a
    ''' rectangle-sum integral. Example: values 1, 2 and 3 with Interval 0.5 give 3.
    ''' </summary>
    Public Sub TableUpdateInteg(ByRef ArrayList() As ArrayList, ByVal Interval As Double)
        Dim StDev As Double
        DataGridViewStatistics.Rows.Clear()
        For j As Integer = 1 To (Statistics.ModuleNumber * 8)
            Dim values() As Double = ArrayList(j).ToArray(GetType(Double))
            If values.Length <> 0 Then
                Dim Avg As Double = values.Average()
                StDev = Math.Sqrt(values.Select(Function(v) (v - Avg) ^ 2).Sum / values.Count)
                DataGridViewStatistics.Rows.Add(CHonoff(j), j, Avg, values.Max, values.Min, StDev, values.Max, values.Sum * Interval)
            ElseIf values.Length = 0 Then
                Dim Avg As Double = 0
                StDev = 0
                DataGridViewStatistics.Rows.Add(CHonoff(j), j, Avg, StDev)
            End If
            Chart1.ApplyPaletteColors()
            DataGridViewStatistics(1, j - 1).Style.BackColor = Chart1.Series("Series" & j).Color
        Next
    End Sub

    ''' <summary>
    ''' Only column 0, the check box, is acted on. The row index is used directly as the chart
    ''' series index and, plus one, as the CHonoff index.
    ''' </summary>
    Private Sub DataGridViewStatistics_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStatistics.CellValueChanged
        If e.ColumnIndex = 0 Then
            If CType(DataGridViewStatistics.Item(e.ColumnIndex, e.RowIndex).Value, Boolean) Then
                Chart1.Series(e.RowIndex).Enabled = True
                CHonoff(e.RowIndex + 1) = True
            Else
                Chart1.Series(e.RowIndex).Enabled = False
                CHonoff(e.RowIndex + 1) = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' A DataGridView check box normally commits only when the cell loses focus. Committing here
    ''' makes CellValueChanged fire on the click itself, so the series toggles at once.
    ''' </summary>
    Private Sub DataGridViewStatistics_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewStatistics.CurrentCellDirtyStateChanged
        If DataGridViewStatistics.CurrentCellAddress.X = 0 AndAlso _
            DataGridViewStatistics.IsCurrentCellDirty Then
            ' コミットする
            DataGridViewStatistics.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    Public LogFilename As String
    Public ReplaceLogfilename As String

    Public Property Filename() As String
        Set(ByVal Value As String)
            LogFilename = Value
        End Set
        Get
            Return LogFilename
        End Get
    End Property

#End Region

#Region "Chart関連"
    Event AxisViewChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Only X-axis view changes are passed on to the control's own event. Y-axis changes are
    ''' dropped.
    ''' </summary>
    Private Sub Chart1_AxisViewChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles Chart1.AxisViewChanged
        If e.Axis.Name = "X axis" Then
            RaiseEvent AxisViewChanged(Me, e)
        End If
    End Sub
    Event SelectionRangeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub Chart1_SelectionRangeChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanged
        If e.Axis.Name = "X axis" Then
            RaiseEvent SelectionRangeChanged(Me, e)
        End If
    End Sub
    Event SelectionRangeChanging(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub Chart1_SelectionRangeChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanging
        If e.Axis.Name = "X axis" Then
            RaiseEvent SelectionRangeChanging(Me, e)
        End If
    End Sub
    Public Event CursorPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    'カーソル位置が動いた際に発生するイベント
    Private Sub Chart1_CursorPositionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.CursorPositionChanged
        ' Nothing happens until a log file name is set, since the clamping below needs LogShotNo.
        If e.Axis.Name = "X axis" And Filename <> "" Then

            ' The wave button is offered only for a single-point cursor. When a range is selected,
            ' it is hidden.
            If FCursor.SelectionStart = FCursor.SelectionEnd Then
                WaveButton.Visible = True
            Else
                WaveButton.Visible = False
            End If

            If FCursor.Position > 0 And FCursor.Position < LogShotNo.Count Then
                ChartCursorPositon = CInt(FCursor.Position)
            End If

            ' The cursor can reach 0, but shots are numbered from 1. The cursor is pushed back to
            ' 1, and to LogShotNo.Count at the top end.
            If FCursor.Position <= 0 Then
                FCursor.Position = 1 '最小が0になるから
                ChartCursorPositon = 1
            End If
            If FCursor.Position >= LogShotNo.Count Then
                FCursor.Position = LogShotNo.Count  'データ数を超えない
                ChartCursorPositon = CInt(FCursor.Position)
            End If

            Dim ChartArea As ChartArea = Me.Chart1.ChartAreas(0)
            ' When the cursor leaves the visible range, the view scrolls by one IntervalX step.
            ' Example: a view at 100 with size 50 and the cursor at 151 moves the view to 100 +
            ' IntervalX.
            If ChartCursorPositon > ChartArea.AxisX.ScaleView.Position + ChartArea.AxisX.ScaleView.Size Then
                ChartArea.AxisX.ScaleView.Position += IntervalX
            End If
            If ChartCursorPositon < ChartArea.AxisX.ScaleView.Position Then
                ChartArea.AxisX.ScaleView.Position -= IntervalX
            End If

            MarkerUpdate()

            RaiseEvent CursorPositionChanged(Me, e)
        End If
    End Sub

    Private ChartValue(34) As Double
    ''' <summary>
    ''' For each series from Series1 up to Series32, reads the Y value at the cursor, stopping at
    ''' the first series with no points. The same ChartValue array is returned on every call, and
    ''' entries past the stop point keep their earlier values.
    ''' </summary>
    Public ReadOnly Property Value() As Double()
        Get
            Dim i As Integer = 1
            Do
                If Chart1.Series("Series" & i).Points.Count = 0 Then
                    Exit Do
                End If
                ChartValue(i) = Chart1.Series("Series" & i).Points(CursorPositon - 1).YValues(0)
                i += 1
            Loop Until i = 33

            Return ChartValue
        End Get
    End Property
    Private ChartCursorPositon As Integer
    Public Property CursorPositon() As Integer
        Set(ByVal Value As Integer)
            If Filename <> "" Then
                ' Values from 1 to Count - 1 are stored as given. Negatives become 1, and Count or
                ' more becomes Count. A value of 0 matches no branch and keeps the previous
                ' position.
                If Value > 0 And Value < LogShotNo.Count Then
                    ChartCursorPositon = Value
                ElseIf Value < 0 Then
                    ChartCursorPositon = 1
                ElseIf Value >= LogShotNo.Count Then
                    ChartCursorPositon = LogShotNo.Count
                End If
                FCursor.Position = ChartCursorPositon
            Else
                ' With no log file loaded, the position resets to 1 and the chart cursor is left
                ' where it is.
                ChartCursorPositon = 1
            End If
            MarkerUpdate()
        End Set
        Get
            Return ChartCursorPositon
        End Get
    End Property

    Private Sub CursorPositonY()
    End Sub

    ''' <summary>
    ''' Moves the horizontal Y cursor to the selected series' value at the current shot. The
    ''' position is 1-based, hence the - 1 index.
    ''' </summary>
    Private Sub MarkerUpdate()
        If Filename <> "" And CurrentSeries IsNot Nothing Then
            Dim ChartArea As ChartArea = Chart1.ChartAreas(0)
            ChartArea.CursorY.Position = CurrentSeries.Points(CursorPositon - 1).YValues(0)
        End If
    End Sub
    Public Sub WaveButton_Click() Handles WaveButton.Click
        If LogShotNo Is Nothing Then
        Else
            ' One WaveForm window is shared by all instances of this control. It is created on
            ' first use and shown again afterwards.
            If Wform Is Nothing Then
                Wform = New WaveForm()
            End If
            Wform.Show()
            Dim AddSeconds As Integer = -2
            Dim wavePath As String = WaveFileName(LogFilename, CInt(FCursor.Position), AddSeconds)
            If System.IO.File.Exists(wavePath) Then
                Wform.ReadWaveForm(wavePath)
            Else
                MsgBox(My.Resources.String10)
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the wave file path for shot id (1-based) as basename_HHmmss_NNNNNN.csv in the log's
    ''' folder. Example: log logs\A_B.csv with shot 42 at 13:05:09 gives logs\A_B_130509_000042.csv.
    ''' The base name must contain an underscore, because parts(1) is read.
    ''' </summary>
    Public Function WaveFileName(ByVal Logfilename As String, ByVal id As Integer, ByVal AddSeconds As Integer) As String
        Dim timeText As String
        Dim time As DateTime
        Dim shotno As Integer
        Dim shotnoText As String
        Dim middlePart As String
        Dim lastPart As String
        Dim pos As Integer
        Dim WaveLogFilename As String
        Dim wavePath As String
        Dim parts As Array
        Dim basename As String = Path.GetFileNameWithoutExtension(Logfilename)
        parts = basename.Split("_"c)
        middlePart = parts(1)
        For pos = 2 To parts.Length - 2
            middlePart = middlePart & "_" & parts(pos)
        Next

        lastPart = parts(parts.Length - 1)
        shotno = CInt(LogShotNo(id - 1))
        time = CDate(LogDateTime(id - 1))
        shotnoText = String.Format("{0:000000}", shotno)
        timeText = String.Format("{0:HHmmss}", time)

        WaveLogFilename = basename & "_" & timeText & "_" & shotnoText & ".csv"
        ' Replace swaps the file name inside the full path, so the directory part is kept.
        wavePath = Logfilename.Replace(basename & ".csv", WaveLogFilename)
        Logfilename = wavePath
        Return Path.GetDirectoryName(Logfilename) & "\" & Path.GetFileName(Logfilename)
    End Function
    ''' <summary>
    ''' Reads the shot and time at id - 1, so id must lie within both lists. It returns the first
    ''' entry Directory.GetFiles yields for the log's folder, or a resource text when the folder is
    ''' empty.
    ''' </summary>
    Public Function WaveFileName2(ByVal Logfilename As String, ByVal id As Integer) As String
        Dim time As DateTime
        Dim shotno As Integer
        Dim middlePart As String
        Dim lastPart As String
        Dim pos As Integer
        Dim files() As String
        Dim basename As String = Path.GetFileNameWithoutExtension(Logfilename)
        Dim parts As Array
        parts = basename.Split("_"c)
        middlePart = parts(1)
        For pos = 2 To parts.Length - 2
            middlePart = middlePart & "_" & parts(pos)
        Next

        lastPart = parts(parts.Length - 1)
        shotno = CInt(LogShotNo(id - 1))
        time = CDate(LogDateTime(id - 1))
        files = Directory.GetFiles(Path.GetDirectoryName(Logfilename))
        If files.Count > 0 Then
            Return files(0)
        Else
            Return My.Resources.String11
        End If
    End Function
    Private Sub Chart1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.Resize
    End Sub
    Private Sub 座標軸設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 座標軸設定ToolStripMenuItem.Click
        Dim dialog As New StatisticsChartControlDialog
        dialog.ShowDialog(Me)
    End Sub

    Private Sub 閾値線設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閾値線設定ToolStripMenuItem.Click
        Dim dialog As New MarkerLineSettings
        dialog.ShowDialog(Me)
    End Sub
    Private Sub DataGridViewStatistics_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewStatistics.RowHeaderMouseClick
        ' Row r belongs to Series r + 1. Its Sigma and Avg cells become the tolerance and standard
        ' used by the Next and Previous search.
        CurrentSeries = Chart1.Series("Series" & (e.RowIndex + 1).ToString)
        Tolerance = CDbl(DataGridViewStatistics.Rows(e.RowIndex).Cells("Sigma").Value)
        Standard = CDbl(DataGridViewStatistics.Rows(e.RowIndex).Cells("Avg").Value)
        MarkerUpdate()
    End Sub

    ''' <summary>
    ''' Under Mono a check box click leaves the cell clean and a row header click raises no
    ''' RowHeaderMouseClick, so the edit is ended and the row header hit is handed on here.
    ''' </summary>
    Private Sub DataGridViewStatistics_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStatistics.CellContentClick
        If e.ColumnIndex = 0 Then DataGridViewStatistics.EndEdit()
    End Sub
    Private Sub DataGridViewStatistics_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewStatistics.MouseClick
        Dim hit As DataGridView.HitTestInfo = DataGridViewStatistics.HitTest(e.X, e.Y)
        If hit.Type = DataGridViewHitTestType.RowHeader Then
            ' Column index -1 stands for the row header in the forwarded event arguments.
            DataGridViewStatistics_RowHeaderMouseClick(sender, New DataGridViewCellMouseEventArgs(-1, hit.RowIndex, e.X, e.Y, e))
        End If
    End Sub

    ''' <summary>
    ''' Searches forward from the cursor for the first shot of CurrentSeries lying outside
    ''' standardValue ± toleranceValue. It moves the cursor through CursorPositon, which clamps the
    ''' position and updates the marker.
    ''' </summary>
    Public Sub NextValue(ByVal standardValue As Double, ByVal toleranceValue As Double)
        If Filename <> "" And CurrentSeries IsNot Nothing Then
            Dim YValue As Double
            ' FCursor.Position is 1-based, so as a 0-based index it points to the shot after the
            ' cursor. If no value differs from standardValue by more than toleranceValue, the cursor
            ' does not move. Example: standardValue 10 and toleranceValue 0.5 stop at 10.6.
            For i = CInt(FCursor.Position) To LogShotNo.Count - 1
                YValue = CurrentSeries.points(i).yvalues(0)
                If (Math.Abs(YValue - standardValue) > toleranceValue) Then
                    CursorPositon = i + 1
                    RaiseEvent CursorPositionChanged(Me, Nothing)
                    Exit For
                End If
                Console.WriteLine(YValue)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Searches backward, starting at 0-based index Position - 2, the shot just before the cursor.
    ''' Example: cursor 5 starts at index 3, and a hit at index 1 moves the cursor to 2. If nothing
    ''' is out of range, the cursor stays.
    ''' </summary>
    Public Sub PreviousValue(ByVal standardValue As Double, ByVal toleranceValue As Double)
        If Filename <> "" And CurrentSeries IsNot Nothing Then
            For i = CInt(FCursor.Position - 2) To 0 Step -1
                Dim YValue As Double
                YValue = CurrentSeries.points(i).yvalues(0)
                If (Math.Abs(YValue - standardValue) > toleranceValue) Then
                    CursorPositon = i + 1
                    RaiseEvent CursorPositionChanged(Me, Nothing)
                    Exit For
                End If
                Console.WriteLine(YValue)
            Next
        End If
    End Sub
#End Region
End Class
