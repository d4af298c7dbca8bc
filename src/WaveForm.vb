' Shows a waveform text file in a chart with a side grid, and hides the window instead of closing
' it so it can be shown again. A file arrives by drag-and-drop or the open menu, and ReadWaveForm
' parses it. The second line gives the X step, the third line gives the channel count, and each
' line from index 4 on gives one X value and the samples for each channel. Each sample is plotted
' into its SeriesN and collected per channel, and then the lists, the step and the shot numbers go
' to StatisticsChartControl1. Arrow keys are forwarded to Statistics, whose ModuleNumber this form
' sets while loading.
Imports System.IO
Public Class WaveForm
    ''' <summary>
    ''' Built in WaveForm_Load and installed as the chart area's X cursor, so later changes to
    ''' CursorX act on this object.
    ''' </summary>
    Dim FCursor As DataVisualization.Charting.Cursor
    ''' <summary>
    ''' Rebuilt on every ReadWaveForm call, with one entry per non-empty data line, and then handed
    ''' to SetShotNo.
    ''' </summary>
    Dim ShotNo As ArrayList
    ''' <summary>
    ''' Holds the comma-split fields of the data line being parsed, where index 0 is the X value and
    ''' the channels follow.
    ''' </summary>
    Dim chdata As Array
    Dim ProcessWindow As New ProcessForm
    Private Sub WaveForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close keeps the form and its loaded chart alive, so Show can redisplay it
        ' later.
        e.Cancel = True
        Me.Hide()
    End Sub
    Private Sub WaveForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Console.Write(e.KeyValue)
        ' Each arrow key triggers the matching Statistics button with Statistics.LastSelection as
        ' sender, and then WaveButton_Click refreshes that control's waveform view.
        Select Case e.KeyValue
            Case Keys.Left
                Statistics.Button1_Click(Statistics.LastSelection, e)
                Statistics.StatisticsChartControl1.WaveButton_Click()
            Case Keys.Right
                Statistics.Button2_Click(Statistics.LastSelection, e)
                Statistics.StatisticsChartControl1.WaveButton_Click()
            Case Keys.Down
                Statistics.Button3_Click(Statistics.LastSelection, e)
                Statistics.StatisticsChartControl1.WaveButton_Click()
            Case Keys.Up
                Statistics.Button4_Click(Statistics.LastSelection, e)
                Statistics.StatisticsChartControl1.WaveButton_Click()
        End Select
        ' Suppressing the key press applies to every key, arrows or not.
        e.SuppressKeyPress = True
    End Sub

    Private Sub WaveForm_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Dim FilePath = e.Data.GetData(DataFormats.FileDrop)
        ' Only the first dropped file is loaded, and the others are ignored.
        Dim filename As String = FilePath(0)

        If filename <> "" Then
            ReadWaveForm(filename)
        End If

    End Sub

    Private Sub WaveForm_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        ' Drops other than files leave the effect at None, so the form does not accept them.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub WaveForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FCursor = New DataVisualization.Charting.Cursor
        FCursor.LineColor = Color.Red
        FCursor.IsUserEnabled = True
        FCursor.IsUserSelectionEnabled = True
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea
        ChartArea1 = StatisticsChartControl1.Chart1.ChartAreas("ChartArea1")
        ChartArea1.CursorX = FCursor
        ' CursorX is now FCursor, so this overrides the IsUserEnabled value set above and leaves
        ' the red cursor to be moved only by code.
        ChartArea1.CursorX.IsUserEnabled = False
        ChartArea1.CursorY.IsUserEnabled = False
        Me.Text = My.Resources.波形
        ' The Min, Max, Avg and Sigma columns are hidden and replaced by the two resource-named
        ' columns added below.
        StatisticsChartControl1.DataGridViewStatistics.Columns.Item("Min").Visible = False
        StatisticsChartControl1.DataGridViewStatistics.Columns.Item("Max").Visible = False
        StatisticsChartControl1.DataGridViewStatistics.Columns.Item("Avg").Visible = False
        StatisticsChartControl1.DataGridViewStatistics.Columns.Item("Sigma").Visible = False
        StatisticsChartControl1.WaveButton.Visible = False

        Dim c1 = New DataGridViewTextBoxColumn
        c1.Name = My.Resources.ピーク
        c1.HeaderText = My.Resources.ピーク
        With StatisticsChartControl1.DataGridViewStatistics.Columns
            .Add(c1)
            .Item(My.Resources.ピーク).Width = 60
            .Item(My.Resources.ピーク).SortMode = DataGridViewColumnSortMode.Automatic
            With .Item(My.Resources.ピーク).DefaultCellStyle
                ' N1 shows one decimal place; the second column below uses N0 to show whole
                ' numbers.
                .Format = "N1"
                .Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        End With
        c1 = New DataGridViewTextBoxColumn
        c1.Name = My.Resources.積分値
        c1.HeaderText = My.Resources.積分値
        With StatisticsChartControl1.DataGridViewStatistics.Columns
            .Add(c1)
            .Item(My.Resources.積分値).Width = 80
            .Item(My.Resources.積分値).SortMode = DataGridViewColumnSortMode.Automatic
            With .Item(My.Resources.積分値).DefaultCellStyle
                .Format = "N0"
                .Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        End With
        With StatisticsChartControl1
            .DataGridViewStatistics.Width = 180
            ' The grid is fixed at 180 pixels and the chart takes the remaining width of the
            ' control.
            .Chart1.Width = .Width - .DataGridViewStatistics.Width
        End With

    End Sub
    Private Sub 値表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 値表示ToolStripMenuItem.Click
        ChartValueStatusUpdate(StatisticsChartControl1)
    End Sub
    Private Sub ChartValueStatusUpdate(ByRef sender As StatisticsChartControl)
        With sender
            Dim status As String
            Dim dblist As Double()
            dblist = .Value
            status = ""
            ' The loop starts at 1, so element 0 of Value is left out: Value {9, 1.5, 2, 3} gives
            ' "1.5/2/3", and an array of length 1 or less gives an empty status.
            For i = 1 To dblist.Length - 1
                status += dblist(i).ToString
                If i <> dblist.Length - 1 Then
                    status += "/"
                End If
            Next
            ToolStripStatusLabel1.Text = status
        End With
    End Sub
    Public Sub ReadWaveForm(ByVal filename As String)
        Dim fs1 As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        'テキストを読み込む
        Dim sr As New IO.StreamReader(fs1, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Dim datastr As String = sr.ReadToEnd()
        sr.Close()
        fs1.Close()
        ' Index 1 is the header line with the span value, index 2 holds the channel names, and
        ' data starts at index 4.
        Dim rowdata As Array = Split(datastr, vbCrLf)
        Dim MaxRow As Integer
        Dim channelHeader As Array
        Dim graphData As ArrayList()
        Dim cellValue As Double
        Dim intervalx As Double
        ReDim graphData(32)
        ShotNo = New ArrayList()
        For i = 0 To 32
            graphData(i) = New ArrayList()
        Next
        ' The span is the second comma field, or the number before "m" in the third colon field,
        ' and it is divided by 1000 below; for example, 5000 gives an X step of 5.
        If rowdata(1) Like "*,*" Then
            MaxRow = CInt(rowdata(1).Split(",")(1))
        Else
            MaxRow = CInt(rowdata(1).Split(":")(2).Split("m")(0))
        End If
        intervalx = MaxRow / 1000
        ' CInt rounds the step for IntervalX, while the cursor and scroll sizes keep the
        ' fractional value.
        StatisticsChartControl1.IntervalX = CInt(intervalx)

        With StatisticsChartControl1.Chart1.ChartAreas(0)
            .CursorX.Interval = intervalx
            .AxisX.ScaleView.SmallScrollSize = intervalx
            .AxisX.ScaleView.SmallScrollMinSize = intervalx
        End With

        ' MaxRow is reused from here on as the index of the first data line.
        MaxRow = 4
        Statistics.ModuleNumber = 1
        channelHeader = Split(rowdata(2), ",")

        ' The channel count is the number of header fields minus 2. ModuleNumber was just set to
        ' 1, so only the count decides: 9–16 gives 2, 17–24 gives 3, 25–32 gives 4, and anything
        ' else stays 1.
        If channelHeader.Length - 2 <= 16 And (channelHeader.Length - 2 > 8) And Statistics.ModuleNumber <= 1 Then
            Statistics.ModuleNumber = 2
        ElseIf channelHeader.Length - 2 <= 24 And (channelHeader.Length - 2 > 16) And Statistics.ModuleNumber <= 2 Then
            Statistics.ModuleNumber = 3
        ElseIf channelHeader.Length - 2 <= 32 And (channelHeader.Length - 2 > 24) And Statistics.ModuleNumber <= 3 Then
            Statistics.ModuleNumber = 4
        End If
        Dim Channel As Integer
        ' Clearing all 32 series removes every trace from a previous file, including channels this
        ' file lacks.
        For Channel = 1 To 32
            StatisticsChartControl1.Chart1.Series("Series" & Channel).Points.Clear()
        Next
        For row As Integer = MaxRow To rowdata.Length - 1
            chdata = Split(rowdata(row), ",")
            ' The last field of each line is skipped, and column N feeds SeriesN and graphData(N),
            ' which leaves graphData(0) unused.
            For col As Integer = 1 To chdata.Length - 2
                If row = MaxRow Then
                    StatisticsChartControl1.Chart1.Series("Series" & col).Points.Clear()
                End If
                ' A blank or single-space cell is plotted and stored as 0, so each channel keeps
                ' one value per line.
                If chdata(col) = " " Or chdata(col) = "" Then
                    chdata(col) = "0"
                End If
                cellValue = chdata(col)
                StatisticsChartControl1.Chart1.Series("Series" & col).Points.AddXY(CDbl(chdata(0)), cellValue)
                graphData(col).Add(cellValue)
            Next
            ' The first data row (index 4) gets shot number 1. An empty last line is no shot.
            If rowdata(row) <> "" Then ShotNo.Add(row - 3)
        Next
        With StatisticsChartControl1.Chart1.ChartAreas(0)
            .AxisX.ScaleView.Position = 0
            ' Starting the axis at 0 and the view at 0 shows the new file from its start, whatever
            ' the previous file's scroll position was.
            .AxisX.Minimum = 0
            .AxisX.IsMarginVisible = True
        End With
        ' TableUpdateInteg receives the per-channel sample lists together with the unrounded X
        ' step.
        StatisticsChartControl1.TableUpdateInteg(graphData, intervalx)
        StatisticsChartControl1.Filename = filename
        StatisticsChartControl1.SetShotNo(ShotNo)
        Me.Text = IO.Path.GetFileNameWithoutExtension(filename)
    End Sub

    Private Sub 開くToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 開くToolStripMenuItem.Click
        Dim ofileDialog As New OpenFileDialog()
        Dim filename As String

        ofileDialog.FileName = ""
        ofileDialog.InitialDirectory = System.Environment.GetEnvironmentVariable("USERPROFILE") & "\MMS_DATA"
        ofileDialog.Filter = My.Resources.String5
        ofileDialog.FilterIndex = 1
        ofileDialog.Title = My.Resources.String6
        ofileDialog.RestoreDirectory = True
        ofileDialog.CheckFileExists = True
        ofileDialog.CheckPathExists = True

        ' When the dialog is cancelled, FileName stays as the empty string set above, so the check
        ' below skips loading.
        If (ofileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Console.WriteLine(ofileDialog.FileName)
        End If
        filename = ofileDialog.FileName

        If filename <> "" Then
            ReadWaveForm(filename)
        End If
    End Sub

    Sub Button1_Click(sender As Object, e As System.EventArgs)
        With StatisticsChartControl1
            ' Moves the cursor one X step back, and Button2_Click moves it one step forward.
            .CursorPositon -= .IntervalX
        End With
    End Sub

    Sub Button2_Click(sender As Object, e As System.EventArgs)
        With StatisticsChartControl1
            .CursorPositon += .IntervalX
        End With
    End Sub

    Private Sub StatisticsChartControl1_CursorPositionChanged(sender As Object, e As System.EventArgs) Handles StatisticsChartControl1.CursorPositionChanged
        Console.WriteLine(StatisticsChartControl1.CursorPositon)
    End Sub

    Private Sub 印刷ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem.Click
        With PrintForm1
            .PrintAction = Drawing.Printing.PrintAction.PrintToPreview
            ' The preview covers the form's scrollable area through the PowerPacks PrintForm
            ' component.
            .Print(Me, PowerPacks.Printing.PrintForm.PrintOption.Scrollable)
        End With
    End Sub
End Class
