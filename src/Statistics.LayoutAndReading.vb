' Sets up the form's twelve statistics charts, lays them out, and fills them from a CSV log. On
' load each chart gets its title and axis units, and the saved settings decide which charts are
' visible and whether one or two columns are used. StatisticsForm_Resize turns those choices into
' flow breaks and chart sizes. It runs on every resize, after the settings dialog closes, and
' after a column choice. ReadSr reads the log a piece at a time, using the shared LineCount to
' skip lines already given to DataLineRead, then passes shot numbers, timestamps and one data
' series to each chart.
Imports System.IO

Partial Public Class Statistics
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads and sets up the charts without resizing them; the layout is
    ''' applied by StatisticsForm_Resize, which is called from the Resize handler and the menu
    ''' handlers.
    ''' </summary>
    Private Sub Statistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' Only chart 12's grid has its first two columns hidden; the other grids keep all their
        ' columns.
        StatisticsChartControl12.DataGridViewStatistics.Columns(0).Visible = False
        StatisticsChartControl12.DataGridViewStatistics.Columns(1).Visible = False
        '初期読込メモリの取得
        My.Settings.Reload()
        '"My.Resources."オブジェクト名に変わっています
        With StatisticsChartControl1.Chart1
            ' Each of the twelve blocks below follows the same pattern: the title comes from the
            ' localized resources, the Y axis gets the unit of that measure (MPa・s, MPa or s), and
            ' the X axis counts shots.
            .Titles(0).Text = My.Resources.積分値
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa・s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With

        End With
        With StatisticsChartControl2.Chart1
            .Titles(0).Text = My.Resources.ピーク値
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl3.Chart1
            .Titles(0).Text = My.Resources.ピーク到達積分値
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa・s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl4.Chart1
            .Titles(0).Text = My.Resources.ピーク到達時間
            With .ChartAreas(0)
                With .AxisY
                    .Title = "s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With

        End With
        With StatisticsChartControl5.Chart1
            .Titles(0).Text = My.Resources.区間平均値
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa・s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl6.Chart1
            .Titles(0).Text = My.Resources.区間積分値1
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa・s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl7.Chart1
            .Titles(0).Text = My.Resources.区間積分値2
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa・s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With

        With StatisticsChartControl8.Chart1
            .Titles(0).Text = My.Resources.t秒後圧力値
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl9.Chart1
            .Titles(0).Text = My.Resources.突き出し圧力値
            With .ChartAreas(0)
                With .AxisY
                    .Title = "MPa"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl10.Chart1
            .Titles(0).Text = My.Resources.上昇時間
            With .ChartAreas(0)
                With .AxisY
                    .Title = "s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl11.Chart1
            .Titles(0).Text = My.Resources.下降時間
            With .ChartAreas(0)
                With .AxisY
                    .Title = "s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        With StatisticsChartControl12.Chart1
            .Titles(0).Text = My.Resources.トリガ間隔
            With .ChartAreas(0)
                With .AxisY
                    .Title = "s"
                    .TitleAlignment = StringAlignment.Center
                End With
                With .AxisX
                    .Title = "shot"
                    .TitleAlignment = StringAlignment.Center
                End With
            End With
        End With
        ProcessOperationmode = True
        Me.Text = My.Resources.MMS統計データ

        ' Chart 1 is the selection the form starts with, before the user picks any chart.
        LastSelection = StatisticsChartControl1

        Dim versionInfo As System.Diagnostics.FileVersionInfo
        ' The label shows the ProductVersion from the file version resource of the running
        ' assembly.
        versionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ToolStripStatusLabel6.Text = "Version" & versionInfo.ProductVersion.ToString()
        ' Charts are found by the name "StatisticsChartControl" plus a number, so each control
        ' must be a direct child of FlowLayoutPanel1 with exactly that name; a missing name gives
        ' Nothing, and setting Visible on it throws a NullReferenceException.
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 1.ToString).Visible = My.Settings.CheckBox1
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 2.ToString).Visible = My.Settings.CheckBox2
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 3.ToString).Visible = My.Settings.CheckBox3
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 4.ToString).Visible = My.Settings.CheckBox4
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 5.ToString).Visible = My.Settings.CheckBox5
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 6.ToString).Visible = My.Settings.CheckBox6
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 7.ToString).Visible = My.Settings.CheckBox7
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 8.ToString).Visible = My.Settings.CheckBox8
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 9.ToString).Visible = My.Settings.CheckBox9
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 10.ToString).Visible = My.Settings.CheckBox10
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 11.ToString).Visible = My.Settings.CheckBox11
        FlowLayoutPanel1.Controls("StatisticsChartControl" & 12.ToString).Visible = My.Settings.CheckBox12
        ' The saved column count is read last, and StatisticsForm_Resize uses it the next time it
        ' runs.
        FormColumns = My.Settings.FormColumn
    End Sub

    ''' <summary>
    ''' Shows the settings dialog modally, then lays the charts out again once it closes.
    ''' </summary>
    Private Sub 設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        Dim objForm As New Dialog1
        objForm.ShowDialog(Me)
        StatisticsForm_Resize()
    End Sub


    ''' <summary>
    ''' Switches to one chart per row, saves that choice so the next load restores it, and lays the
    ''' charts out again at once.
    ''' </summary>
    Private Sub 列表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列表示ToolStripMenuItem.Click
        '初期読込メモリの保存
        FormColumns = 1
        My.Settings.FormColumn = FormColumns
        Console.WriteLine(My.Settings.FormColumn)
        My.Settings.Save()
        StatisticsForm_Resize()
    End Sub

    ''' <summary>
    ''' Same as the one-column handler, but for two charts per row.
    ''' </summary>
    Private Sub 列表示ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列表示ToolStripMenuItem1.Click
        '初期読込メモリの保存
        FormColumns = 2
        My.Settings.FormColumn = FormColumns
        Console.WriteLine(My.Settings.FormColumn)
        My.Settings.Save()
        StatisticsForm_Resize()
    End Sub
    ''' <summary>
    ''' Works out the flow breaks and chart sizes from FormColumns and the visibility of each chart.
    ''' The steps are: count rows and set breaks, make sure there is at least one row, add a row for
    ''' an odd leftover chart, shrink the row count to fit the minimum height, then size all twelve
    ''' charts.
    ''' </summary>
    Private Sub StatisticsForm_Resize()

        Dim Width As Int32
        Width = FlowLayoutPanel1.Width
        Dim Height As Int32
        Height = FlowLayoutPanel1.Height
        ' FlowHeight holds the number of chart rows, and the chart heights in two-column mode are
        ' based on it.
        Dim FlowHeight As Int32
        FlowHeight = 0
        Dim visibleForms As Int32
        visibleForms = 0
        '選択されたフォームカラム方式によって、チャートの段落ちを指定
        Select Case FormColumns
            Case 1
                '１列が選ばれたとき、各チャートで１列に表示するための設定
                Dim chartNumber As Int32
                For chartNumber = 1 To 12
                    Dim StatisticsChartControl As StatisticsChartControl


                    ' Looks each chart up by name, as in the load handler, so the same naming rule
                    ' applies here.
                    StatisticsChartControl = FlowLayoutPanel1.Controls("StatisticsChartControl" & chartNumber.ToString)

                    ' Every chart, hidden or not, gets a break after it, so each visible chart
                    ' sits on its own row.
                    FlowLayoutPanel1.SetFlowBreak(StatisticsChartControl, True)
                    If StatisticsChartControl.Visible = True Then
                        ' In one-column mode each visible chart adds one row.
                        FlowHeight = FlowHeight + 1
                        visibleForms = visibleForms + 1
                    End If

                Next
            Case 2
                '２列が選ばれたとき、各チャートで２列に表示するための設定
                Dim chartNumber As Int32
                For chartNumber = 1 To 12
                    Dim StatisticsChartControl As StatisticsChartControl


                    ' Only visible charts are counted in two-column mode; hidden charts keep
                    ' whatever break setting they had before.
                    StatisticsChartControl = FlowLayoutPanel1.Controls("StatisticsChartControl" & chartNumber.ToString)
                    If StatisticsChartControl.Visible = True Then
                        visibleForms = visibleForms + 1
                        'チェックボックスがチェックされていて表示すべきグラフの数をカウント
                        '奇数が時を1枚行変えその後は２で割り切れる数の時一枚行を変える
                        If visibleForms Mod 2 = 0 And visibleForms > 0 Then
                            ' A break goes after every second visible chart. Example: with five
                            ' visible charts, breaks fall after the 2nd and 4th, FlowHeight ends
                            ' at 2, and the 5th chart stays alone on the next row.
                            FlowHeight = FlowHeight + 1
                            FlowLayoutPanel1.SetFlowBreak(StatisticsChartControl, True)
                        Else
                            FlowLayoutPanel1.SetFlowBreak(StatisticsChartControl, False)
                        End If
                    End If

                Next
        End Select
        ' With no visible charts the row count stays at 1, so the divisions below never divide by
        ' zero.
        If FlowHeight = 0 Then FlowHeight = 1
        ' Adds a row for an odd chart left over in two-column mode. Example: 5 visible charts give
        ' 2 full rows, which hold 4, so a third row is added. In one-column mode the count equals
        ' the row count, so nothing is added.
        If FlowHeight * FormColumns < visibleForms Then FlowHeight = FlowHeight + 1

        Dim attempt As Int32
        ' Removes one row at a time while a row would be shorter than MinimumHeight. Example: with
        ' a form 900 high and a minimum of 250, four rows would give 225 each, so the count drops
        ' to three rows of 300. The loop limit is set once from the starting value, so FlowHeight
        ' never goes below 1.
        For attempt = 1 To FlowHeight - 1
            If (Me.Height / FlowHeight) >= MinimumHeight Then
                Exit For
            End If
            FlowHeight = FlowHeight - 1
        Next

        'チェックボックスでのサイズ変更
        Dim formcount As Int32
        For formcount = 1 To 12

            ' In one-column mode each chart is as wide as the form and as tall as the whole panel,
            ' whatever the row count works out to be.
            If FormColumns = 1 Then
                With CType(FlowLayoutPanel1.Controls("StatisticsChartControl" & formcount.ToString), StatisticsChartControl)
                    .Width = Me.Width
                    .Height = FlowLayoutPanel1.Height
                End With

            ElseIf FormColumns = 2 Then
                With CType(FlowLayoutPanel1.Controls("StatisticsChartControl" & formcount.ToString), StatisticsChartControl)
                    ' Two-column sizes leave room for margins. Example: a form 1000 wide gives 480
                    ' per chart; a panel 600 high with three rows gives 191. The Double results
                    ' are rounded when stored in the Integer properties.
                    .Width = Me.Width / FormColumns - 20
                    .Height = FlowLayoutPanel1.Height / FlowHeight - 9
                End With

            End If
        Next
    End Sub
    ''' <summary>
    ''' Lays the charts out again each time the form changes size.
    ''' </summary>
    Private Sub Statistics_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        StatisticsForm_Resize()
    End Sub
    '文字列を取得
    Private Sub ReadSr()
        ' Keeps the timer's state so it can be put back as it was once reading is done, whether or
        ' not live mode was on.
        Dim timerWasEnabled As Boolean = Timer1.Enabled

        Dim LineCount_Local As Integer
        'ライブ中タイマーストップ
        Timer1.Enabled = False
        ' The file is opened read-only with FileShare.ReadWrite, so another process may keep
        ' writing to the log while it is read here. A stream left open by the file open is closed
        ' first.
        If fs IsNot Nothing Then fs.Close()
        fs = New FileStream(FileName, FileMode.Open, _
          FileAccess.Read, FileShare.ReadWrite)
        ' The CSV is decoded as Shift_JIS, so Japanese header text is read correctly.
        sr = New StreamReader(fs, System.Text.Encoding.GetEncoding("Shift_JIS"))

        ' Each call opens the file again and counts lines from its first line; only LineCount
        ' carries the reading position from one call to the next.
        LineCount_Local = 0
        'csvのまだ読んでいない所まで先に進む
        Dim sw As New Stopwatch()
        sw.Start()
        ' Peek returns -1 at the end of the stream, which ends the loop.
        While sr.Peek >= 0

            If LineCount = LineCount_Local Then
                Dim line As String
                line = sr.ReadLine
                If FileName <> "" Then
                    ' Like with * on both sides matches any line that contains "DateTime", which
                    ' marks a header. All per-channel counters go back to zero before that line
                    ' reaches DataLineRead, so counting starts over from the header.
                    If line Like "*DateTime*" Then
                        CH_errorcount = 0
                        CH_integralcount = 0
                        CH_peakcount = 0
                        CH_peak_integralcount = 0
                        CH_peak_timecount = 0
                        CH_section_averagecount = 0
                        CH_section_integral1count = 0
                        CH_section_integral2count = 0
                        CH_pointMonitorcount = 0
                        CH_eject_Monitorcount = 0
                        CH_RisingTimecount = 0
                        CH_FallingTimecount = 0
                        CH_maxcount = 0
                    End If
                    DataLineRead(line)
                End If


                ' LineCount goes up only for lines that were handled, so the next call starts just
                ' after the last line read.
                LineCount = LineCount + 1
            Else
                ' Reads the line and throws it away, only to move past it.
                sr.ReadLine()
            End If

            LineCount_Local = LineCount_Local + 1
        End While


        ' The time spent reading is written to the console after the charts are filled.
        sw.Stop()


        'パラメータ１のグラフの設定

        With StatisticsChartControl1
            ' Every chart gets the same shot-number and timestamp arrays and an X interval of 1,
            ' so point n in any chart belongs to the same shot. Only the data series differs from
            ' chart to chart.
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(PkPrs)
        End With

        With StatisticsChartControl2
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(PkTime)

        End With

        With StatisticsChartControl3
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(PointMoni)

        End With

        With StatisticsChartControl4
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(EjctDat)

        End With
        With StatisticsChartControl5
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(IntegDat)

        End With

        With StatisticsChartControl6
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(IntegPkDat)
        End With

        With StatisticsChartControl7
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(Interval)
        End With

        With StatisticsChartControl8
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(SectionAve)
        End With

        With StatisticsChartControl9
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(SectionInteg1)
        End With

        With StatisticsChartControl10
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(SectionInteg2)
        End With

        With StatisticsChartControl11
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(RiseTime)
        End With

        With StatisticsChartControl12
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(DateTime)
            .SetChartData(Falltime)
        End With
        Console.Write(sw.Elapsed.ToString())

        sr.Close()
        ' Both the reader and the stream are closed on every call, so nothing holds the file
        ' between calls, and the next call sees any lines added since.
        fs.Close()
        'ライブだったら再びタイマースタート
        Timer1.Enabled = timerWasEnabled
    End Sub
    ''' <summary>
    ''' Builds a date string from the log's file name. The text after the last underscore is taken
    ''' as two-digit year, month and day, and "20" is put in front of the year. Example: a base name
    ''' of the form "name_YYMMDD" gives "20YY/MM/DD".
    ''' </summary>
    Public Function FileNameDate(ByVal Logfilename As String) As String

        Dim nameParts() As String
        Dim datePart As String
        Dim baseName As String
        baseName = System.IO.Path.GetFileNameWithoutExtension(Logfilename)
        nameParts = baseName.Split("_")
        ' With no underscore in the name, Split returns one element, so the whole base name is
        ' used as the date part.
        datePart = nameParts(nameParts.Length - 1)
        ' Mid returns an empty string when its start position is past the end of the text, so a
        ' short date part gives empty fields instead of an error.
        FileNameDate = "20" & Mid(datePart, 1, 2) & "/" & Mid(datePart, 3, 2) & "/" & Mid(datePart, 5, 2)
    End Function
End Class
